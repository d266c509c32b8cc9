Namespace DTO.Order
Public Class reCallTableDTO


End Class
End Namespace
