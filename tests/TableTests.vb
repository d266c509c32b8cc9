Imports jalraTix.DAO.Order

' Table and payment jobs through frmMain's floor, covers, order, table options and pay panels and
' the forms they open (frmModifyLine, frmAwayLogs, floorPlanTakeaway, frmPayOrder, frmReCall).
Public Class TableTests

    Public Sub New()
        TheProgram.Start()
    End Sub

    ' A product on the first quick button of the first category (the cache loads at login).
    Private Shared Function AddProduct(ByVal name As String, ByVal price As Double) As Integer
        Dim id As Integer = CInt(TestSupport.Sql("insert into products (t_product, t_category, t_show, t_Tax_s, t_ExTax_s, t_IncTax_s, t_IncTax_c, t_stock, t_ignoreStock, t_popupID, t_sentToPrinter, t_itemCategory, t_half, isPizza, t_scale) " &
                                                 "values (@p0, 'Mains', 1, 10, @p1, @p2, 0, 100, 1, 0, 1, 0, 99, 0, 0); select scope_identity()", name, price / 1.1, price))
        If CInt(TestSupport.Sql("select count(*) from quickCategories")) = 0 Then TestSupport.Sql("insert into quickCategories (category, t_show) values ('Mains', 1)")
        TestSupport.Sql("update quickCategories set t_show = 1 where ID = (select min(ID) from quickCategories)")
        If CInt(TestSupport.Sql("select count(*) from quickProducts")) = 0 Then TestSupport.Sql("insert into quickProducts (t_show_1) values (1)")
        TestSupport.Sql("update quickProducts set productID_1 = @p0, description_1 = @p1, t_show_1 = 1 where ID = (select min(ID) from quickProducts)", id, name)
        Return id
    End Function

    ' Logs in afresh (so the caches reload) and waits for the floor.
    Private Shared Sub LogInToFloor(ByVal pin As Integer)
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
            Dim table As Integer = n
            If dao.getRestaurantTotalOrder("TABLE: " & n, 0).Count = 0 AndAlso
               Ui.Run(Function() DirectCast(TheProgram.Main.Controls.Find("tbl" & table, True)(0), Button).BackColor = Color.FromArgb(51, 51, 51)) Then Return n
        Next
        Throw New Exception("no free table")
    End Function

    ' Presses a floor button as the user does (tbl1_Click finds it by focus).
    Private Shared Sub PressTable(ByVal n As Integer)
        Ui.Run(Sub()
                   Dim table = DirectCast(TheProgram.Main.Controls.Find("tbl" & n, True)(0), Button)
                   table.Focus()
                   table.PerformClick()
               End Sub)
    End Sub

    ' Opens a free table with covers, adds the product count times and sends the order; returns
    ' the table.
    Private Shared Function SendTableOrder(ByVal covers As Integer, ByVal product As String, ByVal count As Integer) As Integer
        Dim n As Integer = FreeTable()
        PressTable(n)
        Ui.Run(Sub()
                   DirectCast(TheProgram.Main.Controls.Find("btn_" & covers & "_covers", True)(0), Button).PerformClick()
                   TheProgram.Main.btn_cat_1.PerformClick()
                   Dim button As Button = Enumerable.Range(1, 35).Select(Function(i) DirectCast(TheProgram.Main.Controls.Find("btn_pro_" & i, True)(0), Button)).First(Function(b) b.Text = product)
                   For i As Integer = 1 To count
                       button.Focus()
                       button.PerformClick()
                   Next
                   TheProgram.Main.btnAccount_2.PerformClick()
               End Sub)
        Assert.True(Ui.WaitFor(Function() OnFloor()), "the floor did not come back after sending")
        Return n
    End Function

    <Fact>
    Public Sub ATableWithCoversIsSentThenPaidInCashWithChange()
        Dim pin As Integer = TheProgram.AddStaff()
        Dim product As Integer = AddProduct("Steak " & pin, 12)
        LogInToFloor(pin)

        Dim n As Integer = SendTableOrder(2, "Steak " & pin, 1)
        Dim orderID As Integer = CInt(TestSupport.Sql("select max(t_orderID) from orders where t_orderNotes = @p0", "TABLE: " & n))
        Assert.Equal(2, CInt(TestSupport.Sql("select t_numberOfPeople from orders where t_orderID = @p0", orderID)))
        Assert.Equal(product, CInt(TestSupport.Sql("select t_productID from orderItems where t_orderID = @p0", orderID)))

        Ui.Answer(Of frmChangeSimplePayTable)(Sub(f) f.Close())
        PressTable(n)
        Ui.Run(Sub()
                   TheProgram.Main.btnPayTableOrder.PerformClick()
                   TheProgram.Main.btn20Dollars_2.PerformClick()
               End Sub)
        Assert.True(Ui.WaitFor(Function() OnFloor()), "the floor did not come back after paying")

        Assert.Equal(12.0, CDbl(TestSupport.Sql("select sum(t_paid) from payments where t_orderID = @p0 and t_paymentMethod = 'Cash'", orderID)), 2)
        Assert.Equal(8.0, CDbl(TestSupport.Sql("select t_change from orders where t_orderID = @p0", orderID)), 2)
        Assert.Equal(0, New orderDAOImpl().getRestaurantTotalOrder("TABLE: " & n, 0).Count)
    End Sub

End Class
