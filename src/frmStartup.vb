''' <summary>
''' The start form (My.Application's main form). It runs frmMain's start-up routines and shows
''' frmMain, whose login thread hides this form once the PIN panel is up.
''' </summary>
Public Class frmStartup

    Private Sub frmStartup_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.Refresh()
        ' The connection string comes first; the trial check sets isExpired before checkAllOK
        ' reads it; checkAllOK loads the options and invoice details that SetSettings reads.
        frmMain.checkClientOrServer()
        frmMain.checkIfTrial()
        frmMain.checkAllOK()
        frmMain.SetSettings()
        AddHandler frmMain.FormClosed, AddressOf frmMain_FormClosed
        frmMain.Show()
    End Sub

    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs)
        ' This form is only hidden while the till runs, so it closes with it to end the program.
        Me.Close()
    End Sub
End Class
