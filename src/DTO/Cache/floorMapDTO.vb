Namespace DTO.Cache
''' <summary>
''' Six Integer fields with no properties; an unset field reads as zero.
''' </summary>
Public Class floorMapDTO

    Public ID As Integer
    Public t_level As Integer
    Public t_style As Integer
    Public tableNumber As Integer
    Public theX As Integer
    Public theY As Integer

End Class
End Namespace
