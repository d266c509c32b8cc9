' Orders cart lines by the property whose name is passed in (e.g. "t_indexProperty").
Public Class sortCartItems
    Implements IComparer(Of DTO.Product.cartDTO)

    Private sortProperty As String

    Public Sub New(ByVal sortProperty As String)
        Me.sortProperty = sortProperty
    End Sub

    Public Function Compare(ByVal x As DTO.Product.cartDTO, ByVal y As DTO.Product.cartDTO) As Integer Implements IComparer(Of DTO.Product.cartDTO).Compare
        Return Comparer.Default.Compare(CallByName(x, sortProperty, CallType.Get), CallByName(y, sortProperty, CallType.Get))
    End Function

End Class
