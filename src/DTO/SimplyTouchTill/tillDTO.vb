Namespace DTO.SimplyTouchTill
''' <summary>
''' Wraps one Date, t_date, which stays at Date.MinValue until it is set.
''' </summary>
Public Class tillDTO

    Private t_date As Date

    Public Property t_dateProperty() As Date
        Get
            Return t_date
        End Get
        Set(ByVal Value As Date)
            t_date = Value
        End Set
    End Property

End Class
End Namespace
