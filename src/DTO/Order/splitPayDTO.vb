Namespace DTO.Order
Public Class splitPayDTO

    ''' <summary>
    ''' Double, so amounts split across several payers can fail to add back to the exact total
    ''' without rounding: 0.1 + 0.2 gives 0.30000000000000004.
    ''' </summary>
    Private t_amount As Double
    ''' <summary>
    ''' t_paidBy is String here, whereas partialPayDTO stores a t_paidBy as Integer.
    ''' </summary>
    Private t_paidBy As String

    Public Property t_amountProperty() As Double
        Get
            Return t_amount
        End Get
        Set(ByVal Value As Double)
            t_amount = Value
        End Set
    End Property

    Public Property t_paidByProperty() As String
        Get
            Return t_paidBy
        End Get
        Set(ByVal Value As String)
            t_paidBy = Value
        End Set
    End Property

End Class
End Namespace
