Namespace DTO.Order
Public Class partialPayDTO

    Private t_ID As Integer
    ''' <summary>
    ''' t_paidBy is Integer here but String in splitPayDTO, so values with the same name cannot move
    ''' between the two classes without conversion.
    ''' </summary>
    Private t_paidBy As Integer

    Public Property t_IDProperty() As Integer
        Get
            Return t_ID
        End Get
        Set(ByVal Value As Integer)
            t_ID = Value
        End Set
    End Property

    Public Property t_paidByProperty() As Integer
        Get
            Return t_paidBy
        End Get
        Set(ByVal Value As Integer)
            t_paidBy = Value
        End Set
    End Property

End Class
End Namespace
