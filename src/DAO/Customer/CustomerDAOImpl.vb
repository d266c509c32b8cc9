' Reads and writes customer records, loyalty-ledger entries, saved customer orders ("usuals"),
' gift vouchers and order totals in a SQL Server database through ADO.NET. Each method builds one
' SQL statement and runs it on the shared DBConnection field. It then maps the rows into DTOs or a
' single number and closes the connection in its Finally block. Because every method opens that
' same connection object, one call must finish before the next starts on the same instance. Errors
' are logged through errorDAO with a short code prefix instead of being rethrown, so a failed call
' returns an empty list, a partial list or the numeric default.
Option Explicit On
Imports System.Data.SqlClient
Imports jalraTix.Common
Imports jalraTix.DTO.Customer

Namespace DAO.Customer
''' <summary>
''' Each public function is bound to the customerDAO member of the same name through its Implements
''' clause.
''' </summary>
Public Class CustomerDAOImpl
    Implements customerDAO

    ''' <summary>
    ''' Connection used by every method here; each method opens it just before executing and closes
    ''' it in Finally, so it is closed again between calls.
    ''' </summary>
    Dim DBConnection As New SqlConnection(Constants.dbConnectionString)
    Dim DBConnection1 As New SqlConnection(Constants.dbConnectionString)
    ''' <summary>
    ''' Logger used by the catch blocks; each passes a distinct code such as "F5" plus the exception
    ''' message, and no method rethrows afterwards.
    ''' </summary>
    Public errorDAO As New jalraTix.DAO.simplyTouchForTakeaway.simplyTouchDAOImpl

    ''' <summary>
    ''' Picks one of several SELECTs by exact match of searchOption, then maps each returned row
    ''' into a customerDTO; any unrecognised searchOption (including Nothing) falls through to
    ''' record navigation driven by nextDirection and nextID.
    ''' </summary>
    Public Function getCustomer(ByVal searchQuery As String, ByVal searchOption As String, ByVal nextID As Integer, ByVal nextDirection As Integer) As List(Of customerDTO) Implements customerDAO.getCustomer
        Dim query As String = ""

        ' Every branch selects the same columns wrapped in ISNULL, so the mapping below never
        ' meets DBNull: text becomes empty, numeric fields become '0' and a missing birth date
        ' becomes day 1, month 1, year 1940.
        If searchOption = "customer ID" Then

            ' Exact match on the customer ID, limited to visible customers (t_show = 1).
            query = "SELECT isnull([t_day], '1') as [t_day],isnull([t_month], '1') as [t_month],isnull([t_year], '1940') as [t_year], isnull([t_company], '') as [t_company],isnull([t_loyaltyID], '') as [t_loyaltyID],isnull([t_loyaltyDiscount], '0') as [t_loyaltyDiscount],isnull([t_customerID], '0') as [t_customerID],isnull([t_salut], '') as [t_salut],isnull([t_name], '') as [t_name],isnull([t_surname], '') as [t_surname],isnull([t_phone], '') as [t_phone],isnull([t_mobile], '') as [t_mobile],isnull([t_email], '') as [t_email],isnull([t_add1_1], '') as [t_add1_1],isnull([t_add2_1], '') as [t_add2_1],isnull([t_add3_1], '') as [t_add3_1],isnull([t_city_1], '') as [t_city_1],isnull([t_postcode_1], '') as [t_postcode_1],isnull([t_region_1], '') as [t_region_1],isnull([t_country_1], '') as [t_country_1],isnull([t_account], '0') as [t_account],isnull([t_show], '0') as [t_show],isnull([t_mobile], '') as [t_mobile] FROM  [customers] where [t_customerID] = @searchQuery and t_show = 1 order by t_customerID desc"

        ElseIf searchOption = "Loyalty Card Number" Then

            ' Exact match on the loyalty card number, again only visible customers, lowest ID
            ' first.
            query = "SELECT isnull([t_day], '1') as [t_day],isnull([t_month], '1') as [t_month],isnull([t_year], '1940') as [t_year], isnull([t_company], '') as [t_company],isnull([t_loyaltyID], '') as [t_loyaltyID],isnull([t_loyaltyDiscount], '0') as [t_loyaltyDiscount],isnull([t_customerID], '0') as [t_customerID],isnull([t_salut], '') as [t_salut],isnull([t_name], '') as [t_name],isnull([t_surname], '') as [t_surname],isnull([t_phone], '') as [t_phone],isnull([t_mobile], '') as [t_mobile],isnull([t_email], '') as [t_email],isnull([t_add1_1], '') as [t_add1_1],isnull([t_add2_1], '') as [t_add2_1],isnull([t_add3_1], '') as [t_add3_1],isnull([t_city_1], '') as [t_city_1],isnull([t_postcode_1], '') as [t_postcode_1],isnull([t_region_1], '') as [t_region_1],isnull([t_country_1], '') as [t_country_1],isnull([t_account], '0') as [t_account],isnull([t_show], '0') as [t_show],isnull([t_mobile], '') as [t_mobile] FROM  [customers] where t_loyaltyID = @searchQuery and t_show = 1 order by t_customerID asc"

        ElseIf searchOption = "Name / Phone Number" Then
            ' Substring match on name, surname, company, mobile or phone; the wildcards are added
            ' in SQL around the parameter and the collation makes it case-insensitive, so "smi"
            ' finds "Smith". An empty search becomes '%%', which matches every row where at least
            ' one of those five columns is not NULL.
            query = "SELECT isnull([t_day], '1') as [t_day],isnull([t_month], '1') as [t_month],isnull([t_year], '1940') as [t_year], isnull([t_company], '') as [t_company],isnull([t_loyaltyID], '') as [t_loyaltyID],isnull([t_loyaltyDiscount], '0') as [t_loyaltyDiscount],isnull([t_customerID], '0') as [t_customerID],isnull([t_salut], '') as [t_salut],isnull([t_name], '') as [t_name],isnull([t_surname], '') as [t_surname],isnull([t_phone], '') as [t_phone],isnull([t_mobile], '') as [t_mobile],isnull([t_email], '') as [t_email],isnull([t_add1_1], '') as [t_add1_1],isnull([t_add2_1], '') as [t_add2_1],isnull([t_add3_1], '') as [t_add3_1],isnull([t_city_1], '') as [t_city_1],isnull([t_postcode_1], '') as [t_postcode_1],isnull([t_region_1], '') as [t_region_1],isnull([t_country_1], '') as [t_country_1],isnull([t_account], '0') as [t_account],isnull([t_show], '0') as [t_show],isnull([t_mobile], '') as [t_mobile] FROM  [customers] where (t_name like ('%' + @searchQuery + '%') COLLATE SQL_Latin1_General_CP1_CI_AS or t_surname like ('%' + @searchQuery + '%') COLLATE SQL_Latin1_General_CP1_CI_AS or t_company like ('%' + @searchQuery + '%') COLLATE SQL_Latin1_General_CP1_CI_AS or t_mobile like ('%' + @searchQuery + '%') COLLATE SQL_Latin1_General_CP1_CI_AS or t_phone like ('%' + @searchQuery + '%') COLLATE SQL_Latin1_General_CP1_CI_AS) and t_show = 1 order by t_customerID asc"

        ElseIf searchOption = "Show All" Then

            ' Returns at most 200 visible customers, and because the order is ascending these are
            ' the ones with the lowest IDs.
            query = "SELECT top 200 isnull([t_day], '1') as [t_day],isnull([t_month], '1') as [t_month],isnull([t_year], '1940') as [t_year], isnull([t_company], '') as [t_company],isnull([t_loyaltyID], '') as [t_loyaltyID],isnull([t_loyaltyDiscount], '0') as [t_loyaltyDiscount],isnull([t_customerID], '0') as [t_customerID],isnull([t_salut], '') as [t_salut],isnull([t_name], '') as [t_name],isnull([t_surname], '') as [t_surname],isnull([t_phone], '') as [t_phone],isnull([t_mobile], '') as [t_mobile],isnull([t_email], '') as [t_email],isnull([t_add1_1], '') as [t_add1_1],isnull([t_add2_1], '') as [t_add2_1],isnull([t_add3_1], '') as [t_add3_1],isnull([t_city_1], '') as [t_city_1],isnull([t_postcode_1], '') as [t_postcode_1],isnull([t_region_1], '') as [t_region_1],isnull([t_country_1], '') as [t_country_1],isnull([t_account], '0') as [t_account],isnull([t_show], '0') as [t_show],isnull([t_mobile], '') as [t_mobile] FROM  [customers] where t_show = 1 order by t_customerID asc"

        Else
            ' Navigation returns at most one row: 1 gives the lowest visible ID and 4 the highest.
            ' 2 gives the nearest ID below nextID and 3 the nearest above. With visible IDs 3, 7
            ' and 9 and nextID 7, previous gives 3 and next gives 9. From 9, next gives an empty
            ' list. Any other nextDirection leaves the query empty, so execution throws, the error
            ' is logged and the list comes back empty.
            If nextDirection = 1 Then ' first
                query = "SELECT top 1 isnull([t_day], '1') as [t_day],isnull([t_month], '1') as [t_month],isnull([t_year], '1940') as [t_year], isnull([t_company], '') as [t_company],isnull([t_loyaltyID], '') as [t_loyaltyID],isnull([t_loyaltyDiscount], '0') as [t_loyaltyDiscount],isnull([t_customerID], '0') as [t_customerID],isnull([t_salut], '') as [t_salut],isnull([t_name], '') as [t_name],isnull([t_surname], '') as [t_surname],isnull([t_phone], '') as [t_phone],isnull([t_mobile], '') as [t_mobile],isnull([t_email], '') as [t_email],isnull([t_add1_1], '') as [t_add1_1],isnull([t_add2_1], '') as [t_add2_1],isnull([t_add3_1], '') as [t_add3_1],isnull([t_city_1], '') as [t_city_1],isnull([t_postcode_1], '') as [t_postcode_1],isnull([t_region_1], '') as [t_region_1],isnull([t_country_1], '') as [t_country_1],isnull([t_account], '0') as [t_account],isnull([t_show], '0') as [t_show],isnull([t_mobile], '') as [t_mobile] FROM  [customers] where t_show = 1 order by t_customerID asc"
            ElseIf nextDirection = 2 Then 'previous
                ' nextID is an Integer, so only digits are placed in the text; "desc" with TOP 1
                ' picks the closest lower ID.
                query = "SELECT top 1 isnull([t_day], '1') as [t_day],isnull([t_month], '1') as [t_month],isnull([t_year], '1940') as [t_year], isnull([t_company], '') as [t_company],isnull([t_loyaltyID], '') as [t_loyaltyID],isnull([t_loyaltyDiscount], '0') as [t_loyaltyDiscount],isnull([t_customerID], '0') as [t_customerID],isnull([t_salut], '') as [t_salut],isnull([t_name], '') as [t_name],isnull([t_surname], '') as [t_surname],isnull([t_phone], '') as [t_phone],isnull([t_mobile], '') as [t_mobile],isnull([t_email], '') as [t_email],isnull([t_add1_1], '') as [t_add1_1],isnull([t_add2_1], '') as [t_add2_1],isnull([t_add3_1], '') as [t_add3_1],isnull([t_city_1], '') as [t_city_1],isnull([t_postcode_1], '') as [t_postcode_1],isnull([t_region_1], '') as [t_region_1],isnull([t_country_1], '') as [t_country_1],isnull([t_account], '0') as [t_account],isnull([t_show], '0') as [t_show],isnull([t_mobile], '') as [t_mobile] FROM  [customers] where t_customerID < " & nextID & " and t_show = 1 order by t_customerID desc"
            ElseIf nextDirection = 3 Then 'next
                ' "asc" with TOP 1 picks the closest higher ID.
                query = "SELECT top 1 isnull([t_day], '1') as [t_day],isnull([t_month], '1') as [t_month],isnull([t_year], '1940') as [t_year], isnull([t_company], '') as [t_company],isnull([t_loyaltyID], '') as [t_loyaltyID],isnull([t_loyaltyDiscount], '0') as [t_loyaltyDiscount],isnull([t_customerID], '0') as [t_customerID],isnull([t_salut], '') as [t_salut],isnull([t_name], '') as [t_name],isnull([t_surname], '') as [t_surname],isnull([t_phone], '') as [t_phone],isnull([t_mobile], '') as [t_mobile],isnull([t_email], '') as [t_email],isnull([t_add1_1], '') as [t_add1_1],isnull([t_add2_1], '') as [t_add2_1],isnull([t_add3_1], '') as [t_add3_1],isnull([t_city_1], '') as [t_city_1],isnull([t_postcode_1], '') as [t_postcode_1],isnull([t_region_1], '') as [t_region_1],isnull([t_country_1], '') as [t_country_1],isnull([t_account], '0') as [t_account],isnull([t_show], '0') as [t_show],isnull([t_mobile], '') as [t_mobile] FROM  [customers] where t_customerID > " & nextID & " and t_show = 1 order by t_customerID asc"
            ElseIf nextDirection = 4 Then 'last
                query = "SELECT top 1 isnull([t_day], '1') as [t_day],isnull([t_month], '1') as [t_month],isnull([t_year], '1940') as [t_year], isnull([t_company], '') as [t_company],isnull([t_loyaltyID], '') as [t_loyaltyID],isnull([t_loyaltyDiscount], '0') as [t_loyaltyDiscount],isnull([t_customerID], '0') as [t_customerID],isnull([t_salut], '') as [t_salut],isnull([t_name], '') as [t_name],isnull([t_surname], '') as [t_surname],isnull([t_phone], '') as [t_phone],isnull([t_mobile], '') as [t_mobile],isnull([t_email], '') as [t_email],isnull([t_add1_1], '') as [t_add1_1],isnull([t_add2_1], '') as [t_add2_1],isnull([t_add3_1], '') as [t_add3_1],isnull([t_city_1], '') as [t_city_1],isnull([t_postcode_1], '') as [t_postcode_1],isnull([t_region_1], '') as [t_region_1],isnull([t_country_1], '') as [t_country_1],isnull([t_account], '0') as [t_account],isnull([t_show], '0') as [t_show],isnull([t_mobile], '') as [t_mobile] FROM  [customers] where t_show = 1 order by t_customerID desc"
            End If
        End If

        Dim command As New SqlCommand(query, DBConnection)
        ' The parameter is added on every branch, including those whose SQL does not use it;
        ' Nothing is turned into an empty string so the parameter always carries a value.
        command.Parameters.AddWithValue("@searchQuery", If(searchQuery, ""))
        Dim customerList As New List(Of customerDTO)
        Dim customer As customerDTO
        Dim reader As SqlDataReader

        Try
            ' Opening throws if the shared connection is already open; that case is caught and
            ' logged like any query failure.
            command.Connection.Open()

            ' Execute the DataReader and access the data.
            reader = command.ExecuteReader()

            ' Each field is converted from the reader's Object value. The display name joins name
            ' and surname with a space, so name "Ann" with an empty surname gives "Ann ". Account,
            ' ID and show flag pass through CStr and then CInt, which works whether the column
            ' comes back as a number or as the '0' string default.
            While reader.Read()

                customer = New customerDTO With {
                    .t_companyProperty = reader("t_company"),
                    .t_customer_nameProperty = reader("t_name") & " " & reader("t_surname"),
                    .t_add1_1Property = reader("t_add1_1"),
                    .t_add2_1Property = reader("t_add2_1"),
                    .t_add3_1Property = reader("t_add3_1"),
                    .t_city_1Property = reader("t_city_1"),
                    .t_country_1Property = reader("t_country_1"),
                    .t_postcode_1Property = reader("t_postcode_1"),
                    .t_region_1Property = reader("t_region_1"),
                    .t_salutProperty = reader("t_salut"),
                    .t_nameProperty = reader("t_name"),
                    .t_surnameProperty = reader("t_surname"),
                    .t_emailProperty = reader("t_email"),
                    .t_phoneProperty = reader("t_phone"),
                    .t_mobileProperty = reader("t_mobile"),
                    .t_accountProperty = CInt(CStr(reader("t_account"))),
                    .t_customerIDProperty = CInt(CStr(reader("t_customerID"))),
                    .t_showProperty = CInt(CStr(reader("t_show"))),
                    .t_loyaltyIDProperty = reader("t_loyaltyID"),
                    .t_loyaltyDiscountProperty = reader("t_loyaltyDiscount"),
                    .t_dayProperty = reader("t_day"),
                    .t_monthProperty = reader("t_month"),
                    .t_yearProperty = reader("t_year")
                }
                ' Rows are added one at a time, so if a later row fails to convert, the rows
                ' already read are still returned.
                customerList.Add(customer)

            End While

        Catch ex As Exception
            ' The failure is only logged; the caller gets whatever list was built so far.
            errorDAO.insertError("F5 " & ex.Message)
        Finally
            ' Runs on success and failure alike, leaving the shared connection closed for the next
            ' method.
            command.Connection.Close()
        End Try
        Return customerList
    End Function

    ''' <summary>
    ''' Balance is the sum of charges minus the sum of totals in the customer's ledger rows. Charges
    ''' of 50 against totals of 20 and 45 give 50 - 65 = -15; a negative balance is what
    ''' getCustomerOwings reports as owing. With no rows, ISNULL makes it 0 - 0 = 0.
    ''' </summary>
    Public Function getTotalCreditRemaining(ByVal CustomerID As Integer) As Double Implements customerDAO.getTotalCreditRemaining
        Dim CreditRemaining As Double
        ' An aggregate without GROUP BY always yields exactly one row, so the read loop below runs
        ' once.
        Dim query As String = "Select (isnull(sum(t_charge), 0)-isnull(sum(t_total), 0)) as remainingTotal From [customerLoyalty] where t_customerID = " & CustomerID & ""

        Dim command As New SqlCommand(query, DBConnection)

        Try
            command.Connection.Open()

            Dim reader As SqlDataReader = command.ExecuteReader()

            While reader.Read()
                ' The Object value is converted to Double on assignment; if the query fails, the
                ' variable keeps its default of 0.
                CreditRemaining = reader("remainingTotal")
            End While

        Catch ex As Exception
            errorDAO.insertError("F8 " & ex.Message)
        Finally
            command.Connection.Close()
        End Try

        Return CreditRemaining

    End Function
    ''' <summary>
    ''' Adds a ledger row with charge 0, an empty charge method, the invoice number and the given
    ''' total, so each call lowers the getTotalCreditRemaining result by total. Returns the affected
    ''' row count, normally 1, or 0 when a SqlException is caught; other exception types leave the
    ''' method after Finally closes the connection.
    ''' </summary>
    Public Function recordTransaction(ByVal CustomerID As Integer, ByVal t_invoice As Integer, ByVal total As Double) As Integer Implements customerDAO.recordTransaction
        Dim result As Integer
        Dim transaction As New SqlCommand
        ' {fn now()} is evaluated by the database server, so the stored time follows the server
        ' clock.
        transaction.CommandText = "insert into [customerLoyalty] (t_customerID, t_charge, t_charge_how, t_invoice, t_total, t_date) values (" & CustomerID & ", 0, '', " & t_invoice & ", @total, {fn now()})"
        transaction.Parameters.AddWithValue("@total", total)
        transaction.Connection = DBConnection
        Try
            DBConnection.Open()
            result = transaction.ExecuteNonQuery
        Catch ex As SqlException

            errorDAO.insertError("F12 " & ex.Message)
        Finally
            transaction.Connection.Close()
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Lists one customer's saved orders with row ID, order ID and name; there is no ORDER BY, so
    ''' row order is whatever the server returns.
    ''' </summary>
    Public Function getAllUsuals(ByVal customerID As Integer) As List(Of usualDTO) Implements customerDAO.getAllUsuals
        Dim row As usualDTO
        Dim query As String = "Select ID, isnull(t_name, '') as t_name, isnull(t_orderID, '') as t_orderID from customerUsuals where customerID = " & customerID & ""
        Dim command As New SqlCommand(query, DBConnection)
        Dim reader As SqlDataReader
        Dim List As New List(Of usualDTO)

        Try

            command.Connection.Open()
            reader = command.ExecuteReader()

            While reader.Read()
                ' The name goes through ToString, while ID and order ID rely on conversion from
                ' the reader's Object value.
                row = New usualDTO() With {
                   .IDProperty = reader("ID"),
                   .t_orderIDProperty = reader("t_orderID"),
                   .t_nameProperty = reader("t_name").ToString
                }
                List.Add(row)
            End While
        Catch ex As Exception
            errorDAO.insertError("F13 " & ex.Message)
        Finally
            command.Connection.Close()
        End Try

        Return List
    End Function
    ''' <summary>
    ''' Inserts a named saved order stamped with the server time. Duplicate names are not rejected
    ''' here; checkUsualName counts existing rows with the same name for the customer so a caller
    ''' can check first. Returns 1 on success, or 0 after a logged SqlException.
    ''' </summary>
    Public Function saveUsual(ByVal customerID As Integer, ByVal t_orderID As Integer, ByVal t_name As String) As Integer Implements customerDAO.saveUsual
        Dim result As Integer
        Dim usual As New SqlCommand
        usual.CommandText = "insert into [customerUsuals] (customerID, t_orderID, t_name, t_date) values (" & customerID & ", " & t_orderID & ", @t_name, {fn now()})"
        usual.Parameters.AddWithValue("@t_name", If(t_name, ""))
        usual.Connection = DBConnection
        Try
            DBConnection.Open()
            result = usual.ExecuteNonQuery
        Catch ex As SqlException

            errorDAO.insertError("F15 " & ex.Message)
        Finally
            usual.Connection.Close()
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Counts saved orders across all customers, not just one; 0 is also returned after a logged
    ''' failure, so 0 alone does not show whether the table is empty.
    ''' </summary>
    Public Function anyUsuals() As Integer Implements customerDAO.anyUsuals
        Dim query As String = "SELECT count(*) as totalCount FROM customerUsuals"

        Dim command As New SqlCommand(query, DBConnection)
        Dim total As Integer = 0

        Try
            command.Connection.Open()

            Dim reader As SqlDataReader = command.ExecuteReader()

            While reader.Read()
                total = reader("totalCount")
            End While

        Catch ex As Exception
            errorDAO.insertError("F17 " & ex.Message)
        Finally
            command.Connection.Close()
        End Try
        Return total
    End Function
    ''' <summary>
    ''' Counts this customer's saved orders whose name equals t_name exactly under the column's
    ''' collation; a count above 0 means the name is already taken.
    ''' </summary>
    Public Function checkUsualName(ByVal customerID As Integer, ByVal t_name As String) As Integer Implements customerDAO.checkUsualName
        Dim query As String = "select count(*) as totalCount from customerUsuals where customerID = " & customerID & " and t_name = @t_name"
        Dim command As New SqlCommand(query, DBConnection)
        command.Parameters.AddWithValue("@t_name", If(t_name, ""))
        Dim total As Integer = 0

        Try
            command.Connection.Open()

            Dim reader As SqlDataReader = command.ExecuteReader()

            While reader.Read()
                total = reader("totalCount")
            End While

        Catch ex As Exception
            errorDAO.insertError("F18 " & ex.Message)
        Finally
            command.Connection.Close()
        End Try
        Return total
    End Function
    ''' <summary>
    ''' Finds visible vouchers whose code contains the search text and that have not yet expired.
    ''' Expiry is the issue date plus t_expires days. A voucher issued on day D with 30 days is kept
    ''' through day D+30, where DATEDIFF is 0, and dropped from the next day, where it is -1. Newest
    ''' vouchers come first.
    ''' </summary>
    Public Function searchVoucherToUse(ByVal search As String) As List(Of giftVoucherDTO) Implements customerDAO.searchVoucherToUse
        Dim row As giftVoucherDTO
        ' "remaining" is the value minus the payments made with the voucher, counting only
        ' payments on visible orders; the t_date returned here is the expiry date, not the issue
        ' date.
        Dim query As String = "select isnull(t_phone, '') as t_phone, isnull(t_from, '') as t_from, ID,t_voucherID,t_name,t_value,t_expires, DATEADD(day,t_expires,t_date) as t_date,t_staffID, (select t_name from staff where G.t_staffID = staff.t_staffID) as staffName, t_value-(Select isnull(sum(t_paid), 0) as totalSpent from payments where t_orderID in (select t_orderID from orders where t_show = 1) and t_voucherID = G.t_voucherID) as remaining from giftVouchers G where t_show = 1 and t_voucherID like ('%' + @search + '%') COLLATE SQL_Latin1_General_CP1_CI_AS and DATEDIFF(day, {fn NOW()}, (DATEADD(day,t_expires,t_date))) >= 0 order by ID desc"
        Dim command As New SqlCommand(query, DBConnection)
        command.Parameters.AddWithValue("@search", If(search, ""))
        Dim reader As SqlDataReader
        Dim List As New List(Of giftVoucherDTO)

        Try

            command.Connection.Open()
            reader = command.ExecuteReader()

            While reader.Read()
                ' expiresIn carries the raw day count, while the date property holds the computed
                ' expiry.
                row = New giftVoucherDTO() With {
                   .IDProperty = reader("ID"),
                   .t_voucherIDProperty = reader("t_voucherID"),
                   .t_nameProperty = reader("t_name"),
                   .t_valueProperty = reader("t_value"),
                   .expiresInProperty = reader("t_expires"),
                   .t_dateProperty = reader("t_date"),
                   .t_staffNameProperty = reader("staffName"),
                   .t_remainingProperty = reader("remaining"),
                   .t_fromProperty = reader("t_from"),
                   .t_phoneProperty = reader("t_phone")
                }
                List.Add(row)
            End While
        Catch ex As Exception
            errorDAO.insertError("F25 " & ex.Message)
        Finally
            command.Connection.Close()
        End Try

        Return List
    End Function

    ''' <summary>
    ''' Builds rows for the customers who owe money: each shows the customer's name and the amount
    ''' owed as currency, and every row also carries the grand total of all amounts.
    ''' </summary>
    Public Function getCustomerOwings() As List(Of DTO.Printing.printTillBalanceDTO) Implements customerDAO.getCustomerOwings
        Dim query As String = ""
        Dim cashTotal As Double

        ' Inner subquery A groups the ledger per customer and keeps only negative balances; it is
        ' joined by ID to visible customers in B and sorted by company, then first name. An owing
        ' customer whose t_show is not 1 is left out.
        query = "Select A.*, B.* " &
                "from (Select t_customerID, (isnull(sum(t_charge), 0)-isnull(sum(t_total), 0)) as remainingTotal From [customerLoyalty] group by t_customerID having (isnull(sum(t_charge), 0)-isnull(sum(t_total), 0)) < 0) A, (SELECT [t_customerID],[t_name],[t_surname],[t_company] FROM [simplyTouch].[dbo].[customers] where t_show = 1) B where A.t_customerID = B.t_customerID order by [t_company] asc, t_name asc"

        Dim command As New SqlCommand(query, DBConnection)
        Dim reader As SqlDataReader
        Dim invoiceTransactionList As New List(Of DTO.Printing.printTillBalanceDTO)
        Dim invoiceTransaction As DTO.Printing.printTillBalanceDTO
        Dim transactionCounter As Integer = 0
        Try
            command.Connection.Open()
            reader = command.ExecuteReader()
            While reader.Read
                invoiceTransaction = New DTO.Printing.printTillBalanceDTO()
                invoiceTransaction.PaymentTypeProperty = reader("t_name") & " " & reader("t_surname")
                ' The balance is negated so the amount owed prints as positive: -15 becomes 15
                ' formatted in the current culture's currency.
                invoiceTransaction.ExpectedProperty = String.Format("{0:C}", reader("remainingTotal") * -1)
                invoiceTransactionList.Add(invoiceTransaction)
                transactionCounter = transactionCounter + 1
            End While

            ' Adds every row's Expected amount into one total, then writes that total as currency
            ' onto every row, so each printed row carries the grand total.
            cashTotal = 0
            For i As Integer = 0 To invoiceTransactionList.Count - 1 Step 1
                cashTotal = cashTotal + invoiceTransactionList(i).ExpectedProperty
            Next
            For i As Integer = 0 To invoiceTransactionList.Count - 1 Step 1
                invoiceTransactionList(i).t_totalProperty = String.Format("{0:C}", cashTotal)
            Next

            ' When nobody owes anything, a single placeholder row with the business details from
            ' Constants.invoiceDTO and a message is added, so printing still has a row; after a
            ' caught failure this step is skipped and the list may be empty.
            If invoiceTransactionList.Count = 0 Then
                Dim invoiceTransa As New DTO.Printing.printTillBalanceDTO
                invoiceTransa.t_abnProperty = Constants.invoiceDTO.t_abnProperty
                invoiceTransa.t_addressProperty = Constants.invoiceDTO.t_addressProperty
                invoiceTransa.t_businessNameProperty = Constants.invoiceDTO.t_businessNameProperty
                invoiceTransa.t_phoneProperty = Constants.invoiceDTO.t_phoneProperty
                invoiceTransa.TransactionsProperty = ""
                invoiceTransa.SessionOpenedProperty = ""
                invoiceTransa.PaymentTypeProperty = "No transactions within selection!"
                invoiceTransactionList.Add(invoiceTransa)
            End If
        Catch ex As Exception
            errorDAO.insertError("F26 " & ex.Message)
        Finally
            command.Connection.Close()
        End Try

        Return invoiceTransactionList
    End Function

    ''' <summary>
    ''' Lists the customer's points entries in ID order as print rows. The staff name goes in
    ''' PaymentType, points in CashDrawer and the long-form date in Expected.
    ''' </summary>
    Public Function getCustomerPointsLog(ByVal customerID As Integer) As List(Of DTO.Printing.printTillBalanceDTO) Implements customerDAO.getCustomerPointsLog
        Dim query As String = ""

        ' Points are the stored value times 10, so a value of 2.5 is shown as 25 points.
        query = "Select t_staffName, t_value * 10 as pointsUsed, t_date from customerPoints where t_customerID = " & customerID & " order by ID ASC"

        Dim command As New SqlCommand(query, DBConnection)
        Dim reader As SqlDataReader
        Dim invoiceTransactionList As New List(Of DTO.Printing.printTillBalanceDTO)
        Dim invoiceTransaction As DTO.Printing.printTillBalanceDTO
        Dim transactionCounter As Integer = 0
        Try
            command.Connection.Open()
            reader = command.ExecuteReader()
            While reader.Read
                invoiceTransaction = New DTO.Printing.printTillBalanceDTO()
                invoiceTransaction.PaymentTypeProperty = reader("t_staffName")
                invoiceTransaction.CashDrawerProperty = reader("pointsUsed")
                ' LongDate formatting follows the current culture, so the text shown depends on
                ' the machine's regional settings.
                invoiceTransaction.ExpectedProperty = FormatDateTime(reader("t_date"), DateFormat.LongDate)
                invoiceTransactionList.Add(invoiceTransaction)
                transactionCounter = transactionCounter + 1
            End While

        Catch ex As Exception
            errorDAO.insertError("F30 " & ex.Message)
        Finally
            command.Connection.Close()
        End Try

        Return invoiceTransactionList
    End Function
    ''' <summary>
    ''' Sums the order totals of the customer's visible orders; ISNULL makes it 0 when there are
    ''' none, and it is also 0 after a logged failure.
    ''' </summary>
    Public Function getSalesForCustomer(ByVal customerID As Integer) As Double Implements customerDAO.getSalesForCustomer
        Dim query As String = "select isnull(sum(t_orderTotal),0) as t_orderTotal from orders where t_show = 1 and t_customerID = " & customerID & ""
        Dim salesTotal As Double

        Dim command As New SqlCommand(query, DBConnection)

        Try
            command.Connection.Open()

            Dim reader As SqlDataReader = command.ExecuteReader()

            While reader.Read()
                salesTotal = reader("t_orderTotal")
            End While

        Catch ex As Exception
            errorDAO.insertError("F31 " & ex.Message)
        Finally
            command.Connection.Close()
        End Try

        Return salesTotal

    End Function
    ''' <summary>
    ''' Exports every visible voucher, oldest ID first, with expired ones included. Unlike
    ''' searchVoucherToUse, "remaining" here subtracts all payments carrying the voucher ID,
    ''' including those on hidden orders, so the two can report different amounts for the same
    ''' voucher.
    ''' </summary>
    Public Function exportVouchers() As List(Of voucherExportDTO) Implements customerDAO.exportVouchers
        Dim query As String = "Select t_voucherID, t_name, t_date, t_value, (select t_name from staff where G.t_staffID = staff.t_staffID) as staffName, t_value-(Select isnull(sum(t_paid), 0) as totalSpent from payments where t_voucherID = G.t_voucherID) as remaining from giftVouchers G where t_show = 1 order by ID asc"

        Dim command As New SqlCommand(query, DBConnection)
        Dim reader As SqlDataReader
        Dim voucherList As New List(Of voucherExportDTO)
        Dim voucherItem As voucherExportDTO
        Try
            command.Connection.Open()
            reader = command.ExecuteReader()
            While reader.Read
                voucherItem = New voucherExportDTO()
                voucherItem.Voucher_ID = reader("t_voucherID")
                voucherItem.Name = reader("t_name")
                ' Remaining and value are converted with CDbl and then formatted as currency in
                ' the current culture.
                voucherItem.Remaining = String.Format("{0:C}", CDbl(reader("remaining")))
                voucherItem.Value = String.Format("{0:C}", CDbl(reader("t_value")))
                ' The processed date is written as a two-digit day, an abbreviated month name, a
                ' comma and a four-digit year.
                voucherItem.Date_Processed = Format(reader("t_date"), "dd MMM, yyyy")
                voucherList.Add(voucherItem)
            End While
        Catch ex As Exception
            errorDAO.insertError("F35 " & ex.Message)
        Finally
            command.Connection.Close()
        End Try

        Return voucherList
    End Function

End Class
End Namespace
