' Declares saving a batch of ingredient log entries together with a caller-built stock SQL string.
Imports jalraTix.DTO

Public Interface ingredientDAO

    Function saveLog(ByVal logDTO As List(Of DTO.Ingredients.ingredientLogDTO), ByVal updateStockSQL As String) As Integer

End Interface
