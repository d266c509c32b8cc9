Namespace DTO.Customer
''' <summary>
''' Three private fields behind pass-through properties; ID and t_orderID are distinct Integers,
''' both zero until set, and t_name is Nothing until set.
''' </summary>
Public Class usualDTO

    Private ID As Integer
    Private t_name As String
    ''' <summary>
    ''' Kept apart from ID; setting one never changes the other.
    ''' </summary>
    Private t_orderID As Integer

    Public Property IDProperty() As Integer
        Get
            Return ID
        End Get
        Set(ByVal Value As Integer)
            ID = Value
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

    Public Property t_orderIDProperty() As Integer
        Get
            Return t_orderID
        End Get
        Set(ByVal Value As Integer)
            t_orderID = Value
        End Set
    End Property

End Class
End Namespace
