Namespace DTO.Order
Public Class allTransactionsExcelDTO


End Class
End Namespace
