''' <summary>
''' The second-screen display for the customer. frmMain shows it and fills its labels: the
''' greeting (lblHi), the cart lines (lblProduct) and the total (lblTotalOrChange, lblTotal).
''' </summary>
Public Class frmCustomerDisplay

    Private Sub frmCustomerDisplay_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' With a second screen attached the display fills it.
        If Screen.AllScreens.Length > 1 Then
            Me.Bounds = Screen.AllScreens(1).Bounds
        End If
    End Sub
End Class
