' Carries one row of a chef report as seven private strings (business, creator, product, two
' history values, today and stock), each reachable only through its read-write property.
Namespace DTO.Ingredients
Public Class chefReportDTO

    ''' <summary>
    ''' All values are Strings, numeric-looking ones such as t_stock included, so sorting or
    ''' comparing them is textual: "10" sorts before "9", and no arithmetic works without parsing
    ''' first.
    ''' </summary>
    Private t_business As String
    Private t_created_by As String
    Private t_product As String
    Private t_history_1 As String
    Private t_history_2 As String
    Private t_today As String
    Private t_stock As String


    Public Sub New()

    End Sub

    Public Sub New(ByVal ID As Integer)

    End Sub

    ''' <summary>
    ''' Getters return exactly what was set, or Nothing until a value is assigned; no trimming or
    ''' formatting happens here.
    ''' </summary>
    Public Property t_businessProperty() As String
        Get
            Return t_business
        End Get
        Set(ByVal Value As String)
            t_business = Value
        End Set
    End Property

    Public Property t_created_byProperty() As String
        Get
            Return t_created_by
        End Get
        Set(ByVal Value As String)
            t_created_by = Value
        End Set
    End Property


    Public Property t_productProperty() As String
        Get
            Return t_product
        End Get
        Set(ByVal Value As String)
            t_product = Value
        End Set
    End Property


    Public Property t_history_1Property() As String
        Get
            Return t_history_1
        End Get
        Set(ByVal Value As String)
            t_history_1 = Value
        End Set
    End Property


    Public Property t_history_2Property() As String
        Get
            Return t_history_2
        End Get
        Set(ByVal Value As String)
            t_history_2 = Value
        End Set
    End Property


    Public Property t_todayProperty() As String
        Get
            Return t_today
        End Get
        Set(ByVal Value As String)
            t_today = Value
        End Set
    End Property

    Public Property t_stockProperty() As String
        Get
            Return t_stock
        End Get
        Set(ByVal Value As String)
            t_stock = Value
        End Set
    End Property


End Class
End Namespace
