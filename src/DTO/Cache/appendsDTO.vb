Namespace DTO.Cache
''' <summary>
''' Public fields only, so callers read and set each value directly with no checks.
''' </summary>
Public Class appendsDTO

    Public ID As Integer
    Public t_color As Integer
    Public t_cost As Double
    Public t_item As String
    Public t_show As Integer

End Class
End Namespace
