Public Class frmError

    ''' <summary>
    ''' 1 when OK is clicked; 2 when Cancel is clicked or Escape closes the form.
    ''' </summary>
    Public returnClick As Integer

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            returnClick = 2
            Me.Close()
        End If
    End Sub

    Private Sub frmError_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        btnOK.Select()
    End Sub

    Private Sub frmError_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Callers hide Cancel for a plain message, so it is shown again for the next caller.
        btnCancel.Visible = True
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        returnClick = 1
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        returnClick = 2
        Me.Close()
    End Sub
End Class
