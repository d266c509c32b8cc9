Namespace DTO.SimplyTouchForTakeaway
''' <summary>
''' Holds the public Integers t_level, t_style, theX, theY and tableNumber; all but tableNumber also
''' have a pass-through property.
''' </summary>
Public Class floorMapDTO

    Public t_level As Integer
    Public t_style As Integer
    ''' <summary>
    ''' theX and theY have no range check, so negative values are stored unchanged.
    ''' </summary>
    Public theX As Integer
    Public theY As Integer
    ''' <summary>
    ''' tableNumber has no property, so code that binds only to properties will not see it.
    ''' </summary>
    Public tableNumber As Integer

    Public Property t_levelProperty() As Integer
        Get
            Return t_level
        End Get
        Set(ByVal Value As Integer)
            t_level = Value
        End Set
    End Property

    Public Property t_styleProperty() As Integer
        Get
            Return t_style
        End Get
        Set(ByVal Value As Integer)
            t_style = Value
        End Set
    End Property

    Public Property theXProperty() As Integer
        Get
            Return theX
        End Get
        Set(ByVal Value As Integer)
            theX = Value
        End Set
    End Property

    Public Property theYProperty() As Integer
        Get
            Return theY
        End Get
        Set(ByVal Value As Integer)
            theY = Value
        End Set
    End Property

End Class
End Namespace
