Namespace DTO.Reservations
''' <summary>
''' Keeps a booking date as separate day, month and year Integers, along with a Double duration, two
''' note strings, a staff id and a table id.
''' </summary>
Public Class reservationDTO

    ''' <summary>
    ''' Day, month and year are not checked. New Date(t_year, t_month, t_day) throws
    ''' ArgumentOutOfRangeException for an invalid set, for example month 2 with day 30, or the
    ''' untouched default of 0 for all three.
    ''' </summary>
    Private t_day As Integer
    ''' <summary>
    ''' t_duration is a Double, so fractional values are kept; this class does not fix its unit.
    ''' </summary>
    Private t_duration As Double
    ''' <summary>
    ''' t_KitchenNotes and t_notes are separate strings, so setting one leaves the other unchanged;
    ''' both start as Nothing.
    ''' </summary>
    Private t_KitchenNotes As String
    Private t_month As Integer
    Private t_notes As String
    Private t_staffID As Integer
    Private t_year As Integer
    ''' <summary>
    ''' tableID is an Integer here, while reservationPanelDTO and searchReservationDTO keep the
    ''' table as a String.
    ''' </summary>
    Private tableID As Integer

    Public Property t_dayProperty() As Integer
        Get
            Return t_day
        End Get
        Set(ByVal Value As Integer)
            t_day = Value
        End Set
    End Property

    Public Property t_durationProperty() As Double
        Get
            Return t_duration
        End Get
        Set(ByVal Value As Double)
            t_duration = Value
        End Set
    End Property

    Public Property t_KitchenNotesProperty() As String
        Get
            Return t_KitchenNotes
        End Get
        Set(ByVal Value As String)
            t_KitchenNotes = Value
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

    Public Property t_notesProperty() As String
        Get
            Return t_notes
        End Get
        Set(ByVal Value As String)
            t_notes = Value
        End Set
    End Property

    Public Property t_staffIDProperty() As Integer
        Get
            Return t_staffID
        End Get
        Set(ByVal Value As Integer)
            t_staffID = Value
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

    Public Property tableIDProperty() As Integer
        Get
            Return tableID
        End Get
        Set(ByVal Value As Integer)
            tableID = Value
        End Set
    End Property

End Class
End Namespace
