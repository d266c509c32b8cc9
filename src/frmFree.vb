''' <summary>
''' Shows a fixed message dialog that opens with OK focused, and closes on either the OK button or
''' the Escape key.
''' </summary>
Public Class frmFree

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmFree_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        btnOK.Select()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
