' Orders reservation panel rows by the property whose name is passed in (e.g. "t_startingProperty").
Public Class sortByReservationNew
    Implements IComparer(Of DTO.Reservations.reservationPanelDTO)

    Private sortProperty As String

    Public Sub New(ByVal sortProperty As String)
        Me.sortProperty = sortProperty
    End Sub

    Public Function Compare(ByVal x As DTO.Reservations.reservationPanelDTO, ByVal y As DTO.Reservations.reservationPanelDTO) As Integer Implements IComparer(Of DTO.Reservations.reservationPanelDTO).Compare
        Return Comparer.Default.Compare(CallByName(x, sortProperty, CallType.Get), CallByName(y, sortProperty, CallType.Get))
    End Function

End Class
