Namespace DTO.Printing
''' <summary>
''' Every member except t_lineVisible is a String, so values arrive already formatted and pass
''' through unchanged; no number or date formatting happens in this class.
''' </summary>
Public Class printOrderSmallDTO

    Private T_address As String
    Private T_businessName As String
    ''' <summary>
    ''' T_date is a String, unlike the Date fields in the Order classes, so its layout is whatever
    ''' the setter supplied and it cannot be used for date arithmetic without parsing.
    ''' </summary>
    Private T_date As String
    Private t_docketInformation As String
    ''' <summary>
    ''' Integer with default 0; the setter accepts any value, not only 0 and 1.
    ''' </summary>
    Private t_lineVisible As Integer
    Private T_notes As String
    ''' <summary>
    ''' The price is text, so summing prices needs parsing. Double.Parse reads "4,50" and "4.50"
    ''' differently depending on the current culture.
    ''' </summary>
    Private TheLinePrice As String
    ''' <summary>
    ''' TheLine and TheLinePrice are separate fields; nothing keeps a line paired with its price.
    ''' </summary>
    Private TheLine As String

    Public Property T_addressProperty() As String
        Get
            Return T_address
        End Get
        Set(ByVal Value As String)
            T_address = Value
        End Set
    End Property

    Public Property T_businessNameProperty() As String
        Get
            Return T_businessName
        End Get
        Set(ByVal Value As String)
            T_businessName = Value
        End Set
    End Property

    Public Property T_dateProperty() As String
        Get
            Return T_date
        End Get
        Set(ByVal Value As String)
            T_date = Value
        End Set
    End Property

    Public Property t_docketInformationProperty() As String
        Get
            Return t_docketInformation
        End Get
        Set(ByVal Value As String)
            t_docketInformation = Value
        End Set
    End Property

    Public Property t_lineVisibleProperty() As Integer
        Get
            Return t_lineVisible
        End Get
        Set(ByVal Value As Integer)
            t_lineVisible = Value
        End Set
    End Property

    Public Property T_notesProperty() As String
        Get
            Return T_notes
        End Get
        Set(ByVal Value As String)
            T_notes = Value
        End Set
    End Property

    Public Property TheLinePriceProperty() As String
        Get
            Return TheLinePrice
        End Get
        Set(ByVal Value As String)
            TheLinePrice = Value
        End Set
    End Property

    Public Property TheLineProperty() As String
        Get
            Return TheLine
        End Get
        Set(ByVal Value As String)
            TheLine = Value
        End Set
    End Property

End Class
End Namespace
