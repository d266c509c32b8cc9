' Card payments (Tyro, PC-EFTPOS) through frmMain's pay panel and the split bill, against the
' terminal stand-ins, the SQL Server stand-in and the print spool.
Public Class CardTests

    Public Sub New()
        TheProgram.Start()
    End Sub

    <Fact>
    Public Sub ATakeawayPaidByEftposThroughTyroIsStoredWithTheCardPaymentAndPrinted()
        Dim name As String = CardSale.AddProduct(12.5)
        CardSale.UseTerminal(tyro:=1, pcEftpos:=0)
        Dim approved As Integer = CInt(TestSupport.Sql("select count(*) from tyroTransactions where t_result = 'APPROVED'"))
        Try
            CardSale.StartTakeaway(name)
            Ui.Run(Sub() TheProgram.Main.btn_show_pay.PerformClick())
            Ui.Run(Sub() TheProgram.Main.btnEftpos.PerformClick())

            Dim orderID As Integer = CardSale.WaitForOrder(name)
            Assert.Equal(12.5, CDbl(TestSupport.Sql("select sum(t_paid) from payments where t_orderID = @p0 and t_paymentMethod = 'Eftpos'", orderID)))
            Assert.Equal(approved + 1, CInt(TestSupport.Sql("select count(*) from tyroTransactions where t_result = 'APPROVED'")))
            Assert.True(Ui.WaitFor(Function() CardSale.Printed(name, "Eftpos: $12.50", "EFTPOS TRANS. DETAILS", "PURCHASE  AUD 12.50")), "no receipt with the terminal's slip was printed")
        Finally
            CardSale.UseTerminal(0, 0)
            CardSale.BackToPin()
        End Try
    End Sub

    <Fact>
    Public Sub EachCardPartOfATakeawayIsRecordedWithItsAmount()
        Dim name As String = CardSale.AddProduct(19.5)
        CardSale.UseTerminal(tyro:=1, pcEftpos:=0)
        Dim last As Integer = CInt(TestSupport.Sql("select isnull(max(ID), 0) from tyroTransactions"))
        Try
            CardSale.StartTakeaway(name)
            For Each key In {"btn_show_pay", "btn_1", "btn_0", "btnVisa"}
                CardSale.Press(key)
            Next
            ' The Visa part is done once the terminal's answer has locked the order screen for the sale.
            Assert.True(Ui.WaitFor(Function() TheProgram.Main.lblAlreadyPaid.Text.Contains("Visa") AndAlso Not TheProgram.Main.btn_cat_1.Enabled), "the Visa part was not taken")
            For Each key In {"btn_9", "btn_Dot", "btn_5", "btnMastercard"}
                CardSale.Press(key)
            Next

            CardSale.WaitForOrder(name)
            Assert.Equal(10.0, CDbl(TestSupport.Sql("select t_amount from tyroTransactions where ID = (select min(ID) from tyroTransactions where ID > @p0)", last)))
            Assert.Equal(9.5, CDbl(TestSupport.Sql("select t_amount from tyroTransactions where ID = (select max(ID) from tyroTransactions where ID > @p0)", last)))
        Finally
            CardSale.UseTerminal(0, 0)
            CardSale.BackToPin()
        End Try
    End Sub

    <Fact>
    Public Sub ATakeawayPaidByEftposThroughPcEftposIsStoredWithTheCardPaymentAndPrinted()
        Dim name As String = CardSale.AddProduct(8.4)
        CardSale.UseTerminal(tyro:=0, pcEftpos:=1)
        Try
            CardSale.StartTakeaway(name)
            Ui.Run(Sub() TheProgram.Main.btn_show_pay.PerformClick())
            Ui.Run(Sub() TheProgram.Main.btnEftpos.PerformClick())

            Dim orderID As Integer = CardSale.WaitForOrder(name)
            Assert.Equal(8.4, CDbl(TestSupport.Sql("select sum(t_paid) from payments where t_orderID = @p0 and t_paymentMethod = 'Eftpos'", orderID)))
            Assert.True(Ui.WaitFor(Function() CardSale.Printed(name, "Eftpos: $8.40")), "no receipt of the sale was printed")
        Finally
            CardSale.UseTerminal(0, 0)
            CardSale.BackToPin()
        End Try
    End Sub

    ' Exit Eftpos shows only once a card tender has started.
    <Fact>
    Public Sub ExitEftposIsHiddenOnThePayPanelOfANewSale()
        Dim name As String = CardSale.AddProduct(4.0)
        Try
            CardSale.StartTakeaway(name)
            Ui.Run(Sub() TheProgram.Main.btn_show_pay.PerformClick())
            Assert.False(Ui.Run(Function() TheProgram.Main.btnExitEftpos.Visible))
        Finally
            CardSale.BackToPin()
        End Try
    End Sub

    ' Cancel after an approved part card tender asks about the refund and unlocks the cart.
    <Fact>
    Public Sub CancelAfterAnApprovedPartCardTenderAsksForTheRefundAndUnlocksTheCart()
        Dim name As String = CardSale.AddProduct(20.0)
        CardSale.UseTerminal(tyro:=1, pcEftpos:=0)
        Dim message As String = Nothing
        Try
            CardSale.StartTakeaway(name)
            Ui.Run(Sub()
                       TheProgram.Main.btn_show_pay.PerformClick()
                       TheProgram.Main.btn_5.PerformClick()
                       TheProgram.Main.btnEftpos.PerformClick()
                   End Sub)
            Assert.True(Ui.WaitFor(Function() Not TheProgram.Main.btnClearSale.Enabled), "the card tender did not lock the cart")
            Ui.Answer(Of frmError)(Sub(f)
                                       message = f.lblError.Text
                                       f.btnOK.PerformClick()
                                   End Sub)
            CardSale.Press("btnCancelPay")

            Assert.Contains("refund Eftpos total of: $5.00", message)
            Assert.True(Ui.Run(Function() TheProgram.Main.btnClearSale.Enabled AndAlso TheProgram.Main.btn_pro_1.Enabled), "the cart stayed locked")
        Finally
            CardSale.UseTerminal(0, 0)
            CardSale.BackToPin()
        End Try
    End Sub

    <Fact>
    Public Sub APartOfASplitTableBillIsPaidByCard()
        Dim first As String = CardSale.AddProduct(10.0)
        Dim second As String = CardSale.AddProduct(6.0)
        CardSale.UseTerminal(tyro:=1, pcEftpos:=0)
        Try
            CardSale.SplitTableOrder(first, second)
            CardSale.Press("btnBill_2")
            CardSale.MoveToBill(second)
            CardSale.Press("btnBill_1")
            CardSale.Press("btnEFTPOS_Split")
            Assert.True(Ui.WaitFor(Function() TheProgram.Main.btnBill_1.Text = "PAID"), "bill 1 is not paid")
            CardSale.Press("btnBill_2")
            Ui.Answer(Of frmChangeSimplePayTable)(Sub(f) f.btnOK.PerformClick())
            CardSale.Press("btnCASH_Split")

            Dim orderID As Integer = CardSale.WaitForOrder(first)
            Assert.True(Ui.WaitFor(Function() Not IsDBNull(TestSupport.Sql("select sum(t_paid) from payments where t_orderID = @p0 and t_paymentMethod = 'Cash'", orderID))), "the bill was not paid")
            Assert.Equal(10.0, CDbl(TestSupport.Sql("select sum(t_paid) from payments where t_orderID = @p0 and t_paymentMethod = 'Eftpos'", orderID)))
            Assert.Equal(6.0, CDbl(TestSupport.Sql("select sum(t_paid) from payments where t_orderID = @p0 and t_paymentMethod = 'Cash'", orderID)))
        Finally
            CardSale.UseTerminal(0, 0)
            CardSale.BackToPin()
        End Try
    End Sub

    ' Without a terminal the part payment by Visa is taken at once; the rest is paid in cash.
    <Fact>
    Public Sub AVisaPartPaymentOfATableIsStoredWithTheOrder()
        Dim first As String = CardSale.AddProduct(10.0)
        Dim second As String = CardSale.AddProduct(6.0)
        CardSale.UseTerminal(0, 0)
        Try
            CardSale.SplitTableOrder(first, second)
            CardSale.Press("btnPartialPayVisa")
            Ui.Answer(Of frmChangeSimplePayTable)(Sub(f) f.btnOK.PerformClick())
            CardSale.Press("btnCash_2_2")

            Dim orderID As Integer = CardSale.WaitForOrder(first)
            Assert.Equal(10.0, CDbl(TestSupport.Sql("select sum(t_paid) from payments where t_orderID = @p0 and t_paymentMethod = 'Visa'", orderID)))
        Finally
            CardSale.BackToPin()
        End Try
    End Sub

    ' With a terminal, a part payment of the whole bill is refused before the card is charged.
    <Fact>
    Public Sub APartCardPaymentOfTheWholeBillIsRefusedBeforeTheTerminalCharges()
        Dim first As String = CardSale.AddProduct(10.0)
        Dim second As String = CardSale.AddProduct(6.0)
        CardSale.UseTerminal(tyro:=1, pcEftpos:=0)
        Dim charged As Integer = CInt(TestSupport.Sql("select count(*) from tyroTransactions"))
        Try
            CardSale.SplitTableOrder(first, second)
            CardSale.MoveToBill(second)
            Dim refusal As String = Nothing
            Ui.Answer(Of frmInformation)(Sub(f)
                                             refusal = f.lblInformation.Text
                                             f.btnOK.PerformClick()
                                         End Sub)
            CardSale.Press("btnPartialPayMastercard")

            Assert.True(Ui.WaitFor(Function() refusal IsNot Nothing), "the whole bill was not refused")
            Assert.Equal("Only partial payments are allowed.", refusal)
            Assert.Equal(charged, CInt(TestSupport.Sql("select count(*) from tyroTransactions")))
        Finally
            CardSale.UseTerminal(0, 0)
            CardSale.BackToPin()
        End Try
    End Sub

End Class

' Sale set-up through the program: a product on a quick button, a takeaway, the terminal option.
Public Module CardSale

    ' A product on every category's quick buttons, at a unique name; returns the name.
    Public Function AddProduct(ByVal price As Double, Optional ByVal scale As Integer = 0) As String
        Dim name As String = "Item " & TestSupport.Unique("products", "t_barcode")
        Dim id As Integer = CInt(TestSupport.Sql("insert into products (t_product, t_barcode, t_category, t_IncTax_s, t_ExTax_s, t_Tax_s, t_IncTax_h, t_IncTax_hh, t_scale, t_show, t_itemCategory, t_popupID, t_stock, t_ignoreStock) " &
                                                "values (@p0, @p1, 'Test', @p2, @p2, 0, @p2, @p2, @p3, 1, 0, 0, 100, 1); select scope_identity() as ID;", name, name.Substring(5), price, scale))
        If CInt(TestSupport.Sql("select count(*) from quickCategories")) = 0 Then
            TestSupport.Sql("insert into quickCategories (category, t_show) values ('Test', 1)")
        End If
        Dim columns As String = String.Join(", ", Enumerable.Range(1, 24).Select(Function(i) "productID_" & i & ", description_" & i & ", t_show_" & i))
        Dim values As String = String.Join(", ", Enumerable.Range(1, 24).Select(Function(i) "@p0, @p1, 1"))
        TestSupport.Sql("insert into quickProducts (" & columns & ") values (" & values & ")", id, name)
        Return name
    End Function

    ' A table on the first floor's map, placed last, clear of the other tests' tables (tables that
    ' touch are joint); returns its number (its tbl button).
    Public Function AddTable() As Integer
        ' A table no order and no floor-map row has used yet (other tests take tables too).
        Dim table As Integer = Enumerable.Range(1, 50).First(Function(n) CInt(TestSupport.Sql("select count(*) from orders where t_orderNotes = @p0", "TABLE: " & n)) +
                                                                        CInt(TestSupport.Sql("select count(*) from floorMap where tableNumber = @p0", n)) = 0)
        TestSupport.Sql("insert into floorMap (tableNumber, theX, theY, t_level, t_style) values (@p0, 100 * @p0, 100, 1, 1)", table)
        Return table
    End Function

    ' Presses a button of frmMain by name, or the product button showing that text.
    Public Sub Press(ByVal nameOrText As String)
        Ui.Run(Sub()
                   Dim field = GetType(frmMain).GetProperty(nameOrText, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
                   Dim button As Button = If(field IsNot Nothing, DirectCast(field.GetValue(TheProgram.Main), Button), Enumerable.Range(1, 35).Select(Function(i) DirectCast(TheProgram.Main.Controls.Find("btn_pro_" & i, True)(0), Button)).FirstOrDefault(Function(b) b.Text = nameOrText))
                   If button Is Nothing Then Throw New Exception("no button " & nameOrText)
                   TheProgram.Press(button)
               End Sub)
    End Sub

    ' Sends the two products as a new table's order, opens its split bill and moves the first to bill 1.
    Public Sub SplitTableOrder(ByVal first As String, ByVal second As String)
        Dim table As Integer = AddTable()
        TheProgram.LogIn(TheProgram.AddStaff())
        Assert.True(Ui.WaitFor(Function() TheProgram.Main.xPanel_Floor.Location.X < 5000), "the floor panel is not on screen")
        Press("tbl" & table)
        Press("btn_2_covers")
        Press(first)
        Press(second)
        Press("btnAccount_2")
        Assert.True(Ui.WaitFor(Function() TheProgram.Main.xPanel_Floor.Location.X < 5000), "the order was not sent; unanswered: " & String.Join(" | ", Ui.Unanswered))
        Press("tbl" & table)
        Press("btnPayTableOrder")
        Press("btnSplit")
        MoveToBill(first)
    End Sub

    ' Clicks the split bill's main grid on the line of the product, moving it to the selected bill.
    Public Sub MoveToBill(ByVal productName As String)
        Ui.Run(Sub()
                   Dim grid As DataGridView = TheProgram.Main.dgSplitMain
                   Dim row As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells.Cast(Of DataGridViewCell).Any(Function(c) CStr(c.FormattedValue).Contains(productName)))
                   grid.CurrentCell = row.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                   GetType(frmMain).GetMethod("dgSplitMain_CellMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(TheProgram.Main,
                       {grid, New DataGridViewCellMouseEventArgs(grid.CurrentCell.ColumnIndex, row.Index, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))})
               End Sub)
    End Sub

    ' Sets the options table's terminal flags and loads the options as the start-up does.
    Public Sub UseTerminal(ByVal tyro As Integer, ByVal pcEftpos As Integer)
        TestSupport.Sql("update options set isTyro = @p0, isPCEftpos = @p1, alwaysPrint = 1", tyro, pcEftpos)
        Ui.Run(Sub() TheProgram.Main.checkAllOK())
    End Sub

    ' Logs in (loading the caches), starts a takeaway and presses the product's quick button.
    Public Sub StartTakeaway(ByVal productName As String)
        TheProgram.LogIn(TheProgram.AddStaff())
        Assert.True(Ui.WaitFor(Function() TheProgram.Main.xPanel_Floor.Location.X < 5000), "the floor panel is not on screen")
        Press("btnGetTakeaway")
        Press(productName)
    End Sub

    ' The order holding the product, once stored with its payment.
    Public Function WaitForOrder(ByVal productName As String) As Integer
        Dim orderID As Object = Nothing
        Assert.True(Ui.WaitFor(Function()
                                   orderID = TestSupport.Sql("select max(p.t_orderID) from orderItems i, payments p where p.t_orderID = i.t_orderID and i.t_dsca like @p0", "%" & productName & "%")
                                   Return orderID IsNot Nothing AndAlso Not IsDBNull(orderID)
                               End Function), "no order was stored; unanswered: " & String.Join(" | ", Ui.Unanswered))
        Return CInt(orderID)
    End Function

    ' Whether one print job in the spool folder holds all the texts.
    Public Function Printed(ParamArray texts() As String) As Boolean
        Dim folder As String = Environment.GetEnvironmentVariable("JALRATIX_PRINT_DIR")
        Return IO.Directory.GetFiles(folder).Any(Function(f) texts.All(Function(t) IO.File.ReadAllText(f).Contains(t)))
    End Function

    ' Leaves the sale's screen as the program does after a table sale, and logs out on the floor.
    ' The test's quick buttons go, so later tests' buttons stay among the first 35.
    Public Sub BackToPin()
        TestSupport.Sql("delete from quickProducts where description_1 like 'Item %' and description_24 = description_1")
        Ui.Run(Sub()
                   TheProgram.Main.startNewOrder()
                   TheProgram.Main.showFloorMap()
                   TheProgram.Main.btnLogoutFromFloor.PerformClick()
               End Sub)
    End Sub

End Module
