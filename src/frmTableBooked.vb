''' <summary>
''' Warns that the table is booked now. returnedValue is 1 when the user takes the table anyway
''' and stays 0 when they go back.
''' </summary>
Public Class frmTableBooked

    Public bookingName As String
    Public bookingTime As String
    Public returnedValue As Integer

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmTableBooked_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lblInformation.Text = "This table is booked at " & bookingTime & " for " & bookingName & "!" & vbNewLine & vbNewLine & "Use this table anyway?"
        btnNo.Select()
    End Sub

    Private Sub btnYes_Click(sender As System.Object, e As System.EventArgs) Handles btnYes.Click
        returnedValue = 1
        Me.Close()
    End Sub

    Private Sub btnNo_Click(sender As System.Object, e As System.EventArgs) Handles btnNo.Click
        returnedValue = 0
        Me.Close()
    End Sub
End Class
