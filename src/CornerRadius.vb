''' <summary>
''' Four corner radii as public fields, all set to one value by the constructor and changeable
''' separately.
''' </summary>
Public Class CornerRadius

    Public TopLeft As Integer
    Public TopRight As Integer
    Public BottomLeft As Integer
    Public BottomRight As Integer

    Public Sub New(ByVal radius As Integer)
        TopLeft = radius
        TopRight = radius
        BottomLeft = radius
        BottomRight = radius
    End Sub

End Class
