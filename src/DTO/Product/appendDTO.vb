Namespace DTO.Product
Public Class appendDTO

    ''' <summary>
    ''' These fields are Public as well as wrapped by properties. Writing t_cost directly and
    ''' writing t_costProperty update the same value.
    ''' </summary>
    Public ID As Integer
    Public t_color As Integer
    ''' <summary>
    ''' Double with default 0; the setter accepts negative values and NaN unchanged.
    ''' </summary>
    Public t_cost As Double
    Public t_item As String
    ''' <summary>
    ''' Integer rather than Boolean, default 0; any Integer is accepted.
    ''' </summary>
    Public t_show As Integer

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

    Public Property t_costProperty() As Double
        Get
            Return t_cost
        End Get
        Set(ByVal Value As Double)
            t_cost = Value
        End Set
    End Property

    Public Property t_itemProperty() As String
        Get
            Return t_item
        End Get
        Set(ByVal Value As String)
            t_item = Value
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
