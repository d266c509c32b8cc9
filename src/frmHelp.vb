Public Class frmHelp

    ''' <summary>
    ''' The help page to show, set by the caller (12 till report, 20 options, 24 and 25 table
    ''' screens).
    ''' </summary>
    Public theIndex As Integer

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmHelp_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The help pages are not shipped with this build, so each page is a blank placeholder.
        lblHelp.Text = "Help page " & theIndex
        btnOK.Select()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
