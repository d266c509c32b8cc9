' Holds one name and one usage value as private strings, exposed only through two read-write
' properties.
Namespace DTO.Ingredients
Public Class ingredientDGDTO

    Private t_name As String
    Private t_usage As String
    Public Sub New()

    End Sub
    Public Sub New(ByVal t_staffID As Integer)

    End Sub


    Public Property t_nameProperty() As String
        Get
            Return t_name
        End Get
        Set(ByVal Value As String)
            t_name = Value
        End Set
    End Property
    ''' <summary>
    ''' t_usage is a String here, while ingredientUsuageDTO keeps a Double under the same name, so
    ''' moving values between them needs an explicit conversion.
    ''' </summary>
    Public Property t_usageProperty() As String
        Get
            Return t_usage
        End Get
        Set(ByVal Value As String)
            t_usage = Value
        End Set
    End Property

End Class
End Namespace
