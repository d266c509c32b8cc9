Namespace DTO.SimplyTouchForTakeaway
''' <summary>
''' Declares no members, so an instance carries only its type and no data.
''' </summary>
Public Class docketOffersDTO

End Class
End Namespace
