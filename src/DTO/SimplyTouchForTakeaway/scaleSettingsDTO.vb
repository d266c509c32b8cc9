Namespace DTO.SimplyTouchForTakeaway
''' <summary>
''' Holds a single Integer, isActive, which starts at 0 and is stored without any range check.
''' </summary>
Public Class scaleSettingsDTO

    Private isActive As Integer

    Public Property isActiveProperty() As Integer
        Get
            Return isActive
        End Get
        Set(ByVal Value As Integer)
            isActive = Value
        End Set
    End Property

End Class
End Namespace
