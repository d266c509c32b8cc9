Option Explicit On
Imports System.Data.SqlClient
Imports jalraTix.Common
Imports jalraTix.DTO.Order

Namespace DAO.Order
''' <summary>
''' Orders, their items, payments and the table, tab, log and reprint records around them. An order
''' is open while it is shown and its payments, leaving out "Account" (pay later) rows, do not
''' cover what it owes (owedSQL). Its table is the label in t_orderNotes ("TABLE: 5",
''' "TAKEAWAY: 57").
''' </summary>
Public Class orderDAOImpl
    Implements orderDAO

    ''' <summary>
    ''' One connection per instance. newCommand binds every command to it, and execute and read open
    ''' and close it around each call. So this instance runs one statement at a time, and a read
    ''' callback must not call another method of the same instance while the connection is open.
    ''' </summary>
    Dim DBConnection As New SqlConnection(Constants.dbConnectionString)
    ''' <summary>
    ''' Every failure is passed to insertError, prefixed with the method's own code (O1 to O65), so
    ''' a logged message points back to the statement that raised it. The method then returns its
    ''' default instead of throwing.
    ''' </summary>
    Public errorDAO As New jalraTix.DAO.simplyTouchForTakeaway.simplyTouchDAOImpl

    ''' <summary>
    ''' Correlated on the alias O, so any query using it, openSQL or orderColumnsSQL must name the
    ''' orders table O. isnull gives 0 for an order with no payments, and Account rows never count
    ''' as paid.
    ''' </summary>
    Const paidSQL As String = "isnull((select sum(P.t_paid) from payments P where P.t_orderID = O.t_orderID and P.t_paymentMethod <> 'Account'), 0)"
    ' What an order owes: createOrder_2 stores a takeaway's total before its discount, with the
    ' discount positive in t_discount; a negative t_discount is already off t_orderTotal.
    Const owedSQL As String = "(isnull(O.t_orderTotal, 0) - case when O.t_discount > 0 then O.t_discount else 0 end)"
    ''' <summary>
    ''' Open means shown and still owing more than 0.001, a margin for rounding left by
    ''' floating-point sums. Example: a total of 50 with t_discount 5 owes 45. A Cash payment of 45
    ''' leaves 0 and closes it, while an Account payment of 45 alone leaves 45 owing and keeps it
    ''' open.
    ''' </summary>
    Const openSQL As String = "O.t_show = 1 and " & owedSQL & " - " & paidSQL & " > 0.001"
    ' A table label from its number, through tableRename when the table has a name.
    Const tableLabelSQL As String = "'TABLE: ' + isnull((select top 1 tableName from tableRename where tableNumber = @tableNumber), @tableName)"
    ''' <summary>
    ''' The column set that readOrders and readTotals expect. Each nullable column except t_date is
    ''' wrapped in isnull, so the DTO assignments never meet DBNull. t_remaining (owed less paid) is
    ''' worked out per row on the server.
    ''' </summary>
    Const orderColumnsSQL As String = "O.t_orderID, O.t_date, isnull(O.t_customer, '') as t_customer, isnull(O.t_customerID, 0) as t_customerID, isnull(O.t_staffString, '') as t_staffString, isnull(O.t_staff, 0) as t_staff, isnull(O.t_driver, 0) as t_driver, isnull(O.t_orderTotal, 0) as t_orderTotal, isnull(O.t_discount, 0) as t_discount, isnull(O.t_gst, 0) as t_gst, isnull(O.t_given, 0) as t_given, isnull(O.t_change, 0) as t_change, isnull(O.t_show, 0) as t_show, isnull(O.t_numberOfPeople, 0) as t_numberOfPeople, isnull(O.t_orderNotes, '') as t_orderNotes, isnull(O.t_soldTo1, '') as t_soldTo1, isnull(O.t_soldTo2, '') as t_soldTo2, isnull(O.t_soldTo3, '') as t_soldTo3, isnull(O.t_deliveredTo1, '') as t_deliveredTo1, isnull(O.t_deliveredTo2, '') as t_deliveredTo2, isnull(O.t_deliveredTo3, '') as t_deliveredTo3, " & owedSQL & " - " & paidSQL & " as t_remaining"
    Const itemColumnsSQL As String = "I.ID, I.t_orderID, isnull(I.t_productID, 0) as t_productID, isnull(I.t_dsca, '') as t_dsca, isnull(I.t_qana, 0) as t_qana, isnull(I.t_amta, 0) as t_amta, isnull(I.t_tax, 0) as t_tax, isnull(I.t_amtaIncGst, 0) as t_amtaIncGst, isnull(I.t_copr, 0) as t_copr, isnull(I.t_itemCategory, 0) as t_itemCategory"

#Region "helpers"

    Private Function newCommand(ByVal query As String, ByVal values() As Object) As SqlCommand
        Dim command As New SqlCommand(query, DBConnection)
        For i = 0 To values.Length - 2 Step 2
            command.Parameters.AddWithValue(values(i), If(values(i + 1), ""))
        Next
        Return command
    End Function

    ''' <summary>
    ''' Runs one statement with its name/value pairs; the rows affected, or 0 once the error is
    ''' logged under code.
    ''' </summary>
    Private Function execute(ByVal code As String, ByVal query As String, ByVal ParamArray values() As Object) As Integer
        Dim command As SqlCommand = newCommand(query, values)
        Dim result As Integer
        Try
            command.Connection.Open()
            ' For an insert or update this is the number of rows touched. Callers such as
            ' createOrderItems and addRePrintInvoices add these counts up.
            result = command.ExecuteNonQuery()
        Catch ex As Exception
            errorDAO.insertError(code & " " & ex.Message)
        Finally
            ' The Finally closes the connection after success or failure alike, leaving the shared
            ' connection closed for the next call on this instance.
            command.Connection.Close()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Hands each row to eachRow; False after a failure, when the rows already handled stand.
    ''' </summary>
    Private Function read(ByVal code As String, ByVal query As String, ByVal eachRow As Action(Of SqlDataReader), ByVal ParamArray values() As Object) As Boolean
        Dim command As SqlCommand = newCommand(query, values)
        Dim reader As SqlDataReader
        Try
            command.Connection.Open()
            reader = command.ExecuteReader()
            While reader.Read()
                ' eachRow runs while the reader and connection are open. An exception it throws
                ' ends the loop and lands in the same catch as a database error.
                eachRow(reader)
            End While
            ' The Finally still runs before True reaches the caller. Closing the connection there
            ' also ends the reader, which is never closed on its own.
            Return True
        Catch ex As Exception
            errorDAO.insertError(code & " " & ex.Message)
        Finally
            command.Connection.Close()
        End Try
        ' Reached only through the catch, since the Try returns True on success.
        Return False
    End Function

    ''' <summary>
    ''' The first row's column v, or theDefault when there is no row or the query fails.
    ''' </summary>
    Private Function readValue(ByVal code As String, ByVal query As String, ByVal theDefault As Object, ByVal ParamArray values() As Object) As Object
        ' Stays theDefault on a failed read or when there are no rows. Callers convert the result
        ' with CInt, CDbl, CStr or as a Date, so theDefault must be of a type that conversion
        ' accepts.
        Dim result As Object = theDefault
        ' found marks that the first row has been seen, so only that row is used even when the
        ' query returns several. A NULL in that row also leaves theDefault in place.
        Dim found As Integer = 0
        read(code, query, Sub(reader)
                              If found = 0 And Not IsDBNull(reader("v")) Then result = reader("v")
                              found = 1
                          End Sub, values)
        Return result
    End Function

    Private Function readOrders(ByVal code As String, ByVal query As String, ByVal ParamArray values() As Object) As List(Of orderDTO)
        Dim orderList As New List(Of orderDTO)
        read(code, query, Sub(reader) orderList.Add(New orderDTO With {
                .t_orderIDProperty = reader("t_orderID"),
                .t_dateProperty = reader("t_date"),
                .t_customerProperty = reader("t_customer"),
                .t_customerIDProperty = reader("t_customerID"),
                .t_staffStringProperty = reader("t_staffString"),
                .t_staffProperty = reader("t_staff"),
                .t_driverProperty = reader("t_driver"),
                .t_orderTotalProperty = reader("t_orderTotal"),
                .t_spare1Property = CStr(reader("t_orderTotal")),
                .t_givenStringProperty = CStr(Math.Round(CDbl(reader("t_remaining")), 2)),
                .t_discountProperty = reader("t_discount"),
                .t_gstProperty = reader("t_gst"),
                .t_givenProperty = reader("t_given"),
                .t_changeProperty = reader("t_change"),
                .t_showProperty = reader("t_show"),
                .NumberOfPeopleProperty = reader("t_numberOfPeople"),
                .t_orderNotesProperty = reader("t_orderNotes"),
                .t_soldTo1Property = reader("t_soldTo1"),
                .t_soldTo2Property = reader("t_soldTo2"),
                .t_soldTo3Property = reader("t_soldTo3"),
                .t_deliveredTo1Property = reader("t_deliveredTo1"),
                .t_deliveredTo2Property = reader("t_deliveredTo2"),
                .t_deliveredTo3Property = reader("t_deliveredTo3")
            }), values)
        Return orderList
    End Function

    ''' <summary>
    ''' Items with P1_Property holding the item's own ID (the partial-pay key).
    ''' </summary>
    Private Function readItems(ByVal code As String, ByVal query As String, ByVal ParamArray values() As Object) As List(Of orderItemsDTO)
        ' Unlike the P1 position flag stored in orderItems_2, this P1_Property value is the
        ' orderItems row ID that partialPays.t_itemID joins to in returnPartialPayment.
        Dim itemList As New List(Of orderItemsDTO)
        read(code, query, Sub(reader) itemList.Add(New orderItemsDTO With {
                .P1_Property = reader("ID"),
                .t_orderIDProperty = reader("t_orderID"),
                .t_productIDProperty = reader("t_productID"),
                .t_dscaProperty = reader("t_dsca"),
                .t_qanaProperty = reader("t_qana"),
                .t_amtaProperty = reader("t_amta"),
                .t_taxProperty = reader("t_tax"),
                .t_amtaIncGst_Property = reader("t_amtaIncGst"),
                .t_coprProperty = reader("t_copr"),
                .t_itemCategoryProperty = reader("t_itemCategory")
            }), values)
        Return itemList
    End Function

    ''' <summary>
    ''' Open orders whose label matches labelLike, with the minutes since each was taken and
    ''' whether its table's bill was printed since.
    ''' </summary>
    Private Function readOpenOrders(ByVal code As String, ByVal labelLike As String) As List(Of openOrders)
        ' printed counts printLogs rows for the same label dated at or after the order, so a bill
        ' printed before a later order on that table does not mark the later order. Minutes are
        ' taken against this machine's Now: an order stored at 19:00 and read at 19:42 shows "42".
        ' OrderIDProperty and theOrderIDProperty both get the order ID.
        Dim openList As New List(Of openOrders)
        read(code, "select O.t_orderID, O.t_date, isnull(O.t_orderNotes, '') as t_orderNotes, (select count(*) from printLogs L where L.t_tableName = O.t_orderNotes and L.t_date >= O.t_date) as printed from orders O where O.t_orderNotes like @labelLike and " & openSQL & " order by O.t_orderID asc",
             Sub(reader) openList.Add(New openOrders With {
                .OrderIDProperty = reader("t_orderID"),
                .theOrderIDProperty = reader("t_orderID"),
                .TableNameProperty = reader("t_orderNotes"),
                .MinuteDifferenceProperty = CStr(DateDiff(DateInterval.Minute, CDate(reader("t_date")), Now)),
                .isPrintedProperty = If(CInt(reader("printed")) > 0, 1, 0)
            }), "@labelLike", labelLike)
        Return openList
    End Function

    ''' <summary>
    ''' Only t_orderID, t_orderTotal and t_remaining are used, so a query given here must select
    ''' them under those names. The remaining amount is rounded to cents.
    ''' </summary>
    Private Function readTotals(ByVal code As String, ByVal query As String, ByVal ParamArray values() As Object) As List(Of paymentRestaurantDTO)
        Dim totals As New List(Of paymentRestaurantDTO)
        read(code, query, Sub(reader) totals.Add(New paymentRestaurantDTO With {
                .OrderIDProperty = reader("t_orderID"),
                .orderTotalProperty = reader("t_orderTotal"),
                .OrderRemainingProperty = Math.Round(CDbl(reader("t_remaining")), 2)
            }), values)
        Return totals
    End Function

    ''' <summary>
    ''' The search options of the order search screens as a where clause on @searchQuery.
    ''' </summary>
    Private Function searchWhere(ByVal searchOption As String) As String
        ' Each clause reads @searchQuery, and COLLATE makes the likes case-insensitive whatever
        ' the column's collation. Product Description looks in orderItems (the sold lines), not
        ' orderItems_2. For Order ID, SQL Server converts the text to the integer column, so
        ' non-numeric text raises an error that read logs, and the search returns no rows.
        If searchOption = "Customer Name" Then
            Return "O.t_customer like ('%' + @searchQuery + '%') COLLATE SQL_Latin1_General_CP1_CI_AS"
        ElseIf searchOption = "Product Description" Then
            Return "O.t_orderID in (select t_orderID from orderItems where t_dsca like ('%' + @searchQuery + '%') COLLATE SQL_Latin1_General_CP1_CI_AS)"
        ElseIf searchOption = "Order ID" Then
            Return "O.t_orderID = @searchQuery"
        ElseIf searchOption = "Order Notes" Then
            Return "O.t_orderNotes like ('%' + @searchQuery + '%') COLLATE SQL_Latin1_General_CP1_CI_AS"
        End If
        ' An unknown option adds no filter: every order the rest of the where clause allows is
        ' listed.
        Return "1 = 1"
    End Function

#End Region

    Public Function addPayment(ByVal payment As paymentDTO, ByVal voucherID As String) As Integer Implements orderDAO.addPayment
        ' newCommand stores a Nothing voucherID as an empty string, and the date is the server's
        ' time. Returns 1, or 0 after a logged failure.
        Return execute("O1", "insert into payments (t_orderID, t_paymentMethod, t_paid, t_voucherID, t_date) values (@orderID, @method, @paid, @voucherID, {fn now()})",
                       "@orderID", payment.t_orderIDProperty, "@method", payment.t_paymentMethodProperty, "@paid", payment.paidProperty, "@voucherID", voucherID)
    End Function

    Public Function getPayments(ByVal t_orderID As Integer) As List(Of paymentDTO) Implements orderDAO.getPayments
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' The insert and scope_identity run as one batch on one command, so the ID read is the one
    ''' this insert created, even when other sessions insert at the same moment. t_date is the
    ''' server's time, so order.t_dateProperty is not stored. CInt turns the numeric identity into
    ''' an Integer.
    ''' </summary>
    Public Function createOrder(ByVal order As orderDTO) As Integer Implements orderDAO.createOrder
        ' The new t_orderID, or 0 when the insert fails.
        Return CInt(readValue("O2", "insert into orders (t_customerID, t_customer, t_date, t_discount, t_gst, t_orderTotal, t_given, t_change, t_staff, t_staffString, t_driver, t_soldTo1, t_soldTo2, t_soldTo3, t_deliveredTo1, t_deliveredTo2, t_deliveredTo3, t_numberOfPeople, t_orderNotes, t_show) values (@customerID, @customer, {fn now()}, @discount, @gst, @orderTotal, @given, @change, @staff, @staffString, @driver, @soldTo1, @soldTo2, @soldTo3, @deliveredTo1, @deliveredTo2, @deliveredTo3, @numberOfPeople, @orderNotes, @show); select scope_identity() as v;", 0,
            "@customerID", order.t_customerIDProperty, "@customer", order.t_customerProperty, "@discount", order.t_discountProperty, "@gst", order.t_gstProperty,
            "@orderTotal", order.t_orderTotalProperty, "@given", order.t_givenProperty, "@change", order.t_changeProperty, "@staff", order.t_staffProperty,
            "@staffString", order.t_staffStringProperty, "@driver", order.t_driverProperty, "@soldTo1", order.t_soldTo1Property, "@soldTo2", order.t_soldTo2Property,
            "@soldTo3", order.t_soldTo3Property, "@deliveredTo1", order.t_deliveredTo1Property, "@deliveredTo2", order.t_deliveredTo2Property,
            "@deliveredTo3", order.t_deliveredTo3Property, "@numberOfPeople", order.NumberOfPeopleProperty, "@orderNotes", order.t_orderNotesProperty, "@show", order.t_showProperty))
    End Function

    ''' <summary>
    ''' orderItems are the sold lines; orderItemsNew every cart line, markers and P1 to P20
    ''' included, kept in orderItems_2 for the dockets. Returns the rows written to both.
    ''' </summary>
    Public Function createOrderItems(ByVal orderItems As List(Of orderItemsDTO), ByVal orderItemsNew As List(Of orderItemsDTO)) As Integer Implements orderDAO.createOrderItems
        Dim result As Integer = 0
        For Each item In orderItems
            ' t_amtaIncGst is worked out here from t_amta and the tax percentage, not taken from
            ' the DTO: t_amta 10 at tax 10 stores 11. Each line is its own statement, so a failure
            ' skips only that line and the others are still written.
            result += execute("O3", "insert into orderItems (t_orderID, t_productID, t_dsca, t_amta, t_amtaIncGst, t_copr, t_qana, t_tax, t_itemCategory, t_date) values (@orderID, @productID, @dsca, @amta, @amtaIncGst, @copr, @qana, @tax, @itemCategory, {fn now()})",
                              "@orderID", item.t_orderIDProperty, "@productID", item.t_productIDProperty, "@dsca", item.t_dscaProperty, "@amta", item.t_amtaProperty,
                              "@amtaIncGst", item.t_amtaProperty * (1 + item.t_taxProperty / 100), "@copr", item.t_coprProperty, "@qana", item.t_qanaProperty,
                              "@tax", item.t_taxProperty, "@itemCategory", item.t_itemCategoryProperty)
        Next
        For Each item In orderItemsNew
            ' orderItems_2 keeps no tax-inclusive amount but does keep P1 to P20, which the
            ' dockets print as positions. The count adds both loops: 3 sold lines and 4 cart lines
            ' (one of them a course marker) give 7 when every insert succeeds.
            result += execute("O4", "insert into orderItems_2 (t_orderID, t_productID, t_dsca, t_amta, t_copr, t_qana, t_tax, t_itemCategory, P1, P2, P3, P4, P5, P6, P7, P8, P9, P10, P11, P12, P13, P14, P15, P16, P17, P18, P19, P20, t_date) values (@orderID, @productID, @dsca, @amta, @copr, @qana, @tax, @itemCategory, @P1, @P2, @P3, @P4, @P5, @P6, @P7, @P8, @P9, @P10, @P11, @P12, @P13, @P14, @P15, @P16, @P17, @P18, @P19, @P20, {fn now()})",
                              "@orderID", item.t_orderIDProperty, "@productID", item.t_productIDProperty, "@dsca", item.t_dscaProperty, "@amta", item.t_amtaProperty,
                              "@copr", item.t_coprProperty, "@qana", item.t_qanaProperty, "@tax", item.t_taxProperty, "@itemCategory", item.t_itemCategoryProperty,
                              "@P1", item.P1_Property, "@P2", item.P2_Property, "@P3", item.P3_Property, "@P4", item.P4_Property, "@P5", item.P5_Property,
                              "@P6", item.P6_Property, "@P7", item.P7_Property, "@P8", item.P8_Property, "@P9", item.P9_Property, "@P10", item.P10_Property,
                              "@P11", item.P11_Property, "@P12", item.P12_Property, "@P13", item.P13_Property, "@P14", item.P14_Property, "@P15", item.P15_Property,
                              "@P16", item.P16_Property, "@P17", item.P17_Property, "@P18", item.P18_Property, "@P19", item.P19_Property, "@P20", item.P20_Property)
        Next
        Return result
    End Function

    Public Function searchOrder(ByVal searchQuery As String, ByVal searchOption As String) As List(Of orderDTO) Implements orderDAO.searchOrder
        ' Returns paid and open orders alike, the newest 200, leaving out hidden ones.
        Return readOrders("O5", "select top 200 " & orderColumnsSQL & " from orders O where O.t_show = 1 and " & searchWhere(searchOption) & " order by O.t_orderID desc", "@searchQuery", searchQuery)
    End Function

    Public Function searchUnpaidOrders(ByVal searchQuery As String, ByVal searchOption As String) As List(Of orderDTO) Implements orderDAO.searchUnpaidOrders
        Dim theWhere As String = searchWhere(searchOption)
        Dim orderNumber As Integer = 0
        ' A scanned docket arrives as its number under "Customer Name", so the number also finds
        ' its order.
        If searchOption = "Customer Name" And Integer.TryParse(searchQuery, orderNumber) Then theWhere = "(" & theWhere & " or O.t_orderID = @orderNumber)"
        ' @orderNumber is sent as 0 even when the clause does not use it. Example: "57" under
        ' Customer Name lists open orders whose customer name holds 57, and also order 57 itself
        ' if it is open, up to 200 newest.
        Dim orders As List(Of orderDTO) = readOrders("O6", "select top 200 " & orderColumnsSQL & " from orders O where " & openSQL & " and " & theWhere & " order by O.t_orderID desc", "@searchQuery", searchQuery, "@orderNumber", orderNumber)
        ' frmSearch heads this list's column 1, the other order lists' staff, "Customer".
        For Each unpaid In orders
            ' Changes the DTOs only; nothing is written back.
            unpaid.t_staffStringProperty = unpaid.t_customerProperty
        Next
        Return orders
    End Function

    Public Function searchCustomerOrders(ByVal searchQuery As String, ByVal searchOption As String, ByVal customerID As Integer, ByVal unpaidOnly As Integer) As List(Of orderDTO) Implements orderDAO.searchCustomerOrders
        Throw New NotImplementedException()
    End Function

    Public Function getLatestOrders() As List(Of orderDTO) Implements orderDAO.getLatestOrders
        ' There is no t_show filter, so hidden orders appear here, paid and open, the 50 with the
        ' highest IDs.
        Return readOrders("O7", "select top 50 " & orderColumnsSQL & " from orders O order by O.t_orderID desc")
    End Function

    Public Function updateBulkStock(ByVal t_sql As String) As Integer Implements orderDAO.updateBulkStock
        Throw New NotImplementedException()
    End Function

    Public Function getOrders(ByVal orderID As Integer) As orderDTO Implements orderDAO.getOrders
        Throw New NotImplementedException()
    End Function

    Public Function getOrderItems(ByVal orderID As Integer, ByVal startingFromOrderItemID As Integer) As List(Of orderItemsDTO) Implements orderDAO.getOrderItems
        ' I.ID > startingFromOrderItemID, so 0 gives every line. A value from
        ' updateOrderGetLastItemID, read before items are added, gives only the lines added since.
        Return readItems("O8", "select " & itemColumnsSQL & " from orderItems I where I.t_orderID = @orderID and I.ID > @startingID order by I.ID asc", "@orderID", orderID, "@startingID", startingFromOrderItemID)
    End Function

    Public Function getOrderItemsToPrint(ByVal orderID As Integer, ByVal startingID As Integer) As List(Of orderItemsDTO) Implements orderDAO.getOrderItemsToPrint
        Throw New NotImplementedException()
    End Function

    Public Function getMultiOrderItems(ByVal listOfInvoices As List(Of Integer)) As List(Of orderItemsDTO) Implements orderDAO.getMultiOrderItems
        ' An IN list cannot take one parameter holding many values, so each invoice gets its own
        ' numbered parameter. values interleaves name and value in the order newCommand expects.
        ' Example: {7, 9} gives in (@orderID0, @orderID1).
        Dim names As New List(Of String)
        Dim values As New List(Of Object)
        For i = 0 To listOfInvoices.Count - 1
            names.Add("@orderID" & i)
            values.Add("@orderID" & i)
            values.Add(listOfInvoices(i))
        Next
        ' An empty list returns at once, since in () is not valid SQL. A repeated ID matches its
        ' rows once, because IN ignores duplicates.
        If names.Count = 0 Then Return New List(Of orderItemsDTO)
        Return readItems("O9", "select " & itemColumnsSQL & " from orderItems I where I.t_orderID in (" & String.Join(", ", names) & ") order by I.t_orderID asc, I.ID asc", values.ToArray())
    End Function

    Public Function syncGetOrders(ByVal orderID As Integer) As List(Of orderDTO) Implements orderDAO.syncGetOrders
        Throw New NotImplementedException()
    End Function

    Public Function syncGetOrderItems(ByVal orderID As Integer) As List(Of orderItemsDTO) Implements orderDAO.syncGetOrderItems
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' Hides the order (t_show = 0), so it leaves every open list and search.
    ''' </summary>
    Public Function deleteOrder(ByVal orderID As Integer) As Integer Implements orderDAO.deleteOrder
        ' Only the flag changes: the items, payments and logs stay, getLatestOrders still lists
        ' the order, and reOpenInvoice skips it.
        Return execute("O10", "update orders set t_show = 0 where t_orderID = @orderID", "@orderID", orderID)
    End Function

    Public Function getAllDeletedOrders() As List(Of Integer) Implements orderDAO.getAllDeletedOrders
        Throw New NotImplementedException()
    End Function

    Public Function getLastPaymentID() As Integer Implements orderDAO.getLastPaymentID
        ' The highest payment ID over all orders; 0 for an empty table or after a failure.
        Return CInt(readValue("O11", "select isnull(max(ID), 0) as v from payments", 0))
    End Function

    ''' <summary>
    ''' One line per payment, "Cash: $20.00", with "; Monday, 15 Dec 2025 at 19:42" when includeDate
    ''' is 1. "Account" (pay later) lines are left out once the order has a real payment.
    ''' </summary>
    Public Function getPaymentMethod(ByVal orderID As Integer, ByVal includeDate As Integer) As String Implements orderDAO.getPaymentMethod
        Dim lines As New List(Of String)
        Dim accountLines As New List(Of String)
        read("O12", "select isnull(t_paymentMethod, '') as t_paymentMethod, isnull(t_voucherID, '') as t_voucherID, isnull(t_paid, 0) as t_paid, t_date from payments where t_orderID = @orderID order by ID asc",
             Sub(reader)
                 Dim theLine As String = reader("t_paymentMethod")
                 ' A voucher code follows the method, so a voucher line reads as the method, then
                 ' the code, then the amount in the current culture's currency format.
                 If reader("t_voucherID") <> "" Then theLine = theLine & " " & reader("t_voucherID")
                 theLine = theLine & ": " & String.Format("{0:C}", reader("t_paid"))
                 ' The weekday and date come from Format and the time from CDate, so the time
                 ' stays 24-hour whatever the culture.
                 If includeDate = 1 Then theLine = theLine & "; " & Format(reader("t_date"), "dddd, dd MMM yyyy") & " at " & CDate(reader("t_date")).ToString("HH:mm")
                 If reader("t_paymentMethod") = "Account" Then accountLines.Add(theLine) Else lines.Add(theLine)
             End Sub, "@orderID", orderID)
        ' Example: an Account row of 30 followed by a Cash row of 30 gives only "Cash: $30.00".
        ' With the Account row alone, that row is shown, so an unpaid order still lists what it is
        ' to pay.
        If lines.Count = 0 Then lines = accountLines
        Return String.Join(vbNewLine, lines)
    End Function

    Public Function getTotalDiscount(ByVal fromDate As String, ByVal toDate As String) As Double Implements orderDAO.getTotalDiscount
        Throw New NotImplementedException()
    End Function

    Public Function getUnprintedMobileOrders() As Integer Implements orderDAO.getUnprintedMobileOrders
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' Online orders (t_isPrinted = 0, set by whatever takes them) not printed yet.
    ''' </summary>
    Public Function searchUnprintedOrders(ByVal searchQuery As String, ByVal searchOption As String) As List(Of orderDTO) Implements orderDAO.searchUnprintedOrders
        ' t_isPrinted is compared without isnull, so an order whose t_isPrinted is NULL never
        ' matches = 0 and is not listed.
        Return readOrders("O13", "select top 200 " & orderColumnsSQL & " from orders O where O.t_show = 1 and O.t_isPrinted = 0 and " & searchWhere(searchOption) & " order by O.t_orderID desc", "@searchQuery", searchQuery)
    End Function

    Public Function updateUnprintedOrderStatus(ByVal orderID As Integer) As Integer Implements orderDAO.updateUnprintedOrderStatus
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' The label of the newest takeaway order ("TAKEAWAY: 57"), or "" when there is none.
    ''' </summary>
    Public Function getLastTakeawayID() As String Implements orderDAO.getLastTakeawayID
        ' Returns text, not a number; the caller takes the number from after the prefix. Paid
        ' takeaways count as well as open ones, but hidden ones do not.
        Return CStr(readValue("O14", "select top 1 t_orderNotes as v from orders where t_show = 1 and t_orderNotes like 'TAKEAWAY: %' order by t_orderID desc", ""))
    End Function

    Public Function getOpenRestaurantOrders() As List(Of openOrders) Implements orderDAO.getOpenRestaurantOrders
        ' The like pattern keeps labels that start with "TABLE: ", listed in order ID order.
        Return readOpenOrders("O15", "TABLE: %")
    End Function

    Public Function getOpenTakeawayOrders() As List(Of openOrders) Implements orderDAO.getOpenTakeawayOrders
        Return readOpenOrders("O16", "TAKEAWAY: %")
    End Function

    Public Function getOpenRestaurantOrdersForTable(ByVal tableName As String) As List(Of orderDTO) Implements orderDAO.getOpenRestaurantOrdersForTable
        ' Matches the exact label, prefix included ("TABLE: 5"), unlike getOrderItemsByTable,
        ' which adds the prefix itself.
        Return readOrders("O17", "select " & orderColumnsSQL & " from orders O where O.t_orderNotes = @tableName and " & openSQL & " order by O.t_orderID asc", "@tableName", tableName)
    End Function

    ''' <summary>
    ''' The open orders under the label; tableOrTakeaway 1 keeps only today's.
    ''' </summary>
    Public Function getRestaurantTotalOrder(ByVal tableName As String, ByVal tableOrTakeaway As Integer) As List(Of paymentRestaurantDTO) Implements orderDAO.getRestaurantTotalOrder
        ' datediff(day) counts midnights passed on the server's clock, so 1 keeps orders from the
        ' server's current date rather than the last 24 hours. An order taken at 23:50 the day
        ' before is dropped at 00:10.
        Return readTotals("O18", "select " & orderColumnsSQL & " from orders O where O.t_orderNotes = @tableName and " & openSQL & If(tableOrTakeaway = 1, " and datediff(day, O.t_date, {fn now()}) = 0", "") & " order by O.t_orderID asc", "@tableName", tableName)
    End Function

    Public Function isOrderActive(ByVal orderID As Integer) As Integer Implements orderDAO.isOrderActive
        ' Returns 1 while the order is shown and still owes. Returns 0 for an unknown ID, a paid
        ' or hidden order, or a failed read. An order paid only on Account stays at 1.
        Return If(CInt(readValue("O19", "select count(*) as v from orders O where O.t_orderID = @orderID and " & openSQL, 0, "@orderID", orderID)) > 0, 1, 0)
    End Function

    ''' <summary>
    ''' The 8 station flags (kitchen, bar, pizza, A to E): 1 where any item of the order goes.
    ''' </summary>
    Public Function listOfPrintersAffected(ByVal orderID As Integer) As List(Of Integer) Implements orderDAO.listOfPrintersAffected
        Dim printers As New List(Of Integer)
        ' Without group by, the aggregate always returns one row, so an order with no items gives
        ' eight zeros. The flags come from orderItems joined to products, so a line whose product
        ' row is gone adds no station. p0 to p7 follow the same slot order as stationColumns in
        ' the printing code. A failed read leaves the list empty.
        read("O20", "select isnull(max(P.t_sentToPrinter), 0) as p0, isnull(max(P.t_sentToPrinterBar), 0) as p1, isnull(max(P.t_sentToPrinterPizza), 0) as p2, isnull(max(P.t_sentToPrinter_a), 0) as p3, isnull(max(P.t_sentToPrinter_b), 0) as p4, isnull(max(P.t_sentToPrinter_c), 0) as p5, isnull(max(P.t_sentToPrinter_d), 0) as p6, isnull(max(P.t_sentToPrinter_e), 0) as p7 from orderItems I, products P where I.t_productID = P.t_productID and I.t_orderID = @orderID",
             Sub(reader)
                 For x = 0 To 7
                     printers.Add(reader("p" & x))
                 Next
             End Sub, "@orderID", orderID)
        Return printers
    End Function

    Public Function getOrderTotalSummary(ByVal listOfOrders As List(Of Integer), ByVal kitchenOrBar As Integer, ByVal startingFromOrder As Integer) As Double Implements orderDAO.getOrderTotalSummary
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' The items of the table's open orders; tableName is the name without "TABLE: ".
    ''' </summary>
    Public Function getOrderItemsByTable(ByVal tableName As String) As List(Of orderItemsDTO) Implements orderDAO.getOrderItemsByTable
        ' Pass the bare name or number ("5"); the label is built here. Returns the lines of every
        ' open order on the table, grouped by order.
        Return readItems("O21", "select " & itemColumnsSQL & " from orderItems I, orders O where I.t_orderID = O.t_orderID and O.t_orderNotes = 'TABLE: ' + @tableName and " & openSQL & " order by I.t_orderID asc, I.ID asc", "@tableName", tableName)
    End Function

    ''' <summary>
    ''' As getOrderItemsByTable, each row also carrying its order's total and covers, the table's
    ''' tips, the product's station flags and whether the item was part-paid.
    ''' </summary>
    Public Function getOrderItemsByTableFast(ByVal tableName As String) As List(Of orderItemsFastDTO) Implements orderDAO.getOrderItemsByTableFast
        Dim itemList As New List(Of orderItemsFastDTO)
        ' theTips is the same figure on every row of a table: the tips of all its shown orders
        ' whose t_orderTotal exceeds their non-Account payments. partialPay is the count of
        ' partialPays rows for the line and is above 0 once the line was paid on its own. Each
        ' station flag has its own subquery and is 0 when the product row is gone.
        read("O22", "select " & itemColumnsSQL & ", isnull(O.t_orderTotal, 0) as t_orderTotal, isnull(O.t_numberOfPeople, 0) as t_numberOfPeople, " &
             "(select count(*) from partialPays PP where PP.t_itemID = I.ID) as partialPay, " &
             "(select isnull(sum(T.t_amount), 0) from orderTips T, orders O2 where T.t_orderID = O2.t_orderID and O2.t_orderNotes = O.t_orderNotes and O2.t_show = 1 and isnull(O2.t_orderTotal, 0) - isnull((select sum(P.t_paid) from payments P where P.t_orderID = O2.t_orderID and P.t_paymentMethod <> 'Account'), 0) > 0.001) as theTips, " &
             "isnull((select t_sentToPrinter from products R where R.t_productID = I.t_productID), 0) as t_sentToPrinter, isnull((select t_sentToPrinterBar from products R where R.t_productID = I.t_productID), 0) as t_sentToPrinterBar, isnull((select t_sentToPrinterPizza from products R where R.t_productID = I.t_productID), 0) as t_sentToPrinterPizza, " &
             "isnull((select t_sentToPrinter_a from products R where R.t_productID = I.t_productID), 0) as t_printerA, isnull((select t_sentToPrinter_b from products R where R.t_productID = I.t_productID), 0) as t_printerB, isnull((select t_sentToPrinter_c from products R where R.t_productID = I.t_productID), 0) as t_printerC, " &
             "isnull((select t_sentToPrinter_d from products R where R.t_productID = I.t_productID), 0) as t_printerD, isnull((select t_sentToPrinter_e from products R where R.t_productID = I.t_productID), 0) as t_printerE " &
             "from orderItems I, orders O where I.t_orderID = O.t_orderID and O.t_orderNotes = 'TABLE: ' + @tableName and " & openSQL & " order by I.t_orderID asc, I.ID asc",
             Sub(reader) itemList.Add(New orderItemsFastDTO With {
                .P1_Property = reader("ID"),
                .t_orderIDProperty = reader("t_orderID"),
                .t_dscaProperty = reader("t_dsca"),
                .t_qanaProperty = reader("t_qana"),
                .t_amtaProperty = reader("t_amta"),
                .t_taxProperty = reader("t_tax"),
                .t_amtaIncGst_Property = reader("t_amtaIncGst"),
                .t_coprProperty = reader("t_copr"),
                .t_orderTotal_Property = reader("t_orderTotal"),
                .numberOfPeople_Property = reader("t_numberOfPeople"),
                .partialPay_Property = reader("partialPay"),
                .theTips_Property = reader("theTips"),
                .t_sendToPrinterProperty = reader("t_sentToPrinter"),
                .T_sentToPrinterBarProperty = reader("t_sentToPrinterBar"),
                .T_sentToPrinterPizzaProperty = reader("t_sentToPrinterPizza"),
                .t_printerAProperty = reader("t_printerA"),
                .t_printerBProperty = reader("t_printerB"),
                .t_printerCProperty = reader("t_printerC"),
                .t_printerDProperty = reader("t_printerD"),
                .t_printerEProperty = reader("t_printerE")
            }), "@tableName", tableName)
        Return itemList
    End Function

    Public Function updateTableNumbers(ByVal listOfOrderIDs As List(Of Integer), ByVal newTable As String) As Integer Implements orderDAO.updateTableNumbers
        Throw New NotImplementedException()
    End Function

    Public Function getNumberOfPeople(ByVal fromOrderID As Integer) As Integer Implements orderDAO.getNumberOfPeople
        Throw New NotImplementedException()
    End Function

    Public Function updateNumberOfPeople(ByVal orderID As Integer, ByVal newCount As Integer) As Integer Implements orderDAO.updateNumberOfPeople
        Throw New NotImplementedException()
    End Function

    Public Function getNumberOfPeopleForTable(ByVal tableID As Integer) As List(Of Integer) Implements orderDAO.getNumberOfPeopleForTable
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' Moves the order to table newTable (its label as getTableName builds it).
    ''' </summary>
    Public Function updateTableNumber(ByVal orderID As Integer, ByVal newTable As Integer) As Integer Implements orderDAO.updateTableNumber
        ' The number fills both parameters, so table 7 becomes "TABLE: 7" unless tableRename gives
        ' it a name, in which case the label is "TABLE: " followed by that name.
        Return execute("O23", "update orders set t_orderNotes = " & tableLabelSQL & " where t_orderID = @orderID", "@tableNumber", newTable, "@tableName", CStr(newTable), "@orderID", orderID)
    End Function

    Public Function addAwayLog(ByVal awayLogs As awayLogsDTO) As Integer Implements orderDAO.addAwayLog
        ' One row per away message, dated by the server; printAwayLogs reads them back by table.
        Return execute("O24", "insert into awayLogs (t_staff, t_message, t_table, t_date) values (@staff, @message, @table, {fn now()})",
                       "@staff", awayLogs.t_staffProperty, "@message", awayLogs.t_messageProperty, "@table", awayLogs.t_tableProperty)
    End Function

    ''' <summary>
    ''' When the table's first open order was taken; tableName is the table number.
    ''' </summary>
    Public Function getFirstOrder(ByVal tableName As String) As Date Implements orderDAO.getFirstOrder
        ' The number fills both parameters of tableLabelSQL. With no open order, the default New
        ' Date (the earliest Date value) comes back. printAwayLogs raises that value to the SQL
        ' datetime minimum, so the two can be chained.
        Return readValue("O25", "select top 1 O.t_date as v from orders O where O.t_orderNotes = " & tableLabelSQL & " and " & openSQL & " order by O.t_orderID asc", New Date, "@tableNumber", tableName, "@tableName", tableName)
    End Function

    Public Function printAwayLogs(ByVal tableNumber As String, ByVal t_date As Date) As List(Of awayLogsDTO) Implements orderDAO.printAwayLogs
        Dim logs As New List(Of awayLogsDTO)
        ' A Date earlier than SQL datetime can hold would fail as a parameter, so it is raised to
        ' that minimum, and then every log of the table is returned. Logs come back in the order
        ' they were written.
        read("O26", "select isnull(t_staff, '') as t_staff, isnull(t_message, '') as t_message, isnull(t_table, '') as t_table, t_date from awayLogs where t_table = @table and t_date >= @fromDate order by ID asc",
             Sub(reader) logs.Add(New awayLogsDTO With {
                .t_staffProperty = reader("t_staff"),
                .t_messageProperty = reader("t_message"),
                .t_tableProperty = reader("t_table"),
                .t_dateProperty = reader("t_date")
            }), "@table", tableNumber, "@fromDate", If(t_date < New Date(1753, 1, 1), New Date(1753, 1, 1), t_date))
        Return logs
    End Function

    ''' <summary>
    ''' theDiscount is an amount off: it lowers the total and is added to the (negative) t_discount.
    ''' </summary>
    Public Function addDiscountToOrder(ByVal orderID As Integer, ByVal theDiscount As Double) As Integer Implements orderDAO.addDiscountToOrder
        ' Example: a total of 50 and t_discount 0, with theDiscount 5, leave a total of 45 and
        ' t_discount -5. owedSQL ignores a negative discount, so 45 is owed, and getDiscount
        ' reports 5. Discounts added again stack.
        Return execute("O27", "update orders set t_discount = isnull(t_discount, 0) - @discount, t_orderTotal = isnull(t_orderTotal, 0) - @discount where t_orderID = @orderID", "@discount", theDiscount, "@orderID", orderID)
    End Function

    Public Function addToKitchenMonitor(ByVal t_orderID As Integer, ByVal t_monitor As Integer, ByVal t_text As String, ByVal t_qty As Integer) As Integer Implements orderDAO.addToKitchenMonitor
        ' t_show starts at 1, and the date is the server's time.
        Return execute("O28", "insert into kitchenMonitor (t_orderID, t_monitor, t_text, t_qty, t_date, t_show) values (@orderID, @monitor, @text, @qty, {fn now()}, 1)",
                       "@orderID", t_orderID, "@monitor", t_monitor, "@text", t_text, "@qty", t_qty)
    End Function

    ''' <summary>
    ''' Sets the line's new quantity and amount (a quantity of 0 removes it) and takes t_amta, the
    ''' amount taken off before tax, off the order total and GST at the line's tax rate.
    ''' </summary>
    Public Function updateItemFromOrder(ByVal orderID As Integer, ByVal t_dsca As String, ByVal t_amta As Double, ByVal t_tax As Double, ByVal t_amtaIncGst As Double, ByVal t_qty As Integer, ByVal t_oldAmount As Double, ByVal t_amtaNEW As Double) As Integer Implements orderDAO.updateItemFromOrder
        ' An order can hold the same description more than once, so the line chosen is the one
        ' whose t_amta is closest to t_oldAmount, with the lowest ID winning a tie. With no match,
        ' nothing changes and 0 is returned.
        Dim itemID As Integer = CInt(readValue("O29", "select top 1 ID as v from orderItems where t_orderID = @orderID and t_dsca = @dsca order by abs(isnull(t_amta, 0) - @oldAmount) asc, ID asc", 0,
                                                "@orderID", orderID, "@dsca", t_dsca, "@oldAmount", t_oldAmount))
        If itemID = 0 Then Return 0
        ' 100.0 keeps the SQL division decimal even when t_tax is an integer column. Example:
        ' t_amta 10 on a line taxed at 10 takes 11 off the total and 1 off the GST.
        Dim result As Integer = execute("O30", "update orders set t_orderTotal = isnull(t_orderTotal, 0) - @amta * (1 + isnull((select t_tax from orderItems where ID = @itemID), 0) / 100.0), t_gst = isnull(t_gst, 0) - @amta * isnull((select t_tax from orderItems where ID = @itemID), 0) / 100.0 where t_orderID = @orderID",
                                        "@amta", t_amta, "@itemID", itemID, "@orderID", orderID)
        ' The order is adjusted before the line changes, so the tax subquery still finds the line;
        ' deleting the line first would make the rate read as 0. The count returned is that of the
        ' line statement.
        If t_qty = 0 Then
            result = execute("O31", "delete from orderItems where ID = @itemID", "@itemID", itemID)
        Else
            ' t_amtaIncGst is recomputed from the new amount at the line's stored rate.
            result = execute("O31", "update orderItems set t_qana = @qty, t_amta = @amtaNew, t_amtaIncGst = @amtaNew * (1 + isnull(t_tax, 0) / 100.0) where ID = @itemID", "@qty", t_qty, "@amtaNew", t_amtaNEW, "@itemID", itemID)
        End If
        Return result
    End Function

    Public Function addTips(ByVal orderID As Integer, ByVal t_amount As Double) As Integer Implements orderDAO.addTips
        ' Each call adds a row, so tips accumulate, and getTips sums them.
        Return execute("O32", "insert into orderTips (t_orderID, t_amount, t_date) values (@orderID, @amount, {fn now()})", "@orderID", orderID, "@amount", t_amount)
    End Function

    Public Function getTips(ByVal orderID As Integer) As Double Implements orderDAO.getTips
        ' Returns 0 when the order has no tips or the read fails.
        Return CDbl(readValue("O33", "select isnull(sum(t_amount), 0) as v from orderTips where t_orderID = @orderID", 0, "@orderID", orderID))
    End Function

    ''' <summary>
    ''' The order's discount as an amount off (t_discount is stored negative).
    ''' </summary>
    Public Function getDiscount(ByVal orderID As Integer) As Double Implements orderDAO.getDiscount
        ' The sign flip works both ways: a table's -5 reads as 5, and a takeaway's stored 5 reads
        ' as -5, which addTotals relies on. An unknown order gives 0.
        Return CDbl(readValue("O34", "select isnull(t_discount, 0) * -1 as v from orders where t_orderID = @orderID", 0, "@orderID", orderID))
    End Function

    Public Function insertTyroTransaction(ByVal tyro As tyroDTO) As Double Implements orderDAO.insertTyroTransaction
        ' Every field of the DTO is stored as given, with Nothing stored as an empty string,
        ' alongside the server's time. The rows inserted come back as a Double.
        Return execute("O35", "insert into tyroTransactions (t_amount, t_status, t_result, t_auth_code, t_trans_ref, t_card_type, t_gen_trans_id, t_date) values (@amount, @status, @result, @authCode, @transRef, @cardType, @genTransID, {fn now()})",
                       "@amount", tyro.t_amountProperty, "@status", tyro.t_statusProperty, "@result", tyro.t_resultProperty, "@authCode", tyro.t_auth_codeProperty,
                       "@transRef", tyro.t_trans_refProperty, "@cardType", tyro.t_card_typeProperty, "@genTransID", tyro.t_gen_trans_idProperty)
    End Function

    Public Function updateOrderChange(ByVal orderID As Integer, ByVal t_given As Double, ByVal t_change As Double) As Integer Implements orderDAO.updateOrderChange
        ' Overwrites given and change, whereas updateOrder adds to t_given.
        Return execute("O36", "update orders set t_given = @given, t_change = @change where t_orderID = @orderID", "@given", t_given, "@change", t_change, "@orderID", orderID)
    End Function

    ''' <summary>
    ''' The name the takeaway was taken under (the delivery panel's first line), or "".
    ''' </summary>
    Public Function getOrderNotes(ByVal orderID As Integer) As String Implements orderDAO.getOrderNotes
        ' Returns an empty string for an unknown order, a NULL name or a failed read.
        Return CStr(readValue("O37", "select isnull(t_deliveredTo1, '') as v from orders where t_orderID = @orderID", "", "@orderID", orderID))
    End Function

    ''' <summary>
    ''' The 30 table orders paid last, newest first. reCallTableDTO declares no members yet, so they
    ''' are set late-bound (order ID first, as frmReCall reads it from column 0).
    ''' </summary>
    Public Function getLastPaidTables() As List(Of reCallTableDTO) Implements orderDAO.getLastPaidTables
        Dim tables As New List(Of reCallTableDTO)
        ' Table orders that are shown, no longer owe and have at least one non-Account payment,
        ' ordered by their highest payment ID so the most recently paid come first.
        read("O64", "select top 30 O.t_orderID, isnull(O.t_orderNotes, '') as t_orderNotes, isnull(O.t_orderTotal, 0) as t_orderTotal, O.t_date from orders O where O.t_show = 1 and O.t_orderNotes like 'TABLE: %' and not (" & openSQL & ") and exists (select ID from payments P where P.t_orderID = O.t_orderID and P.t_paymentMethod <> 'Account') order by (select max(ID) from payments P where P.t_orderID = O.t_orderID) desc",
             Sub(reader)
                 Dim row As New reCallTableDTO
                 row.t_orderIDProperty = reader("t_orderID")
                 row.t_tableProperty = reader("t_orderNotes")
                 row.t_totalProperty = reader("t_orderTotal")
                 row.t_dateProperty = reader("t_date")
                 tables.Add(row)
             End Sub)
        Return tables
    End Function

    ''' <summary>
    ''' Turns the invoice's payments back into pay-later ("Account") ones, so it is open again.
    ''' </summary>
    Public Function reOpenInvoice(ByVal orderID As Integer) As Integer Implements orderDAO.reOpenInvoice
        ' Every payment row of the order becomes Account, so paidSQL counts 0 and openSQL sees the
        ' full amount owing again. Example: an order of 45 paid with 45 in Cash owes 45
        ' afterwards. A hidden order is left alone and 0 is returned.
        Return execute("O65", "update payments set t_paymentMethod = 'Account' where t_orderID = @orderID and t_orderID in (select t_orderID from orders where t_show = 1)", "@orderID", orderID)
    End Function

    Public Function addDiscountNotesToOrder(ByVal orderID As Integer, ByVal theNote As String) As Integer Implements orderDAO.addDiscountNotesToOrder
        ' Writes the same row as addOrderDiscountNote.
        Return execute("O38", "insert into discountNotes (t_orderID, t_note, t_date) values (@orderID, @note, {fn now()})", "@orderID", orderID, "@note", theNote)
    End Function

    ''' <summary>
    ''' Adds an appended cart to the order; discount arrives negative and lowers the total too.
    ''' </summary>
    Public Function updateOrder(ByVal orderID As Integer, ByVal gst As Double, ByVal discount As Double, ByVal orderTotal As Double, ByVal given As Double) As Integer Implements orderDAO.updateOrder
        ' Every column adds to what is stored. Example: a total of 40 and t_discount -2, followed
        ' by an append of 20 with discount -3 and given 0, leave a total of 57 and t_discount -5.
        Return execute("O39", "update orders set t_gst = isnull(t_gst, 0) + @gst, t_discount = isnull(t_discount, 0) + @discount, t_orderTotal = isnull(t_orderTotal, 0) + @orderTotal + @discount, t_given = isnull(t_given, 0) + @given where t_orderID = @orderID",
                       "@gst", gst, "@discount", discount, "@orderTotal", orderTotal, "@given", given, "@orderID", orderID)
    End Function

    Public Function updateOrderGetLastItemID(ByVal orderID As Integer) As Integer Implements orderDAO.updateOrderGetLastItemID
        ' The highest sold-line ID of the order, 0 when it has none. Read before new lines are
        ' added, it marks where they start for getOrderItems.
        Return CInt(readValue("O40", "select isnull(max(ID), 0) as v from orderItems where t_orderID = @orderID", 0, "@orderID", orderID))
    End Function

    Public Function updateOrderGetLastItemID_2(ByVal orderID As Integer) As Integer Implements orderDAO.updateOrderGetLastItemID_2
        ' The same for orderItems_2. Passed as fromOrderItemID_2, it limits a docket to the lines
        ' added after it.
        Return CInt(readValue("O41", "select isnull(max(ID), 0) as v from orderItems_2 where t_orderID = @orderID", 0, "@orderID", orderID))
    End Function

    ''' <summary>
    ''' Raises the order's pay-later ("Account") payment by paid.
    ''' </summary>
    Public Function updateOrderPayment(ByVal orderID As Integer, ByVal paid As Double) As Integer Implements orderDAO.updateOrderPayment
        ' Adds to every Account row of the order; with none, nothing is inserted and 0 comes back.
        ' The order stays as open as before, since Account rows never count as paid.
        Return execute("O42", "update payments set t_paid = isnull(t_paid, 0) + @paid where t_orderID = @orderID and t_paymentMethod = 'Account'", "@paid", paid, "@orderID", orderID)
    End Function

    Public Function getOrderItems_partTwo(ByVal orderID As Integer, ByVal startingFromOrderItemID As Integer) As List(Of orderItemsDTO) Implements orderDAO.getOrderItems_partTwo
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' The covers of the first open order under the label ("TABLE: 5").
    ''' </summary>
    Public Function getCoversByTable(ByVal tableName As String) As Integer Implements orderDAO.getCoversByTable
        ' Takes the label with its prefix. Returns 0 when the table has no open order.
        Return CInt(readValue("O43", "select top 1 isnull(O.t_numberOfPeople, 0) as v from orders O where O.t_orderNotes = @tableName and " & openSQL & " order by O.t_orderID asc", 0, "@tableName", tableName))
    End Function

    Public Function updateCoversByTable(ByVal tableName As String, ByVal newCovers As Integer) As Integer Implements orderDAO.updateCoversByTable
        ' Every open order under the label gets the same count, so getCoversByTable reads it back
        ' from whichever order comes first.
        Return execute("O44", "update orders set t_numberOfPeople = @covers where t_orderID in (select O.t_orderID from orders O where O.t_orderNotes = @tableName and " & openSQL & ")", "@covers", newCovers, "@tableName", tableName)
    End Function

    ''' <summary>
    ''' The new reprint record's ID, or 0.
    ''' </summary>
    Public Function addRePrintTable(ByVal tableName As String, ByVal theCount As Integer) As Integer Implements orderDAO.addRePrintTable
        ' The insert and scope_identity share one batch, as in createOrder, and CInt turns the
        ' numeric identity into an Integer.
        Return CInt(readValue("O45", "insert into rePrintTables (t_table, t_count, t_date) values (@table, @count, {fn now()}); select scope_identity() as v;", 0, "@table", tableName, "@count", theCount))
    End Function

    Public Function addRePrintInvoices(ByVal tableID As Integer, ByVal allInvoices As List(Of Integer)) As Integer Implements orderDAO.addRePrintInvoices
        Dim result As Integer = 0
        For Each invoice In allInvoices
            ' tableID is the rePrintTables ID that addRePrintTable returns. One row is written per
            ' invoice, and the count returned is their sum.
            result += execute("O46", "insert into rePrintInvoices (t_rePrintID, t_orderID) values (@rePrintID, @orderID)", "@rePrintID", tableID, "@orderID", invoice)
        Next
        Return result
    End Function

    Public Function searchReprint() As List(Of rePrintDTO) Implements orderDAO.searchReprint
        Dim reprints As New List(Of rePrintDTO)
        ' The staff shown is that of the lowest-numbered order among the reprint's invoices, or an
        ' empty string when it has none. Covers the 100 newest reprints.
        read("O47", "select top 100 R.ID, isnull(R.t_table, '') as t_table, R.t_date, isnull((select top 1 O.t_staffString from orders O where O.t_orderID in (select t_orderID from rePrintInvoices where t_rePrintID = R.ID) order by O.t_orderID), '') as t_staff from rePrintTables R order by R.ID desc",
             Sub(reader) reprints.Add(New rePrintDTO With {
                .IDProperty = reader("ID"),
                .t_tableProperty = reader("t_table"),
                .t_dateProperty = reader("t_date"),
                .t_staffProperty = reader("t_staff")
            }))
        ' The invoice list of each, as the reprint prints it: "Inv#: 7 , Inv#: 9".
        For Each reprint In reprints
            Dim invoices As New List(Of String)
            ' Runs one more query per reprint, after the main read has closed the connection.
            For Each invoice In getReprintByID(reprint.IDProperty)
                invoices.Add("Inv#: " & invoice)
            Next
            reprint.t_ordersProperty = String.Join(" , ", invoices)
        Next
        Return reprints
    End Function

    Public Function getReprintByID(ByVal ID As Integer) As List(Of Integer) Implements orderDAO.getReprintByID
        Dim invoices As New List(Of Integer)
        ' Invoice IDs in the order they were recorded; empty for an unknown ID.
        read("O48", "select t_orderID from rePrintInvoices where t_rePrintID = @rePrintID order by ID asc", Sub(reader) invoices.Add(reader("t_orderID")), "@rePrintID", ID)
        Return invoices
    End Function

    Public Function addTapDetails(ByVal tableNumber As Integer, ByVal tapName As String, ByVal tapNumber As String) As Object Implements orderDAO.addTapDetails
        ' Each call adds a row, and getTapDetails reads only the newest one per table, so a new
        ' tab takes over from earlier ones. The row count comes back boxed as Object.
        Return execute("O49", "insert into tapDetails (t_tableNumber, t_tapName, t_tapNumber, t_date) values (@tableNumber, @tapName, @tapNumber, {fn now()})",
                       "@tableNumber", tableNumber, "@tapName", tapName, "@tapNumber", tapNumber)
    End Function

    ''' <summary>
    ''' The latest tab on the table: nameOrNumber 2 gives its number, anything else its name.
    ''' </summary>
    Public Function getTapDetails(ByVal tableNumber As Integer, ByVal nameOrNumber As Integer) As String Implements orderDAO.getTapDetails
        ' nameOrNumber chooses which of two fixed column names goes into the SQL text. Returns an
        ' empty string when the table has no tab.
        Return CStr(readValue("O50", "select top 1 isnull(" & If(nameOrNumber = 2, "t_tapNumber", "t_tapName") & ", '') as v from tapDetails where t_tableNumber = @tableNumber order by ID desc", "", "@tableNumber", tableNumber))
    End Function

    Public Function isTakeawayPaid(ByVal orderID As Integer) As Integer Implements orderDAO.isTakeawayPaid
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' One row per order item paid on its own; t_paidBy 0 Cash, 1 VISA, 2 MasterCard, 3 Amex, 4
    ''' Eftpos.
    ''' </summary>
    Public Function addPartialPay(ByVal theIDs As List(Of partialPayDTO)) As Integer Implements orderDAO.addPartialPay
        Dim result As Integer = 0
        For Each partialPay In theIDs
            ' Each ID gets its own row, so the same item given twice has two rows.
            ' getPartialPaymentType takes the newest, and isPartialPayIDExist counts them.
            result += execute("O51", "insert into partialPays (t_itemID, t_paidBy, t_date) values (@itemID, @paidBy, {fn now()})", "@itemID", partialPay.t_IDProperty, "@paidBy", partialPay.t_paidByProperty)
        Next
        Return result
    End Function

    Public Function isPartialPayIDExist(ByVal theID As Integer) As Integer Implements orderDAO.isPartialPayIDExist
        ' The row count; above 0 means the item was paid on its own.
        Return CInt(readValue("O52", "select count(*) as v from partialPays where t_itemID = @itemID", 0, "@itemID", theID))
    End Function

    Public Function addToPrintLog(ByVal tableName As String) As Integer Implements orderDAO.addToPrintLog
        ' readOpenOrders and returnJalmedorUnpaidTables count only rows dated at or after an
        ' order, so each print marks as billed the orders taken before it.
        Return execute("O53", "insert into printLogs (t_tableName, t_date) values (@tableName, {fn now()})", "@tableName", tableName)
    End Function

    Public Function updateOrderIDforCustomer(ByVal orderID As Integer, ByVal customerID As Integer) As Integer Implements orderDAO.updateOrderIDforCustomer
        Return execute("O54", "update orders set t_customerID = @customerID where t_orderID = @orderID", "@customerID", customerID, "@orderID", orderID)
    End Function

    ' frmDeletedNote doubles quotes for string-built SQL; the parameter takes the reason as typed.
    Public Function recordDeleteLog(ByVal orderID As Integer, ByVal theReason As String) As Integer Implements orderDAO.recordDeleteLog
        ' Example: it''s is stored as it's.
        Return execute("O55", "insert into deleteLogs (t_orderID, t_reason, t_date) values (@orderID, @reason, {fn now()})", "@orderID", orderID, "@reason", theReason.Replace("''", "'"))
    End Function

    Public Function getPartialPaymentType(ByVal theID As Integer) As Integer Implements orderDAO.getPartialPaymentType
        ' 0 stands both for Cash and for an item with no row; isPartialPayIDExist tells them
        ' apart.
        Return CInt(readValue("O56", "select top 1 isnull(t_paidBy, 0) as v from partialPays where t_itemID = @itemID order by ID desc", 0, "@itemID", theID))
    End Function

    Public Function getOpenTakeawayCount() As Integer Implements orderDAO.getOpenTakeawayCount
        ' Counts open orders, not labels.
        Return CInt(readValue("O57", "select count(*) as v from orders O where O.t_orderNotes like 'TAKEAWAY: %' and " & openSQL, 0))
    End Function

    Public Function getOpenTableCount() As Integer Implements orderDAO.getOpenTableCount
        ' Counts orders, so a table with two open orders counts twice.
        Return CInt(readValue("O58", "select count(*) as v from orders O where O.t_orderNotes like 'TABLE: %' and " & openSQL, 0))
    End Function

    Public Function getTapNameByTable(ByVal tableNumber As Integer) As String Implements orderDAO.getTapNameByTable
        Throw New NotImplementedException()
    End Function

    Public Function getFirstOrderID(ByVal tableName As String) As Integer Implements orderDAO.getFirstOrderID
        Throw New NotImplementedException()
    End Function

    Public Function addOrderDiscountNote(ByVal t_orderID As Integer, ByVal orderNote As String) As Integer Implements orderDAO.addOrderDiscountNote
        Return execute("O59", "insert into discountNotes (t_orderID, t_note, t_date) values (@orderID, @note, {fn now()})", "@orderID", t_orderID, "@note", orderNote)
    End Function

    Public Function deletePrintLogs(ByVal tableName As String, ByVal orderID As Integer) As Integer Implements orderDAO.deletePrintLogs
        Throw New NotImplementedException()
    End Function

    Public Function returnDiscountNote(ByVal invoice As Integer) As String Implements orderDAO.returnDiscountNote
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' The names of the open tables whose bill has been printed.
    ''' </summary>
    Public Function returnJalmedorUnpaidTables() As List(Of String) Implements orderDAO.returnJalmedorUnpaidTables
        Dim tables As New List(Of String)
        ' Substring(7) removes the seven characters of "TABLE: ", so "TABLE: 5" is listed as "5".
        ' distinct gives each table once, however many orders it has open.
        read("O60", "select distinct O.t_orderNotes from orders O where O.t_orderNotes like 'TABLE: %' and " & openSQL & " and exists (select ID from printLogs L where L.t_tableName = O.t_orderNotes and L.t_date >= O.t_date) order by O.t_orderNotes asc",
             Sub(reader) tables.Add(CStr(reader("t_orderNotes")).Substring(7)))
        Return tables
    End Function

    Public Function getRestaurantTotalOrderAnyDay(ByVal tableName As String, ByVal tableOrTakeaway As Integer) As List(Of paymentRestaurantDTO) Implements orderDAO.getRestaurantTotalOrderAnyDay
        ' Works as getRestaurantTotalOrder, without the same-day limit.
        Return readTotals("O61", "select " & orderColumnsSQL & " from orders O where O.t_orderNotes = @tableName and " & openSQL & " order by O.t_orderID asc", "@tableName", tableName)
    End Function

    Public Function getOpenTableCountString() As String Implements orderDAO.getOpenTableCountString
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' The first takeaway number after theLastID that no open takeaway holds, going round 51 to
    ''' 100; -1 when all 50 are open or the open list cannot be read.
    ''' </summary>
    Public Function getNextAvailableTakeawayID(ByVal theLastID As Integer) As Integer Implements orderDAO.getNextAvailableTakeawayID
        Dim inUse As New List(Of String)
        ' A failed read returns -1 rather than a number that may already be in use.
        If Not read("O62", "select isnull(O.t_orderNotes, '') as t_orderNotes from orders O where O.t_orderNotes like 'TAKEAWAY: %' and " & openSQL,
                    Sub(reader) inUse.Add(reader("t_orderNotes"))) Then Return -1
        Dim candidate As Integer = theLastID
        ' Example: theLastID 57 with 58 free returns 58; theLastID 100 steps to 101 and wraps to
        ' 51; theLastID 0 also lands on 51. Fifty steps visit each of 51 to 100 once, so reaching
        ' the end means every number is held by an open takeaway.
        For i = 1 To 50
            candidate += 1
            If candidate < 51 Or candidate > 100 Then candidate = 51
            ' The match is on the exact label text, so a label written any other way does not hold
            ' its number.
            If Not inUse.Contains("TAKEAWAY: " & candidate) Then Return candidate
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The part-payments of the order's items by tender, "Part paid (Cash): $12.00", joined with
    ''' ", "; "" when there are none.
    ''' </summary>
    Public Function returnPartialPayment(ByVal orderID As Integer) As String Implements orderDAO.returnPartialPayment
        ' The indexes match the t_paidBy codes that addPartialPay stores.
        Dim tenders() As String = {"Cash", "VISA", "MasterCard", "Amex", "Eftpos"}
        Dim lines As New List(Of String)
        ' Amounts are summed per tender from the tax-inclusive line amounts, and a code outside 0
        ' to 4 is shown as Cash. Example: two Cash items of 6 and one VISA item of 10 give "Part
        ' paid (Cash): $12.00, Part paid (VISA): $10.00" where the currency is dollars.
        read("O63", "select isnull(PP.t_paidBy, 0) as t_paidBy, isnull(sum(I.t_amtaIncGst), 0) as total from partialPays PP, orderItems I where PP.t_itemID = I.ID and I.t_orderID = @orderID group by PP.t_paidBy order by PP.t_paidBy asc",
             Sub(reader) lines.Add("Part paid (" & If(reader("t_paidBy") >= 0 And reader("t_paidBy") < 5, tenders(reader("t_paidBy")), "Cash") & "): " & String.Format("{0:C}", reader("total"))), "@orderID", orderID)
        Return String.Join(", ", lines)
    End Function

End Class
End Namespace
