Namespace DTO.Product
''' <summary>
''' Every field is public and has a matching property over that same field, so a change made through
''' either one shows through the other.
''' </summary>
Public Class quickProductsDTO

    Public color As String
    Public description As String
    ''' <summary>
    ''' ID and productID are separate Integers, and nothing here ties one to the other; both start
    ''' at 0.
    ''' </summary>
    Public ID As Integer
    ''' <summary>
    ''' picture and color are plain strings with no format check, and both start as Nothing.
    ''' </summary>
    Public picture As String
    Public productID As Integer
    ''' <summary>
    ''' t_show is an Integer, so any value can be stored; no set of allowed values is enforced here.
    ''' </summary>
    Public t_show As Integer

    Public Property colorProperty() As String
        Get
            Return color
        End Get
        Set(ByVal Value As String)
            color = Value
        End Set
    End Property

    Public Property descriptionProperty() As String
        Get
            Return description
        End Get
        Set(ByVal Value As String)
            description = Value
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

    Public Property pictureProperty() As String
        Get
            Return picture
        End Get
        Set(ByVal Value As String)
            picture = Value
        End Set
    End Property

    Public Property productIDProperty() As Integer
        Get
            Return productID
        End Get
        Set(ByVal Value As Integer)
            productID = Value
        End Set
    End Property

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
