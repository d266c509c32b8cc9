Namespace DTO.Reservations
''' <summary>
''' Holds one reservation row with an id, table, name, contact and email, and the date split into
''' year, month and day Integers.
''' </summary>
Public Class searchReservationDTO

    ''' <summary>
    ''' t_reservationID starts at 0 and is the only id this row carries.
    ''' </summary>
    Private t_reservationID As Integer
    ''' <summary>
    ''' t_table is a String here, unlike tableID in reservationDTO, so a table numbered 12 arrives
    ''' as "12" and must be converted before a numeric comparison.
    ''' </summary>
    Private t_table As String
    Private t_name As String
    Private t_contact As String
    Private t_email As String
    ''' <summary>
    ''' Year, month and day are stored unchecked. New Date(t_year, t_month, t_day) on the defaults
    ''' of 0 throws ArgumentOutOfRangeException.
    ''' </summary>
    Private t_year As Integer
    Private t_month As Integer
    Private t_day As Integer

    Public Property t_reservationIDProperty() As Integer
        Get
            Return t_reservationID
        End Get
        Set(ByVal Value As Integer)
            t_reservationID = Value
        End Set
    End Property

    Public Property t_tableProperty() As String
        Get
            Return t_table
        End Get
        Set(ByVal Value As String)
            t_table = Value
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

    Public Property t_contactProperty() As String
        Get
            Return t_contact
        End Get
        Set(ByVal Value As String)
            t_contact = Value
        End Set
    End Property

    Public Property t_emailProperty() As String
        Get
            Return t_email
        End Get
        Set(ByVal Value As String)
            t_email = Value
        End Set
    End Property

    Public Property t_yearProperty() As Integer
        Get
            Return t_year
        End Get
        Set(ByVal Value As Integer)
            t_year = Value
        End Set
    End Property

    Public Property t_monthProperty() As Integer
        Get
            Return t_month
        End Get
        Set(ByVal Value As Integer)
            t_month = Value
        End Set
    End Property

    Public Property t_dayProperty() As Integer
        Get
            Return t_day
        End Get
        Set(ByVal Value As Integer)
            t_day = Value
        End Set
    End Property

End Class
End Namespace
