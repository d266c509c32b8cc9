Namespace DTO.Reservations
''' <summary>
''' Carries contact, covers, email, name and notes for one reservation but has no id field, so
''' callers must track which booking it belongs to.
''' </summary>
Public Class reservationViewDTO

    Private t_contact As String
    ''' <summary>
    ''' t_covers is an Integer here, so a value taken from the String t_covers in
    ''' reservationContactDTO must be parsed first; it starts at 0.
    ''' </summary>
    Private t_covers As Integer
    Private t_email As String
    Private t_name As String
    Private t_notes As String

    Public Property t_contactProperty() As String
        Get
            Return t_contact
        End Get
        Set(ByVal Value As String)
            t_contact = Value
        End Set
    End Property

    Public Property t_coversProperty() As Integer
        Get
            Return t_covers
        End Get
        Set(ByVal Value As Integer)
            t_covers = Value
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

    Public Property t_nameProperty() As String
        Get
            Return t_name
        End Get
        Set(ByVal Value As String)
            t_name = Value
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

End Class
End Namespace
