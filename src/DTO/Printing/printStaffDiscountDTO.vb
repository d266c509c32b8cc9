Namespace DTO.Printing
Public Class printStaffDiscountDTO

    ''' <summary>
    ''' Text only; Nothing until set.
    ''' </summary>
    Private CreatedBy As String
    ''' <summary>
    ''' t_discount_total and t_discount are both Strings. Arithmetic on them needs Double.Parse or
    ''' Decimal.Parse first, which throws FormatException on non-numeric text.
    ''' </summary>
    Private t_discount_total As String
    Private t_discount As String
    ''' <summary>
    ''' t_inv is text, so ordering by it is by characters: "100" sorts before "99".
    ''' </summary>
    Private t_inv As String
    Private t_name As String
    Private t_note As String

    Public Property CreatedByProperty() As String
        Get
            Return CreatedBy
        End Get
        Set(ByVal Value As String)
            CreatedBy = Value
        End Set
    End Property

    Public Property t_discount_totalProperty() As String
        Get
            Return t_discount_total
        End Get
        Set(ByVal Value As String)
            t_discount_total = Value
        End Set
    End Property

    Public Property t_discountProperty() As String
        Get
            Return t_discount
        End Get
        Set(ByVal Value As String)
            t_discount = Value
        End Set
    End Property

    Public Property t_invProperty() As String
        Get
            Return t_inv
        End Get
        Set(ByVal Value As String)
            t_inv = Value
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

    Public Property t_noteProperty() As String
        Get
            Return t_note
        End Get
        Set(ByVal Value As String)
            t_note = Value
        End Set
    End Property

End Class
End Namespace
