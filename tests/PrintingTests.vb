Imports System.IO

' Printing through frmMain and its forms: the receipt and station dockets of a paid takeaway, an
' away docket, the till report and its close, a till expense, the voucher export, and the error
' paths of the cash drawer and the WMI printer status. Print jobs are read from the spool folder.
Public Class PrintingTests

    ''' <summary>
    ''' Each test gets a new instance, so the program is started before every test.
    ''' </summary>
    Public Sub New()
        TheProgram.Start()
    End Sub

    ''' <summary>
    ''' The spool folder comes from the environment. Left unset, it is Nothing, and
    ''' Directory.CreateDirectory throws on it.
    ''' </summary>
    Private Shared ReadOnly SpoolDir As String = Environment.GetEnvironmentVariable("JALRATIX_PRINT_DIR")

    Private Shared Function SpoolFiles() As HashSet(Of String)
        ' CreateDirectory does nothing when the folder already exists, and creates it on a fresh
        ' machine.
        Directory.CreateDirectory(SpoolDir)
        ' The snapshot holds full paths, so NewJobs can tell new files from old ones by set
        ' difference.
        Return New HashSet(Of String)(Directory.GetFiles(SpoolDir))
    End Function

    ' The texts of the files written to the spool folder since before.
    Private Shared Function NewJobs(ByVal before As HashSet(Of String)) As List(Of String)
        ' Only paths missing from the snapshot are read. They are sorted by full path so the list
        ' comes back in a fixed order.
        Return SpoolFiles().Where(Function(f) Not before.Contains(f)).OrderBy(Function(f) f).Select(Function(f) File.ReadAllText(f)).ToList()
    End Function

    ' A product on the given button (row of quickProducts) of the first category, flagged for the
    ' given station column.
    Private Shared Function AddProduct(ByVal name As String, ByVal price As Double, ByVal button As Integer, ByVal station As String) As Integer
        ' The station argument is a column name pasted into the column list. The final value 1 in
        ' the values list sets that column, so the product goes to that station.
        Dim id As Integer = CInt(TestSupport.Sql("insert into products (t_product, t_line1, t_line2, t_category, t_barcode, t_IncTax_s, t_ExTax_s, t_Tax_s, t_IncTax_h, t_IncTax_hh, t_stock, t_ignoreStock, t_popupID, isPizza, t_scale, t_show, t_picture, t_itemCategory, " & station & ") " &
                                                 "values (@p0, '', '', 'Printing', '', @p1, @p1, 0, @p1, @p1, 100, 1, 0, 0, 0, 1, '', 1, 1); select scope_identity()", name, price))
        ' A category row is made if none exists, and the lowest one is shown, so btn_left_cat_1
        ' selects it.
        If CInt(TestSupport.Sql("select count(*) from quickCategories")) = 0 Then TestSupport.Sql("insert into quickCategories (category, t_show) values ('Food', 1)")
        TestSupport.Sql("update quickCategories set t_show = 1 where ID = (select min(ID) from quickCategories)")
        ' Placeholder rows are added until there are at least as many quickProducts rows as the
        ' button number.
        While CInt(TestSupport.Sql("select count(*) from quickProducts")) < button
            TestSupport.Sql("insert into quickProducts (productID_1) values (0)")
        End While
        ' The loop steps from the lowest ID to the button-th one. For example, with IDs 3, 5 and
        ' 9, button 2 starts at 3 and moves once, to 5.
        Dim row As Integer = CInt(TestSupport.Sql("select min(ID) from quickProducts"))
        For i As Integer = 2 To button
            row = CInt(TestSupport.Sql("select min(ID) from quickProducts where ID > @p0", row))
        Next
        ' Row k's first column set is what btn_pro_k shows, which is why the tests press btn_pro_2
        ' for button 2.
        TestSupport.Sql("update quickProducts set productID_1 = @p0, description_1 = @p1, t_show_1 = 1 where ID = @p2", id, name, row)
        Return id
    End Function

    ' An amount as the program writes it (in the culture frmMain sets).
    Private Shared Function Money(ByVal amount As Double) As String
        ' Formatting runs on the UI thread, so Money(14.5) produces the same text the program
        ' prints.
        Return Ui.Run(Function() String.Format("{0:C}", amount))
    End Function

    ' Kitchen and bar printer names in the options, loaded as the start-up does; the old ones back
    ' when the returned action runs.
    Private Shared Function SetPrinters(ByVal kitchen As String, ByVal bar As String) As Action
        ' isnull turns NULL into '', so the restore action writes back an empty string rather than
        ' NULL.
        Dim oldKitchen = TestSupport.Sql("select isnull(t_printerName, '') from options")
        Dim oldBar = TestSupport.Sql("select isnull(t_sentToPrinterBar, '') from options")
        TestSupport.Sql("update options set t_printerName = @p0, t_sentToPrinterBar = @p1", kitchen, bar)
        Ui.Run(Sub() TheProgram.Main.checkAllOK())
        ' The action captures the old names, and callers run it in Finally so the printers are
        ' restored after a failure too.
        Return Sub()
                   TestSupport.Sql("update options set t_printerName = @p0, t_sentToPrinterBar = @p1", oldKitchen, oldBar)
                   Ui.Run(Sub() TheProgram.Main.checkAllOK())
               End Sub
    End Function

    ' Logs in afresh (the caches load at login) and waits for the floor.
    Private Shared Sub LogInToFloor()
        ' When the PIN panel is off screen (X of 5000 or more), someone is still logged in, so the
        ' test logs out from the floor before logging in again.
        If Ui.Run(Function() TheProgram.Main.xPanel_LoginFirst.Location.X >= 5000) Then Ui.Run(Sub() TheProgram.Main.btnLogoutFromFloor.PerformClick())
        TheProgram.LogIn(TheProgram.AddStaff())
        Assert.True(Ui.WaitFor(Function() TheProgram.Main.xPanel_Floor.Location.X < 5000), "the floor did not come up")
    End Sub

    <Fact>
    Public Sub APaidTakeawayPrintsTheReceiptAndADocketPerStation()
        ' n makes the product and printer names unique, so each Single below matches exactly one
        ' job.
        Dim n As Integer = TestSupport.Unique("products", "t_productID")
        ' The soup goes on button 1 with the kitchen flag, and the beer on button 2 with the bar
        ' flag.
        AddProduct("Soup " & n, 8.5, 1, "t_sentToPrinter")
        AddProduct("Beer " & n, 6.0, 2, "t_sentToPrinterBar")
        Dim restore = SetPrinters("Kitchen " & n, "Bar " & n)
        Try
            LogInToFloor()
            Dim before = SpoolFiles()
            ' The change dialog raised by the cash payment is answered Yes.
            Ui.Answer(Of frmChangeSimple)(Sub(f) f.btnYes.PerformClick())
            Ui.Run(Sub()
                       TheProgram.Main.btnGetTakeaway.PerformClick()
                       TheProgram.Main.btn_left_cat_1.PerformClick()
                       TheProgram.Press(TheProgram.Main.btn_pro_1)
                       TheProgram.Press(TheProgram.Main.btn_pro_2)
                       TheProgram.Main.btn_show_pay.PerformClick()
                       TheProgram.Main.btnCash.PerformClick()
                   End Sub)
            ' Three jobs are the minimum: the receipt and one docket for each station. The wait
            ' also holds until no frmChangeSimple is visible.
            Assert.True(Ui.WaitFor(Function() NewJobs(before).Count >= 3 AndAlso Not Ui.Run(Function() Application.OpenForms.OfType(Of frmChangeSimple)().Any(Function(f) f.Visible))), "nothing printed: " & String.Join(", ", Ui.Unanswered))

            Dim jobs = NewJobs(before)
            ' The report name must be followed directly by a line break, so a report whose name
            ' merely starts with printOrderSmall is not taken. Single then requires exactly one
            ' such receipt.
            Dim receipt = jobs.Single(Function(j) j.StartsWith("REPORT: printOrderSmall" & vbCr) OrElse j.StartsWith("REPORT: printOrderSmall" & vbLf))
            Assert.Contains("1 x Soup " & n, receipt)
            Assert.Contains("1 x Beer " & n, receipt)
            Assert.Contains("TOTAL", receipt)
            ' 8.50 of soup plus 6.00 of beer gives 14.50.
            Assert.Contains(Money(14.5), receipt)
            Assert.Contains("Cash", receipt)
            ' Dockets write quantities as "1X", while the receipt writes "1 x". Each docket must
            ' hold only its own station's item.
            Dim kitchen = jobs.Single(Function(j) j.Contains("PRINTER: Kitchen " & n))
            Assert.Contains("1X Soup " & n, kitchen)
            Assert.DoesNotContain("Beer " & n, kitchen)
            Dim bar = jobs.Single(Function(j) j.Contains("PRINTER: Bar " & n))
            Assert.Contains("1X Beer " & n, bar)
            Assert.DoesNotContain("Soup " & n, bar)
        Finally
            restore()
        End Try
    End Sub

    <Fact>
    Public Sub TheHalfWayPrintPrintsTheTakeawayCartAsABillAndKeepsIt()
        Dim n As Integer = TestSupport.Unique("products", "t_productID")
        AddProduct("Dumpling " & n, 7.5, 1, "t_sentToPrinter")
        ' Both items go to the kitchen, and no printer is set up, so the half-way print is
        ' expected to be the only job.
        AddProduct("Rice " & n, 3.0, 2, "t_sentToPrinter")
        LogInToFloor()
        Dim before = SpoolFiles()
        Ui.Run(Sub()
                   TheProgram.Main.btnGetTakeaway.PerformClick()
                   TheProgram.Main.btn_left_cat_1.PerformClick()
                   TheProgram.Press(TheProgram.Main.btn_pro_1)
                   TheProgram.Press(TheProgram.Main.btn_pro_2)
                   TheProgram.Press(TheProgram.Main.btn_print_half_way)
               End Sub)

        ' Single requires exactly one new job, the bill, with no docket alongside it.
        Dim bill = NewJobs(before).Single()
        Assert.StartsWith("REPORT: printOrderSmall", bill)
        Assert.Contains("1 x Dumpling " & n, bill)
        Assert.Contains("1 x Rice " & n, bill)
        ' 7.50 + 3.00 = 10.50.
        Assert.Contains(Money(10.5), bill)
        ' No orderItems row with the dumpling's description may exist, since the half-way print
        ' stores nothing.
        Assert.Equal(0, CInt(TestSupport.Sql("select count(*) from orderItems where t_dsca = @p0", "Dumpling " & n)))
        Assert.Equal(2, Ui.Run(Function() frmMain.cartDTO.Count))
        ' The cart is still full and no Finally clears it, so the test returns to the PIN panel
        ' itself.
        Ui.Run(Sub() TheProgram.Main.showNumpad())
    End Sub

    <Fact>
    Public Sub AProductForPrinterEPrintsItsDocketAtPrinterE()
        Dim n As Integer = TestSupport.Unique("products", "t_productID")
        AddProduct("Wine " & n, 9.0, 1, "t_sentToPrinter_e")
        ' Printer E's name is written and then loaded by checkAllOK. Finally sets it back to
        ' empty.
        TestSupport.Sql("update options set t_printerE = @p0", "Cellar " & n)
        Ui.Run(Sub() TheProgram.Main.checkAllOK())
        Try
            LogInToFloor()
            Dim before = SpoolFiles()
            ' The change dialog after the cash payment is answered No.
            Ui.Answer(Of frmChangeSimple)(Sub(f) f.btnNo.PerformClick())
            Ui.Run(Sub()
                       TheProgram.Main.btnGetTakeaway.PerformClick()
                       TheProgram.Main.btn_left_cat_1.PerformClick()
                       TheProgram.Press(TheProgram.Main.btn_pro_1)
                       TheProgram.Main.btn_show_pay.PerformClick()
                       TheProgram.Main.btnCash.PerformClick()
                   End Sub)

            ' The wait looks for one job that names printer E and holds the wine, ignoring any
            ' other jobs.
            Assert.True(Ui.WaitFor(Function() NewJobs(before).Any(Function(j) j.Contains("PRINTER: Cellar " & n) AndAlso j.Contains("1X Wine " & n))), "nothing printed at printer E: " & String.Join(", ", Ui.Unanswered))
        Finally
            TestSupport.Sql("update options set t_printerE = ''")
            Ui.Run(Sub() TheProgram.Main.checkAllOK())
        End Try
    End Sub

    <Fact>
    Public Sub AMainsAwayDocketPrintsAtTheKitchenForTheTable()
        Dim n As Integer = TestSupport.Unique("products", "t_productID")
        AddProduct("Lamb " & n, 21.0, 1, "t_sentToPrinter")
        Dim restore = SetPrinters("Kitchen " & n, "")
        Try
            LogInToFloor()
            Dim dao As New DAO.Order.orderDAOImpl()
            ' The first table from 1 to 50 with no open order and the idle colour 51,51,51 is
            ' chosen. If none qualifies, First throws.
            Dim number As Integer = Enumerable.Range(1, 50).First(Function(t) dao.getRestaurantTotalOrder("TABLE: " & t, 0).Count = 0 AndAlso
                                                                      Ui.Run(Function() TheProgram.Table(t).BackColor = Color.FromArgb(51, 51, 51)))
            Dim table As Button = Ui.Run(Function() TheProgram.Table(number))
            Ui.Run(Sub()
                       TheProgram.Press(table)
                       ' The table is opened with 2 covers, the product is added, and btnAccount_2
                       ' sends the order, which returns to the floor.
                       TheProgram.Main.btn_2_covers.PerformClick()
                       TheProgram.Main.btn_left_cat_1.PerformClick()
                       TheProgram.Press(TheProgram.Main.btn_pro_1)
                       TheProgram.Main.btnAccount_2.PerformClick()
                   End Sub)
            Assert.True(Ui.WaitFor(Function() TheProgram.Main.xPanel_Floor.Location.X < 5000), "the order was not sent: " & String.Join(", ", Ui.Unanswered))
            ' The snapshot is taken after the send, so only the away docket counts as a new job.
            Dim before = SpoolFiles()
            ' frmAwayLogs is answered with Send, and opening the table again with btnAwayMains
            ' raises it.
            Ui.Answer(Of frmAwayLogs)(Sub(f) f.btnSend.PerformClick())
            Ui.Run(Sub()
                       TheProgram.Press(table)
                       TheProgram.Main.btnAwayMains.PerformClick()
                   End Sub)

            ' Single requires the away docket to be the only new job.
            Dim docket = NewJobs(before).Single()
            Assert.Contains("PRINTER: Kitchen " & n, docket)
            Assert.Contains("**** Mains Away ****", docket)
            Assert.Contains("T_notesProperty=TABLE: ", docket)
            ' The away log row is matched on the table name from getTableName, not on the number.
            Assert.True(CInt(TestSupport.Sql("select count(*) from awayLogs where t_message = '**** Mains Away ****' and t_table = @p0", "TABLE: " & Ui.Run(Function() TheProgram.Main.getTableName(number)))) > 0)
            Assert.True(Ui.Run(Function() TheProgram.Main.xPanel_Floor.Location.X < 5000))
        Finally
            restore()
        End Try
    End Sub

    ' Closes every sale so far, as a till close does, and returns the close row's date.
    Private Shared Sub CloseTillBySql()
        ' The till row records the highest order and payment IDs so far, with 0 for empty tables.
        ' The till report then counts only what comes after it.
        TestSupport.Sql("insert into till (t_orderID, t_paymentID, t_staffID, t_date) values (@p0, @p1, 0, getdate())",
                        CInt(TestSupport.Sql("select isnull(max(t_orderID), 0) from orders")), CInt(TestSupport.Sql("select isnull(max(ID), 0) from payments")))
    End Sub

    ' frmTillReport through frmMain's Till Report button: prints the report (both copies) and then
    ' does whatever more wants; returns the texts of the print jobs.
    Private Shared Function RunTillReport(ByVal more As Action(Of frmTillReport)) As List(Of String)
        Dim before = SpoolFiles()
        ' Two printController answers are queued, one for each copy the report prints.
        Ui.Answer(Of printController)(Sub(f) f.btnPrint.PerformClick())
        Ui.Answer(Of printController)(Sub(f) f.btnPrint.PerformClick())
        Dim done As Boolean = False
        ' Begun after the answer returns, so the dialogs it opens are answered too.
        Ui.Answer(Of frmTillReport)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                                      f.btnPrintReport.PerformClick()
                                                                      more(f)
                                                                      done = True
                                                                  End Sub)))
        Ui.Run(Sub() TheProgram.Main.btnTillReport.PerformClick())
        ' done is set by the deferred work, so it is false if frmTillReport never opened.
        Assert.True(done, "the till report did not open: " & String.Join(", ", Ui.Unanswered))
        ' Only the report's copies: a receipt of the test before may still reach the spool.
        Return NewJobs(before).Where(Function(j) j.Contains("Till Report")).ToList()
    End Function

    <Fact>
    Public Sub TheTillReportTotalsCashAndCardSinceTheLastCloseAndClosesWithTheNextFloat()
        ' The till is closed first, so the report below covers only the order inserted next.
        CloseTillBySql()
        ' The order's 19.75 is split into 11.50 cash and 8.25 Eftpos in the two payments.
        Dim order = CInt(TestSupport.Sql("insert into orders (t_date, t_orderNotes, t_orderTotal, t_gst, t_discount, t_given, t_change, t_staffString, t_show) values (getdate(), 'TAKEAWAY: 60', 19.75, 0, 0, 19.75, 0, 'Till', 1); select scope_identity()"))
        TestSupport.Sql("insert into payments (t_orderID, t_paymentMethod, t_paid, t_date) values (@p0, 'Cash', 11.5, getdate())", order)
        TestSupport.Sql("insert into payments (t_orderID, t_paymentMethod, t_paid, t_date) values (@p0, 'Eftpos', 8.25, getdate())", order)
        ' The highest payment ID now is the one the session close must record in its till row.
        Dim lastPayment = CInt(TestSupport.Sql("select max(ID) from payments"))
        ' The float of 150 is read from the registry. OpenSubKey returns Nothing when the key is
        ' missing, so the key must already exist.
        Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\POS Inc.", True).SetValue("tillFloat", "150")
        LogInToFloor()
        Dim dao As New DAO.Order.orderDAOImpl()
        ' One frmError is answered for each kind of open order: takeaways and tables. That makes
        ' 0, 1 or 2 answers.
        For i As Integer = 1 To If(dao.getOpenTakeawayCount() > 0, 1, 0) + If(dao.getOpenTableCount() > 0, 1, 0)
            Ui.Answer(Of frmError)(Sub(f) f.btnOK.PerformClick())
        Next
        ' The session close asks a question, answered Yes, and then frmTillFloat takes 200 as the
        ' next float.
        Ui.Answer(Of frmQuestion)(Sub(f) f.btnYes.PerformClick())
        Ui.Answer(Of frmTillFloat)(Sub(f)
                                       f.t_search_customer.Text = "200"
                                       f.btnOK.PerformClick()
                                   End Sub)

        Dim jobs = RunTillReport(Sub(f) f.btnCloseSession.PerformClick())

        Assert.Equal(2, jobs.Count)
        Assert.Contains("Till Report - Till Copy", jobs(0))
        Assert.Contains("Till Report - Office Copy", jobs(1))
        Assert.Contains("Cash (1): " & Money(11.5), jobs(0))
        Assert.Contains("Eftpos (1): " & Money(8.25), jobs(0))
        Assert.Contains("TOTAL: " & Money(19.75), jobs(0))
        Assert.Contains("Till Float: " & Money(150), jobs(0))
        ' Cash in the drawer is the 150 float plus 11.50 cash, which is 161.50. The Eftpos amount
        ' is not part of it.
        Assert.Contains("CASH IN DRAWER: " & Money(161.5), jobs(0))
        Assert.Equal(lastPayment, CInt(TestSupport.Sql("select t_paymentID from till where ID = (select max(ID) from till)")))
        ' The float typed at the close replaces the registry value.
        Assert.Equal("200", Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\POS Inc.").GetValue("tillFloat").ToString())
        Assert.True(Ui.WaitFor(Function() TheProgram.Main.xPanel_LoginFirst.Location.X < 5000), "the PIN panel did not come back")
    End Sub

    <Fact>
    Public Sub ATillExpenseIsRecordedAndShowsOnTheTillReport()
        CloseTillBySql()
        ' With a float of 0 and no cash sales since the close, the drawer shows only the expense:
        ' 0 − 12.40 = −12.40.
        Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\POS Inc.", True).SetValue("tillFloat", "0")
        LogInToFloor()
        ' The note is unique, so the stored expense can be found by it.
        Dim note As String = "Milk " & TestSupport.Unique("tillExpenses", "ID")
        Ui.Answer(Of frmTillExpense)(Sub(f)
                                         f.t_total.Text = "12.40"
                                         f.t_notes.Text = note
                                         f.btnSave.PerformClick()
                                     End Sub)
        Ui.Run(Sub() TheProgram.Main.btnTillExpenses.PerformClick())
        ' The typed "12.40" is stored as a total of 12.4.
        Assert.Equal(12.4, CDbl(TestSupport.Sql("select t_total from tillExpenses where t_notes = @p0", note)), 2)

        ' btnClose leaves the report without closing the session.
        Dim jobs = RunTillReport(Sub(f) f.btnClose.PerformClick())

        Assert.Contains("Expenses: " & Money(12.4), jobs(0))
        Assert.Contains("CASH IN DRAWER: " & Money(-12.4), jobs(0))
    End Sub

    ' A sent table keeps its "Account" row beside the cash it is paid with, and an unpaid one has only
    ' that row; the report leaves them out of its takings and covers.
    <Fact>
    Public Sub TheTillReportLeavesOutTheAccountRowsOfSentTables()
        CloseTillBySql()
        ' CardSale.AddProduct returns the product's name, which both tables order.
        Dim name As String = CardSale.AddProduct(7.5)
        LogInToFloor()
        Try
            ' The first table is sent with 2 covers and one item, then paid below with a $20 note.
            Dim table As Integer = TableTests.SendTableOrder(2, name, 1)
            ' The change question for the table payment is answered No.
            Ui.Answer(Of frmChangeSimplePayTable)(Sub(f) f.btnNo.PerformClick())
            CardSale.Press("tbl" & table)
            CardSale.Press("btnPayTableOrder")
            CardSale.Press("btn20Dollars_2")
            Assert.True(Ui.WaitFor(Function() TheProgram.Main.xPanel_Floor.Location.X < 5000), "the table was not paid")
            ' Another table, of 4 covers, is sent and not paid yet.
            TableTests.SendTableOrder(4, name, 1)

            Dim jobs = RunTillReport(Sub(f) f.btnClose.PerformClick())

            Assert.DoesNotContain("Account", jobs(0))
            ' Only the paid table's 7.50 counts, and only its 2 covers. The unpaid 4-cover table
            ' is left out.
            Assert.Contains("TOTAL: " & Money(7.5), jobs(0))
            Assert.Contains("Tables: " & Money(7.5) & ", Covers: 2", jobs(0))
        Finally
            ' BackToPin runs in Finally, so the next test starts from the PIN panel.
            CardSale.BackToPin()
        End Try
    End Sub

    ' The export button of frmSearch is hidden at every load and nothing shows it (as in the first
    ' commit); the test shows it to run the export.
    <Fact>
    Public Sub TheVoucherListIsExportedToACsvWithARowPerVoucher()
        ' The ID comes from TestSupport.Unique over the vouchers, so the row checked below is new.
        Dim id As String = "V" & TestSupport.Unique("giftVouchers", "ID")
        TestSupport.Sql("insert into giftVouchers (t_voucherID, t_name, t_value, t_expires, t_date, t_staffID, t_show) values (@p0, 'Ann', 50, 365, getdate(), 0, 1)", id)
        ' The count of shown vouchers includes the one just inserted. It is the number of data
        ' rows expected below the header.
        Dim count As Integer = CInt(TestSupport.Sql("select count(*) from giftVouchers where t_show = 1"))
        LogInToFloor()
        Dim before = SpoolFiles()
        Ui.Answer(Of frmSearch)(Sub(f)
                                    ' The button is shown, clicked and the form closed in one
                                    ' answer, so btnViewOrder's click returns.
                                    f.bt_export_excel.Visible = True
                                    f.bt_export_excel.PerformClick()
                                    f.Close()
                                End Sub)
        Ui.Run(Sub() TheProgram.Main.btnViewOrder.PerformClick())

        ' Exactly one new .csv file must appear in the spool folder.
        Dim csv = SpoolFiles().Where(Function(f) Not before.Contains(f) AndAlso f.EndsWith(".csv")).Single()
        ' Blank lines are dropped, so the header plus one row per shown voucher gives count + 1.
        Dim rows = File.ReadAllLines(csv).Where(Function(l) l <> "").ToList()
        Assert.Equal(count + 1, rows.Count)
        Assert.Contains("Voucher_ID", rows(0))
        ' The new voucher's row begins with its quoted ID and holds the name and the formatted 50.
        Assert.Contains(rows, Function(r) r.StartsWith("""" & id & """") AndAlso r.Contains("Ann") AndAlso r.Contains(Money(50)))
    End Sub

    ' A printer nickname saved in POS Options is shown when it opens again.
    <Fact>
    Public Sub APrinterNicknameSavedInPosOptionsShowsWhenTheyOpenAgain()
        ' The nickname is unique for the run, so the reopened form can only show it if it was
        ' saved.
        Dim nickname As String = "Pass " & TestSupport.Unique("products", "t_productID")
        Dim shown As String = Nothing
        LogInToFloor()
        ' The first opening saves the nickname with OK. The second, answered further down, only
        ' reads it and cancels.
        Ui.Answer(Of frmOptions)(Sub(f)
                                     f.t_printer1.Text = nickname
                                     f.btnOK.PerformClick()
                                 End Sub)
        Ui.Run(Sub() TheProgram.Main.btnPOSOptions.PerformClick())
        Ui.Answer(Of frmOptions)(Sub(f)
                                     shown = f.t_printer1.Text
                                     f.btnCancel.PerformClick()
                                 End Sub)
        Ui.Run(Sub() TheProgram.Main.btnPOSOptions.PerformClick())

        Assert.Equal(nickname, shown)
    End Sub

    ' A drawer the till can't reach is logged; the No Sale still returns to the options.
    <Fact>
    Public Sub NoSaleWithAnUnreachableDrawerLogsTheErrorAndGoesOn()
        ' Drawer errors are counted before and after, so the test expects exactly one new entry.
        Dim logged As Integer = CInt(TestSupport.Sql("select count(*) from errorLog where t_error like 'CASH DRAWER ERROR:%'"))
        Dim old = TestSupport.Sql("select isnull(t_cashDrawer, '') from options")
        ' COM87 is the port name this test uses as a drawer the till cannot reach. Finally
        ' restores the old value.
        TestSupport.Sql("update options set t_cashDrawer = 'COM87'")
        Try
            ' checkAllOK loads the changed drawer setting before the login.
            Ui.Run(Sub() TheProgram.Main.checkAllOK())
            LogInToFloor()
            ' The frmTill that No Sale opens is answered OK.
            Ui.Answer(Of frmTill)(Sub(f) f.btnOK.PerformClick())
            Ui.Run(Sub() TheProgram.Main.btnNoSale.PerformClick())

            Assert.Equal(logged + 1, CInt(TestSupport.Sql("select count(*) from errorLog where t_error like 'CASH DRAWER ERROR:%'")))
            ' The options menu panel has to be back on screen after the error.
            Assert.True(Ui.Run(Function() TheProgram.Main.xPanel_Menu.Location.X < 5000), "the options did not come back")
        Finally
            TestSupport.Sql("update options set t_cashDrawer = @p0", old)
            Ui.Run(Sub() TheProgram.Main.checkAllOK())
        End Try
    End Sub

    ' GetObject("winmgmts:") has no WMI behind it under Mono: the poll swallows it, no banner.
    <Fact>
    Public Sub ThePrinterStatusPollWithoutWmiRaisesNoBanner()
        LogInToFloor()
        ' The printer status poll is called directly, without waiting for any timer.
        Ui.Run(Sub() TheProgram.Main.openMeLogin_Printing())

        ' The banner stays hidden, and the floor stays up, after the poll.
        Assert.False(Ui.Run(Function() TheProgram.Main.printerStatus_Main.Visible))
        Assert.True(Ui.Run(Function() TheProgram.Main.xPanel_Floor.Location.X < 5000))
    End Sub

End Class
