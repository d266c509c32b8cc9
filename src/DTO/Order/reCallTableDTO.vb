Namespace DTO.Order
Public Class reCallTableDTO

    Private t_orderID As Integer
    ''' <summary>
    ''' t_table is a String, so values compare as text: in ordinal order "10" sorts before "9".
    ''' </summary>
    Private t_table As String
    Private t_total As Double
    ''' <summary>
    ''' An unset t_date reads as Date.MinValue, so sorting by date puts such rows first.
    ''' </summary>
    Private t_date As Date

    Public Property t_orderIDProperty() As Integer
        Get
            Return t_orderID
        End Get
        Set(ByVal Value As Integer)
            t_orderID = Value
        End Set
    End Property

    Public Property t_tableProperty() As String
        Get
            Return t_table
        End Get
        Set(ByVal Value As String)
            t_table = Value
        End Set
    End Property

    Public Property t_totalProperty() As Double
        Get
            Return t_total
        End Get
        Set(ByVal Value As Double)
            t_total = Value
        End Set
    End Property

    Public Property t_dateProperty() As Date
        Get
            Return t_date
        End Get
        Set(ByVal Value As Date)
            t_date = Value
        End Set
    End Property

End Class
End Namespace
