' Holds a quick-category entry of an Integer ID, a category string and an Integer t_show, each a
' public field paired with a read-write property over the same storage.
Namespace DTO.Cache
Public Class quickCategoryDTO

    Public ID As Integer
    Public category As String
    Public t_show As Integer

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

    Public Property categoryProperty() As String
        Get
            Return category
        End Get
        Set(ByVal Value As String)
            category = Value
        End Set
    End Property
    ''' <summary>
    ''' t_show accepts any Integer, and the class attaches no meaning to particular values.
    ''' </summary>
    Public Property t_showProperty() As Integer
        Get
            Return t_show
        End Get
        Set(ByVal Value As Integer)
            t_show = Value
        End Set
    End Property

End Class
End Namespace
