Namespace DTO.Popups
Public Class popupDTO

    ''' <summary>
    ''' These fields are Public and are also wrapped by properties. Code can write ID directly or
    ''' through IDProperty; both reach the same storage, so a change made either way is seen the
    ''' other way.
    ''' </summary>
    Public ID As Integer
    ''' <summary>
    ''' A plain Integer; nothing checks it against any colour range.
    ''' </summary>
    Public t_color As Integer
    ''' <summary>
    ''' t_extra and t_extraString are independent: setting one neither formats nor parses into the
    ''' other.
    ''' </summary>
    Public t_extra As Double
    Public t_extraString As String
    ''' <summary>
    ''' Starts at 0; the setter accepts any Integer, including negatives.
    ''' </summary>
    Public t_loop As Integer
    Public t_name As String

    Public Property IDProperty() As Integer
        Get
            Return ID
        End Get
        Set(ByVal Value As Integer)
            ID = Value
        End Set
    End Property

    Public Property t_colorProperty() As Integer
        Get
            Return t_color
        End Get
        Set(ByVal Value As Integer)
            t_color = Value
        End Set
    End Property

    Public Property t_extraProperty() As Double
        Get
            Return t_extra
        End Get
        Set(ByVal Value As Double)
            t_extra = Value
        End Set
    End Property

    Public Property t_extraStringProperty() As String
        Get
            Return t_extraString
        End Get
        Set(ByVal Value As String)
            t_extraString = Value
        End Set
    End Property

    Public Property t_loopProperty() As Integer
        Get
            Return t_loop
        End Get
        Set(ByVal Value As Integer)
            t_loop = Value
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

End Class
End Namespace
