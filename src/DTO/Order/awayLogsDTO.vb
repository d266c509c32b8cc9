Namespace DTO.Order
''' <summary>
''' Four private fields behind pass-through properties; t_date is a real Date, while t_staff and
''' t_table are Strings, not numeric IDs.
''' </summary>
Public Class awayLogsDTO

    ''' <summary>
    ''' Reads as Date.MinValue until set, since a Date field cannot be Nothing.
    ''' </summary>
    Private t_date As Date
    ''' <summary>
    ''' Nothing until set; callers that build text from it must allow for that.
    ''' </summary>
    Private t_message As String
    Private t_staff As String
    Private t_table As String

    Public Property t_dateProperty() As Date
        Get
            Return t_date
        End Get
        Set(ByVal Value As Date)
            t_date = Value
        End Set
    End Property

    Public Property t_messageProperty() As String
        Get
            Return t_message
        End Get
        Set(ByVal Value As String)
            t_message = Value
        End Set
    End Property

    Public Property t_staffProperty() As String
        Get
            Return t_staff
        End Get
        Set(ByVal Value As String)
            t_staff = Value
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

End Class
End Namespace
