' The frmMain jobs joined in frmMain.45.vb, driven through frmMain's own buttons: a takeaway paid
' in cash, the barcode search, a card scan, the line edit panel, and on a table order merge, tips
' and the table discount, the takeaway discount, and the bar tab tables.
Public Class FrmMainJobTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so TheProgram.Start runs before
    ''' every test in this class.
    ''' </summary>
    Public Sub New()
        TheProgram.Start()
    End Sub

    Private ReadOnly Property Main As frmMain
        Get
            Return TheProgram.Main
        End Get
    End Property

    ' A product (shown, stock ignored) at the given price; returns its t_productID.
    Private Function AddProduct(ByVal name As String, ByVal price As Double, Optional ByVal barcode As String = "") As Integer
        ' The price goes in as the tax-inclusive price and price / 1.1 as the tax-exclusive one,
        ' so 4.5 is stored with 4.0909…. Stock is ignored and the product is shown, so pressing
        ' its button always adds a line. Parameters bind in order: @p0 name, @p1 barcode, @p2
        ' price, @p3 the ex-tax value.
        TestSupport.Sql("insert into products (t_product, t_category, t_barcode, t_IncTax_s, t_ExTax_s, t_Tax_s, t_stock, t_ignoreStock, t_show, t_popupID, isPizza, t_itemCategory) values (@p0, 'TEST', @p1, @p2, @p3, 1, 100, 1, 1, 0, 0, 2)", name, barcode, price, price / 1.1)
        ' Taking the max gives a single ID even if several rows share the name.
        Return CInt(TestSupport.Sql("select max(t_productID) from products where t_product = @p0", name))
    End Function

    ' Puts the product on btn_pro_<slot> of the first quick category (the slot-th quickProducts row).
    Private Sub PutOnButton(ByVal slot As Integer, ByVal productID As Integer, ByVal name As String)
        ' Adds a first quick category only when there is none, so btn_cat_1 has a category behind
        ' it.
        If CInt(TestSupport.Sql("select count(*) from quickCategories")) = 0 Then TestSupport.Sql("insert into quickCategories (category, t_show) values ('TEST', 1)")
        ' Pads quickProducts with hidden rows (t_show_1 = 0) until there are at least slot rows.
        While CInt(TestSupport.Sql("select count(*) from quickProducts")) < slot
            TestSupport.Sql("insert into quickProducts (t_show_1) values (0)")
        End While
        ' Walks the rows in ID order. Each pass takes the smallest ID above the last one, so after
        ' slot passes rowID is the slot-th row. For IDs 3, 8, 9 and slot 2, the passes give 3,
        ' then 8.
        Dim rowID As Integer = 0
        For i = 1 To slot
            rowID = CInt(TestSupport.Sql("select min(ID) from quickProducts where ID > @p0", rowID))
        Next
        ' Only the _1 columns are set, which belong to the first quick category.
        TestSupport.Sql("update quickProducts set productID_1 = @p0, description_1 = @p1, color_1 = 'green', t_show_1 = 1 where ID = @p2", productID, name, rowID)
    End Sub

    ' Back to the PIN panel, as Escape does, then a new login, which loads the cache again.
    Private Sub LogInAgain()
        Ui.Run(Sub() Main.showNumpad())
        ' A fresh staff member is added and logged in for each call, so no test depends on
        ' another's login.
        TheProgram.LogIn(TheProgram.AddStaff())
        ' Panels are shown by moving them on screen, so an X below 5000 is taken to mean the floor
        ' is visible.
        Assert.True(Ui.WaitFor(Function() Main.xPanel_Floor.Location.X < 5000), "the floor panel is not on screen")
    End Sub

    ' Presses product button btn_pro_<slot> of the first category.
    Private Sub PressProduct(ByVal slot As Integer)
        ' All three presses run in one UI call: the left category, then the first category, then
        ' the product button.
        Ui.Run(Sub()
                   TheProgram.Press(Main.btn_left_cat_1)
                   TheProgram.Press(Main.btn_cat_1)
                   ' Controls.Find searches child controls too. Indexing (0) throws if no button
                   ' with that name exists.
                   TheProgram.Press(DirectCast(Main.Controls.Find("btn_pro_" & slot, True)(0), Button))
               End Sub)
    End Sub

    Private Function CartLines() As List(Of String)
        ' Reads the shared cart on the UI thread and renders each line as "name xqty @price", for
        ' example "Pie … x1 @4.5".
        Return Ui.Run(Function() frmMain.cartDTO.Select(Function(l) l.t_productProperty & " x" & l.t_qtyProperty & " @" & l.t_sellingPriceProperty).ToList())
    End Function

    <Fact>
    Public Sub ATakeawayOfPlainProductsIsPaidInCashWithChange()
        Dim name1 = "Pie " & TestSupport.Unique("products", "t_stock")
        Dim name2 = "Tea " & TestSupport.Unique("products", "t_stock")
        PutOnButton(1, AddProduct(name1, 4.5), name1)
        PutOnButton(2, AddProduct(name2, 3), name2)
        ' The products are stored before logging in, since the login is what loads them into the
        ' cache.
        LogInAgain()

        Ui.Run(Sub() TheProgram.Press(Main.btnGetTakeaway))
        PressProduct(1)
        PressProduct(2)
        Assert.Equal({name1 & " x1 @4.5", name2 & " x1 @3"}, CartLines())

        ' The handler is registered before the presses that open frmChangeSimple. It answers No to
        ' that dialog.
        Ui.Answer(Of frmChangeSimple)(Sub(f) f.btnNo.PerformClick())
        Ui.Run(Sub()
                   TheProgram.Press(Main.btn_show_pay)
                   ' The keys 1, 0, ., 5 enter 10.5 given. The cart total is 4.5 + 3 = 7.5, so the
                   ' change shown is 10.5 − 7.5 = $3.00.
                   TheProgram.Press(Main.btn_1)
                   TheProgram.Press(Main.btn_0)
                   TheProgram.Press(Main.btn_Dot)
                   TheProgram.Press(Main.btn_5)
               End Sub)
        Assert.Equal("$3.00", Ui.Run(Function() Main.txtChange.Text))
        Ui.Run(Sub() TheProgram.Press(Main.btnCash))
        ' The cart empties once the cash sale completes and a new takeaway starts.
        Assert.True(Ui.WaitFor(Function() frmMain.cartDTO.Count = 0), "no new takeaway after the sale")

        ' The order is found through its item's description, which is unique to this run.
        Dim orderID = CInt(TestSupport.Sql("select t_orderID from orderItems where t_dsca = @p0", name1))
        Assert.StartsWith("TAKEAWAY: ", CStr(TestSupport.Sql("select t_orderNotes from orders where t_orderID = @p0", orderID)))
        Assert.Equal(7.5, CDbl(TestSupport.Sql("select t_orderTotal from orders where t_orderID = @p0", orderID)))
        ' The cash payment records the total, 7.5, not the 10.5 given. The given amount and the
        ' change are stored on the order instead.
        Assert.Equal(7.5, CDbl(TestSupport.Sql("select t_paid from payments where t_orderID = @p0 and t_paymentMethod = 'Cash'", orderID)))
        Assert.Equal(10.5, CDbl(TestSupport.Sql("select t_given from orders where t_orderID = @p0", orderID)))
        Assert.Equal(3.0, CDbl(TestSupport.Sql("select t_change from orders where t_orderID = @p0", orderID)))
        Assert.Equal(2, CInt(TestSupport.Sql("select count(*) from orderItems where t_orderID = @p0 and (t_dsca = @p1 or t_dsca = @p2)", orderID, name1, name2)))
        ' Every test ends back on the PIN panel, so the next test starts from the same screen.
        Ui.Run(Sub() Main.showNumpad())
    End Sub

    <Fact>
    Public Sub TheBarcodeSearchAddsTheChosenProductToTheCart()
        ' The unique number serves both as the name suffix and as a barcode prefix. A search for
        ' code can then list both products, and the row is chosen by name.
        Dim code = CStr(TestSupport.Unique("products", "t_stock"))
        AddProduct("Soup " & code, 5, code & "1")
        AddProduct("Stew " & code, 7, code & "2")
        LogInAgain()
        Ui.Run(Sub() TheProgram.Press(Main.btnGetTakeaway))

        Ui.Answer(Of frmBarcodeSearch)(Sub(f)
                                           f.t_barcode.Text = code
                                           f.doSearch()
                                           For Each row As DataGridViewRow In f.dgAllStaff.Rows
                                               ' Column 2 of the result grid holds the product
                                               ' name. Only the stew row is left selected before
                                               ' btnSkip is clicked.
                                               row.Selected = (row.Cells(2).Value = "Stew " & code)
                                           Next
                                           f.btnSkip.PerformClick()
                                       End Sub)
        Ui.Run(Sub() TheProgram.Press(Main.btnBarcodeSearch))

        Assert.Equal({"Stew " & code & " x1 @7"}, CartLines())
        ' Every dialog that opened had a registered answer.
        Assert.Empty(Ui.Unanswered)

        ' A product stored after the caches were loaded is found by the search but is not in the
        ' cache: the cart refuses it with its ID.
        Dim lateID As Integer = AddProduct("Hash " & code, 4, code & "3")
        ' The frmError handler captures the refusal text before clicking OK. Ui.Answer runs it
        ' when the error appears during the press.
        Dim refusal As String = Nothing
        Ui.Answer(Of frmBarcodeSearch)(Sub(f)
                                           f.t_barcode.Text = code & "3"
                                           f.doSearch()
                                       End Sub)
        Ui.Answer(Of frmError)(Sub(f)
                                   refusal = f.lblError.Text
                                   f.btnOK.PerformClick()
                               End Sub)
        Ui.Run(Sub() TheProgram.Press(Main.btnBarcodeSearch))
        ' The refusal names the product's ID in brackets, such as "(123)".
        Assert.Contains("(" & lateID & ")", refusal)
        ' The refused product leaves the earlier cart line untouched.
        Assert.Equal({"Stew " & code & " x1 @7"}, CartLines())
        Ui.Run(Sub() Main.showNumpad())
    End Sub

    ' A scan ("~", the barcode, Enter) finds the product in frmSearch and puts the one match in the cart.
    <Fact>
    Public Sub AScannedBarcodePutsItsProductInTheCart()
        Dim code = CStr(TestSupport.Unique("products", "t_stock"))
        AddProduct("Scone " & code, 3.5, code)
        LogInAgain()
        Ui.Run(Sub()
                   TheProgram.Press(Main.btnGetTakeaway)
                   ' Keys are fed straight to me_KeyPress as a scanner would type them: "~" opens
                   ' the scan and vbCr ends it.
                   For Each key As Char In "~" & code & vbCr
                       Main.me_KeyPress(Main, New KeyPressEventArgs(key))
                   Next
               End Sub)

        Assert.Equal({"Scone " & code & " x1 @3.5"}, CartLines())
        Ui.Run(Sub() Main.showNumpad())
    End Sub

    ' A scan on the main screen is typed into frmMain: "~", the card number, Enter.
    <Fact>
    Public Sub ALoyaltyCardScannedOnTheMainScreenAttachesItsCustomer()
        Dim name = "Pie " & TestSupport.Unique("products", "t_stock")
        PutOnButton(1, AddProduct(name, 4), name)
        Dim n = TestSupport.Unique("customers", "t_customerID")
        ' The customer's first name is 'Card' and their surname is the number, so the attached
        ' customer's button reads "Card <n>". The card number is "LC" followed by the same number.
        TestSupport.Sql("insert into customers (t_name, t_surname, t_loyaltyID, t_show) values ('Card', @p0, @p1, 1)", CStr(n), "LC" & n)
        LogInAgain()
        Ui.Run(Sub() TheProgram.Press(Main.btnGetTakeaway))
        PressProduct(1)

        Ui.Run(Sub()
                   For Each key As Char In "~LC" & n & vbCr
                       Main.me_KeyPress(Main, New KeyPressEventArgs(key))
                   Next
               End Sub)

        Assert.Equal("Card " & n, Ui.Run(Function() Main.btnMyCustomer.Text))
        Assert.Empty(Ui.Unanswered)
        ' A card scan must not leave frmSearch visible.
        Assert.False(Ui.Run(Function() Application.OpenForms.OfType(Of frmSearch)().Any(Function(f) f.Visible)), "frmSearch was left on screen")
        Ui.Run(Sub() Main.showNumpad())
    End Sub

    <Fact>
    Public Sub ADocketScannedOnTheMainScreenOpensItsUnpaidOrder()
        ' t_given is 0 against a total of 12.5, so the order is still owed. scope_identity in the
        ' same batch returns the new order's ID.
        Dim orderID = CInt(TestSupport.Sql("insert into orders (t_date, t_orderNotes, t_orderTotal, t_gst, t_discount, t_given, t_staffString, t_show) values (getdate(), 'TAKEAWAY: 61', 12.5, 0, 0, 0, 'Till', 1); select scope_identity()"))
        LogInAgain()
        Dim opened As String = Nothing
        ' The handler records the order number frmPayOrder shows, then closes the form.
        Ui.Answer(Of frmPayOrder)(Sub(f)
                                      opened = f.lblOrderID.Text
                                      f.Close()
                                  End Sub)
        Ui.Run(Sub()
                   For Each key As Char In "~docket# " & orderID & vbCr
                       Main.me_KeyPress(Main, New KeyPressEventArgs(key))
                   Next
               End Sub)

        ' WaitFor allows the form to open after the key presses return. On failure, the message
        ' lists any dialogs that opened without an answer.
        Assert.True(Ui.WaitFor(Function() opened IsNot Nothing), "frmPayOrder did not open: " & String.Join(", ", Ui.Unanswered))
        Assert.Equal(CStr(orderID), opened)
        Ui.Run(Sub() Main.showNumpad())
    End Sub

    ' An order of nothing owed (so not open) by the staff name, under the label; returns its ID.
    Private Function AddOrder(ByVal staff As String, ByVal label As String) As Integer
        ' Total 0 with nothing owed keeps this order out of the open orders. The staff name is
        ' stored in t_staffString.
        Return CInt(TestSupport.Sql("insert into orders (t_date, t_orderNotes, t_orderTotal, t_gst, t_discount, t_staffString, t_show) values (getdate(), @p0, 0, 0, 0, @p1, 1); select scope_identity()", label, staff))
    End Function

    ' The visible cells of the row of frmSearch's list holding the ID, as open shows the list.
    Private Function SearchRow(ByVal open As Action, ByVal id As Integer) As String()
        Dim cells As String() = Nothing
        Ui.Answer(Of frmSearch)(Sub(f)
                                    ' Finds the row whose first cell equals id (First throws if
                                    ' none matches). It keeps only the visible cells, in column
                                    ' order, as strings.
                                    cells = f.dgSearchResults.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(0).Value) = id).Cells.Cast(Of DataGridViewCell)().Where(Function(c) c.Visible).Select(Function(c) CStr(c.Value)).ToArray()
                                    f.Close()
                                End Sub)
        ' The answer is registered before open runs, so it catches the frmSearch that open shows.
        Ui.Run(open)
        Return cells
    End Function

    ' Under frmSearch's headings: Order ID, Staff, Table # / Takeaway #; Order ID, Customer (the
    ' unpaid orders a docket finds); ID, Staff, Table, Date, Invoices.
    <Fact>
    Public Sub TheOrderAndReprintListsShowTheirColumnsUnderTheirHeadings()
        Dim staff = "Staff " & TestSupport.Unique("products", "t_stock")
        Dim orderID = AddOrder(staff, "TAKEAWAY: 63")
        ' The reprint row is stored with only a table label, count and date. It is linked to the
        ' order through rePrintInvoices.
        Dim reprintID = CInt(TestSupport.Sql("insert into rePrintTables (t_table, t_count, t_date) values ('TABLE: 7', 1, getdate()); select scope_identity()"))
        TestSupport.Sql("insert into rePrintInvoices (t_rePrintID, t_orderID) values (@p0, @p1)", reprintID, orderID)
        ' A docket's number finds its order and the orders whose customer holds the number.
        Dim unpaid As String = "insert into orders (t_date, t_orderNotes, t_orderTotal, t_gst, t_discount, t_given, t_customer, t_staffString, t_show) values (getdate(), 'TAKEAWAY: 64', 9, 0, 0, 0, @p0, 'Till', 1); select scope_identity()"
        ' The first unpaid order has no customer. The second has the customer "Guest <docket>", so
        ' the docket number also appears in its customer.
        Dim docket = CInt(TestSupport.Sql(unpaid, DBNull.Value))
        Dim guestOrder = CInt(TestSupport.Sql(unpaid, "Guest " & docket))
        LogInAgain()

        Assert.Equal({CStr(orderID), staff, "TAKEAWAY: 63"}, SearchRow(Sub() TheProgram.Press(Main.btnViewOrder), orderID).Take(3).ToArray())
        Dim scan As Action = Sub()
                                 For Each key As Char In "~docket# " & docket & vbCr
                                     Main.me_KeyPress(Main, New KeyPressEventArgs(key))
                                 Next
                             End Sub
        ' The docket scan lists the guest order with its ID and customer.
        Assert.Equal({CStr(guestOrder), "Guest " & docket}, SearchRow(scan, guestOrder).Take(2).ToArray())
        Dim reprint = SearchRow(Sub() TheProgram.Press(Main.btnReprintTable), reprintID)
        ' The staff shown for the reprint comes from the linked order, since the reprint row has
        ' none of its own. The date in cell 3 is not checked.
        Assert.Equal({CStr(reprintID), staff, "TABLE: 7", "Inv#: " & orderID}, {reprint(0), reprint(1), reprint(2), reprint.Last()})
        Assert.Equal(5, reprint.Length)
        Ui.Run(Sub() Main.showNumpad())
    End Sub

    <Fact>
    Public Sub ADeletedOrderKeepsItsReasonAsTyped()
        Dim orderID = AddOrder("Till", "TAKEAWAY: 62")
        LogInAgain()
        ' frmError and frmDeletedNote are answered in the order the delete shows them. The typed
        ' reason is confirmed with btnPrintReport.
        Ui.Answer(Of frmError)(Sub(f) f.btnOK.PerformClick())
        Ui.Answer(Of frmDeletedNote)(Sub(f)
                                         f.t_name.Text = "Customer didn't come back"
                                         f.btnPrintReport.PerformClick()
                                     End Sub)
        ' Begun after the answer returns, so the dialogs it opens are answered too.
        Ui.Answer(Of frmSearch)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                                   Dim row = f.dgSearchResults.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(0).Value) = orderID)
                                                                   ' Setting both the current cell and the selection
                                                                   ' makes the delete act on this order's row.
                                                                   f.dgSearchResults.CurrentCell = row.Cells(0)
                                                                   row.Selected = True
                                                                   f.btnDeleteOrder.PerformClick()
                                                                   f.Close()
                                                               End Sub)))
        Ui.Run(Sub() TheProgram.Press(Main.btnDeleteOrder))

        ' The reason is stored exactly as typed, apostrophe included.
        Assert.Equal("Customer didn't come back", CStr(TestSupport.Sql("select t_reason from deleteLogs where t_orderID = @p0", orderID)))
        Ui.Run(Sub() Main.showNumpad())
    End Sub

    ' Double-clicks cart row i, as the user does to open the line edit panel.
    Private Sub DoubleClickCartRow(ByVal i As Integer)
        Ui.Run(Sub()
                   ' The current cell and the selection are set first, so the double-click handler
                   ' reads row i.
                   Main.dgCart.CurrentCell = Main.dgCart.Rows(i).Cells(1)
                   Main.dgCart.Rows(i).Selected = True
                   ' OnDoubleClick is protected, so it is called through reflection. This raises
                   ' the grid's DoubleClick just as a mouse would.
                   GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.dgCart, {EventArgs.Empty})
               End Sub)
        Assert.True(Ui.Run(Function() Main.xPanel_Customize.Location.X < 5000), "the line edit panel is not on screen")
    End Sub

    <Fact>
    Public Sub TheLineEditPanelChangesQuantityAndPriceAndDeletesALine()
        Dim name1 = "Cake " & TestSupport.Unique("products", "t_stock")
        Dim name2 = "Juice " & TestSupport.Unique("products", "t_stock")
        PutOnButton(1, AddProduct(name1, 4), name1)
        PutOnButton(2, AddProduct(name2, 2), name2)
        LogInAgain()
        Ui.Run(Sub() TheProgram.Press(Main.btnGetTakeaway))
        PressProduct(1)
        PressProduct(2)

        DoubleClickCartRow(0)
        Ui.Run(Sub()
                   ' customize_btn_3 sets the quantity to 3 and the price is typed as 6.5. After
                   ' OK, the line reads "x3 @6.5".
                   TheProgram.Press(Main.customize_btn_3)
                   Main.customize_t_sellingPrice.Text = "6.5"
                   TheProgram.Press(Main.customize_btnOK)
               End Sub)
        Assert.Contains(name1 & " x3 @6.5", CartLines())
        Assert.Equal(2, CartLines().Count)

        ' The juice line is looked up by name rather than assumed to be row 1.
        DoubleClickCartRow(Ui.Run(Function() frmMain.cartDTO.FindIndex(Function(l) l.t_productProperty = name2)))
        Ui.Run(Sub() TheProgram.Press(Main.customize_btnDelete))
        Assert.Equal({name1 & " x3 @6.5"}, CartLines())
        ' With the 2.00 juice line gone, the total is 3 × 6.5 = $19.50.
        Assert.Equal("$19.50", Ui.Run(Function() Main.lblTotal.Text))
        Ui.Run(Sub() Main.showNumpad())
    End Sub

    ' The Dessert button of the line edit panel files the line under DESSERTS on the kitchen docket.
    <Fact>
    Public Sub ALineMarkedDessertIsPreviewedUnderDesserts()
        Dim name = "Flan " & TestSupport.Unique("products", "t_stock")
        Dim id = AddProduct(name, 7)
        ' t_sentToPrinter = 1 and a printer name are needed for the line to appear on the kitchen
        ' docket preview. checkAllOK is rerun after changing options.
        TestSupport.Sql("update products set t_sentToPrinter = 1 where t_productID = @p0", id)
        TestSupport.Sql("update options set t_printerName = 'Kitchen'")
        Ui.Run(Sub() Main.checkAllOK())
        ' The Finally block resets t_printerName and reruns checkAllOK even when an assertion
        ' fails, so later tests see the options as before.
        Try
            PutOnButton(1, id, name)
            LogInAgain()
            Ui.Run(Sub() TheProgram.Press(Main.btnGetTakeaway))
            PressProduct(1)
            DoubleClickCartRow(0)
            Ui.Run(Sub()
                       TheProgram.Press(Main.btn_desserts)
                       TheProgram.Press(Main.customize_btnOK)
                   End Sub)

            Dim docket As String = Nothing
            Ui.Answer(Of frmPrinterLogsPreview)(Sub(f)
                                                    docket = f.txtPrinter1.Text
                                                    f.btnClose.PerformClick()
                                                End Sub)
            Ui.Run(Sub() TheProgram.Press(Main.btnPreview))
            ' The DESSERTS heading is followed directly by the line as "1X <name>".
            Assert.Contains("****** DESSERTS ******" & vbCrLf & "1X " & name, docket)
            Assert.DoesNotContain("ENTREE", docket)
        Finally
            TestSupport.Sql("update options set t_printerName = ''")
            Ui.Run(Sub() Main.checkAllOK())
            Ui.Run(Sub() Main.showNumpad())
        End Try
    End Sub

    ' A table from..till with no order yet.
    Private Function FreeTable(ByVal from As Integer, ByVal till As Integer) As Integer
        ' Returns the first number in the range with no order labelled "TABLE: n" at all, closed
        ' or hidden ones included.
        For n = from To till
            If CInt(TestSupport.Sql("select count(*) from orders where t_orderNotes = @p0", "TABLE: " & n)) = 0 Then Return n
        Next
        Throw New InvalidOperationException("no free table left")
    End Function

    ' Opens a free table for two, sends one product to it and returns the table; the floor is on screen.
    Private Function SendTableOrder(ByVal price As Double) As Integer
        Dim name = "Steak " & TestSupport.Unique("products", "t_stock")
        PutOnButton(1, AddProduct(name, price), name)
        LogInAgain()
        ' The table is picked after the login and is checked against the orders table only.
        Dim table = FreeTable(1, 50)
        Ui.Run(Sub()
                   TheProgram.Press(TheProgram.Table(table))
                   ' The table is opened with two covers before the product is added.
                   TheProgram.Press(Main.btn_2_covers)
               End Sub)
        PressProduct(1)
        ' btnAccount_2 sends the order and returns to the floor. The stored order total then
        ' equals the one product's price.
        Ui.Run(Sub() TheProgram.Press(Main.btnAccount_2))
        Assert.True(Ui.WaitFor(Function() Main.xPanel_Floor.Location.X < 5000), "the floor panel is not back")
        Assert.Equal(price, CDbl(TestSupport.Sql("select t_orderTotal from orders where t_orderNotes = @p0", "TABLE: " & table)))
        Return table
    End Function

    ' Presses an open table on the floor, which shows its table options.
    Private Sub OpenTableOptions(ByVal table As Integer)
        Ui.Run(Sub() TheProgram.Press(TheProgram.Table(table)))
        Assert.True(Ui.Run(Function() Main.xPanel_TableOptions.Location.X < 5000), "the table options are not on screen")
    End Sub

    <Fact>
    Public Sub MergeMovesTheTableOrderToTheTablePicked()
        Dim table = SendTableOrder(12)
        ' The target is searched above table, so it never equals the source table.
        Dim target = FreeTable(table + 1, 50)
        OpenTableOptions(table)

        ' The frmInformation prompt is confirmed first. The floor plan then picks button
        ' "tbl<target>".
        Ui.Answer(Of frmInformation)(Sub(f) f.btnOK.PerformClick())
        Ui.Answer(Of floorPlanTables)(Sub(f) DirectCast(f.pnlTables.Controls("tbl" & target), Button).PerformClick())
        Ui.Run(Sub() TheProgram.Press(Main.btnMerge))

        ' After the merge, no order is left under the old table's label, and the target carries
        ' the full 12.
        Assert.Equal(0, CInt(TestSupport.Sql("select count(*) from orders where t_orderNotes = @p0", "TABLE: " & table)))
        Assert.Equal(12.0, CDbl(TestSupport.Sql("select t_orderTotal from orders where t_orderNotes = @p0", "TABLE: " & target)))
        Assert.True(Ui.Run(Function() Main.xPanel_Floor.Location.X < 5000), "the floor panel is not back")
        Ui.Run(Sub() Main.showNumpad())
    End Sub

    <Fact>
    Public Sub ATipIsAddedToTheTableOrder()
        Dim table = SendTableOrder(20)
        OpenTableOptions(table)

        Ui.Answer(Of frmTips)(Sub(f)
                                  ' Typing 2, ., 5 enters a tip of 2.5.
                                  f.btn_2.PerformClick()
                                  f.btn_Dot.PerformClick()
                                  f.btn_5.PerformClick()
                                  f.btnOK.PerformClick()
                              End Sub)
        Ui.Run(Sub() TheProgram.Press(Main.btnAddTips))

        Dim orderID = CInt(TestSupport.Sql("select t_orderID from orders where t_orderNotes = @p0", "TABLE: " & table))
        Assert.Equal(2.5, CDbl(TestSupport.Sql("select t_amount from orderTips where t_orderID = @p0", orderID)))
        Ui.Run(Sub() Main.showNumpad())
    End Sub

    <Fact>
    Public Sub ATableDiscountLowersTheTableOrder()
        Dim table = SendTableOrder(30)
        OpenTableOptions(table)

        Ui.Answer(Of frmDiscountTable)(Sub(f)
                                           ' btn_5 takes 5 off: the 30 total becomes 25, and the
                                           ' discount is stored as −5.
                                           f.btn_5.PerformClick()
                                           f.btnOK.PerformClick()
                                       End Sub)
        Ui.Run(Sub() TheProgram.Press(Main.btnDiscountOrder))

        Assert.Equal(25.0, CDbl(TestSupport.Sql("select t_orderTotal from orders where t_orderNotes = @p0", "TABLE: " & table)))
        Assert.Equal(-5.0, CDbl(TestSupport.Sql("select t_discount from orders where t_orderNotes = @p0", "TABLE: " & table)))
        Ui.Run(Sub() Main.showNumpad())
    End Sub

    <Fact>
    Public Sub ATakeawayDiscountIsRoundedDownToFiveCentsAndStored()
        Dim name = "Roast " & TestSupport.Unique("products", "t_stock")
        PutOnButton(1, AddProduct(name, 21.53), name)
        LogInAgain()
        Ui.Run(Sub() TheProgram.Press(Main.btnGetTakeaway))
        PressProduct(1)

        Ui.Answer(Of frmDiscount)(Sub(f)
                                      ' btn10 takes 10% of 21.53, which is 2.153. Rounded down to
                                      ' five cents, that gives 2.15.
                                      f.btn10.PerformClick()
                                      f.btnOK.PerformClick()
                                  End Sub)
        Ui.Run(Sub() TheProgram.Press(Main.btnAddDiscount))
        ' The handler is registered before the payment presses open frmChangeSimple.
        Ui.Answer(Of frmChangeSimple)(Sub(f) f.btnNo.PerformClick())
        Ui.Run(Sub()
                   TheProgram.Press(Main.btn_show_pay)
                   ' The discounted total is 21.53 − 2.15 = 19.38, so the $20 button covers it.
                   TheProgram.Press(Main.btn20Dollars)
               End Sub)

        Dim orderID = CardSale.WaitForOrder(name)
        ' The comparison is to 2 decimal places.
        Assert.Equal(2.15, CDbl(TestSupport.Sql("select t_discount from orders where t_orderID = @p0", orderID)), 2)
        Ui.Run(Sub() Main.showNumpad())
    End Sub

    <Fact>
    Public Sub ABarTabTableOpensWithItsName()
        Dim name = "Beer " & TestSupport.Unique("products", "t_stock")
        PutOnButton(1, AddProduct(name, 8), name)
        LogInAgain()
        ' Bar tabs use tables 101 to 150.
        Dim table = FreeTable(101, 150)
        Dim tabName = "Tab " & TestSupport.Unique("products", "t_stock")
        ' The floor map places table 1 on level 1.
        If CInt(TestSupport.Sql("select count(*) from floorMap")) = 0 Then TestSupport.Sql("insert into floorMap (tableNumber, theX, theY, t_level, t_style) values (1, 10, 10, 1, 0)")

        Ui.Run(Sub()
                   ' btn5 switches to level 5 before the tab table is pressed.
                   TheProgram.Press(Main.btn5)
                   TheProgram.Press(TheProgram.Table(table))
               End Sub)
        ' Floor table 1, placed on level 1, must not show on level 5.
        Assert.False(Ui.Run(Function() Main.tbl1.Visible), "a floor table shows on the bar level")
        Assert.True(Ui.Run(Function() Main.xPanel_Tap.Location.X < 5000), "the tap panel is not on screen")
        Ui.Run(Sub()
                   ' The tab name is typed into t_name and confirmed with btnGo. The order then
                   ' opens on "TABLE: <n>".
                   Main.t_name.Text = tabName
                   TheProgram.Press(Main.btnGo)
               End Sub)
        Assert.Equal("TABLE: " & table, Ui.Run(Function() Main.btnSelectTable.Text))
        PressProduct(1)
        Ui.Run(Sub() TheProgram.Press(Main.btnAccount_2))

        Assert.True(Ui.WaitFor(Function() Main.xPanel_Floor.Location.X < 5000), "the floor panel is not back")
        ' The newest tapDetails row for the table (highest ID) holds the tab name.
        Assert.Equal(tabName, CStr(TestSupport.Sql("select top 1 t_tapName from tapDetails where t_tableNumber = @p0 order by ID desc", table)))
        ' The table button on the floor shows the tab name once the order is sent.
        Assert.Contains(tabName, Ui.Run(Function() TheProgram.Table(table).Text))
        ' Back on level 1, whose floor tables level 5 hides.
        Ui.Run(Sub()
                   TheProgram.Press(Main.btn1)
                   Main.showNumpad()
               End Sub)
    End Sub

End Class
