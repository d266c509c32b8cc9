Namespace DTO.Customer
''' <summary>
''' Private fields behind pass-through properties; t_voucherID is a String like giftVoucherDTO's, so
''' the two can be matched without conversion.
''' </summary>
Public Class voucherToUseDTO

    ''' <summary>
    ''' Integer rather than Boolean; it reads 0 until set and the class accepts any integer.
    ''' </summary>
    Private t_used As Integer
    Private t_voucherAmount As Double
    Private t_voucherID As String

    Public Property t_usedProperty() As Integer
        Get
            Return t_used
        End Get
        Set(ByVal Value As Integer)
            t_used = Value
        End Set
    End Property

    Public Property t_voucherAmountProperty() As Double
        Get
            Return t_voucherAmount
        End Get
        Set(ByVal Value As Double)
            t_voucherAmount = Value
        End Set
    End Property

    Public Property t_voucherIDProperty() As String
        Get
            Return t_voucherID
        End Get
        Set(ByVal Value As String)
            t_voucherID = Value
        End Set
    End Property

End Class
End Namespace
