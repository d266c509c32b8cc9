Public Class frmQuestion

    ''' <summary>
    ''' 1 when Yes is clicked, 2 when No is clicked. Escape leaves the value the caller set.
    ''' </summary>
    Public returnClick As Integer

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmQuestion_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        btnNo.Select()
    End Sub

    Private Sub btnYes_Click(sender As System.Object, e As System.EventArgs) Handles btnYes.Click
        returnClick = 1
        Me.Close()
    End Sub

    Private Sub btnNo_Click(sender As System.Object, e As System.EventArgs) Handles btnNo.Click
        returnClick = 2
        Me.Close()
    End Sub
End Class
