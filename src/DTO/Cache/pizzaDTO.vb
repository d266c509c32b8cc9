Namespace DTO.Cache
''' <summary>
''' Three public fields; t_itemCost is Double and productID Integer.
''' </summary>
Public Class pizzaDTO

    Public productID As Integer
    Public t_item As String
    Public t_itemCost As Double

End Class
End Namespace
