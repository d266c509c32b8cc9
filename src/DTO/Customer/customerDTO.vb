Namespace DTO.Customer
''' <summary>
''' Each value lives in a public field and is also wrapped by a same-named property ending in
''' Property; both reach the same storage, so a write through either is seen by the other.
''' </summary>
Public Class customerDTO

    ''' <summary>
    ''' Integer here, while the Cache customerDTO holds t_customerID as a String, so moving a value
    ''' between them needs a conversion.
    ''' </summary>
    Public t_customerID As Integer
    Public t_customer_name As String
    ''' <summary>
    ''' The three address lines, city, postcode, region and country each end in _1; this class has
    ''' no second set of these fields.
    ''' </summary>
    Public t_add1_1 As String
    Public t_add2_1 As String
    Public t_add3_1 As String
    Public t_city_1 As String
    Public t_postcode_1 As String
    Public t_region_1 As String
    Public t_country_1 As String
    ''' <summary>
    ''' t_salut, t_name and t_surname are kept apart from t_customer_name, and nothing in the class
    ''' keeps them in step.
    ''' </summary>
    Public t_salut As String
    Public t_name As String
    Public t_surname As String
    Public t_company As String
    Public t_email As String
    Public t_phone As String
    Public t_mobile As String
    Public t_account As String
    ''' <summary>
    ''' Integer here, against String in the Cache customerDTO.
    ''' </summary>
    Public t_show As Integer
    ''' <summary>
    ''' String rather than Integer, unlike t_customerID, so its value is kept exactly as text.
    ''' </summary>
    Public t_loyaltyID As String
    ''' <summary>
    ''' Integer, so only whole-number discounts can be stored here.
    ''' </summary>
    Public t_loyaltyDiscount As Integer
    ''' <summary>
    ''' Day, month and year are three separate Integer fields; nothing in the class checks that they
    ''' form a real date, so day 31 with month 2 is stored as given, and unset parts read as zero.
    ''' </summary>
    Public t_day As Integer
    Public t_month As Integer
    Public t_year As Integer
    ''' <summary>
    ''' The only private field; code outside the class reaches it solely through t_spare1Property.
    ''' </summary>
    Private t_spare1 As String

    ' t_spare columns: the grid addresses columns up to 23.
    Public Property t_customerIDProperty() As Integer
        Get
            Return t_customerID
        End Get
        Set(ByVal Value As Integer)
            t_customerID = Value
        End Set
    End Property

    ''' <summary>
    ''' Like every property here, the getter returns the field and the setter stores Value
    ''' unchanged, with no validation, trimming or change notice.
    ''' </summary>
    Public Property t_customer_nameProperty() As String
        Get
            Return t_customer_name
        End Get
        Set(ByVal Value As String)
            t_customer_name = Value
        End Set
    End Property

    ''' <summary>
    ''' String properties return Nothing until set, not an empty string, so callers that concatenate
    ''' them or call methods on them must allow for that.
    ''' </summary>
    Public Property t_add1_1Property() As String
        Get
            Return t_add1_1
        End Get
        Set(ByVal Value As String)
            t_add1_1 = Value
        End Set
    End Property

    Public Property t_add2_1Property() As String
        Get
            Return t_add2_1
        End Get
        Set(ByVal Value As String)
            t_add2_1 = Value
        End Set
    End Property

    Public Property t_add3_1Property() As String
        Get
            Return t_add3_1
        End Get
        Set(ByVal Value As String)
            t_add3_1 = Value
        End Set
    End Property

    Public Property t_city_1Property() As String
        Get
            Return t_city_1
        End Get
        Set(ByVal Value As String)
            t_city_1 = Value
        End Set
    End Property

    Public Property t_postcode_1Property() As String
        Get
            Return t_postcode_1
        End Get
        Set(ByVal Value As String)
            t_postcode_1 = Value
        End Set
    End Property

    Public Property t_region_1Property() As String
        Get
            Return t_region_1
        End Get
        Set(ByVal Value As String)
            t_region_1 = Value
        End Set
    End Property

    Public Property t_country_1Property() As String
        Get
            Return t_country_1
        End Get
        Set(ByVal Value As String)
            t_country_1 = Value
        End Set
    End Property

    Public Property t_salutProperty() As String
        Get
            Return t_salut
        End Get
        Set(ByVal Value As String)
            t_salut = Value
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

    Public Property t_surnameProperty() As String
        Get
            Return t_surname
        End Get
        Set(ByVal Value As String)
            t_surname = Value
        End Set
    End Property

    Public Property t_companyProperty() As String
        Get
            Return t_company
        End Get
        Set(ByVal Value As String)
            t_company = Value
        End Set
    End Property

    Public Property t_emailProperty() As String
        Get
            Return t_email
        End Get
        Set(ByVal Value As String)
            t_email = Value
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

    Public Property t_mobileProperty() As String
        Get
            Return t_mobile
        End Get
        Set(ByVal Value As String)
            t_mobile = Value
        End Set
    End Property

    Public Property t_accountProperty() As String
        Get
            Return t_account
        End Get
        Set(ByVal Value As String)
            t_account = Value
        End Set
    End Property

    Public Property t_showProperty() As Integer
        Get
            Return t_show
        End Get
        Set(ByVal Value As Integer)
            t_show = Value
        End Set
    End Property

    Public Property t_loyaltyIDProperty() As String
        Get
            Return t_loyaltyID
        End Get
        Set(ByVal Value As String)
            t_loyaltyID = Value
        End Set
    End Property

    Public Property t_loyaltyDiscountProperty() As Integer
        Get
            Return t_loyaltyDiscount
        End Get
        Set(ByVal Value As Integer)
            t_loyaltyDiscount = Value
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

    ''' <summary>
    ''' Exposes the private t_spare1; whatever is assigned is kept as text.
    ''' </summary>
    Public Property t_spare1Property() As String
        Get
            Return t_spare1
        End Get
        Set(ByVal Value As String)
            t_spare1 = Value
        End Set
    End Property

End Class
End Namespace
