Namespace DTO.Product
''' <summary>
''' Keeps one product id with an item name and a cost. The id is reachable only through its
''' property, while t_item and t_itemCost are also public fields.
''' </summary>
Public Class customProducts

    Private productID As Integer
    ''' <summary>
    ''' Because this field is public, a direct write and a write through t_itemCostProperty change
    ''' the same Double, which starts at 0.
    ''' </summary>
    Public t_itemCost As Double
    Public t_item As String

    Public Property productIDProperty() As Integer
        Get
            Return productID
        End Get
        Set(ByVal Value As Integer)
            productID = Value
        End Set
    End Property

    Public Property t_itemCostProperty() As Double
        Get
            Return t_itemCost
        End Get
        Set(ByVal Value As Double)
            t_itemCost = Value
        End Set
    End Property

    Public Property t_itemProperty() As String
        Get
            Return t_item
        End Get
        Set(ByVal Value As String)
            t_item = Value
        End Set
    End Property

End Class
End Namespace
