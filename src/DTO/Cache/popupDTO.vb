' Holds an Integer ID and one string, t_popup, each exposed both as a public field and as a
' read-write property over that same field.
Namespace DTO.Cache
Public Class popupDTO

    Public ID As Integer
    Public t_popup As String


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

    ''' <summary>
    ''' Stays Nothing until assigned, and the setter stores any string, empty or Nothing included,
    ''' exactly as given.
    ''' </summary>
    Public Property t_popupProperty() As String
        Get
            Return t_popup
        End Get
        Set(ByVal Value As String)
            t_popup = Value
        End Set
    End Property

End Class
End Namespace
