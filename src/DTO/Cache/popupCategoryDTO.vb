' Carries one record of four values (an ID, a t_popupID, a name and an Integer t_loop), each held
' in a public field and mirrored by a read-write property over that same storage.
Namespace DTO.Cache
Public Class popupCategoryDTO

    ''' <summary>
    ''' The public fields and the ...Property wrappers below share storage, so a write through
    ''' either one is seen by both, and nothing is validated on the way in.
    ''' </summary>
    Public ID As Integer
    Public t_popupID As Integer
    Public t_name As String
    Public t_loop As Integer

    Public Sub New()

    End Sub

    Public Sub New(ByVal ID As Integer)

    End Sub

    ''' <summary>
    ''' Binding lists and grids read properties, not fields, so these wrappers are what bound
    ''' controls see; each one only copies the value in or out.
    ''' </summary>
    Public Property IDProperty() As Integer
        Get
            Return ID
        End Get
        Set(ByVal Value As Integer)
            ID = Value
        End Set
    End Property

    Public Property t_popupIDProperty() As Integer
        Get
            Return t_popupID
        End Get
        Set(ByVal Value As Integer)
            t_popupID = Value
        End Set
    End Property
    Public Property t_nameProperty() As String
        Get
            Return t_name
        End Get
        Set(ByVal Value As String)
            t_name = Value
        End Set
    End Property
    Public Property t_loopProperty() As Integer
        Get
            Return t_loop
        End Get
        Set(ByVal Value As Integer)
            t_loop = Value
        End Set
    End Property
End Class
End Namespace
