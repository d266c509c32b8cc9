Namespace DTO.Customer
''' <summary>
''' All fields are private and reached only through the matching Property members, each of which
''' stores and returns its value unchanged.
''' </summary>
Public Class giftVoucherDTO

    ''' <summary>
    ''' String, not Date, so the class does no date arithmetic on it; comparing it with t_date needs
    ''' parsing first.
    ''' </summary>
    Private expiresIn As String
    ''' <summary>
    ''' ID (Integer) and t_voucherID (String) are separate identifiers; nothing here ties one to the
    ''' other.
    ''' </summary>
    Private ID As Integer
    ''' <summary>
    ''' A Date field cannot be Nothing, so an unset voucher date reads as Date.MinValue.
    ''' </summary>
    Private t_date As Date
    Private t_from As String
    Private t_name As String
    Private t_phone As String
    ''' <summary>
    ''' t_remaining and t_value are both Double and set independently; nothing keeps the remainder
    ''' at or below the value, e.g. 60 remaining on a 50 voucher is stored as given.
    ''' </summary>
    Private t_remaining As Double
    ''' <summary>
    ''' Stored as a name String rather than an ID.
    ''' </summary>
    Private t_staffName As String
    Private t_value As Double
    Private t_voucherID As String

    Public Property expiresInProperty() As String
        Get
            Return expiresIn
        End Get
        Set(ByVal Value As String)
            expiresIn = Value
        End Set
    End Property

    Public Property IDProperty() As Integer
        Get
            Return ID
        End Get
        Set(ByVal Value As Integer)
            ID = Value
        End Set
    End Property

    Public Property t_dateProperty() As Date
        Get
            Return t_date
        End Get
        Set(ByVal Value As Date)
            t_date = Value
        End Set
    End Property

    Public Property t_fromProperty() As String
        Get
            Return t_from
        End Get
        Set(ByVal Value As String)
            t_from = Value
        End Set
    End Property

    Public Property t_nameProperty() As String
        Get
            Return t_name
        End Get
        Set(ByVal Value As String)
            t_name = Value
        End Set
    End Property

    Public Property t_phoneProperty() As String
        Get
            Return t_phone
        End Get
        Set(ByVal Value As String)
            t_phone = Value
        End Set
    End Property

    Public Property t_remainingProperty() As Double
        Get
            Return t_remaining
        End Get
        Set(ByVal Value As Double)
            t_remaining = Value
        End Set
    End Property

    Public Property t_staffNameProperty() As String
        Get
            Return t_staffName
        End Get
        Set(ByVal Value As String)
            t_staffName = Value
        End Set
    End Property

    Public Property t_valueProperty() As Double
        Get
            Return t_value
        End Get
        Set(ByVal Value As Double)
            t_value = Value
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
