Namespace DTO.Order
Public Class paymentRestaurantDTO

    Private OrderID As Integer
    ''' <summary>
    ''' OrderRemaining and orderTotal are independent. Nothing recomputes the remainder when the
    ''' total changes, so a caller that edits one must also set the other.
    ''' </summary>
    Private OrderRemaining As Double
    Private orderTotal As Double

    Public Property OrderIDProperty() As Integer
        Get
            Return OrderID
        End Get
        Set(ByVal Value As Integer)
            OrderID = Value
        End Set
    End Property

    Public Property OrderRemainingProperty() As Double
        Get
            Return OrderRemaining
        End Get
        Set(ByVal Value As Double)
            OrderRemaining = Value
        End Set
    End Property

    Public Property orderTotalProperty() As Double
        Get
            Return orderTotal
        End Get
        Set(ByVal Value As Double)
            orderTotal = Value
        End Set
    End Property

End Class
End Namespace
