Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO.Ports

Namespace Common
Partial Public Class mainFunctions

    ' Receipt and docket text goes to the reports as formula text, where the four characters \r\n
    ' (not a real line break) end a line; TheLinePriceProperty holds one price line per line of
    ' TheLineProperty.
    Const lineBreak As String = "\r\n"
    ' The station flags of products, by printer slot: kitchen, bar, pizza, A to E.
    Shared ReadOnly stationColumns() As String = {"t_sentToPrinter", "t_sentToPrinterBar", "t_sentToPrinterPizza", "t_sentToPrinter_a", "t_sentToPrinter_b", "t_sentToPrinter_c", "t_sentToPrinter_d", "t_sentToPrinter_e"}

    ''' <summary>
    ''' The customer receipt of one order: its items and totals, then the payment details, the
    ''' change, a tip line when printTip is 1, and t_extra.
    ''' </summary>
    Public Shared Function printSmallReceipt(ByVal orderID As Integer, ByVal t_paymentDetails As String, ByVal t_extra As String, ByVal printTip As Integer) As List(Of DTO.Printing.printOrderSmallDTO)
        Dim orderDAO As New DAO.Order.orderDAOImpl
        Dim order As DTO.Order.orderDTO = readOrder(orderID)
        Dim receipt As DTO.Printing.printOrderSmallDTO = newReceipt("Tax Invoice #" & orderID, order)
        Dim lines As New List(Of String)
        Dim prices As New List(Of String)

        addItems(lines, prices, orderDAO.getOrderItems(orderID, 0))
        addTotals(lines, prices, order.t_orderTotalProperty, order.t_gstProperty, orderDAO.getDiscount(orderID), orderDAO.getTips(orderID))
        addPayments(lines, prices, t_paymentDetails, order.t_changeProperty, printTip, t_extra)

        receipt.TheLineProperty = String.Join(lineBreak, lines)
        receipt.TheLinePriceProperty = String.Join(lineBreak, prices)
        Return New List(Of DTO.Printing.printOrderSmallDTO) From {receipt}
    End Function

    ''' <summary>
    ''' One receipt for several orders paid or billed together (a table's invoices). payOrView 0
    ''' is a paid receipt and adds the change left; 1 is the bill or a reprint.
    ''' </summary>
    Public Shared Function printMultiSmallReceipt(ByVal changeLeft As String, ByVal listOfInvoices As List(Of Integer), ByVal t_paymentDetails As String, ByVal payOrView As Integer, ByVal listOrdersString As String, ByVal printTip As Integer) As List(Of DTO.Printing.printOrderSmallDTO)
        Dim orderDAO As New DAO.Order.orderDAOImpl
        Dim total, gst, discount, tips As Double
        Dim order As New DTO.Order.orderDTO
        For i As Integer = 0 To listOfInvoices.Count - 1
            order = readOrder(listOfInvoices(i))
            total += order.t_orderTotalProperty
            gst += order.t_gstProperty
            discount += orderDAO.getDiscount(listOfInvoices(i))
            tips += orderDAO.getTips(listOfInvoices(i))
        Next
        Dim receipt As DTO.Printing.printOrderSmallDTO = newReceipt(listOrdersString, order)
        Dim lines As New List(Of String)
        Dim prices As New List(Of String)

        addItems(lines, prices, orderDAO.getMultiOrderItems(listOfInvoices))
        addTotals(lines, prices, total, gst, discount, tips)
        Dim change As Double = 0
        If payOrView = 0 Then Double.TryParse(changeLeft, Globalization.NumberStyles.Currency, Nothing, change)
        addPayments(lines, prices, t_paymentDetails, change, printTip, "")

        receipt.TheLineProperty = String.Join(lineBreak, lines)
        receipt.TheLinePriceProperty = String.Join(lineBreak, prices)
        Return New List(Of DTO.Printing.printOrderSmallDTO) From {receipt}
    End Function

    ''' <summary>
    ''' The bill of a cart not stored yet (the half way print): its lines and totals, no payment.
    ''' </summary>
    Public Shared Function printCartBill(ByVal t_orderNotes As String, ByVal cart As List(Of DTO.Product.cartDTO), ByVal total As Double, ByVal gst As Double, ByVal discount As Double) As List(Of DTO.Printing.printOrderSmallDTO)
        Dim receipt As DTO.Printing.printOrderSmallDTO = newReceipt("BILL", New DTO.Order.orderDTO With {.t_dateProperty = Now, .t_orderNotesProperty = t_orderNotes, .t_staffStringProperty = frmMain.theStaffName})
        Dim lines As New List(Of String)
        Dim prices As New List(Of String)

        For i As Integer = 0 To cart.Count - 1
            addLine(lines, prices, cart(i).t_qtyProperty & " x " & cart(i).t_productProperty, String.Format("{0:C}", cart(i).t_totalProperty))
        Next
        addTotals(lines, prices, total, gst, discount, 0)

        receipt.TheLineProperty = String.Join(lineBreak, lines)
        receipt.TheLinePriceProperty = String.Join(lineBreak, prices)
        Return New List(Of DTO.Printing.printOrderSmallDTO) From {receipt}
    End Function

    ''' <summary>
    ''' The docket of one station (printerID = slot 0 to 7) for an order: its lines in
    ''' orderItems_2 after fromOrderItemID_2, course markers kept ahead of the items they head.
    ''' TheLineProperty is "" when none of them go to this station. A docket for items added to
    ''' an open order (fromOrderItemID above 0) is headed as such.
    ''' </summary>
    Public Shared Function printSmallReceiptNetwork(ByVal printerID As Integer, ByVal orderID As Integer, ByVal t_paidText As String, ByVal t_extra As String, ByVal fromOrderItemID As Integer, ByVal fromOrderItemID_2 As Integer) As List(Of DTO.Printing.printOrderSmallDTO)
        Dim order As DTO.Order.orderDTO = readOrder(orderID)
        Dim docket As DTO.Printing.printOrderSmallDTO = newDocket(order)
        Dim theItems As String = docketItems(orderID, printerID, fromOrderItemID_2)
        If theItems <> "" Then
            If fromOrderItemID > 0 Then theItems = "** ADDED ITEMS **" & lineBreak & theItems
            docket.TheLineProperty = theItems & lineBreak & t_paidText & lineBreak & t_extra
        End If
        Return New List(Of DTO.Printing.printOrderSmallDTO) From {docket}
    End Function

    ''' <summary>
    ''' A docket telling the kitchen a course can go: 1 entree, 2 mains, 3 dessert.
    ''' </summary>
    Public Shared Function printAwayMessage(ByVal awayType As Integer, ByVal t_tableText As String) As List(Of DTO.Printing.printOrderSmallDTO)
        Dim courses() As String = {"", "Entree", "Mains", "Dessert"}
        Dim docket As New DTO.Printing.printOrderSmallDTO
        docket.T_dateProperty = Format(Now, "ddd dd MMM HH:mm")
        docket.T_notesProperty = t_tableText
        docket.TheLineProperty = "**** " & courses(awayType) & " Away ****" & lineBreak & "Staff: " & frmMain.theStaffName
        Return New List(Of DTO.Printing.printOrderSmallDTO) From {docket}
    End Function

    ''' <summary>
    ''' The docket for a changed quantity of one line. The callers pass the quantity before the
    ''' change, then the one after; 0 after means the line is cancelled.
    ''' </summary>
    Public Shared Function printCancelationItemNotice(ByVal orderID As Integer, ByVal printerID As Integer, ByVal t_product As String, ByVal fromQty As Integer, ByVal toQty As Integer) As List(Of DTO.Printing.printOrderSmallDTO)
        Dim docket As DTO.Printing.printOrderSmallDTO = newDocket(readOrder(orderID))
        Dim heading As String = "** UPDATE **"
        If toQty = 0 Then heading = "** CANCELLED **"
        docket.TheLineProperty = heading & lineBreak & t_product.Replace(vbCrLf, lineBreak & "      ") & lineBreak & "From " & fromQty & " to " & toQty & lineBreak & "Inv#: " & orderID
        Return New List(Of DTO.Printing.printOrderSmallDTO) From {docket}
    End Function

    ''' <summary>
    ''' The docket cancelling a whole order at one station, with the lines it had sent there.
    ''' </summary>
    Public Shared Function printCancelationOrderNotice(ByVal orderID As Integer, ByVal printerID As Integer) As List(Of DTO.Printing.printOrderSmallDTO)
        Dim docket As DTO.Printing.printOrderSmallDTO = newDocket(readOrder(orderID))
        docket.TheLineProperty = "**** ORDER CANCELLED ****" & lineBreak & "Inv#: " & orderID & lineBreak & lineBreak & docketItems(orderID, printerID, 0)
        Return New List(Of DTO.Printing.printOrderSmallDTO) From {docket}
    End Function

    ''' <summary>
    ''' The till report since the last close (the latest till row; every sale before a first
    ''' close): takings per payment type (and staff member when advanced is 1), discounts, expenses
    ''' and the cash expected in the drawer with theFloat. It is printed twice: printOrView 1 is the
    ''' till's copy, 2 the office copy. The lines are as printOnReceipt_Discount builds them for
    ''' printController.
    ''' </summary>
    Public Shared Function printTillReport(ByVal advanced As Integer, ByVal theFloat As Double, ByVal printOrView As Integer) As List(Of String)
        Dim lastOrderID As Integer = 0
        Dim lastPaymentID As Integer = 0
        Dim opened As New Date(1900, 1, 1)
        Dim expenses As Double = 0
        Dim connection As New SqlConnection(Constants.dbConnectionString)
        Try
            connection.Open()
            Dim command As New SqlCommand("select top 1 isnull(t_orderID, 0) as t_orderID, isnull(t_paymentID, 0) as t_paymentID, t_date from till order by ID desc", connection)
            Dim reader As SqlDataReader = command.ExecuteReader()
            While reader.Read()
                lastOrderID = reader("t_orderID")
                lastPaymentID = reader("t_paymentID")
                If Not IsDBNull(reader("t_date")) Then opened = reader("t_date")
            End While
            reader.Close()
            command = New SqlCommand("select isnull(sum(t_total), 0) as t_total from tillExpenses where t_date >= @opened", connection)
            command.Parameters.AddWithValue("@opened", opened)
            expenses = CDbl(command.ExecuteScalar())
        Catch ex As Exception
            logError("PRINT TILL REPORT: " & ex.Message)
        Finally
            connection.Close()
        End Try

        Dim printDAO As New DAO.Printing.printDAOImpl
        Dim takings As List(Of DTO.Printing.printTillBalanceDTO)
        If advanced = 1 Then
            takings = printDAO.printTillReportAdvanced(lastOrderID, opened.ToString(), 0, lastPaymentID)
        Else
            takings = printDAO.printTillReport(lastOrderID, opened.ToString(), 0, lastPaymentID)
        End If

        Dim theData As String = ""
        Dim cash As Double = 0
        For i As Integer = 0 To takings.Count - 1
            theData = theData & takings(i).PaymentTypeProperty
            If takings(i).TransactionsProperty <> "" Then theData = theData & " (" & takings(i).TransactionsProperty & "): " & takings(i).ExpectedProperty
            theData = theData & lineBreak
            If takings(i).PaymentTypeProperty.StartsWith("Cash") And takings(i).TransactionsProperty <> "" Then cash += Double.Parse(takings(i).ExpectedProperty, Globalization.NumberStyles.Currency)
        Next
        theData = theData & lineBreak & "TOTAL: " & If(takings.Count > 0, takings(0).t_totalProperty, "") & lineBreak
        theData = theData & "Discounts: " & String.Format("{0:C}", printDAO.getTotalDiscount_ByOrder(lastOrderID)) & lineBreak
        theData = theData & "Tables: " & String.Format("{0:C}", printDAO.getTillReportTotal(0, lastPaymentID)) & ", Covers: " & printDAO.getTillReportCovers(0, lastPaymentID) & lineBreak
        theData = theData & "Takeaways: " & String.Format("{0:C}", printDAO.getTillReportTotal(1, lastPaymentID)) & lineBreak & lineBreak
        theData = theData & "Till Float: " & String.Format("{0:C}", theFloat) & lineBreak
        theData = theData & "Expenses: " & String.Format("{0:C}", expenses) & lineBreak
        theData = theData & "CASH IN DRAWER: " & String.Format("{0:C}", theFloat + cash - expenses) & lineBreak & lineBreak
        theData = theData & "Report Run: " & Format(Now, "dddd, dd MMM yyyy") & " at " & Now.ToString("HH:mm")

        Dim strArray As New List(Of String)
        strArray.Add("")
        strArray.Add("")
        strArray.Add(Constants.invoiceDTO.t_businessNameProperty)
        strArray.Add("Since: " & Format(opened, "dddd, dd MMM yyyy") & " at " & opened.ToString("HH:mm"))
        strArray.Add(If(advanced = 1, "Till Report (Advanced)", "Till Report") & If(printOrView = 1, " - Till Copy", " - Office Copy"))
        strArray.Add("================")
        strArray.Add("")
        strArray.Add(theData)
        Return strArray
    End Function

    ''' <summary>
    ''' Opens the cash drawer named in the POS options: a serial port ("COM1") gets the drawer
    ''' kick code; any other name is the receipt printer the drawer hangs on, which kicks it when
    ''' a job starts. Nothing named, nothing opened. A failure is logged, never raised.
    ''' </summary>
    Public Shared Sub opendrawer()
        Dim drawer As String = Constants.optionsDTO.T_cashDrawerProperty
        If drawer Is Nothing OrElse drawer.Trim = "" Then Exit Sub
        Try
            If drawer.Trim.ToUpper.StartsWith("COM") Then
                Using port As New SerialPort(drawer.Trim)
                    port.Open()
                    port.Write(Chr(27) & "p" & Chr(0) & Chr(25) & Chr(250))
                End Using
            Else
                Dim job As New PrintDocument
                job.PrinterSettings.PrinterName = drawer.Trim
                job.DocumentName = "Open drawer"
                job.Print()
            End If
        Catch ex As Exception
            logError("CASH DRAWER ERROR: " & ex.Message)
        End Try
    End Sub

#Region "receipt parts"

    Private Shared Sub logError(ByVal theError As String)
        Try
            Dim errorDAO As New DAO.simplyTouchForTakeaway.simplyTouchDAOImpl
            errorDAO.insertError(theError)
        Catch ex As Exception
        End Try
    End Sub

    ' The order's header row; an empty order when it is not found.
    Private Shared Function readOrder(ByVal orderID As Integer) As DTO.Order.orderDTO
        Dim order As New DTO.Order.orderDTO With {.t_orderIDProperty = orderID, .t_dateProperty = Now, .t_orderNotesProperty = "", .t_staffStringProperty = "", .t_deliveredTo1Property = "", .t_deliveredTo2Property = "", .t_deliveredTo3Property = ""}
        Dim connection As New SqlConnection(Constants.dbConnectionString)
        Dim command As New SqlCommand("select t_date, isnull(t_orderNotes, '') as t_orderNotes, isnull(t_staffString, '') as t_staffString, isnull(t_orderTotal, 0) as t_orderTotal, isnull(t_gst, 0) as t_gst, isnull(t_change, 0) as t_change, isnull(t_deliveredTo1, '') as t_deliveredTo1, isnull(t_deliveredTo2, '') as t_deliveredTo2, isnull(t_deliveredTo3, '') as t_deliveredTo3 from orders where t_orderID = @orderID", connection)
        command.Parameters.AddWithValue("@orderID", orderID)
        Try
            connection.Open()
            Dim reader As SqlDataReader = command.ExecuteReader()
            While reader.Read()
                If Not IsDBNull(reader("t_date")) Then order.t_dateProperty = reader("t_date")
                order.t_orderNotesProperty = reader("t_orderNotes")
                order.t_staffStringProperty = reader("t_staffString")
                order.t_orderTotalProperty = reader("t_orderTotal")
                order.t_gstProperty = reader("t_gst")
                order.t_changeProperty = reader("t_change")
                order.t_deliveredTo1Property = reader("t_deliveredTo1")
                order.t_deliveredTo2Property = reader("t_deliveredTo2")
                order.t_deliveredTo3Property = reader("t_deliveredTo3")
            End While
        Catch ex As Exception
            logError("PRINT ORDER " & orderID & ": " & ex.Message)
        Finally
            connection.Close()
        End Try
        Return order
    End Function

    ' Business details, the invoice heading, table, staff and delivery address.
    Private Shared Function newReceipt(ByVal heading As String, ByVal order As DTO.Order.orderDTO) As DTO.Printing.printOrderSmallDTO
        Dim receipt As New DTO.Printing.printOrderSmallDTO
        receipt.T_businessNameProperty = Constants.invoiceDTO.t_businessNameProperty
        receipt.T_addressProperty = Constants.invoiceDTO.t_addressProperty & vbNewLine & "Ph: " & Constants.invoiceDTO.t_phoneProperty & vbNewLine & "ABN: " & Constants.invoiceDTO.t_abnProperty
        receipt.T_dateProperty = Format(order.t_dateProperty, "dd/MM/yyyy HH:mm")
        receipt.T_notesProperty = (heading & vbNewLine & order.t_orderNotesProperty & vbNewLine & "Served by: " & order.t_staffStringProperty & vbNewLine & deliveredTo(order)).Trim
        receipt.t_docketInformationProperty = ""
        receipt.t_lineVisibleProperty = 0
        Return receipt
    End Function

    Private Shared Function newDocket(ByVal order As DTO.Order.orderDTO) As DTO.Printing.printOrderSmallDTO
        Dim docket As New DTO.Printing.printOrderSmallDTO
        docket.T_dateProperty = Format(Now, "ddd dd MMM HH:mm")
        docket.T_notesProperty = (order.t_orderNotesProperty & vbNewLine & deliveredTo(order)).Trim
        docket.TheLineProperty = ""
        Return docket
    End Function

    Private Shared Function deliveredTo(ByVal order As DTO.Order.orderDTO) As String
        Return (order.t_deliveredTo1Property & vbNewLine & order.t_deliveredTo2Property & vbNewLine & order.t_deliveredTo3Property).Trim
    End Function

    ' One row per line of text; the price stands on the row's first line.
    Private Shared Sub addLine(ByVal lines As List(Of String), ByVal prices As List(Of String), ByVal theText As String, ByVal thePrice As String)
        Dim parts() As String = Split(theText.Replace("\r\n", vbLf).Replace(vbCrLf, vbLf), vbLf)
        For i As Integer = 0 To parts.Length - 1
            lines.Add(parts(i))
            prices.Add(If(i = 0, thePrice, ""))
        Next
    End Sub

    Private Shared Sub addItems(ByVal lines As List(Of String), ByVal prices As List(Of String), ByVal items As List(Of DTO.Order.orderItemsDTO))
        For i As Integer = 0 To items.Count - 1
            addLine(lines, prices, items(i).t_qanaProperty & " x " & items(i).t_dscaProperty, String.Format("{0:C}", items(i).t_amtaIncGst_Property))
        Next
    End Sub

    Private Shared Sub addTotals(ByVal lines As List(Of String), ByVal prices As List(Of String), ByVal total As Double, ByVal gst As Double, ByVal discount As Double, ByVal tips As Double)
        addLine(lines, prices, "--------------------", "")
        ' The discount prints as money taken off, whichever sign getDiscount gives it.
        If discount <> 0 Then addLine(lines, prices, "Discount", String.Format("{0:C}", -Math.Abs(discount)))
        If tips <> 0 Then addLine(lines, prices, "Tips", String.Format("{0:C}", tips))
        ' A takeaway's total is stored before its discount (createOrder_2), which getDiscount gives
        ' as negative: it comes off the TOTAL. A table's discount is already off its total.
        addLine(lines, prices, "TOTAL", String.Format("{0:C}", total + Math.Min(discount, 0) + tips))
        addLine(lines, prices, "GST included", String.Format("{0:C}", gst))
    End Sub

    Private Shared Sub addPayments(ByVal lines As List(Of String), ByVal prices As List(Of String), ByVal t_paymentDetails As String, ByVal change As Double, ByVal printTip As Integer, ByVal t_extra As String)
        If t_paymentDetails <> "" Then
            addLine(lines, prices, "", "")
            addLine(lines, prices, t_paymentDetails, "")
        End If
        If change > 0 Then addLine(lines, prices, "Change", String.Format("{0:C}", change))
        If printTip = 1 Then
            addLine(lines, prices, "", "")
            addLine(lines, prices, "Tip:", "..........")
            addLine(lines, prices, "Total:", "..........")
        End If
        If t_extra <> "" Then addLine(lines, prices, t_extra, "")
    End Sub

    ' The docket lines of one station, as the kitchen preview writes them: "2X Soup" and the
    ' positions, each followed by a blank line; a course marker only when an item follows it.
    Private Shared Function docketItems(ByVal orderID As Integer, ByVal printerID As Integer, ByVal fromOrderItemID_2 As Integer) As String
        Dim theText As String = ""
        Dim marker As String = ""
        Dim connection As New SqlConnection(Constants.dbConnectionString)
        Dim command As New SqlCommand("select isnull(I.t_dsca, '') as t_dsca, isnull(I.t_qana, 0) as t_qana, isnull(P." & stationColumns(printerID) & ", 0) as toStation, I.P1, I.P2, I.P3, I.P4, I.P5, I.P6, I.P7, I.P8, I.P9, I.P10, I.P11, I.P12, I.P13, I.P14, I.P15, I.P16, I.P17, I.P18, I.P19, I.P20 from orderItems_2 I left join products P on I.t_productID = P.t_productID where I.t_orderID = @orderID and I.ID > @fromID order by I.ID asc", connection)
        command.Parameters.AddWithValue("@orderID", orderID)
        command.Parameters.AddWithValue("@fromID", fromOrderItemID_2)
        Try
            connection.Open()
            Dim reader As SqlDataReader = command.ExecuteReader()
            While reader.Read()
                Dim dsca As String = reader("t_dsca")
                If dsca.StartsWith("***") Then
                    marker = dsca & lineBreak
                ElseIf reader("toStation") = 1 Then
                    Dim positions As New List(Of String)
                    For p As Integer = 1 To 20
                        If Not IsDBNull(reader("P" & p)) AndAlso reader("P" & p) = 1 Then positions.Add("P" & p)
                    Next
                    theText = theText & marker & reader("t_qana") & "X " & dsca.Replace("\r\n", vbCrLf).Replace(vbCrLf, lineBreak & "      ")
                    If positions.Count > 0 Then theText = theText & lineBreak & "      (" & String.Join(" - ", positions) & ")"
                    theText = theText & lineBreak & lineBreak
                    marker = ""
                End If
            End While
        Catch ex As Exception
            logError("PRINT DOCKET " & orderID & ": " & ex.Message)
        Finally
            connection.Close()
        End Try
        Return theText
    End Function

#End Region

End Class
End Namespace
