Namespace DTO.SimplyTouchForTakeaway
''' <summary>
''' Wraps a single tableName String that starts as Nothing and is stored unchanged, even when empty.
''' </summary>
Public Class tableNamesDTO

    Private tableName As String

    Public Property tableNameProperty() As String
        Get
            Return tableName
        End Get
        Set(ByVal Value As String)
            tableName = Value
        End Set
    End Property

End Class
End Namespace
