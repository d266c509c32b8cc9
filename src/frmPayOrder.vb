''' <summary>
''' Pays what remains of an unpaid order (or of several orders on one table when isMulti is 1)
''' with one tender. The callers fill the labels and totals before ShowDialog and show it again
''' while comeBackHere is 1.
''' </summary>
Public Class frmPayOrder

    Public orderID As Integer
    Public orderTotal As Double
    Public orderRemaining As Double
    Public isMulti As Integer
    Public listOfOrders As List(Of DTO.Order.paymentRestaurantDTO)
    Public EFTPOSDetails As String
    Public comeBackHere As Integer

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmPayOrder_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        comeBackHere = 0
        lblOrderTotal.Text = String.Format("{0:C}", orderTotal)
        lblRemaining.Text = String.Format("{0:C}", orderRemaining)
        btnCash.Select()
    End Sub

    Private Sub frmPayOrder_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' frmSearch sets only the labels and totals, so the rest must not carry over to its call.
        orderID = 0
        isMulti = 0
        listOfOrders = Nothing
        lbl3Percent.Text = ""
    End Sub

    Private Sub btnTender_Click(sender As System.Object, e As System.EventArgs) Handles btnCash.Click, btnEftpos.Click, btnVisa.Click, btnMastercard.Click, btnAmex.Click
        If orderRemaining <= 0 Then
            Me.Close()
            Exit Sub
        End If

        Dim payType As String = sender.Text

        If isMulti = 1 Then
            For i As Integer = 0 To listOfOrders.Count - 1
                frmMain.addPay(payType, listOfOrders(i).OrderRemainingProperty, listOfOrders(i).OrderIDProperty, "")
            Next
        Else
            If orderID = 0 Then orderID = CInt(Val(lblOrderID.Text))
            frmMain.addPay(payType, orderRemaining, orderID, "")
        End If

        If payType = "Cash" Then
            Common.mainFunctions.opendrawer()
        End If

        orderRemaining = 0
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
