' Holds one staff record: name and position text, Integer admin and default values with separate
' string forms, an Integer pass, a phone string, a day-month-year triple, two sets of cat,
' sub-cat, from and until Integers, and wages. Most fields are public and also exposed through
' properties, while t_defaultString and t_adminString are private and reachable only through
' theirs. Every property simply reads or writes its field, so no value is derived from another and
' nothing is validated.
Namespace DTO.Cache
Public Class staffDTO

    ''' <summary>
    ''' Public fields and properties share storage, so writing t_staffID directly is the same as
    ''' setting t_staffIDProperty.
    ''' </summary>
    Public t_staffID As Integer
    Public t_name As String
    Public t_position As String
    Public t_default As Integer
    Public t_admin As Integer
    ''' <summary>
    ''' t_defaultString and t_adminString are not kept in step with t_default and t_admin: setting
    ''' t_admin to 1 leaves t_adminString as it was, so code that shows the string form must set it
    ''' too.
    ''' </summary>
    Private t_defaultString As String
    Private t_adminString As String
    ''' <summary>
    ''' t_pass is a plain Integer, so leading zeros do not survive storage: text such as 0042
    ''' converted to fit here comes back as 42.
    ''' </summary>
    Public t_pass As Integer
    Public t_priority As Integer
    ''' <summary>
    ''' t_phone is a String rather than a number, so its characters, leading zeros and symbols
    ''' included, are kept as given.
    ''' </summary>
    Public t_phone As String
    ''' <summary>
    ''' Day, month and year are three independent Integers with no date check, so 31, 2 and any year
    ''' are accepted together, and a new object holds 0 in all three.
    ''' </summary>
    Public t_day As Integer
    Public t_month As Integer
    Public t_year As Integer
    Public t_cat As Integer
    Public t_sub_cat As Integer
    Public t_genius As Integer
    ''' <summary>
    ''' The _2 fields form a second set parallel to t_cat, t_sub_cat, t_from and t_until; nothing
    ''' here ties the two sets together or orders them.
    ''' </summary>
    Public t_cat_2 As Integer
    Public t_sub_cat_2 As Integer
    ''' <summary>
    ''' No check keeps t_from at or below t_until; for example, from 20 and until 8 are stored as
    ''' given.
    ''' </summary>
    Public t_from As Integer
    Public t_until As Integer
    Public t_from_2 As Integer
    Public t_until_2 As Integer
    ''' <summary>
    ''' Wages are Double, so amounts are binary approximations and should be rounded before display
    ''' or totals.
    ''' </summary>
    Public t_wages As Double

    Public Sub New()

    End Sub
    Public Sub New(ByVal t_pass As Integer, ByVal t_adminString As String, ByVal t_defaultString As String, ByVal t_admin As Integer, ByVal t_default As Integer, ByVal t_position As String, ByVal t_name As String, ByVal t_staffID As Integer)

    End Sub


    Public Property t_staffIDProperty() As Integer
        Get
            Return t_staffID
        End Get
        Set(ByVal Value As Integer)
            t_staffID = Value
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
    Public Property t_positionProperty() As String
        Get
            Return t_position
        End Get
        Set(ByVal Value As String)
            t_position = Value
        End Set
    End Property

    ''' <summary>
    ''' The only route to the private t_defaultString; it stores any string, Nothing included, and
    ''' does not touch t_default.
    ''' </summary>
    Public Property t_defaultStringProperty() As String
        Get
            Return t_defaultString
        End Get
        Set(ByVal Value As String)
            t_defaultString = Value
        End Set
    End Property

    Public Property t_adminStringProperty() As String
        Get
            Return t_adminString
        End Get
        Set(ByVal Value As String)
            t_adminString = Value
        End Set
    End Property
    Public Property t_adminProperty() As Integer
        Get
            Return t_admin
        End Get
        Set(ByVal Value As Integer)
            t_admin = Value
        End Set
    End Property
    Public Property t_defaultProperty() As Integer
        Get
            Return t_default
        End Get
        Set(ByVal Value As Integer)
            t_default = Value
        End Set
    End Property
    ''' <summary>
    ''' VB ignores case in identifiers, so the capital T still names this member, and no other
    ''' member here may share the name apart from case.
    ''' </summary>
    Public Property T_passProperty() As Integer
        Get
            Return t_pass
        End Get
        Set(ByVal Value As Integer)
            t_pass = Value
        End Set
    End Property
    Public Property t_priorityProperty() As Integer
        Get
            Return t_priority
        End Get
        Set(ByVal Value As Integer)
            t_priority = Value
        End Set
    End Property
    Public Property t_phoneProperty() As String
        Get
            Return t_phone
        End Get
        Set(ByVal Value As String)
            t_phone = Value
        End Set
    End Property
    Public Property t_dayProperty() As Integer
        Get
            Return t_day
        End Get
        Set(ByVal Value As Integer)
            t_day = Value
        End Set
    End Property
    Public Property t_monthProperty() As Integer
        Get
            Return t_month
        End Get
        Set(ByVal Value As Integer)
            t_month = Value
        End Set
    End Property
    Public Property t_yearProperty() As Integer
        Get
            Return t_year
        End Get
        Set(ByVal Value As Integer)
            t_year = Value
        End Set
    End Property
    Public Property t_catProperty() As Integer
        Get
            Return t_cat
        End Get
        Set(ByVal Value As Integer)
            t_cat = Value
        End Set
    End Property
    Public Property t_sub_catProperty() As Integer
        Get
            Return t_sub_cat
        End Get
        Set(ByVal Value As Integer)
            t_sub_cat = Value
        End Set
    End Property
    Public Property t_geniusProperty() As Integer
        Get
            Return t_genius
        End Get
        Set(ByVal Value As Integer)
            t_genius = Value
        End Set
    End Property

    Public Property t_cat_2Property() As Integer
        Get
            Return t_cat_2
        End Get
        Set(ByVal Value As Integer)
            t_cat_2 = Value
        End Set
    End Property
    Public Property t_sub_cat_2Property() As Integer
        Get
            Return t_sub_cat_2
        End Get
        Set(ByVal Value As Integer)
            t_sub_cat_2 = Value
        End Set
    End Property
    Public Property t_fromProperty() As Integer
        Get
            Return t_from
        End Get
        Set(ByVal Value As Integer)
            t_from = Value
        End Set
    End Property
    Public Property t_untilProperty() As Integer
        Get
            Return t_until
        End Get
        Set(ByVal Value As Integer)
            t_until = Value
        End Set
    End Property

    Public Property t_from_2Property() As Integer
        Get
            Return t_from_2
        End Get
        Set(ByVal Value As Integer)
            t_from_2 = Value
        End Set
    End Property
    Public Property t_until_2Property() As Integer
        Get
            Return t_until_2
        End Get
        Set(ByVal Value As Integer)
            t_until_2 = Value
        End Set
    End Property

    Public Property t_wagesProperty() As Double
        Get
            Return t_wages
        End Get
        Set(ByVal Value As Double)
            t_wages = Value
        End Set
    End Property
End Class
End Namespace
