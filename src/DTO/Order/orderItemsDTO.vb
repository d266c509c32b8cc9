Namespace DTO.Order
''' <summary>
''' Private fields behind pass-through properties; most follow the name-plus-Property pattern, while
''' t_amtaIncGst_Property and P1_Property to P20_Property add an underscore before Property, which
''' callers must match exactly.
''' </summary>
Public Class orderItemsDTO

    ''' <summary>
    ''' t_orderID and t_productID are Integers that read 0 until set.
    ''' </summary>
    Private t_orderID As Integer
    Private t_productID As Integer
    Private t_dsca As String
    ''' <summary>
    ''' Double, so t_qana can hold a fraction such as 0.5.
    ''' </summary>
    Private t_qana As Double
    ''' <summary>
    ''' t_amta, t_tax and t_amtaIncGst are independent Doubles; the class never adds or checks them,
    ''' so for example 10 and 1 stored with 12 in t_amtaIncGst stays as set.
    ''' </summary>
    Private t_amta As Double
    ''' <summary>
    ''' t_tax is a stored Double, not a rate applied here; e.g. setting t_amta to 10 leaves t_tax at
    ''' whatever it held.
    ''' </summary>
    Private t_tax As Double
    Private t_amtaIncGst As Double
    ''' <summary>
    ''' P1 through P20 are twenty separate Integer fields, each with its own property and each 0
    ''' until set; there is no array or indexed access over them, so code handling all of them names
    ''' each one.
    ''' </summary>
    Private P1 As Integer
    Private P2 As Integer
    Private P3 As Integer
    Private P4 As Integer
    Private P5 As Integer
    Private P6 As Integer
    Private P7 As Integer
    Private P8 As Integer
    Private P9 As Integer
    Private P10 As Integer
    Private P11 As Integer
    Private P12 As Integer
    Private P13 As Integer
    Private P14 As Integer
    Private P15 As Integer
    Private P16 As Integer
    Private P17 As Integer
    Private P18 As Integer
    Private P19 As Integer
    Private P20 As Integer
    ''' <summary>
    ''' t_copr is a Double set independently of t_amta; nothing here derives one from the other.
    ''' </summary>
    Private t_copr As Double
    ''' <summary>
    ''' t_itemCategory is an Integer with no range check.
    ''' </summary>
    Private t_itemCategory As Integer

    ''' <summary>
    ''' Setting t_orderID ties a line to an order only by value; the class holds no reference to an
    ''' orderDTO.
    ''' </summary>
    Public Property t_orderIDProperty() As Integer
        Get
            Return t_orderID
        End Get
        Set(ByVal Value As Integer)
            t_orderID = Value
        End Set
    End Property

    ''' <summary>
    ''' t_productID is likewise a bare Integer with no link to a product object.
    ''' </summary>
    Public Property t_productIDProperty() As Integer
        Get
            Return t_productID
        End Get
        Set(ByVal Value As Integer)
            t_productID = Value
        End Set
    End Property

    ''' <summary>
    ''' t_dsca is the only String field here and is Nothing until set.
    ''' </summary>
    Public Property t_dscaProperty() As String
        Get
            Return t_dsca
        End Get
        Set(ByVal Value As String)
            t_dsca = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting t_qana does not rescale t_amta or t_amtaIncGst; the caller must set each one.
    ''' </summary>
    Public Property t_qanaProperty() As Double
        Get
            Return t_qana
        End Get
        Set(ByVal Value As Double)
            t_qana = Value
        End Set
    End Property

    Public Property t_amtaProperty() As Double
        Get
            Return t_amta
        End Get
        Set(ByVal Value As Double)
            t_amta = Value
        End Set
    End Property

    Public Property t_taxProperty() As Double
        Get
            Return t_tax
        End Get
        Set(ByVal Value As Double)
            t_tax = Value
        End Set
    End Property

    ''' <summary>
    ''' Note the underscore before Property, unlike t_amtaProperty and t_taxProperty.
    ''' </summary>
    Public Property t_amtaIncGst_Property() As Double
        Get
            Return t_amtaIncGst
        End Get
        Set(ByVal Value As Double)
            t_amtaIncGst = Value
        End Set
    End Property

    ''' <summary>
    ''' Each of the twenty P properties stores and returns its field as is, so no value is clamped
    ''' or validated.
    ''' </summary>
    Public Property P1_Property() As Integer
        Get
            Return P1
        End Get
        Set(ByVal Value As Integer)
            P1 = Value
        End Set
    End Property

    Public Property P2_Property() As Integer
        Get
            Return P2
        End Get
        Set(ByVal Value As Integer)
            P2 = Value
        End Set
    End Property

    Public Property P3_Property() As Integer
        Get
            Return P3
        End Get
        Set(ByVal Value As Integer)
            P3 = Value
        End Set
    End Property

    Public Property P4_Property() As Integer
        Get
            Return P4
        End Get
        Set(ByVal Value As Integer)
            P4 = Value
        End Set
    End Property

    Public Property P5_Property() As Integer
        Get
            Return P5
        End Get
        Set(ByVal Value As Integer)
            P5 = Value
        End Set
    End Property

    Public Property P6_Property() As Integer
        Get
            Return P6
        End Get
        Set(ByVal Value As Integer)
            P6 = Value
        End Set
    End Property

    Public Property P7_Property() As Integer
        Get
            Return P7
        End Get
        Set(ByVal Value As Integer)
            P7 = Value
        End Set
    End Property

    Public Property P8_Property() As Integer
        Get
            Return P8
        End Get
        Set(ByVal Value As Integer)
            P8 = Value
        End Set
    End Property

    Public Property P9_Property() As Integer
        Get
            Return P9
        End Get
        Set(ByVal Value As Integer)
            P9 = Value
        End Set
    End Property

    Public Property P10_Property() As Integer
        Get
            Return P10
        End Get
        Set(ByVal Value As Integer)
            P10 = Value
        End Set
    End Property

    Public Property P11_Property() As Integer
        Get
            Return P11
        End Get
        Set(ByVal Value As Integer)
            P11 = Value
        End Set
    End Property

    Public Property P12_Property() As Integer
        Get
            Return P12
        End Get
        Set(ByVal Value As Integer)
            P12 = Value
        End Set
    End Property

    Public Property P13_Property() As Integer
        Get
            Return P13
        End Get
        Set(ByVal Value As Integer)
            P13 = Value
        End Set
    End Property

    Public Property P14_Property() As Integer
        Get
            Return P14
        End Get
        Set(ByVal Value As Integer)
            P14 = Value
        End Set
    End Property

    Public Property P15_Property() As Integer
        Get
            Return P15
        End Get
        Set(ByVal Value As Integer)
            P15 = Value
        End Set
    End Property

    Public Property P16_Property() As Integer
        Get
            Return P16
        End Get
        Set(ByVal Value As Integer)
            P16 = Value
        End Set
    End Property

    Public Property P17_Property() As Integer
        Get
            Return P17
        End Get
        Set(ByVal Value As Integer)
            P17 = Value
        End Set
    End Property

    Public Property P18_Property() As Integer
        Get
            Return P18
        End Get
        Set(ByVal Value As Integer)
            P18 = Value
        End Set
    End Property

    Public Property P19_Property() As Integer
        Get
            Return P19
        End Get
        Set(ByVal Value As Integer)
            P19 = Value
        End Set
    End Property

    ''' <summary>
    ''' P20_Property is the last of the series; adding another means a new field and property, since
    ''' there is no indexed access.
    ''' </summary>
    Public Property P20_Property() As Integer
        Get
            Return P20
        End Get
        Set(ByVal Value As Integer)
            P20 = Value
        End Set
    End Property

    Public Property t_coprProperty() As Double
        Get
            Return t_copr
        End Get
        Set(ByVal Value As Double)
            t_copr = Value
        End Set
    End Property

    Public Property t_itemCategoryProperty() As Integer
        Get
            Return t_itemCategory
        End Get
        Set(ByVal Value As Integer)
            t_itemCategory = Value
        End Set
    End Property

End Class
End Namespace
