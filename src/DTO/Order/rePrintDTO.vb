Namespace DTO.Order
Public Class rePrintDTO

    Private ID As Integer
    Private t_table As String
    ''' <summary>
    ''' An unset t_date reads as Date.MinValue rather than Nothing.
    ''' </summary>
    Private t_date As Date
    ''' <summary>
    ''' t_orders is a single String, not a list. Several values have to be joined into one text by
    ''' whoever fills it and split again by whoever reads it.
    ''' </summary>
    Private t_orders As String
    Private t_staff As String

    ' In the order of frmSearch's reprint headings ID, Staff, Table, Date, Invoices; the staff is
    ' that of the first reprinted invoice's order.
    Public Property IDProperty() As Integer
        Get
            Return ID
        End Get
        Set(ByVal Value As Integer)
            ID = Value
        End Set
    End Property

    Public Property t_staffProperty() As String
        Get
            Return t_staff
        End Get
        Set(ByVal Value As String)
            t_staff = Value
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

    Public Property t_dateProperty() As Date
        Get
            Return t_date
        End Get
        Set(ByVal Value As Date)
            t_date = Value
        End Set
    End Property

    Public Property t_ordersProperty() As String
        Get
            Return t_orders
        End Get
        Set(ByVal Value As String)
            t_orders = Value
        End Set
    End Property

End Class
End Namespace
