Imports System.Data.SqlClient
Imports jalraTix.Common
Imports jalraTix.DAO.simplyTouchForTakeaway

Namespace DAO.Printing

    ''' <summary>
    ''' Till reports over payments and orders. "Since the last close" means payments with an ID
    ''' above the paymentID stored by insertTill, and orders with an ID above its orderID. The
    ''' "Account" rows a sent table keeps until it is paid are no takings and are left out.
    ''' </summary>
    Public Class printDAOImpl
        Implements printDAO

        ''' <summary>
        ''' Every method in this class uses this one connection. Each opens it and closes it in its
        ''' Finally block, so two calls must not overlap: opening a SqlConnection that is already
        ''' open throws.
        ''' </summary>
        Dim DBConnection As New SqlConnection(Constants.dbConnectionString)
        ''' <summary>
        ''' Each query's failure is logged here with a code from PR1 to PR7 and is not rethrown. The
        ''' caller gets whatever was built before the failure, such as an empty or partial list or
        ''' zero.
        ''' </summary>
        Public errorDAO As New simplyTouchDAOImpl

        ' One row per payment type: count in TransactionsProperty, sum in ExpectedProperty, the
        ' grand total in t_totalProperty of every row.
        Private Function readTillRows(ByVal command As SqlCommand, ByVal startingDate As String, ByVal errorCode As String) As List(Of DTO.Printing.printTillBalanceDTO)
            Dim tillList As New List(Of DTO.Printing.printTillBalanceDTO)
            Dim total As Double = 0
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    Dim row As New DTO.Printing.printTillBalanceDTO
                    row.PaymentTypeProperty = reader("t_paymentMethod")
                    row.TransactionsProperty = CStr(reader("transactions"))
                    ' Formats with the current culture's currency format, so the text depends on
                    ' the machine's regional settings.
                    row.ExpectedProperty = String.Format("{0:C}", reader("total"))
                    row.SessionOpenedProperty = startingDate
                    ' Adds each group's sum to a running grand total. For example, Cash with 3
                    ' payments totalling 30.00 and Card with 2 payments totalling 45.50 give a
                    ' total of 75.50.
                    total = total + reader("total")
                    tillList.Add(row)
                End While
                ' The grand total is known only after the last row is read, so it is written onto
                ' every row in a second pass.
                For i As Integer = 0 To tillList.Count - 1
                    tillList(i).t_totalProperty = String.Format("{0:C}", total)
                Next
                ' On an empty result, one placeholder row carries the business details from
                ' Constants.invoiceDTO so the report still has a header. It gets no Expected or
                ' total value. If the query failed partway, this step is skipped.
                If tillList.Count = 0 Then
                    Dim row As New DTO.Printing.printTillBalanceDTO
                    row.t_abnProperty = Constants.invoiceDTO.t_abnProperty
                    row.t_addressProperty = Constants.invoiceDTO.t_addressProperty
                    row.t_businessNameProperty = Constants.invoiceDTO.t_businessNameProperty
                    row.t_phoneProperty = Constants.invoiceDTO.t_phoneProperty
                    row.TransactionsProperty = ""
                    row.SessionOpenedProperty = startingDate
                    row.PaymentTypeProperty = "No transactions within selection!"
                    tillList.Add(row)
                End If
            Catch ex As Exception
                errorDAO.insertError(errorCode & " " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return tillList
        End Function

        ''' <summary>
        ''' Only paymentID filters the rows. Payments whose method is NULL fail the &lt;&gt;
        ''' comparison in SQL and are excluded, just as Account rows are.
        ''' </summary>
        Public Function printTillReport(ByVal lastID As Integer, ByVal startingDate As String, ByVal fromID As Integer, ByVal paymentID As Integer) As List(Of DTO.Printing.printTillBalanceDTO) Implements printDAO.printTillReport
            Dim command As New SqlCommand("select isnull(t_paymentMethod, '') as t_paymentMethod, count(*) as transactions, isnull(sum(t_paid), 0) as total from payments where ID > @paymentID and t_paymentMethod <> @account group by t_paymentMethod order by t_paymentMethod asc", DBConnection)
            command.Parameters.AddWithValue("@paymentID", paymentID)
            command.Parameters.AddWithValue("@account", "Account")
            Return readTillRows(command, startingDate, "PR1")
        End Function

        ' As printTillReport, one row per payment type and staff member.
        Public Function printTillReportAdvanced(ByVal lastID As Integer, ByVal startingDate As String, ByVal fromID As Integer, ByVal paymentID As Integer) As List(Of DTO.Printing.printTillBalanceDTO) Implements printDAO.printTillReportAdvanced
            ' The inner join drops payments that have no matching order, so these sums can be
            ' lower than printTillReport's. Each label joins method and staff, such as "Card - "
            ' followed by the staff string, and the rows sort by method, then staff.
            Dim command As New SqlCommand("select isnull(P.t_paymentMethod, '') + ' - ' + isnull(O.t_staffString, '') as t_paymentMethod, count(*) as transactions, isnull(sum(P.t_paid), 0) as total from payments P, orders O where P.t_orderID = O.t_orderID and P.ID > @paymentID and P.t_paymentMethod <> @account group by P.t_paymentMethod, O.t_staffString order by P.t_paymentMethod asc, O.t_staffString asc", DBConnection)
            command.Parameters.AddWithValue("@paymentID", paymentID)
            command.Parameters.AddWithValue("@account", "Account")
            Return readTillRows(command, startingDate, "PR2")
        End Function

        ' The seven days from the given date.
        Public Function printWeeklyReport(ByVal theYear As Integer, ByVal theMonth As Integer, ByVal theDay As Integer) As List(Of DTO.Printing.printTillBalanceDTO) Implements printDAO.printWeeklyReport
            ' An impossible date, such as month 13, throws here before the Try in readTillRows.
            ' That error reaches the caller instead of being logged.
            Dim fromDate As New Date(theYear, theMonth, theDay)
            ' The range is half-open: from midnight of the given day up to, but not including,
            ' midnight seven days later. Unlike the till reports, this query keeps Account rows.
            Dim command As New SqlCommand("select isnull(t_paymentMethod, '') as t_paymentMethod, count(*) as transactions, isnull(sum(t_paid), 0) as total from payments where t_date >= @fromDate and t_date < @toDate group by t_paymentMethod order by t_paymentMethod asc", DBConnection)
            command.Parameters.AddWithValue("@fromDate", fromDate)
            command.Parameters.AddWithValue("@toDate", fromDate.AddDays(7))
            ' The session-opened field shows the start date as a short date in the current
            ' culture.
            Return readTillRows(command, FormatDateTime(fromDate, DateFormat.ShortDate), "PR3")
        End Function

        Public Function getTotalDiscount_ByOrder(ByVal lastID As Integer) As Double Implements printDAO.getTotalDiscount_ByOrder
            ' Sums discounts on shown orders whose orderID is above lastID. isnull returns 0 when
            ' no order matches, so the single row always arrives.
            Dim command As New SqlCommand("select isnull(sum(t_discount), 0) as t_discount from orders where t_show = 1 and t_orderID > @lastID", DBConnection)
            command.Parameters.AddWithValue("@lastID", lastID)
            Dim discount As Double = 0
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    discount = reader("t_discount")
                End While
            Catch ex As Exception
                errorDAO.insertError("PR4 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return discount
        End Function

        ' Every payment between the two dates (text in the server's date order), oldest first.
        Public Function printAllTransactions(ByVal fromDate As String, ByVal toDate As String) As List(Of DTO.Order.allTransactionsExcelDTO) Implements printDAO.printAllTransactions
            ' BETWEEN includes both end dates, and the server converts the text parameters to
            ' dates. The left join keeps payments with no matching order, and their notes and
            ' staff come back as empty strings through isnull. Rows are in payment-ID order.
            Dim command As New SqlCommand("select P.t_orderID, P.t_date, isnull(P.t_paymentMethod, '') as t_paymentMethod, isnull(P.t_paid, 0) as t_paid, isnull(O.t_orderNotes, '') as t_orderNotes, isnull(O.t_staffString, '') as t_staffString from payments P left join orders O on P.t_orderID = O.t_orderID where P.t_date between @fromDate and @toDate and P.t_paymentMethod <> @account order by P.ID asc", DBConnection)
            command.Parameters.AddWithValue("@fromDate", If(fromDate, ""))
            command.Parameters.AddWithValue("@toDate", If(toDate, ""))
            command.Parameters.AddWithValue("@account", "Account")
            Dim theList As New List(Of DTO.Order.allTransactionsExcelDTO)
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    Dim row As New DTO.Order.allTransactionsExcelDTO
                    row.Order_ID = reader("t_orderID")
                    row.Date_Paid = reader("t_date")
                    row.Payment_Type = reader("t_paymentMethod")
                    row.Amount = reader("t_paid")
                    row.Notes = reader("t_orderNotes")
                    row.Staff = reader("t_staffString")
                    theList.Add(row)
                End While
            Catch ex As Exception
                errorDAO.insertError("PR5 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return theList
        End Function

        ' takeawayOrTable 1 = takeaway orders ("TAKEAWAY: ..."), otherwise tables ("TABLE: ...").
        Private Function orderKind(ByVal takeawayOrTable As Integer) As String
            ' The kind is a LIKE prefix matched against t_orderNotes. Any value other than 1,
            ' including 0, 2 or a negative number, selects tables.
            If takeawayOrTable = 1 Then Return "TAKEAWAY%"
            Return "TABLE%"
        End Function

        Public Function getTillReportCovers(ByVal takeawayOrTable As Integer, ByVal paymentID As Integer) As Integer Implements printDAO.getTillReportCovers
            ' Sums people on shown orders of the chosen kind that have at least one non-Account
            ' payment since paymentID. The IN subquery counts an order paid in several parts only
            ' once.
            Dim command As New SqlCommand("select isnull(sum(t_numberOfPeople), 0) as covers from orders where t_show = 1 and t_orderNotes like @kind and t_orderID in (select t_orderID from payments where ID > @paymentID and t_paymentMethod <> @account)", DBConnection)
            command.Parameters.AddWithValue("@kind", orderKind(takeawayOrTable))
            command.Parameters.AddWithValue("@paymentID", paymentID)
            command.Parameters.AddWithValue("@account", "Account")
            Dim covers As Integer = 0
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    covers = reader("covers")
                End While
            Catch ex As Exception
                errorDAO.insertError("PR6 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return covers
        End Function

        Public Function getTillReportTotal(ByVal takeawayOrTable As Integer, ByVal paymentID As Integer) As Double Implements printDAO.getTillReportTotal
            ' Counts every non-Account payment since paymentID whose order is shown and of the
            ' chosen kind, so split payments add up. Payments on orders with t_show other than 1
            ' count in printTillReport but not here, so the takeaway and table totals need not add
            ' up to that report's grand total.
            Dim command As New SqlCommand("select isnull(sum(t_paid), 0) as total from payments where ID > @paymentID and t_paymentMethod <> @account and t_orderID in (select t_orderID from orders where t_show = 1 and t_orderNotes like @kind)", DBConnection)
            command.Parameters.AddWithValue("@kind", orderKind(takeawayOrTable))
            command.Parameters.AddWithValue("@paymentID", paymentID)
            command.Parameters.AddWithValue("@account", "Account")
            Dim total As Double = 0
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    total = reader("total")
                End While
            Catch ex As Exception
                errorDAO.insertError("PR7 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return total
        End Function

    End Class
End Namespace
