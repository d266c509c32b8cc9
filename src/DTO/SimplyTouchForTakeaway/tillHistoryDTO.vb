Namespace DTO.SimplyTouchForTakeaway
''' <summary>
''' Has no fields or properties, so an instance carries no data.
''' </summary>
Public Class tillHistoryDTO

End Class
End Namespace
