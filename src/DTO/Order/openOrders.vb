Namespace DTO.Order
''' <summary>
''' Five private fields behind properties that store and return values unchanged.
''' </summary>
Public Class openOrders

    ''' <summary>
    ''' Integer rather than Boolean, so any whole number is accepted; an unset value reads 0.
    ''' </summary>
    Private isPrinted As Integer
    ''' <summary>
    ''' String, so it is shown as text and cannot be used in arithmetic without parsing.
    ''' </summary>
    Private MinuteDifference As String
    ''' <summary>
    ''' OrderID and theOrderID are two separate Integer fields with their own properties; setting
    ''' one leaves the other at its old value or 0.
    ''' </summary>
    Private OrderID As Integer
    Private TableName As String
    Private theOrderID As Integer

    Public Property isPrintedProperty() As Integer
        Get
            Return isPrinted
        End Get
        Set(ByVal Value As Integer)
            isPrinted = Value
        End Set
    End Property

    Public Property MinuteDifferenceProperty() As String
        Get
            Return MinuteDifference
        End Get
        Set(ByVal Value As String)
            MinuteDifference = Value
        End Set
    End Property

    Public Property OrderIDProperty() As Integer
        Get
            Return OrderID
        End Get
        Set(ByVal Value As Integer)
            OrderID = Value
        End Set
    End Property

    Public Property TableNameProperty() As String
        Get
            Return TableName
        End Get
        Set(ByVal Value As String)
            TableName = Value
        End Set
    End Property

    Public Property theOrderIDProperty() As Integer
        Get
            Return theOrderID
        End Get
        Set(ByVal Value As Integer)
            theOrderID = Value
        End Set
    End Property

End Class
End Namespace
