Namespace DTO.Product
''' <summary>
''' Has only two public fields and no properties; Product starts as Nothing and Total as 0.
''' </summary>
Public Class productWeightDTO

    Public Product As String
    Public Total As Double

End Class
End Namespace
