Imports System.Data.SqlClient
Imports jalraTix.Common
Imports jalraTix.DTO.SimplyTouchForTakeaway

Namespace DAO.simplyTouchForTakeaway

    ''' <summary>
    ''' Settings, till, error log and date probe. Errors are logged through insertError of this
    ''' same instance; insertError itself swallows its own failure.
    ''' </summary>
    Public Class simplyTouchDAOImpl
        Implements simplyTouchDAO

        ''' <summary>
        ''' Loads and saves the till's global options, table names, floor map, happy hours, till and
        ''' expense records, and the error log in SQL Server, and copies some settings into
        ''' Constants. Most methods share this per-instance connection: open it, run one command,
        ''' then close it in Finally. A method must therefore not open it while another call on the
        ''' same instance holds it, which is why setAllSettings calls getIsPrinterDisplay before
        ''' opening it. Failures are logged through insertError with an SD code prefix, and the
        ''' method returns its starting value: 0, an empty list or a default DTO.
        ''' </summary>
        Dim DBConnection As New SqlConnection(Constants.dbConnectionString)

        Public Function insertError(ByVal t_error As String) As Integer Implements simplyTouchDAO.insertError
            ' This uses a new connection on each call rather than DBConnection. Callers run it
            ' from Catch blocks, which execute before their Finally closes the shared connection,
            ' and a second Open on that connection would throw.
            Dim command As New SqlCommand("insert into errorLog (t_error, t_date) values (@t_error, {fn now()})", New SqlConnection(Constants.dbConnectionString))
            command.Parameters.AddWithValue("@t_error", If(t_error, ""))
            Dim result As Integer = 0
            ' The empty Catch swallows any failure, so logging can never raise an error or recurse
            ' into itself. A lost log entry shows only as a return of 0.
            Try
                command.Connection.Open()
                result = command.ExecuteNonQuery()
            Catch ex As Exception
            Finally
                command.Connection.Close()
            End Try
            Return result
        End Function

        ' 1 when the server reads the probe '1/31/2011' month first, else 0.
        Public Function getSQLDate(ByVal t_query As String) As Integer Implements simplyTouchDAO.getSQLDate
            ' The caller's text runs as given, and its result column must be named test and
            ' convert to Date. Once any row reads as month 1, day 31, the result stays 1.
            Dim command As New SqlCommand(t_query, DBConnection)
            Dim result As Integer = 0
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    Dim theDate As Date = reader("test")
                    If theDate.Month = 1 And theDate.Day = 31 Then result = 1
                End While
            Catch ex As Exception
                ' A failing probe returns 0, which is the same answer as a day-first reading.
                insertError("SD1 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return result
        End Function

        Public Function getOptions() As optionsDTO Implements simplyTouchDAO.getOptions
            ' Only the first options row by ID is read. isnull gives empty strings and 0 flags for
            ' nulls, so the casts below never meet DBNull. With no row, the DTO comes back with
            ' its own defaults.
            Dim query As String = "select top 1 isnull(t_printerName, '') as t_printerName, isnull(t_sentToPrinterBar, '') as t_sentToPrinterBar, isnull(t_sentToPrinterPizza, '') as t_sentToPrinterPizza, isnull(t_cashDrawer, '') as t_cashDrawer, isnull(t_printerA, '') as t_printerA, isnull(t_printerB, '') as t_printerB, isnull(t_printerC, '') as t_printerC, isnull(t_printerD, '') as t_printerD, isnull(t_printerE, '') as t_printerE, isnull(alwaysPrint, 0) as alwaysPrint, isnull(customerDisplay, 0) as customerDisplay, isnull(isPCEftpos, 0) as isPCEftpos, isnull(isTyro, 0) as isTyro, isnull(outOfStockReminder, 0) as outOfStockReminder, isnull(reLogout, 0) as reLogout, isnull(staffDiscountNote, 0) as staffDiscountNote, isnull(stockReminder, 0) as stockReminder from options order by ID asc"
            Dim command As New SqlCommand(query, DBConnection)
            Dim options As New optionsDTO
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    options.T_printerNameProperty = reader("t_printerName")
                    options.T_sentToPrinterBarProperty = reader("t_sentToPrinterBar")
                    options.T_sentToPrinterPizzaProperty = reader("t_sentToPrinterPizza")
                    options.T_cashDrawerProperty = reader("t_cashDrawer")
                    options.t_printerAProperty = reader("t_printerA")
                    options.t_printerBProperty = reader("t_printerB")
                    options.t_printerCProperty = reader("t_printerC")
                    options.t_printerDProperty = reader("t_printerD")
                    options.t_printerEProperty = reader("t_printerE")
                    options.alwaysPrintProperty = reader("alwaysPrint")
                    options.customerDisplayProperty = reader("customerDisplay")
                    options.isPCEftposProperty = reader("isPCEftpos")
                    options.isTyroProperty = reader("isTyro")
                    options.outOfStockReminderProperty = reader("outOfStockReminder")
                    options.reLogoutProperty = reader("reLogout")
                    options.staffDiscountNoteProperty = reader("staffDiscountNote")
                    options.stockReminderProperty = reader("stockReminder")
                End While
            Catch ex As Exception
                insertError("SD2 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return options
        End Function

        Public Function updateOptions(ByVal options As optionsDTO) As Integer Implements simplyTouchDAO.updateOptions
            ' There is no where clause, so every options row is overwritten with the same values,
            ' while the readers use only the lowest-ID row. The return value is the number of rows
            ' changed: 0 on failure or for an empty table.
            Dim query As String = "update options set t_printerName = @t_printerName, t_sentToPrinterBar = @t_sentToPrinterBar, t_sentToPrinterPizza = @t_sentToPrinterPizza, t_cashDrawer = @t_cashDrawer, t_printerA = @t_printerA, t_printerB = @t_printerB, t_printerC = @t_printerC, t_printerD = @t_printerD, t_printerE = @t_printerE, alwaysPrint = @alwaysPrint, customerDisplay = @customerDisplay, isPCEftpos = @isPCEftpos, isTyro = @isTyro, outOfStockReminder = @outOfStockReminder, reLogout = @reLogout, staffDiscountNote = @staffDiscountNote, stockReminder = @stockReminder"
            Dim command As New SqlCommand(query, DBConnection)
            ' Nothing strings are sent as empty strings, and the numeric flags are sent as they
            ' stand.
            command.Parameters.AddWithValue("@t_printerName", If(options.T_printerNameProperty, ""))
            command.Parameters.AddWithValue("@t_sentToPrinterBar", If(options.T_sentToPrinterBarProperty, ""))
            command.Parameters.AddWithValue("@t_sentToPrinterPizza", If(options.T_sentToPrinterPizzaProperty, ""))
            command.Parameters.AddWithValue("@t_cashDrawer", If(options.T_cashDrawerProperty, ""))
            command.Parameters.AddWithValue("@t_printerA", If(options.t_printerAProperty, ""))
            command.Parameters.AddWithValue("@t_printerB", If(options.t_printerBProperty, ""))
            command.Parameters.AddWithValue("@t_printerC", If(options.t_printerCProperty, ""))
            command.Parameters.AddWithValue("@t_printerD", If(options.t_printerDProperty, ""))
            command.Parameters.AddWithValue("@t_printerE", If(options.t_printerEProperty, ""))
            command.Parameters.AddWithValue("@alwaysPrint", options.alwaysPrintProperty)
            command.Parameters.AddWithValue("@customerDisplay", options.customerDisplayProperty)
            command.Parameters.AddWithValue("@isPCEftpos", options.isPCEftposProperty)
            command.Parameters.AddWithValue("@isTyro", options.isTyroProperty)
            command.Parameters.AddWithValue("@outOfStockReminder", options.outOfStockReminderProperty)
            command.Parameters.AddWithValue("@reLogout", options.reLogoutProperty)
            command.Parameters.AddWithValue("@staffDiscountNote", options.staffDiscountNoteProperty)
            command.Parameters.AddWithValue("@stockReminder", options.stockReminderProperty)
            Dim result As Integer = 0
            Try
                command.Connection.Open()
                result = command.ExecuteNonQuery()
            Catch ex As Exception
                insertError("SD3 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return result
        End Function

        Public Function getInvoiceDetails() As invoiceDTO Implements simplyTouchDAO.getInvoiceDetails
            ' Reads the first invoice row by ID, with nulls as empty strings. With no row, the DTO
            ' keeps its defaults.
            Dim query As String = "select top 1 isnull(t_businessName, '') as t_businessName, isnull(t_abn, '') as t_abn, isnull(t_address, '') as t_address, isnull(t_phone, '') as t_phone from invoice order by ID asc"
            Dim command As New SqlCommand(query, DBConnection)
            Dim invoice As New invoiceDTO
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    invoice.t_businessNameProperty = reader("t_businessName")
                    invoice.t_abnProperty = reader("t_abn")
                    invoice.t_addressProperty = reader("t_address")
                    invoice.t_phoneProperty = reader("t_phone")
                End While
            Catch ex As Exception
                insertError("SD4 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return invoice
        End Function

        ' Entry n is table n + 1 (getTableName indexes tableID - 1); unnamed tables keep their number.
        Public Function getTableNames() As List(Of tableNamesDTO) Implements simplyTouchDAO.getTableNames
            ' The between filter keeps every tableNumber in 1 to 100, so the index tableNumber - 1
            ' used below stays within the 100 prefilled entries.
            Dim command As New SqlCommand("select tableNumber, isnull(tableName, '') as tableName from tableRename where tableNumber between 1 and 100", DBConnection)
            Dim theList As New List(Of tableNamesDTO)
            ' Prefilled with the numbers as text, so tables absent from tableRename still have a
            ' label: entry 0 reads 1 and entry 99 reads 100.
            For i As Integer = 1 To 100
                theList.Add(New tableNamesDTO With {.tableNameProperty = CStr(i)})
            Next
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    ' Example: a row for table 7 named Patio replaces entry 6, which read 7.
                    theList(reader("tableNumber") - 1).tableNameProperty = reader("tableName")
                End While
            Catch ex As Exception
                ' Names read before a failure stay applied, and the remaining entries keep their
                ' numbers.
                insertError("SD5 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return theList
        End Function

        Public Function getScaleSettings() As List(Of scaleSettingsDTO) Implements simplyTouchDAO.getScaleSettings
            ' Returns one entry per scaleSettings row in ID order, with nulls as 0. No rows gives
            ' an empty list.
            Dim command As New SqlCommand("select isnull(isActive, 0) as isActive from scaleSettings order by ID asc", DBConnection)
            Dim theList As New List(Of scaleSettingsDTO)
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    theList.Add(New scaleSettingsDTO With {.isActiveProperty = reader("isActive")})
                End While
            Catch ex As Exception
                insertError("SD6 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return theList
        End Function

        ' One entry per happy hour of theDay (VB Weekday, 1 = Sunday), or of every day when 0.
        Public Function getHappyHour(ByVal theDay As Integer) As List(Of happyHourDTO) Implements simplyTouchDAO.getHappyHour
            ' @theDay = 0 switches the day test off, so 0 lists every visible happy hour ordered
            ' by day and then start time, while 3 lists only day 3.
            Dim command As New SqlCommand("select ID from happyHour where t_show = 1 and (@theDay = 0 or t_day = @theDay) order by t_day asc, t_from asc", DBConnection)
            command.Parameters.AddWithValue("@theDay", theDay)
            Dim theList As New List(Of happyHourDTO)
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    ' Each matching row adds a new default DTO and no column is copied, so only
                    ' the list's length carries information: the number of matching rows.
                    theList.Add(New happyHourDTO)
                End While
            Catch ex As Exception
                insertError("SD7 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return theList
        End Function

        Public Function isHappyHourNow() As Integer Implements simplyTouchDAO.isHappyHourNow
            ' t_from is inclusive and t_until exclusive, both compared as hour*100+minute numbers
            ' on today's VB weekday.
            Dim command As New SqlCommand("select count(*) as total from happyHour where t_show = 1 and t_day = @theDay and t_from <= @theTime and t_until > @theTime", DBConnection)
            command.Parameters.AddWithValue("@theDay", Weekday(Now))
            ' The time is sent as an HHMM number: 14:35 gives 1435, so a row from 1400 until 1600
            ' matches and a row until 1435 does not.
            command.Parameters.AddWithValue("@theTime", Now.Hour * 100 + Now.Minute)
            Dim result As Integer = 0
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    ' count(*) always yields one row, and any positive count sets 1.
                    If reader("total") > 0 Then result = 1
                End While
            Catch ex As Exception
                insertError("SD8 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return result
        End Function

        Public Function getIsPrinterDisplay() As List(Of Integer) Implements simplyTouchDAO.getIsPrinterDisplay
            ' Reads eight display flags from the first options row as d1 to d8, with nulls as 0.
            Dim command As New SqlCommand("select top 1 isnull(t_display1, 0) as d1, isnull(t_display2, 0) as d2, isnull(t_display3, 0) as d3, isnull(t_display4, 0) as d4, isnull(t_display5, 0) as d5, isnull(t_display6, 0) as d6, isnull(t_display7, 0) as d7, isnull(t_display8, 0) as d8 from options order by ID asc", DBConnection)
            Dim theList As New List(Of Integer)
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    ' Values are appended in order d1 to d8, so index i - 1 holds display i. No
                    ' options row leaves the list empty.
                    For i As Integer = 1 To 8
                        theList.Add(reader("d" & i))
                    Next
                End While
            Catch ex As Exception
                insertError("SD9 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return theList
        End Function

        Public Function updateIsPrinterDisplay(ByVal theList As List(Of Integer)) As Integer Implements simplyTouchDAO.updateIsPrinterDisplay
            ' Sets the eight flags on every options row, in the same index order that
            ' getIsPrinterDisplay returns.
            Dim command As New SqlCommand("update options set t_display1 = @d1, t_display2 = @d2, t_display3 = @d3, t_display4 = @d4, t_display5 = @d5, t_display6 = @d6, t_display7 = @d7, t_display8 = @d8", DBConnection)
            Dim result As Integer = 0
            Try
                ' theList needs at least eight entries, with index 0 for display 1. A shorter list
                ' throws here inside Try, so the failure is logged as SD10 and nothing is written.
                ' Entries beyond eight are ignored.
                For i As Integer = 1 To 8
                    command.Parameters.AddWithValue("@d" & i, theList(i - 1))
                Next
                command.Connection.Open()
                result = command.ExecuteNonQuery()
            Catch ex As Exception
                insertError("SD10 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return result
        End Function

        Public Function updatePrinterLabelNames(ByVal allPrinters As List(Of String)) As Integer Implements simplyTouchDAO.updatePrinterLabelNames
            ' Writes label names 1 to 8 to every options row. allPrinters needs at least eight
            ' entries, or the indexing throws and is logged as SD11.
            Dim command As New SqlCommand("update options set t_label1 = @l1, t_label2 = @l2, t_label3 = @l3, t_label4 = @l4, t_label5 = @l5, t_label6 = @l6, t_label7 = @l7, t_label8 = @l8", DBConnection)
            Dim result As Integer = 0
            Try
                For i As Integer = 1 To 8
                    ' Nothing entries are stored as empty strings, but the list kept in Constants
                    ' still holds them as Nothing.
                    command.Parameters.AddWithValue("@l" & i, If(allPrinters(i - 1), ""))
                Next
                ' This is assigned before the write, so Constants.printerNames holds the new list
                ' even when the update then fails. It is the caller's own list object, so later
                ' changes to that list show there too.
                Constants.printerNames = allPrinters
                command.Connection.Open()
                result = command.ExecuteNonQuery()
            Catch ex As Exception
                insertError("SD11 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return result
        End Function

        ' Loads the settings kept in the options row that no other call loads: printer display
        ' flags, printer label names and the other settings.
        Public Function setAllSettings() As Integer Implements simplyTouchDAO.setAllSettings
            ' This must run before DBConnection is opened below, because getIsPrinterDisplay opens
            ' and closes the same connection itself.
            Constants.isPrinterDisplay = getIsPrinterDisplay()
            ' Reads the first options row by ID. Nulls become empty strings, 0 for the
            ' order-or-takeaway value and 10 for the font, so the reader casts meet no DBNull.
            Dim command As New SqlCommand("select top 1 isnull(t_label1, '') as l1, isnull(t_label2, '') as l2, isnull(t_label3, '') as l3, isnull(t_label4, '') as l4, isnull(t_label5, '') as l5, isnull(t_label6, '') as l6, isnull(t_label7, '') as l7, isnull(t_label8, '') as l8, isnull(t_page_1, '') as t_page_1, isnull(t_page_2, '') as t_page_2, isnull(t_page_3, '') as t_page_3, isnull(t_page_4, '') as t_page_4, isnull(t_font, 10) as t_font, isnull(t_inside, '') as t_inside, isnull(t_outside, '') as t_outside, isnull(t_upstairs, '') as t_upstairs, isnull(t_downstairs, '') as t_downstairs, isnull(t_orderOrTakeaway, 0) as t_orderOrTakeaway from options order by ID asc", DBConnection)
            Dim result As Integer = 0
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    Dim names As New List(Of String)
                    For i As Integer = 1 To 8
                        ' Label names are added in order l1 to l8, so index i - 1 holds label i.
                        names.Add(reader("l" & i))
                    Next
                    Constants.printerNames = names
                    Constants.otherSettings = New otherSettingsDTO With {
                        .t_page_1Property = reader("t_page_1"),
                        .t_page_2Property = reader("t_page_2"),
                        .t_page_3Property = reader("t_page_3"),
                        .t_page_4Property = reader("t_page_4"),
                        .t_fontProperty = reader("t_font"),
                        .t_insideProperty = reader("t_inside"),
                        .t_outsideProperty = reader("t_outside"),
                        .t_upstairsProperty = reader("t_upstairs"),
                        .t_downstairsProperty = reader("t_downstairs"),
                        .t_orderOrTakeawayProperty = reader("t_orderOrTakeaway")
                    }
                    ' The result is 1 only when an options row was read. With no row, printerNames
                    ' and otherSettings keep their earlier values, although isPrinterDisplay has
                    ' already been replaced.
                    result = 1
                End While
            Catch ex As Exception
                insertError("SD12 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return result
        End Function

        Public Function getFloorMap() As List(Of floorMapDTO) Implements simplyTouchDAO.getFloorMap
            ' There is no isnull here, so a null column fails its conversion, which is logged as
            ' SD13, and the rows read before it are returned.
            Dim command As New SqlCommand("select tableNumber, theX, theY, t_level, t_style from floorMap order by ID asc", DBConnection)
            Dim theList As New List(Of floorMapDTO)
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    theList.Add(New floorMapDTO With {.tableNumber = reader("tableNumber"), .theXProperty = reader("theX"), .theYProperty = reader("theY"), .t_levelProperty = reader("t_level"), .t_styleProperty = reader("t_style")})
                End While
            Catch ex As Exception
                insertError("SD13 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return theList
        End Function

        Public Function getLastTill() As DTO.SimplyTouchTill.tillDTO Implements simplyTouchDAO.getLastTill
            ' Takes the newest till row by ID. An empty table leaves t_date at the DTO's default.
            Dim command As New SqlCommand("select top 1 t_date from till order by ID desc", DBConnection)
            Dim theTill As New DTO.SimplyTouchTill.tillDTO
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    theTill.t_dateProperty = reader("t_date")
                End While
            Catch ex As Exception
                insertError("SD14 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return theTill
        End Function

        Public Function insertTill(ByVal orderID As Integer, ByVal t_paymentID As Integer) As Integer Implements simplyTouchDAO.insertTill
            ' Records frmMain.theStaffID as the staff member and takes the time from the database
            ' server. Returns 1 when the row is added and 0 on failure.
            Dim command As New SqlCommand("insert into till (t_orderID, t_paymentID, t_staffID, t_date) values (@orderID, @paymentID, @staffID, {fn now()})", DBConnection)
            command.Parameters.AddWithValue("@orderID", orderID)
            command.Parameters.AddWithValue("@paymentID", t_paymentID)
            command.Parameters.AddWithValue("@staffID", frmMain.theStaffID)
            Dim result As Integer = 0
            Try
                command.Connection.Open()
                result = command.ExecuteNonQuery()
            Catch ex As Exception
                insertError("SD15 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return result
        End Function

        Public Function insertTillExpense(ByVal t_staff As String, ByVal t_notes As String, ByVal t_total As Double, ByVal t_wages As Integer) As Integer Implements simplyTouchDAO.insertTillExpense
            Dim command As New SqlCommand("insert into tillExpenses (t_staff, t_notes, t_total, t_wages, t_date) values (@t_staff, @t_notes, @t_total, @t_wages, {fn now()})", DBConnection)
            ' Nothing staff or notes values are stored as empty strings, and the total is sent as
            ' a Double.
            command.Parameters.AddWithValue("@t_staff", If(t_staff, ""))
            command.Parameters.AddWithValue("@t_notes", If(t_notes, ""))
            command.Parameters.AddWithValue("@t_total", t_total)
            command.Parameters.AddWithValue("@t_wages", t_wages)
            Dim result As Integer = 0
            Try
                command.Connection.Open()
                result = command.ExecuteNonQuery()
            Catch ex As Exception
                insertError("SD16 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return result
        End Function

        ' Expenses since startingDate; wage payouts only when showWages = 1.
        Public Function getTillExpenses(ByVal startingDate As String, ByVal showWages As Integer) As List(Of DTO.Printing.printTillBalanceDTO) Implements simplyTouchDAO.getTillExpenses
            ' startingDate is sent as text, so the server converts it using its own date settings
            ' before comparing it with t_date. With showWages 0, only rows whose t_wages is 0 or
            ' null appear, while 1 also includes wage payouts.
            Dim command As New SqlCommand("select isnull(t_staff, '') as t_staff, isnull(t_notes, '') as t_notes, isnull(t_total, 0) as t_total, t_date from tillExpenses where t_date >= @startingDate and (@showWages = 1 or isnull(t_wages, 0) = 0) order by ID asc", DBConnection)
            command.Parameters.AddWithValue("@startingDate", If(startingDate, ""))
            command.Parameters.AddWithValue("@showWages", showWages)
            Dim theList As New List(Of DTO.Printing.printTillBalanceDTO)
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    Dim row As New DTO.Printing.printTillBalanceDTO
                    ' The till-balance print DTO is reused: staff goes in the payment-type field,
                    ' notes in transactions, the total in expected and the date in session opened.
                    row.PaymentTypeProperty = reader("t_staff")
                    row.TransactionsProperty = reader("t_notes")
                    ' Formatted as currency under the current culture, for example 12.5 shown as
                    ' $12.50 where that culture uses dollars.
                    row.ExpectedProperty = String.Format("{0:C}", reader("t_total"))
                    row.SessionOpenedProperty = CStr(reader("t_date"))
                    theList.Add(row)
                End While
            Catch ex As Exception
                insertError("SD17 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return theList
        End Function

        ' One line per open table and takeaway, as the order DAO lists them.
        Public Function returnAllOpenOrders() As String Implements simplyTouchDAO.returnAllOpenOrders
            ' Restaurant tables come first, then takeaways, with each name ending in CRLF. No open
            ' orders gives an empty string.
            Dim theText As String = ""
            Dim orderDAO As New DAO.Order.orderDAOImpl
            For Each openOrder As DTO.Order.openOrders In orderDAO.getOpenRestaurantOrders()
                theText = theText & openOrder.TableNameProperty & vbCrLf
            Next
            For Each openOrder As DTO.Order.openOrders In orderDAO.getOpenTakeawayOrders()
                theText = theText & openOrder.TableNameProperty & vbCrLf
            Next
            Return theText
        End Function

        ' Activation always refuses here (0).
        Public Function activateSoftware(ByVal theKey As String, ByVal simplyKey As String) As Integer Implements simplyTouchDAO.activateSoftware
            Return 0
        End Function

        Public Function getRandomKey() As Integer Implements simplyTouchDAO.getRandomKey
            Throw New NotImplementedException()
        End Function

        Public Function getLoyaltyTransaction(ByVal startingDate As String) As List(Of DTO.Printing.printTillBalanceDTO) Implements simplyTouchDAO.getLoyaltyTransaction
            Throw New NotImplementedException()
        End Function

        Public Function getDocketInformation() As docketOffersDTO Implements simplyTouchDAO.getDocketInformation
            Throw New NotImplementedException()
        End Function

        Public Function getVoucherTransaction(ByVal startingDate As String) As List(Of DTO.Printing.printTillBalanceDTO) Implements simplyTouchDAO.getVoucherTransaction
            Throw New NotImplementedException()
        End Function

        Public Function addTillHistory(ByVal theTill As tillHistoryDTO) As Integer Implements simplyTouchDAO.addTillHistory
            Throw New NotImplementedException()
        End Function

        Public Function getTillHistory(ByVal startingDate As String) As List(Of DTO.Printing.printTillBalanceDTO) Implements simplyTouchDAO.getTillHistory
            Throw New NotImplementedException()
        End Function

        Public Function getTableIDfromName(ByVal tableName As String) As Integer Implements simplyTouchDAO.getTableIDfromName
            Throw New NotImplementedException()
        End Function

        Public Function getVouchersRedeemed(ByVal startingDate As String) As List(Of DTO.Printing.printTillBalanceDTO) Implements simplyTouchDAO.getVouchersRedeemed
            Throw New NotImplementedException()
        End Function

        Public Function getENTReport(ByVal startingDate As String) As List(Of DTO.Printing.printTillBalanceDTO) Implements simplyTouchDAO.getENTReport
            Throw New NotImplementedException()
        End Function

        Public Function getDeletedReport(ByVal startingDate As String) As List(Of DTO.Printing.printTillBalanceDTO) Implements simplyTouchDAO.getDeletedReport
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
