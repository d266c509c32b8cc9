' The ordering jobs on a takeaway: product buttons fed by the cache loads, the pizza builder, the
' MISC. price, sub-products, usuals, appending to an open takeaway and the change after a cash sale.
Public Class OrderingTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so TheProgram.Start runs before
    ''' every test here and Dispose runs after it.
    ''' </summary>
    Public Sub New()
        TheProgram.Start()
    End Sub

    ' Each test ends back on the PIN panel with an empty cart.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Goes through Ui.Run, as every step in these tests that touches frmMain does.
        Ui.Run(Sub() TheProgram.Main.showNumpad())
    End Sub

    ' A shown product (price incl. tax) in a category of its own; returns its ID.
    Private Shared Function AddProduct(ByVal name As String, ByVal price As Double, Optional ByVal category As String = Nothing, Optional ByVal line1 As String = "", Optional ByVal isPizza As Integer = 0) As Integer
        ' With no category given, the product gets "Cat " plus a value from TestSupport.Unique
        ' over products.t_productID. For example, a value of 42 gives "Cat 42", which keeps its
        ' buttons apart from other tests' products.
        If category Is Nothing Then category = "Cat " & TestSupport.Unique("products", "t_productID")
        ' The one price goes into t_IncTax_s, t_ExTax_s, t_IncTax_h and t_IncTax_hh with t_Tax_s
        ' 0, so AddProduct("Chips", 6.0) reads 6.00 in every price column. Stock is 100 with
        ' t_ignoreStock 1, and t_show is 1 so the product can be shown. scope_identity in the same
        ' batch returns the new row's ID, which CInt turns into the result.
        Return CInt(TestSupport.Sql("insert into products (t_product, t_line1, t_line2, t_category, t_barcode, t_IncTax_s, t_ExTax_s, t_Tax_s, t_IncTax_h, t_IncTax_hh, t_stock, t_ignoreStock, t_popupID, isPizza, t_show, t_picture, t_itemCategory) " &
                                    "values (@p0, @p1, '', @p2, '', @p3, @p3, 0, @p3, @p3, 100, 1, 0, @p4, 1, '', 1); select scope_identity()", name, line1, category, price, isPizza))
    End Function

    ' Puts the product on the first button of the first category, reloads the cache as the login
    ' does, starts a takeaway with an empty cart (unless told not to) and presses the button.
    Private Shared Sub PressProduct(ByVal productID As Integer, Optional ByVal newTakeaway As Boolean = True)
        ' quickCategories and quickProducts each get a row if they are empty, so the two updates
        ' below always have a row to change. The placeholder product row points at product 0 until
        ' it is overwritten.
        If CInt(TestSupport.Sql("select count(*) from quickCategories")) = 0 Then TestSupport.Sql("insert into quickCategories (category, t_show) values ('Food', 1)")
        If CInt(TestSupport.Sql("select count(*) from quickProducts")) = 0 Then TestSupport.Sql("insert into quickProducts (productID_1) values (0)")
        ' The row with the lowest ID is the first category. It is made visible so that
        ' btn_left_cat_1 has something to select.
        TestSupport.Sql("update quickCategories set t_show = 1 where ID = (select min(ID) from quickCategories)")
        ' Column set 1 of the lowest quickProducts row is what btn_pro_1 shows after the reload.
        TestSupport.Sql("update quickProducts set productID_1 = @p0, description_1 = 'Test', t_show_1 = 1 where ID = (select min(ID) from quickProducts)", productID)
        ' StartTakeaway logs in, and that login loads the cache. The explicit reload below still
        ' runs so that the rows written above reach the cache when newTakeaway is False and no
        ' login happens.
        If newTakeaway Then StartTakeaway()
        Ui.Run(Sub()
                   ' Products, quick categories, quick products and pizza data are reloaded
                   ' together. The pizza tests depend on the pizzaSize and pizzaAdditional rows
                   ' inserted just before the press.
                   Dim cache As New DAO.Cache.cacheDAOImpl
                   cache.doProducts()
                   cache.doQuickCategory()
                   cache.doQuickProduct()
                   cache.doPizza()
                   ' The category is selected first so that btn_pro_1 carries this category's
                   ' first product when it is pressed.
                   TheProgram.Main.btn_left_cat_1.PerformClick()
                   TheProgram.Press(TheProgram.Main.btn_pro_1)
               End Sub)
    End Sub

    ' Locks the till as Escape does, logs in (which loads the cache) and opens a new takeaway.
    Private Shared Sub StartTakeaway()
        ' Showing the numpad first makes every login start from the PIN panel, whatever screen an
        ' earlier test left up.
        Ui.Run(Sub() TheProgram.Main.showNumpad())
        TheProgram.LogIn(TheProgram.AddStaff())
        ' A panel counts as shown once its X position is below 5000. WaitFor polls until that
        ' holds, and the Assert fails with the message if it never does.
        Assert.True(Ui.WaitFor(Function() TheProgram.Main.xPanel_Floor.Location.X < 5000), "the floor did not come up")
        Ui.Run(Sub() TheProgram.Main.btnGetTakeaway.PerformClick())
        Assert.True(Ui.WaitFor(Function() TheProgram.Main.xPanel_Main.Location.X < 5000), "the order screen did not come up")
        ' A fresh takeaway must hold no lines, so that later counts and totals come from this
        ' test's presses alone.
        Assert.Equal(0, Ui.Run(Function() frmMain.cartDTO.Count))
    End Sub

    ' Finds the customer by loyalty card on frmMain's customer panel and takes them for the order.
    Private Shared Sub TakeCustomer(ByVal card As String)
        Ui.Run(Sub()
                   Dim m = TheProgram.Main
                   m.btnMyCustomer.PerformClick()
                   ' Search option index 1 is the one this helper relies on to look up the loyalty
                   ' card typed below.
                   m.cboSearchOption_customer.SelectedIndex = 1
                   m.t_search_customer.Text = card
                   m.btnSearch_customer.PerformClick()
                   ' The first visible cell of the first result row is made current because
                   ' DataGridView refuses an invisible cell as CurrentCell. With no results,
                   ' Rows(0) throws, so the card must match a stored customer.
                   m.dgSearchResults.CurrentCell = m.dgSearchResults.Rows(0).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
                   m.btnSave_customer.PerformClick()
               End Sub)
    End Sub

    ' Pays the cart with a $20 note on the pay panel.
    Private Shared Sub PayTwentyCash()
        Ui.Run(Sub()
                   ' The pay panel opens first so btn20Dollars tenders against the current cart.
                   ' The change is then 20 minus the total; for a 7.50 burger that is 12.50.
                   TheProgram.Main.btn_show_pay.PerformClick()
                   TheProgram.Main.btn20Dollars.PerformClick()
               End Sub)
    End Sub

    ''' <summary>
    ''' LastOrDefault returns the newest cart line for the product, or Nothing while none exists.
    ''' This lets WaitFor poll it until the line arrives.
    ''' </summary>
    Private Shared Function CartLine(ByVal productID As Integer) As DTO.Product.cartDTO
        Return Ui.Run(Function() frmMain.cartDTO.LastOrDefault(Function(c) c.t_productIDProperty = productID))
    End Function

    <Fact>
    Public Sub APizzaWithASizeAndTwoToppingsLandsInTheCartAtItsPrice()
        ' The pizza costs 12.00, and isPizza 1 makes pressing it open frmCustomizePizza.
        Dim pizza = AddProduct("Pizza " & TestSupport.Unique("products", "t_productID"), 12.0, isPizza:=1)
        ' REGULAR adds nothing and LARGE adds 4. Olives 1.5 and Ham 2 are the toppings checked
        ' below; Egg stays unchecked, so the price is 12 + 4 + 1.5 + 2 = 19.5.
        TestSupport.Sql("insert into pizzaSize (productID, t_item, t_itemCost) values (@p0, 'REGULAR', 0), (@p0, 'LARGE', 4)", pizza)
        TestSupport.Sql("insert into pizzaAdditional (productID, t_item, t_itemCost) values (@p0, 'Olives', 1.5), (@p0, 'Ham', 2), (@p0, 'Egg', 1)", pizza)
        ' The answer is registered before the press that opens the builder, so it is ready when
        ' the form appears.
        Ui.Answer(Of frmCustomizePizza)(Sub(f)
                                            ' Index 1 has to be LARGE for the asserted "** LARGE |
                                            ' " text and the 4.00 it adds.
                                            f.lstSize.SelectedIndex = 1
                                            ' Items 0 and 1 have to be Olives and Ham, the two
                                            ' toppings asserted in the line text.
                                            f.chkAdditional.SetItemChecked(0, True)
                                            f.chkAdditional.SetItemChecked(1, True)
                                            f.btnOK.PerformClick()
                                        End Sub)
        PressProduct(pizza)

        ' The test waits for the Ham topping in the line text, not just for the line itself. On
        ' failure the message lists the forms Ui was left waiting on.
        Assert.True(Ui.WaitFor(Function() CartLine(pizza) IsNot Nothing AndAlso CartLine(pizza).t_productProperty.Contains("(+) Ham")), "no built pizza in the cart: " & String.Join(", ", Ui.Unanswered))
        Dim line = CartLine(pizza)
        Assert.Equal(19.5, line.t_sellingPriceProperty, 2)
        Assert.Contains("** LARGE | ", line.t_productProperty)
        Assert.Contains("(+) Olives", line.t_productProperty)
        ' Size and toppings are folded into one cart line's text, not added as separate lines, so
        ' the cart holds one line with a total of 19.5.
        Assert.Equal(1, Ui.Run(Function() frmMain.cartDTO.Count))
        Assert.Equal(19.5, Ui.Run(Function() frmMain.orderTotal), 2)
    End Sub

    <Fact>
    Public Sub DeleteInThePizzaBuilderTakesThePizzaOut()
        Dim pizza = AddProduct("Pizza " & TestSupport.Unique("products", "t_productID"), 11.0, isPizza:=1)
        ' The builder's Delete is answered in place of OK, so the pressed pizza is expected to
        ' leave the cart.
        Ui.Answer(Of frmCustomizePizza)(Sub(f) f.btnDelete.PerformClick())
        PressProduct(pizza)

        ' The wait covers both an empty cart and a hidden builder, so it does not pass while the
        ' form is still closing.
        Assert.True(Ui.WaitFor(Function() frmMain.cartDTO.Count = 0 AndAlso Not TheProgram.Forms.frmCustomizePizza.Visible), "the pizza stayed: " & String.Join(", ", Ui.Unanswered))
        Assert.Equal(0.0, Ui.Run(Function() frmMain.orderTotal), 2)
    End Sub

    <Fact>
    Public Sub AMiscItemTakesTheTypedPrice()
        ' The product is named "MISC." with a price of 0, so the 12.5 asserted below can only come
        ' from the typed price.
        Dim misc = AddProduct("MISC.", 0)
        Ui.Answer(Of frmMisc)(Sub(f)
                                  ' The keys trace as 1 → "1", 2 → "12", "." → "12.", 5 → "12.5",
                                  ' and the second "." is ignored, leaving 12.5.
                                  For Each key In {"1", "2", ".", "5", "."}
                                      DirectCast(f.pnlKeys.Controls("btn_" & key), Button).PerformClick()
                                  Next
                                  f.btnOK.PerformClick()
                              End Sub)
        PressProduct(misc)

        Assert.True(Ui.WaitFor(Function() CartLine(misc) IsNot Nothing), "no MISC. line: " & String.Join(", ", Ui.Unanswered))
        ' frmMain.miscPrice is a shared field, read directly; the cart line is checked as well so
        ' both hold the typed price.
        Assert.Equal(12.5, frmMain.miscPrice, 2)
        Assert.Equal(12.5, CartLine(misc).t_sellingPriceProperty, 2)
    End Sub

    <Fact>
    Public Sub AMiscGstFreeItemCarriesNoGst()
        Dim misc = AddProduct("MISC. GST FREE", 0)
        ' t_Tax_s is set to 10 on the product row on purpose, so a zero tax on the cart line must
        ' come from the GST FREE handling, not from the row.
        TestSupport.Sql("update products set t_Tax_s = 10 where t_productID = @p0", misc)
        Ui.Answer(Of frmMisc)(Sub(f)
                                  ' Only the 8 key is pressed before OK, giving a price of 8.
                                  DirectCast(f.pnlKeys.Controls("btn_8"), Button).PerformClick()
                                  f.btnOK.PerformClick()
                              End Sub)
        PressProduct(misc)

        Assert.True(Ui.WaitFor(Function() CartLine(misc) IsNot Nothing), "no MISC. GST FREE line: " & String.Join(", ", Ui.Unanswered))
        Assert.Equal(0.0, CDbl(CartLine(misc).t_taxProperty))
    End Sub

    <Fact>
    Public Sub ASubProductVariantIsAdded()
        Dim name = "Coffee " & TestSupport.Unique("products", "t_productID")
        ' The two variants share the name and category and differ only in t_line1, which is what
        ' makes pressing Small offer the chooser.
        Dim small = AddProduct(name, 3.5, "Drinks " & name, "Small")
        Dim large = AddProduct(name, 4.8, "Drinks " & name, "Large")
        ' Each variant's button is named "btnSub_" plus its product ID, so the Large button is
        ' found by that ID.
        Ui.Answer(Of frmSelectSubProduct)(Sub(f) DirectCast(f.pnlList.Controls("btnSub_" & large), Button).PerformClick())
        PressProduct(small)

        Assert.True(Ui.WaitFor(Function() CartLine(large) IsNot Nothing), "the large variant is not in the cart: " & String.Join(", ", Ui.Unanswered))
        Assert.Equal(4.8, CartLine(large).t_sellingPriceProperty, 2)
        ' The chosen variant takes the place of the pressed one, so no Small line may be in the
        ' cart.
        Assert.Null(CartLine(small))

        ' A name with an apostrophe is matched as stored, so its variants are offered too.
        name = "Chef's " & name
        ' The same setup runs again with a name containing an apostrophe, and the Large variant
        ' must still be offered and added.
        small = AddProduct(name, 3.5, "Drinks " & name, "Small")
        large = AddProduct(name, 4.8, "Drinks " & name, "Large")
        Ui.Answer(Of frmSelectSubProduct)(Sub(f) DirectCast(f.pnlList.Controls("btnSub_" & large), Button).PerformClick())
        PressProduct(small)
        Assert.True(Ui.WaitFor(Function() CartLine(large) IsNot Nothing), "the large variant of " & name & " is not in the cart: " & String.Join(", ", Ui.Unanswered))
    End Sub

    <Fact>
    Public Sub TheCartIsAppendedToAnOpenTakeaway()
        ' The open takeaway is stored with a total of 10, notes 'TAKEAWAY: 77' and t_show 1, and
        ' its new ID names the button frmAppendTakeaway offers.
        Dim open = CInt(TestSupport.Sql("insert into orders (t_date, t_orderNotes, t_orderTotal, t_gst, t_discount, t_show) values (getdate(), 'TAKEAWAY: 77', 10, 0, 0, 1); select scope_identity()"))
        ' The product is named after the order ID so that its name is unique for this run.
        Dim chips = AddProduct("Chips " & open, 6.0)
        PressProduct(chips)
        Assert.True(Ui.WaitFor(Function() CartLine(chips) IsNot Nothing))
        ' The answer clicks "btnOrder_" plus the open order's ID. It is registered before
        ' btnAppendTakeaway opens the list.
        Ui.Answer(Of frmAppendTakeaway)(Sub(f) DirectCast(f.pnlList.Controls("btnOrder_" & open), Button).PerformClick())
        Ui.Run(Sub() TheProgram.Main.btnAppendTakeaway.PerformClick())

        Assert.True(Ui.WaitFor(Function() CInt(TestSupport.Sql("select count(*) from orderItems where t_orderID = @p0 and t_productID = @p1", open, chips)) = 1), "no item appended: " & String.Join(", ", Ui.Unanswered))
        ' The appended 6.00 of chips is added to the stored 10, giving 16.
        Assert.Equal(16.0, CDbl(TestSupport.Sql("select t_orderTotal from orders where t_orderID = @p0", open)), 2)
    End Sub

    <Fact>
    Public Sub TheChangeAfterACashSaleIsTenderedMinusTotal()
        ' The burger costs 7.50, so a $20 note should leave 20 − 7.50 = 12.50 change.
        Dim burger = AddProduct("Burger " & TestSupport.Unique("products", "t_productID"), 7.5)
        PressProduct(burger)
        Assert.True(Ui.WaitFor(Function() CartLine(burger) IsNot Nothing))
        Dim change As String = Nothing
        ' The label is read before No is clicked. WaitFor polls the captured string until the
        ' answer has run.
        Ui.Answer(Of frmChangeSimple)(Sub(f)
                                          change = f.lblChange.Text
                                          f.btnNo.PerformClick()
                                      End Sub)
        PayTwentyCash()

        Assert.True(Ui.WaitFor(Function() change IsNot Nothing), "no change shown: " & String.Join(", ", Ui.Unanswered))
        ' The parse runs inside Ui.Run so that NumberStyles.Currency uses the same thread culture
        ' the label was formatted in.
        Assert.Equal(12.5, Ui.Run(Function() Double.Parse(change, Globalization.NumberStyles.Currency)), 2)
    End Sub

    ' Two gift vouchers on one takeaway, the rest in cash: each voucher's payment holds its own
    ' amount and number.
    <Fact>
    Public Sub TwoGiftVouchersPayATakeawayEachWithItsOwnAmount()
        ' The meal costs 30. The vouchers pay 5 + 8 = 13, leaving 17 that the $20 note covers,
        ' with 3 change.
        Dim meal = AddProduct("Meal " & TestSupport.Unique("products", "t_productID"), 30.0)
        ' Voucher numbers take the meal's ID plus A or B, so they are new for each run.
        Dim vouchers = {"GV" & meal & "A", "GV" & meal & "B"}
        PressProduct(meal)
        Assert.True(Ui.WaitFor(Function() CartLine(meal) IsNot Nothing))
        ' The vouchers are stored once the cart is up, under the logged-in staff in
        ' frmMain.theStaffID.
        TestSupport.Sql("insert into giftVouchers (t_voucherID, t_name, t_value, t_expires, t_date, t_staffID, t_show) values (@p0, 'Gift', 5, 30, getdate(), @p2, 1), (@p1, 'Gift', 8, 30, getdate(), @p2, 1)", vouchers(0), vouchers(1), frmMain.theStaffID)
        Ui.Run(Sub() TheProgram.Main.btn_show_pay.PerformClick())
        For Each voucher In vouchers
            ' For each voucher, the answer is set before btnGiftVoucher2 opens frmGiftVouchers.
            ' The search finds the voucher, and btnSend applies it to the payment.
            Ui.Answer(Of frmGiftVouchers)(Sub(f)
                                              f.t_search.Text = voucher
                                              f.btnSearch.PerformClick()
                                              f.btnSend.PerformClick()
                                          End Sub)
            Ui.Run(Sub() TheProgram.Main.btnGiftVoucher2.PerformClick())
        Next
        ' The change dialog that follows the cash tender is answered No.
        Ui.Answer(Of frmChangeSimple)(Sub(f) f.btnNo.PerformClick())
        Ui.Run(Sub() TheProgram.Main.btn20Dollars.PerformClick())

        Dim order As Object = Nothing
        Assert.True(Ui.WaitFor(Function()
                                   ' The highest order ID holding the meal is the order just
                                   ' stored. The query gives DBNull until such a row exists, so
                                   ' the wait keeps polling.
                                   order = TestSupport.Sql("select max(t_orderID) from orderItems where t_productID = @p0", meal)
                                   Return order IsNot Nothing AndAlso order IsNot DBNull.Value
                               End Function), "no order stored: " & String.Join(", ", Ui.Unanswered))
        For i As Integer = 0 To 1
            ' Each voucher's payment row is looked up by order and voucher number, and must hold 5
            ' and 8 respectively.
            Assert.Equal({5.0, 8.0}(i), CDbl(TestSupport.Sql("select t_paid from payments where t_orderID = @p0 and t_voucherID = @p1", order, vouchers(i))), 2)
        Next
    End Sub

    ' createOrder_2 stores a discounted takeaway's total before the discount: once the discounted
    ' price is paid the order is not left open, and the receipt takes the discount off (minus) to a
    ' TOTAL of that price.
    <Fact>
    Public Sub ATakeawayWithTheLoyaltyDiscountIsClosedByItsDiscountedPrice()
        Dim n = TestSupport.Unique("customers", "t_customerID")
        ' Above 1001, as the discount is for named customers.
        TestSupport.Sql("insert into customers (t_customerID, t_name, t_loyaltyID, t_loyaltyDiscount, t_show) values (@p0, 'Loyal', @p1, 10, 1)", n, "LD" & n)
        Dim fish = AddProduct("Fish " & n, 15.0)
        PressProduct(fish)
        ' The customer is taken after the fish is in the cart, and the discount applies to that
        ' cart.
        TakeCustomer("LD" & n)
        Dim answered As Boolean = False
        Ui.Answer(Of frmChangeSimple)(Sub(f)
                                          f.btnYes.PerformClick()
                                          answered = True
                                      End Sub)
        ' $20 tendered against 13.50 brings up the change dialog, which the answer above closes
        ' with Yes.
        PayTwentyCash()

        ' The receipt must carry the fish line and the amounts 1.50 off and 13.50 total. The
        ' second argument is passed to CardSale.Printed as written.
        Assert.True(Ui.WaitFor(Function() answered AndAlso CardSale.Printed("1 x Fish " & n, "'-$1.50' + chr(10) + '$13.50'")), "no receipt with the Discount -$1.50 and the TOTAL $13.50: " & String.Join(", ", Ui.Unanswered))
        Dim orderID = CInt(TestSupport.Sql("select t_orderID from orderItems where t_productID = @p0", fish))
        Dim notes = CStr(TestSupport.Sql("select t_orderNotes from orders where t_orderID = @p0", orderID))
        ' Querying with the stored order's own notes must find no open order, which shows that
        ' paying 13.50 closed it.
        Assert.Equal(0, New DAO.Order.orderDAOImpl().getRestaurantTotalOrderAnyDay(notes, 0).Count)
    End Sub

    <Fact>
    Public Sub AUsualIsSavedAfterASaleAndOrderedAgain()
        ' The usuals are offered to customers above 1001 once any usual exists.
        Dim filler = 1002 - CInt(TestSupport.Sql("select isnull(max(t_customerID), 0) from customers"))
        If filler > 0 Then TestSupport.Sql("insert into customers (t_name, t_show) values " & String.Join(", ", Enumerable.Repeat("('Filler', 0)", filler)))
        ' A placeholder usual for customer 0 is stored only when the table is empty, so that at
        ' least one usual exists.
        If CInt(TestSupport.Sql("select count(*) from customerUsuals")) = 0 Then TestSupport.Sql("insert into customerUsuals (customerID, t_orderID, t_name, t_date) values (0, 0, 'None', getdate())")
        Dim n = TestSupport.Unique("customers", "t_customerID")
        Dim card = "LC" & n
        ' scope_identity returns the new customer's ID. The usual is later counted against this
        ' ID.
        Dim customer = CInt(TestSupport.Sql("insert into customers (t_name, t_surname, t_loyaltyID, t_show) values ('Usual', @p0, @p1, 1); select scope_identity()", CStr(n), card))
        Dim soup = AddProduct("Soup " & n, 7.5)

        StartTakeaway()
        TakeCustomer(card)
        ' This customer has no usual yet, so Ui must not be left with a frmSelectUsual waiting.
        Assert.DoesNotContain(Ui.Unanswered, Function(d) d.StartsWith("frmSelectUsual"))
        ' newTakeaway is False so the press stays on the takeaway that already holds the customer
        ' taken above.
        PressProduct(soup, newTakeaway:=False)
        ' The usual is saved under the name "Friday", which the query below looks up.
        Ui.Answer(Of frmUsual)(Sub(f)
                                   f.t_name.Text = "Friday"
                                   f.btnSave.PerformClick()
                               End Sub)
        Ui.Answer(Of frmChangeSimple)(Sub(f) f.btnNo.PerformClick())
        ' Only the till on the server itself (serverIP ".") offers to save a usual.
        Dim wasServer = Common.Constants.isServer
        ' isServer is forced to 0 for the sale and restored in Finally, so later tests see the old
        ' value even if the wait fails.
        Common.Constants.isServer = 0
        Try
            PayTwentyCash()
            Assert.True(Ui.WaitFor(Function() CInt(TestSupport.Sql("select count(*) from customerUsuals where customerID = @p0", customer)) = 1), "no usual saved: " & String.Join(", ", Ui.Unanswered))
        Finally
            Common.Constants.isServer = wasServer
        End Try
        Dim usualID = CInt(TestSupport.Sql("select ID from customerUsuals where customerID = @p0 and t_name = 'Friday'", customer))
        ' The saved usual points at an order, and that order must hold the soup.
        Dim usualOrder = CInt(TestSupport.Sql("select t_orderID from customerUsuals where ID = @p0", usualID))
        Assert.Equal(1, CInt(TestSupport.Sql("select count(*) from orderItems where t_orderID = @p0 and t_productID = @p1", usualOrder, soup)))

        StartTakeaway()
        ' The usual's button is named "btnUsual_" plus its ID. The answer is registered before
        ' TakeCustomer, because taking the customer opens the list.
        Ui.Answer(Of frmSelectUsual)(Sub(f) DirectCast(f.pnlList.Controls("btnUsual_" & usualID), Button).PerformClick())
        TakeCustomer(card)

        Assert.True(Ui.WaitFor(Function() CartLine(soup) IsNot Nothing), "the usual was not ordered again: " & String.Join(", ", Ui.Unanswered))
        ' Ordering the usual again brings the soup back at its product price of 7.50.
        Assert.Equal(7.5, CartLine(soup).t_sellingPriceProperty, 2)
    End Sub

End Class
