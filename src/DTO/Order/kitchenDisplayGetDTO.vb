Namespace DTO.Order
Public Class kitchenDisplayGetDTO


End Class
End Namespace
