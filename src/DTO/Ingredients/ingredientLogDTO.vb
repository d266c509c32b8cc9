' Records one ingredient log entry: order, product, quantity and ingredient IDs as Integers, and
' was, used, now and cost amounts as Doubles. All fields are private and are reached only through
' read-write properties that store values unchanged.
Namespace DTO.Ingredients
Public Class ingredientLogDTO

    ''' <summary>
    ''' Because the fields are private, the properties are the only way to read or write them, and
    ''' each starts at 0 until set.
    ''' </summary>
    Private t_orderID As Integer
    Private t_productID As Integer
    Private t_quantity As Integer
    Private t_ingID As Integer
    ''' <summary>
    ''' t_was, t_used and t_now are three separate Doubles; nothing here computes t_now from the
    ''' other two, so a caller must set each one.
    ''' </summary>
    Private t_was As Double
    Private t_used As Double
    Private t_now As Double
    Private t_cost As Double

    Public Sub New()

    End Sub

    Public Sub New(ByVal ID As Integer)

    End Sub

    Public Property t_orderIDProperty() As Integer
        Get
            Return t_orderID
        End Get
        Set(ByVal Value As Integer)
            t_orderID = Value
        End Set
    End Property

    Public Property t_productIDProperty() As Integer
        Get
            Return t_productID
        End Get
        Set(ByVal Value As Integer)
            t_productID = Value
        End Set
    End Property

    Public Property t_quantityProperty() As Integer
        Get
            Return t_quantity
        End Get
        Set(ByVal Value As Integer)
            t_quantity = Value
        End Set
    End Property

    Public Property t_ingIDProperty() As Integer
        Get
            Return t_ingID
        End Get
        Set(ByVal Value As Integer)
            t_ingID = Value
        End Set
    End Property
    Public Property t_wasProperty() As Double
        Get
            Return t_was
        End Get
        Set(ByVal Value As Double)
            t_was = Value
        End Set
    End Property
    Public Property t_usedProperty() As Double
        Get
            Return t_used
        End Get
        Set(ByVal Value As Double)
            t_used = Value
        End Set
    End Property
    Public Property t_nowProperty() As Double
        Get
            Return t_now
        End Get
        Set(ByVal Value As Double)
            t_now = Value
        End Set
    End Property
    ''' <summary>
    ''' t_cost is stored as given and is not derived from t_quantity, t_used or any other field.
    ''' </summary>
    Public Property t_costProperty() As Double
        Get
            Return t_cost
        End Get
        Set(ByVal Value As Double)
            t_cost = Value
        End Set
    End Property


End Class
End Namespace
