''' <summary>
''' The change due after a takeaway sale: the screen frmChangeSimplePayTable shows for tables.
''' </summary>
Public Class frmChangeSimple
    Inherits frmChangeSimplePayTable

    ''' <summary>
    ''' The takeaway order whose change is shown; Yes prints its receipt.
    ''' </summary>
    Public orderID As Integer

    ' frmMain leaves the last station docket in doPrint.printReceipt_DTO, so the receipt is set again.
    Private Sub frmChangeSimple_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then Common.doPrint.printReceipt_DTO = Common.mainFunctions.printSmallReceipt(orderID, New DAO.Order.orderDAOImpl().getPaymentMethod(orderID, 1), "", 0)
    End Sub
End Class
