Namespace DTO.Order
''' <summary>
''' Auto-properties with underscored names; Order_ID is Integer, Date_Paid a Date and Amount a
''' Double, the rest Strings.
''' </summary>
Public Class allTransactionsExcelDTO

    Public Property Order_ID As Integer
    Public Property Date_Paid As Date
    Public Property Payment_Type As String
    Public Property Amount As Double
    Public Property Notes As String
    Public Property Staff As String

End Class
End Namespace
