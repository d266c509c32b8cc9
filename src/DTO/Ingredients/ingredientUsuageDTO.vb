' Holds an Integer ID with usage, price and stock amounts as Doubles, each a public field mirrored
' by a read-write property over the same storage.
Namespace DTO.Ingredients
Public Class ingredientUsuageDTO

    Public ID As Integer
    ''' <summary>
    ''' These Doubles accept any value, negatives included, and carry binary rounding, so a usage of
    ''' 0.1 added ten times need not equal exactly 1.0.
    ''' </summary>
    Public t_usage As Double
    Public t_price As Double
    Public t_stock As Double

    Public Sub New()

    End Sub

    Public Sub New(ByVal ID As Integer)

    End Sub

    Public Property IDProperty() As Integer
        Get
            Return ID
        End Get
        Set(ByVal Value As Integer)
            ID = Value
        End Set
    End Property

    Public Property t_usageProperty() As Double
        Get
            Return t_usage
        End Get
        Set(ByVal Value As Double)
            t_usage = Value
        End Set
    End Property
    Public Property t_priceProperty() As Double
        Get
            Return t_price
        End Get
        Set(ByVal Value As Double)
            t_price = Value
        End Set
    End Property
    Public Property t_stockProperty() As Double
        Get
            Return t_stock
        End Get
        Set(ByVal Value As Double)
            t_stock = Value
        End Set
    End Property

End Class
End Namespace
