''' <summary>
''' Shows a dialog that closes itself after twenty seconds unless the user closes it first with
''' Escape, OK, No or Yes; Yes also tries to print a receipt. On load a background thread sleeps,
''' then calls openMeLogin, which moves onto the UI thread through Invoke before closing the form.
''' Whichever route closes the form, FormClosing aborts that thread.
''' </summary>
Public Class frmChangeSimplePayTable
    Dim frmChangeThread As System.Threading.Thread
    Delegate Sub delOpenMeLogin()

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            'change the keychar value to nothing
            e.Handled = True
            'close detail form
            Me.Close()
        End If
    End Sub

    Private Sub frmMaintainClients_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' If the thread has already ended, or was never created, any exception here is
            ' swallowed, so closing always goes ahead.
            frmChangeThread.Abort()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmChange_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The wait runs on its own thread so the form stays responsive during the twenty seconds.
        frmChangeThread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf openFrmChange))
        frmChangeThread.Start()
        ' Focus starts on OK, so a key press activates that button first.
        btnOK.Select()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Close()
    End Sub

    Public Sub openFrmChange()
        ' 20000 ms is the twenty-second delay before the automatic close.
        Threading.Thread.Sleep(20000)
        openMeLogin()
    End Sub

    Public Sub openMeLogin()
        ' Called from the timer thread, InvokeRequired is True, so the method re-enters itself on
        ' the UI thread through the delegate, and that second call takes the Else branch.
        If Me.InvokeRequired Then
            Dim x As New delOpenMeLogin(AddressOf openMeLogin)
            Me.Invoke(x)
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnNo_Click(sender As Object, e As EventArgs) Handles btnNo.Click
        Me.Close()
    End Sub

    Private Sub btnYes_Click(sender As Object, e As EventArgs) Handles btnYes.Click
        'print

        Try
            ' On a print failure the user is told, and the dialog still closes.
            Common.doPrint.printReceipt()
        Catch ex As Exception
            MessageBox.Show("The receipt could not be printed." & Environment.NewLine & ex.Message, "Print", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        Me.Close()
    End Sub
End Class
