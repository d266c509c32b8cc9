Namespace DTO.Order
Public Class paymentDTO

    ''' <summary>
    ''' Double, so summing several payments to compare against an order total needs rounding to
    ''' cents to avoid mismatches such as 0.30000000000000004 against 0.3.
    ''' </summary>
    Private paid As Double
    ''' <summary>
    ''' A Date that was never set reads as Date.MinValue, not Nothing. An unset value can only be
    ''' detected by comparing against Date.MinValue.
    ''' </summary>
    Private t_datePaid As Date
    Private t_orderID As Integer
    ''' <summary>
    ''' Free text that is Nothing until set; no member restricts it to a fixed list of values.
    ''' </summary>
    Private t_paymentMethod As String

    Public Property paidProperty() As Double
        Get
            Return paid
        End Get
        Set(ByVal Value As Double)
            paid = Value
        End Set
    End Property

    Public Property t_datePaidProperty() As Date
        Get
            Return t_datePaid
        End Get
        Set(ByVal Value As Date)
            t_datePaid = Value
        End Set
    End Property

    Public Property t_orderIDProperty() As Integer
        Get
            Return t_orderID
        End Get
        Set(ByVal Value As Integer)
            t_orderID = Value
        End Set
    End Property

    Public Property t_paymentMethodProperty() As String
        Get
            Return t_paymentMethod
        End Get
        Set(ByVal Value As String)
            t_paymentMethod = Value
        End Set
    End Property

End Class
End Namespace
