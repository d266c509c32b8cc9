Imports jalraTix.DAO.Order

' Table and payment jobs through frmMain's floor, covers, order, table options and pay panels and
' the forms they open (frmModifyLine, frmAwayLogs, floorPlanTakeaway, frmPayOrder, frmReCall).
Public Class TableTests

    Public Sub New()
        TheProgram.Start()
    End Sub

    ' A product on quick button slot (row) of the first category (the cache loads at login).
    Private Shared Function AddProduct(ByVal name As String, ByVal price As Double, Optional ByVal slot As Integer = 1) As Integer
        ' Prices are tax inclusive at 10 percent: ex-tax is price / 1.1, so 12 gives about 10.91.
        Dim id As Integer = CInt(TestSupport.Sql("insert into products (t_product, t_category, t_show, t_Tax_s, t_ExTax_s, t_IncTax_s, t_IncTax_c, t_stock, t_ignoreStock, t_popupID, t_sentToPrinter, t_itemCategory, t_half, isPizza, t_scale) " &
                                                 "values (@p0, 'Mains', 1, 10, @p1, @p2, 0, 100, 1, 0, 1, 0, 99, 0, 0); select scope_identity()", name, price / 1.1, price))
        ' The first quick category is created when none exists, and shown either way.
        If CInt(TestSupport.Sql("select count(*) from quickCategories")) = 0 Then TestSupport.Sql("insert into quickCategories (category, t_show) values ('Mains', 1)")
        TestSupport.Sql("update quickCategories set t_show = 1 where ID = (select min(ID) from quickCategories)")
        ' Rows are added to quickProducts until there are at least slot of them.
        While CInt(TestSupport.Sql("select count(*) from quickProducts")) < slot
            TestSupport.Sql("insert into quickProducts (t_show_1) values (1)")
        End While
        Dim row As Integer = 0
        For i As Integer = 1 To slot
            ' Each pass takes the next larger ID. After the loop, row is the slot-th smallest: for
            ' slot 2, the second row.
            row = CInt(TestSupport.Sql("select min(ID) from quickProducts where ID > @p0", row))
        Next
        ' Column 1 of that row is the product's quick button in the first category.
        TestSupport.Sql("update quickProducts set productID_1 = @p0, description_1 = @p1, t_show_1 = 1 where ID = @p2", id, name, row)
        Return id
    End Function

    ' Logs in afresh (so the caches reload) and waits for the floor.
    Private Shared Sub LogInToFloor(ByVal pin As Integer)
        ' Logging out and back in reloads the cached products and quick buttons that were just
        ' inserted.
        Ui.Run(Sub() TheProgram.Main.btnLogoutFromFloor.PerformClick())
        TheProgram.LogIn(pin)
        Assert.True(Ui.WaitFor(Function() OnFloor()), "the floor did not come up")
    End Sub

    Private Shared Function OnFloor() As Boolean
        Return TheProgram.Main.xPanel_Floor.Location.X < 5000
    End Function

    ' A table with no open order.
    Private Shared Function FreeTable() As Integer
        Dim dao As New orderDAOImpl()
        For n As Integer = 1 To 50
            ' t copies n for the lambda run on the UI thread.
            Dim t As Integer = n
            ' A table is free when it has no open order and its button has the dark grey (51, 51,
            ' 51) that the code takes as empty.
            If dao.getRestaurantTotalOrder("TABLE: " & n, 0).Count = 0 AndAlso
               Ui.Run(Function() TheProgram.Table(t).BackColor = Color.FromArgb(51, 51, 51)) Then Return n
        Next
        ' All 50 tables busy fails the test here.
        Throw New Exception("no free table")
    End Function

    ' Presses a floor button as the user does (tbl1_Click finds it by focus).
    Private Shared Sub PressTable(ByVal n As Integer)
        Ui.Run(Sub() TheProgram.Press(TheProgram.Table(n)))
    End Sub

    ' Opens a free table with covers, adds the product count times and sends the order; returns
    ' the table.
    Friend Shared Function SendTableOrder(ByVal covers As Integer, ByVal product As String, ByVal count As Integer, Optional ByVal product2 As String = Nothing) As Integer
        Dim n As Integer = FreeTable()
        PressTable(n)
        Ui.Run(Sub()
                   ' The covers button is found by name, for example btn_2_covers for 2.
                   DirectCast(TheProgram.Main.Controls.Find("btn_" & covers & "_covers", True)(0), Button).PerformClick()
                   AddToCart(product, count)
                   If product2 IsNot Nothing Then AddToCart(product2, 1)
                   ' btnAccount_2 sends the order, and the floor then comes back.
                   TheProgram.Main.btnAccount_2.PerformClick()
               End Sub)
        Assert.True(Ui.WaitFor(Function() OnFloor()), "the floor did not come back after sending")
        Return n
    End Function

    ' Presses the product's quick button (in the first category) count times.
    Private Shared Sub AddToCart(ByVal product As String, ByVal count As Integer)
        TheProgram.Main.btn_cat_1.PerformClick()
        ' The product is found by its text among btn_pro_1 to btn_pro_35. First throws if none
        ' shows it.
        Dim button As Button = Enumerable.Range(1, 35).Select(Function(i) DirectCast(TheProgram.Main.Controls.Find("btn_pro_" & i, True)(0), Button)).First(Function(b) b.Text = product)
        For i As Integer = 1 To count
            TheProgram.Press(button)
        Next
    End Sub

    ' A click (or double click) on a grid row as the mouse gives it.
    Private Shared Sub ClickRow(ByVal grid As DataGridView, ByVal row As Integer, Optional ByVal twice As Boolean = False)
        ' The first visible column is used because a hidden column's cell cannot be made current.
        Dim column As Integer = grid.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index
        grid.CurrentCell = grid.Rows(row).Cells(column)
        grid.Rows(row).Selected = True
        If twice Then
            ' A double click is raised through the protected Control.OnDoubleClick.
            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {EventArgs.Empty})
        Else
            GetType(DataGridView).GetMethod("OnCellMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellMouseEventArgs(column, row, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))})
        End If
    End Sub

    Private Shared Function LastOrder(ByVal n As Integer) As Integer
        ' The table's latest order is the largest t_orderID with its "TABLE: n" notes.
        Return CInt(TestSupport.Sql("select max(t_orderID) from orders where t_orderNotes = @p0", "TABLE: " & n))
    End Function

    ' Pays the whole table bill with one note on the pay-table panel.
    Private Shared Sub PayTableWithNote(ByVal n As Integer, ByVal note As Func(Of frmMain, Button))
        PressTable(n)
        Ui.Run(Sub()
                   TheProgram.Main.btnPayTableOrder.PerformClick()
                   ' note picks the cash note button on the pay panel, for example btn20Dollars_2.
                   note(TheProgram.Main).PerformClick()
               End Sub)
        ' On failure the message lists unanswered dialogs and the pay panel's state.
        Assert.True(Ui.WaitFor(Function() OnFloor()), "the floor did not come back after paying; unanswered: " & String.Join(" | ", Ui.Unanswered) & Ui.Run(Function() State()))
    End Sub

    ' What a failed payment left on screen.
    Private Shared Function State() As String
        Dim m = TheProgram.Main
        ' Only xPanel controls at an X below 5000 are listed, the ones on screen.
        Return " panels on screen: " & String.Join(",", m.Controls.Cast(Of Control)().Where(Function(c) c.Name.StartsWith("xPanel") AndAlso c.Location.X < 5000).Select(Function(c) c.Name & c.Location.ToString() & c.Visible)) &
               " total " & m.txtTotal_2.Text & " change " & m.txtChange_2.Text & " paid " & m.lblAlreadyPaid_2.Text
    End Function

    ' Test tables left open are taken off the floor so reruns find free ones.
    Private Shared Sub CloseTable(ByVal n As Integer)
        ' Hiding the table's orders and redrawing the floor map frees the table for later runs.
        TestSupport.Sql("update orders set t_show = 0 where t_orderNotes = @p0", "TABLE: " & n)
        Ui.Run(Sub() TheProgram.Main.showFloorMap())
    End Sub

    <Fact>
    Public Sub ATableWithCoversIsSentThenPaidInCashWithChange()
        Dim pin As Integer = TheProgram.AddStaff()
        Dim product As Integer = AddProduct("Steak " & pin, 12)
        LogInToFloor(pin)

        Dim n As Integer = SendTableOrder(2, "Steak " & pin, 1)
        Dim orderID As Integer = LastOrder(n)
        Assert.Equal(2, CInt(TestSupport.Sql("select t_numberOfPeople from orders where t_orderID = @p0", orderID)))
        Assert.Equal(product, CInt(TestSupport.Sql("select t_productID from orderItems where t_orderID = @p0", orderID)))

        Dim change As String = Nothing
        ' The change dialog is answered No, and its change label is kept for the check at the end.
        Ui.Answer(Of frmChangeSimplePayTable)(Sub(f)
                                                  change = f.lblChange.Text
                                                  f.btnNo.PerformClick()
                                              End Sub)
        PayTableWithNote(n, Function(m) m.btn20Dollars_2)

        ' A $20 note on a $12 bill records $12 cash paid and $8 change.
        Assert.Equal(12.0, CDbl(TestSupport.Sql("select sum(t_paid) from payments where t_orderID = @p0 and t_paymentMethod = 'Cash'", orderID)), 2)
        Assert.Equal(8.0, CDbl(TestSupport.Sql("select t_change from orders where t_orderID = @p0", orderID)), 2)
        ' After payment the table has no open order.
        Assert.Equal(0, New orderDAOImpl().getRestaurantTotalOrder("TABLE: " & n, 0).Count)
        Assert.Contains("8.00", change)
    End Sub

    ' Cancel on the covers keypad of an open table saves nothing, not the count typed before.
    <Fact>
    Public Sub CancelOnTheCoversKeypadKeepsTheTablesCovers()
        Dim pin As Integer = TheProgram.AddStaff()
        AddProduct("Tart " & pin, 6)
        LogInToFloor(pin)
        Dim first As Integer = SendTableOrder(2, "Tart " & pin, 1)
        Dim second As Integer = SendTableOrder(2, "Tart " & pin, 1)
        Try
            ' This answer types 5 on the first covers keypad and presses OK.
            Ui.Answer(Of frmNumberOfPeople)(Sub(f)
                                                f.btn_5.PerformClick()
                                                f.btnOK.PerformClick()
                                            End Sub)
            PressTable(first)
            Ui.Run(Sub()
                       TheProgram.Main.btnCovers.PerformClick()
                       ' The table options panel is closed so the floor is back for the second
                       ' table.
                       TheProgram.Main.btnCancelTableOptions.PerformClick()
                   End Sub)
            ' The second keypad is cancelled, so its table must keep the 2 covers it was sent
            ' with.
            Ui.Answer(Of frmNumberOfPeople)(Sub(f) f.btnCancel.PerformClick())
            PressTable(second)
            Ui.Run(Sub() TheProgram.Main.btnCovers.PerformClick())

            Assert.Equal(5, CInt(TestSupport.Sql("select t_numberOfPeople from orders where t_orderID = @p0", LastOrder(first))))
            Assert.Equal(2, CInt(TestSupport.Sql("select t_numberOfPeople from orders where t_orderID = @p0", LastOrder(second))))
        Finally
            ' Both tables are closed even if a check fails.
            CloseTable(first)
            CloseTable(second)
        End Try
    End Sub

    ' createOrderSplit_2 hides the pay-table panel after a payment; it must come back for the next.
    <Fact>
    Public Sub ASecondTableIsPaidAfterTheFirst()
        Dim pin As Integer = TheProgram.AddStaff()
        AddProduct("Burger " & pin, 16)
        LogInToFloor(pin)
        Dim first As Integer = SendTableOrder(1, "Burger " & pin, 1)
        Dim second As Integer = SendTableOrder(1, "Burger " & pin, 1)

        For Each n As Integer In {first, second}
            ' A new answer is registered for each payment, since each one shows the change dialog.
            Ui.Answer(Of frmChangeSimplePayTable)(Sub(f) f.btnNo.PerformClick())
            PayTableWithNote(n, Function(m) m.btn20Dollars_2)
            Assert.Equal(16.0, CDbl(TestSupport.Sql("select sum(t_paid) from payments where t_orderID = @p0 and t_paymentMethod = 'Cash'", LastOrder(n))), 2)
        Next
    End Sub

    <Fact>
    Public Sub ABillSplitInTwoIsPaidPartByPart()
        Dim pin As Integer = TheProgram.AddStaff()
        AddProduct("Fish " & pin, 12)
        AddProduct("Salad " & pin, 8, 2)
        ' Both options are switched off in the table, and checkAllOK reloads them into the running
        ' till.
        TestSupport.Sql("update options set isTyro = 0, isPCEftpos = 0")
        Ui.Run(Sub() TheProgram.Main.checkAllOK())
        LogInToFloor(pin)
        ' The order is fish at $12 on quick slot 1 and salad at $8 on quick slot 2.
        Dim n As Integer = SendTableOrder(2, "Fish " & pin, 1, "Salad " & pin)
        Dim orderID As Integer = LastOrder(n)

        Ui.Answer(Of frmChangeSimplePayTable)(Sub(f) f.btnNo.PerformClick())
        PressTable(n)
        Ui.Run(Sub()
                   Dim main = TheProgram.Main
                   main.btnPayTableOrder.PerformClick()
                   main.btnSplit.PerformClick()
                   ' The last row first: the grid rebinds without it.
                   main.btnBill_2.PerformClick()
                   ' Salad, row 1, goes with bill 2 and fish, row 0, with bill 1. That matches the
                   ' $8 Eftpos and $12 cash checked below.
                   ClickRow(main.dgSplitMain, 1)
                   main.btnBill_1.PerformClick()
                   ClickRow(main.dgSplitMain, 0)
                   main.btnBill_1.PerformClick()
                   ' Bill 1 is paid in cash, then bill 2 by Eftpos, and the floor comes back.
                   main.btnCASH_Split.PerformClick()
                   main.btnBill_2.PerformClick()
                   main.btnEFTPOS_Split.PerformClick()
               End Sub)
        Assert.True(Ui.WaitFor(Function() OnFloor()), "the floor did not come back after the split; unanswered: " & String.Join(" | ", Ui.Unanswered))

        Assert.Equal(12.0, CDbl(TestSupport.Sql("select sum(t_paid) from payments where t_orderID = @p0 and t_paymentMethod = 'Cash'", orderID)), 2)
        Assert.Equal(8.0, CDbl(TestSupport.Sql("select sum(t_paid) from payments where t_orderID = @p0 and t_paymentMethod = 'Eftpos'", orderID)), 2)
        Assert.Equal(0, New orderDAOImpl().getRestaurantTotalOrder("TABLE: " & n, 0).Count)
    End Sub

    <Fact>
    Public Sub ATableIsPaidPartByPayPalAndTheRestByCharity()
        Dim pin As Integer = TheProgram.AddStaff()
        AddProduct("Curry " & pin, 16.5)
        LogInToFloor(pin)
        Dim n As Integer = SendTableOrder(1, "Curry " & pin, 1)
        Dim orderID As Integer = LastOrder(n)

        ' Yes here, unlike No elsewhere; a receipt with both payments is checked for at the end.
        Ui.Answer(Of frmChangeSimplePayTable)(Sub(f) f.btnYes.PerformClick())
        PressTable(n)
        Ui.Run(Sub()
                   Dim m = TheProgram.Main
                   ' The keypad enters 10 and pays it by PayPal, then enters 6.5 and pays it to
                   ' Charity. Together that is the $16.50 total.
                   For Each b In {m.btnPayTableOrder, m.btn_1_2, m.btn_0_2, m.btnPayPal_2, m.btn_6_2, m.btn_Dot_2, m.btn_5_2, m.btnCharity_2}
                       b.PerformClick()
                   Next
               End Sub)
        Assert.True(Ui.WaitFor(Function() OnFloor()), "the floor did not come back after paying; unanswered: " & String.Join(" | ", Ui.Unanswered))

        Assert.Equal(10.0, CDbl(TestSupport.Sql("select sum(t_paid) from payments where t_orderID = @p0 and t_paymentMethod = 'PayPal'", orderID)), 2)
        Assert.Equal(6.5, CDbl(TestSupport.Sql("select sum(t_paid) from payments where t_orderID = @p0 and t_paymentMethod = 'Charity'", orderID)), 2)
        ' CardSale.Printed looks for one printout with the product and both payment lines.
        Assert.True(CardSale.Printed("Curry " & pin, "PayPal: $10.00", "Charity: $6.50"), "no receipt of both payments was printed")
    End Sub

    ' By a staff member who is not a manager, who gives the report password first.
    <Fact>
    Public Sub ASentLinesQuantityIsChangedOnTheTable()
        ' admin:=0 makes a staff member who is not a manager.
        Dim pin As Integer = TheProgram.AddStaff(admin:=0)
        AddProduct("Wine " & pin, 9)
        LogInToFloor(pin)
        Dim n As Integer = SendTableOrder(2, "Wine " & pin, 1)
        Dim orderID As Integer = LastOrder(n)
        Try
            Dim asked As Boolean = False
            ' asked records that the password dialog opened. reportPassword is typed and OK
            ' pressed.
            Ui.Answer(Of frmAdminPass)(Sub(f)
                                           asked = True
                                           f.t_search_customer.Text = Common.Constants.reportPassword
                                           f.btnOK.PerformClick()
                                       End Sub)
            Ui.Answer(Of frmModifyLine)(Sub(f)
                                            ' The keypad's 2 sets the line's quantity to 2.
                                            f.btn_2.PerformClick()
                                            f.btnOK.PerformClick()
                                        End Sub)
            PressTable(n)
            ' A double click on the sent line opens the password dialog and then frmModifyLine.
            Ui.Run(Sub() ClickRow(TheProgram.Main.dgTableCart, 0, twice:=True))

            Assert.True(asked, "the report password was not asked")
            Assert.Equal(2, CInt(TestSupport.Sql("select t_qana from orderItems where t_orderID = @p0", orderID)))
            ' The total follows the quantity: 2 × $9 = $18.
            Assert.Equal(18.0, CDbl(TestSupport.Sql("select t_orderTotal from orders where t_orderID = @p0", orderID)), 2)
            Assert.Equal(2, Ui.Run(Function() CInt(TheProgram.Main.dgTableCart.Rows(0).Cells(1).Value)))
        Finally
            CloseTable(n)
        End Try
    End Sub

    <Fact>
    Public Sub ACourseCalledAwayIsLoggedAndListed()
        Dim pin As Integer = TheProgram.AddStaff()
        AddProduct("Soup " & pin, 7)
        TestSupport.Sql("update options set t_printerName = 'Kitchen Printer'")
        ' checkAllOK reloads the options so the printer name is in effect for the away call.
        Ui.Run(Sub() TheProgram.Main.checkAllOK())
        LogInToFloor(pin)
        Dim n As Integer = SendTableOrder(2, "Soup " & pin, 1)
        Try
            ' frmAwayLogs is answered with Send.
            Ui.Answer(Of frmAwayLogs)(Sub(f) f.btnSend.PerformClick())
            PressTable(n)
            Ui.Run(Sub() TheProgram.Main.btnAwayEntree.PerformClick())
            Assert.True(Ui.WaitFor(Function() OnFloor()), "the floor did not come back after the away call")
            ' One awayLogs row is expected, with the table notes, the staff name "Staff " + PIN
            ' and the entree message.
            Assert.Equal(1, CInt(TestSupport.Sql("select count(*) from awayLogs where t_table = @p0 and t_staff = @p1 and t_message = '**** Entree Away ****'", "TABLE: " & n, "Staff " & pin)))

            Dim list As String = Nothing
            ' The away logs list opens as a frmInformation, whose text is kept.
            Ui.Answer(Of frmInformation)(Sub(f)
                                             list = f.lblInformation.Text
                                             f.btnOK.PerformClick()
                                         End Sub)
            PressTable(n)
            Ui.Run(Sub() TheProgram.Main.btnAwayLogs.PerformClick())
            ' Each entry reads "name: message at: " followed by the time.
            Assert.StartsWith("Staff " & pin & ": **** Entree Away **** at: ", list)
        Finally
            CloseTable(n)
        End Try
    End Sub

    <Fact>
    Public Sub AnUnpaidTakeawayIsPaidLaterFromTheTakeawayBoard()
        Dim pin As Integer = TheProgram.AddStaff()
        AddProduct("Noodles " & pin, 15)
        LogInToFloor(pin)
        Ui.Run(Sub()
                   TheProgram.Main.btnGetTakeaway.PerformClick()
                   AddToCart("Noodles " & pin, 1)
                   ' btnAccount_2 sends the takeaway without taking payment.
                   TheProgram.Main.btnAccount_2.PerformClick()
               End Sub)
        Dim orderID As Object = Nothing
        Assert.True(Ui.WaitFor(Function()
                                   ' The takeaway's order is polled for through its item
                                   ' description until the insert lands. DBNull means not yet.
                                   orderID = TestSupport.Sql("select max(t_orderID) from orderItems where t_dsca like @p0", "Noodles " & pin & "%")
                                   Return Not IsDBNull(orderID)
                               End Function), "the takeaway was not stored; unanswered: " & String.Join(" | ", Ui.Unanswered))
        Dim notes As String = CStr(TestSupport.Sql("select t_orderNotes from orders where t_orderID = @p0", orderID))
        ' The notes begin with "TAKEAWAY: ", 10 characters, so Substring(10) gives the board
        ' tile's name: "TAKEAWAY: 12" gives tbl12.
        Assert.StartsWith("TAKEAWAY: ", notes)
        ' Exactly one open order carries these notes before payment.
        Assert.Equal(1, New orderDAOImpl().getRestaurantTotalOrderAnyDay(notes, 0).Count)

        Ui.Answer(Of frmPayOrder)(Sub(f) f.btnCash.PerformClick())
        ' The tile is read through reflection with public and non-public flags, then clicked and
        ' the board closed. BeginInvoke runs this once the board is up.
        Ui.Answer(Of floorPlanTakeaway)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                                           Dim tile = DirectCast(GetType(floorPlanTakeaway).GetProperty("tbl" & notes.Substring(10), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(f), Button)
                                                                           tile.PerformClick()
                                                                           f.Close()
                                                                       End Sub)))
        Ui.Run(Sub()
                   TheProgram.Main.btnShowFloor.PerformClick()
                   ' btnPayTakeaway opens the board. The tile click leads to frmPayOrder, answered
                   ' with Cash.
                   TheProgram.Main.btnPayTakeaway.PerformClick()
               End Sub)

        Assert.Equal(15.0, CDbl(TestSupport.Sql("select sum(t_paid) from payments where t_orderID = @p0 and t_paymentMethod = 'Cash'", orderID)), 2)
        ' After payment no open order carries the notes.
        Assert.Equal(0, New orderDAOImpl().getRestaurantTotalOrderAnyDay(notes, 0).Count)
    End Sub

    <Fact>
    Public Sub APaidTableIsRecalledAndOpenAgain()
        Dim pin As Integer = TheProgram.AddStaff()
        AddProduct("Pasta " & pin, 20)
        LogInToFloor(pin)
        Dim n As Integer = SendTableOrder(1, "Pasta " & pin, 1)
        Dim orderID As Integer = LastOrder(n)
        ' The table is paid in full first, so there is a closed order to recall.
        Ui.Answer(Of frmChangeSimplePayTable)(Sub(f) f.btnNo.PerformClick())
        PayTableWithNote(n, Function(m) m.btn20Dollars_2)
        Assert.Equal(0, New orderDAOImpl().getRestaurantTotalOrder("TABLE: " & n, 0).Count)
        Try
            Dim message As String = Nothing
            Ui.Answer(Of frmInformation)(Sub(f)
                                             message = f.lblInformation.Text
                                             f.btnOK.PerformClick()
                                         End Sub)
            Ui.Answer(Of frmReCall)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                                   ' The paid order's row is found by its ID in the
                                                                   ' first cell. First throws if it is not listed.
                                                                   Dim row = f.dgTables.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(0).Value) = orderID)
                                                                   f.dgTables.CurrentCell = row.Cells(0)
                                                                   ' Reopen shows a frmInformation naming the invoice,
                                                                   ' answered by the handler above.
                                                                   f.btnReOpen.PerformClick()
                                                               End Sub)))
            Ui.Run(Sub() TheProgram.Main.btnReCallOrder.PerformClick())

            Assert.Equal("Invoice " & orderID & " is open again!", message)
            ' The reopened order counts as open on the table again.
            Assert.Equal(1, New orderDAOImpl().getRestaurantTotalOrder("TABLE: " & n, 0).Count)
        Finally
            ' The reopened table is closed even if a check fails.
            CloseTable(n)
        End Try
    End Sub

End Class
