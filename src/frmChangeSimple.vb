''' <summary>
''' The change due after a takeaway sale: the screen frmChangeSimplePayTable shows for tables.
''' </summary>
Public Class frmChangeSimple
    Inherits frmChangeSimplePayTable

    ''' <summary>
    ''' The takeaway order whose change is shown; the receipt printed on Yes is the one frmMain
    ''' has already put in doPrint.printReceipt_DTO for it.
    ''' </summary>
    Public orderID As Integer
End Class
