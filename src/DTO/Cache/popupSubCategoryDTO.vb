' Carries one sub-category record: an ID, a t_popupCatID, a name, a color, an extra amount with a
' separate text form, and a product ID. Each is a public field with a matching read-write
' property, and getters and setters only copy values, so nothing links or checks fields against
' each other.
Namespace DTO.Cache
Public Class popupSubCategoryDTO

    Public ID As Integer
    Public t_popupCatID As Integer
    Public t_name As String
    ''' <summary>
    ''' t_color is kept as a plain Integer, and nothing in this class converts it to or from a color
    ''' object.
    ''' </summary>
    Public t_color As Integer
    ''' <summary>
    ''' t_extra and t_extraString are stored separately: setting t_extra to 2.5 leaves t_extraString
    ''' as it was, so a caller that needs both must set both.
    ''' </summary>
    Public t_extra As Double
    Public t_extraString As String
    Public t_productID As Integer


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
    ''' Accepts any Integer, zero or negative included, with no check against any other object.
    ''' </summary>
    Public Property t_popupCatIDProperty() As Integer
        Get
            Return t_popupCatID
        End Get
        Set(ByVal Value As Integer)
            t_popupCatID = Value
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
    Public Property t_colorProperty() As Integer
        Get
            Return t_color
        End Get
        Set(ByVal Value As Integer)
            t_color = Value
        End Set
    End Property
    ''' <summary>
    ''' t_productID is stored as given; a default of 0 is indistinguishable from an explicit 0.
    ''' </summary>
    Public Property t_productIDProperty() As Integer
        Get
            Return t_productID
        End Get
        Set(ByVal Value As Integer)
            t_productID = Value
        End Set
    End Property
End Class
End Namespace
