Namespace DTO.Cache
''' <summary>
''' Price, stock and usage are Double, so they may hold fractions.
''' </summary>
Public Class ingredientUsageDTO

    Public ID As Integer
    Public t_itemID As Integer
    Public t_price As Double
    Public t_stock As Double
    Public t_usage As Double

End Class
End Namespace
