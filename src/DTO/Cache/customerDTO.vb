Namespace DTO.Cache
''' <summary>
''' Shares its name with DTO.Customer.customerDTO, so code importing both namespaces must qualify
''' it; unlike that class it has no properties.
''' </summary>
Public Class customerDTO

    Public t_account As String
    Public t_add1_1 As String
    Public t_add2_1 As String
    Public t_add3_1 As String
    Public t_city_1 As String
    Public t_company As String
    Public t_country_1 As String
    Public t_customer_name As String
    ''' <summary>
    ''' Held as String here, while the other customerDTO keeps t_customerID as Integer.
    ''' </summary>
    Public t_customerID As String
    Public t_day As Integer
    Public t_email As String
    Public t_loyaltyDiscount As Integer
    Public t_loyaltyID As String
    Public t_mobile As String
    Public t_month As Integer
    Public t_name As String
    Public t_phone As String
    Public t_postcode_1 As String
    Public t_region_1 As String
    Public t_salut As String
    ''' <summary>
    ''' Also String here, against Integer in the other customerDTO.
    ''' </summary>
    Public t_show As String
    Public t_surname As String
    Public t_year As Integer

    ' t_spare columns: the grid addresses columns up to 23.
End Class
End Namespace
