' Card payments (Tyro, PC-EFTPOS) through frmMain's pay panel and the split bill, against the
' terminal stand-ins, the SQL Server stand-in and the print spool.
Public Class CardTests

    Public Sub New()
        TheProgram.Start()
    End Sub

    <Fact>
    Public Sub ATakeawayPaidByEftposThroughTyroIsStoredWithTheCardPaymentAndPrinted()
        Dim name As String = Sale.AddProduct(12.5)
        Sale.UseTerminal(tyro:=1, pcEftpos:=0)
        Try
            Sale.StartTakeaway(name)
            Ui.Run(Sub() TheProgram.Main.btn_show_pay.PerformClick())
            Ui.Run(Sub() TheProgram.Main.btnEftpos.PerformClick())

            Dim orderID As Integer = Sale.WaitForOrder(name)
            Assert.Equal(12.5, CDbl(TestSupport.Sql("select sum(t_paid) from payments where t_orderID = @p0 and t_paymentMethod = 'Eftpos'", orderID)))
            Assert.True(CInt(TestSupport.Sql("select count(*) from tyroTransactions where t_result = 'APPROVED'")) > 0)
            Assert.True(Ui.WaitFor(Function() Sale.Printed("EFTPOS TRANS. DETAILS")), "no receipt with the EFTPOS details was printed")
        Finally
            Sale.UseTerminal(0, 0)
            Sale.BackToPin()
        End Try
    End Sub

    <Fact>
    Public Sub ATakeawayPaidByEftposThroughPcEftposIsStoredWithTheCardPaymentAndPrinted()
        Dim name As String = Sale.AddProduct(8.4)
        Sale.UseTerminal(tyro:=0, pcEftpos:=1)
        Try
            Sale.StartTakeaway(name)
            Ui.Run(Sub() TheProgram.Main.btn_show_pay.PerformClick())
            Ui.Run(Sub() TheProgram.Main.btnEftpos.PerformClick())

            Dim orderID As Integer = Sale.WaitForOrder(name)
            Assert.Equal(8.4, CDbl(TestSupport.Sql("select sum(t_paid) from payments where t_orderID = @p0 and t_paymentMethod = 'Eftpos'", orderID)))
            Assert.True(Ui.WaitFor(Function() Sale.Printed(name & "' + chr(10)")), "no receipt of the sale was printed")
        Finally
            Sale.UseTerminal(0, 0)
            Sale.BackToPin()
        End Try
    End Sub

End Class

' Sale set-up through the program: a product on a quick button, a takeaway, the terminal option.
Public Module Sale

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

    ' Sets the options table's terminal flags and loads the options as the start-up does.
    Public Sub UseTerminal(ByVal tyro As Integer, ByVal pcEftpos As Integer)
        TestSupport.Sql("update options set isTyro = @p0, isPCEftpos = @p1, alwaysPrint = 1", tyro, pcEftpos)
        Ui.Run(Sub() TheProgram.Main.checkAllOK())
    End Sub

    ' Logs in (loading the caches), starts a takeaway and presses the product's quick button.
    Public Sub StartTakeaway(ByVal productName As String)
        TheProgram.LogIn(TheProgram.AddStaff())
        Assert.True(Ui.WaitFor(Function() TheProgram.Main.xPanel_Floor.Location.X < 5000), "the floor panel is not on screen")
        Ui.Run(Sub() TheProgram.Main.btnGetTakeaway.PerformClick())
        Ui.Run(Sub()
                   Dim button As Button = Enumerable.Range(1, 35).Select(Function(i) DirectCast(TheProgram.Main.Controls.Find("btn_pro_" & i, True)(0), Button)).First(Function(b) b.Text = productName)
                   button.Focus()
                   button.PerformClick()
               End Sub)
    End Sub

    ' The order holding the product, once stored.
    Public Function WaitForOrder(ByVal productName As String) As Integer
        Dim orderID As Object = Nothing
        Assert.True(Ui.WaitFor(Function()
                                   orderID = TestSupport.Sql("select max(t_orderID) from orderItems where t_dsca like @p0", "%" & productName & "%")
                                   Return orderID IsNot Nothing AndAlso Not IsDBNull(orderID)
                               End Function), "no order was stored; unanswered: " & String.Join(" | ", Ui.Unanswered))
        Return CInt(orderID)
    End Function

    Public Function Printed(ByVal text As String) As Boolean
        Dim folder As String = Environment.GetEnvironmentVariable("JALRATIX_PRINT_DIR")
        Return IO.Directory.GetFiles(folder).Any(Function(f) IO.File.ReadAllText(f).Contains(text))
    End Function

    ' Leaves the sale's screen as the program does after a table sale, and logs out on the floor.
    Public Sub BackToPin()
        Ui.Run(Sub()
                   TheProgram.Main.startNewOrder()
                   TheProgram.Main.showFloorMap()
                   TheProgram.Main.btnLogoutFromFloor.PerformClick()
               End Sub)
    End Sub

End Module
