' The weighing scale (stubs/Scale, the port a file named by JALRATIX_SCALE_PORT) when a product
' button is pressed on frmMain; the scale's on/off comes from scaleSettings at login.
Public Class ScaleTests

    Public Sub New()
        TheProgram.Start()
    End Sub

    ''' <summary>
    ''' weigh gives the scale stub a reading through a temp file named by JALRATIX_SCALE_PORT and
    ''' sets scaleSettings. It adds a weighed product, starts a takeaway with it and runs check on
    ''' the UI thread.
    ''' </summary>
    Private Sub weigh(ByVal active As Integer, ByVal kilos As String, ByVal price As Double, ByVal check As Action, Optional ByVal popupID As Integer = 0)
        Dim port As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(port, kilos)
        Environment.SetEnvironmentVariable("JALRATIX_SCALE_PORT", port)
        ' scaleSettings is emptied first, so the insert below leaves one row, with active as its
        ' on/off.
        TestSupport.Sql("delete from scaleSettings")
        TestSupport.Sql("insert into scaleSettings (isActive, t_port) values (@p0, 'COM1')", active)
        Try
            ' scale:=1 marks the product as sold by weight.
            Dim name As String = CardSale.AddProduct(price, scale:=1)
            ' popupID 0, the default, leaves the product without a popup.
            TestSupport.Sql("update products set t_popupID = @p0 where t_product = @p1", popupID, name)
            CardSale.StartTakeaway(name)
            Ui.Run(check)
        Finally
            TestSupport.Sql("delete from scaleSettings")
            Environment.SetEnvironmentVariable("JALRATIX_SCALE_PORT", Nothing)
            CardSale.BackToPin()
        End Try
    End Sub

    <Fact>
    Public Sub AWeighedProductIsSoldAtWeightTimesUnitPrice()
        weigh(1, "0.350", 20.0, Sub()
                                    Assert.Equal(1, TheProgram.Main.dgCart.RowCount)
                                    Assert.Contains("0.350 kg", String.Join(" ", TheProgram.Main.dgCart.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.FormattedValue)))
                                    ' The total is weight times unit price: 0.350 kg at $20.00 is
                                    ' $7.00.
                                    Assert.Equal("$7.00", TheProgram.Main.lblTotal.Text)
                                End Sub)
    End Sub

    ' doEnd hides the till while a product with a popup is weighed; the till comes back maximized.
    <Fact>
    Public Sub AWeighedProductWithAPopupLeavesTheTillOnScreen()
        Dim popupID As Integer = TestSupport.Unique("popupsCategory", "t_popupID")
        TestSupport.Sql("insert into popupsCategory (t_popupID, t_name, t_loop) values (@p0, 'Cut', 0)", popupID)
        weigh(1, "0.500", 12.0, Sub()
                                    Assert.True(TheProgram.Main.Visible, "the till window stayed hidden")
                                    ' The till's bounds must cover the whole working area of the
                                    ' primary screen.
                                    Assert.True(TheProgram.Main.Bounds.Contains(Screen.PrimaryScreen.WorkingArea), "the till came back smaller than the screen: " & TheProgram.Main.Bounds.ToString())
                                    ' 0.500 kg at $12.00 is $6.00.
                                    Assert.Equal("$6.00", TheProgram.Main.lblTotal.Text)
                                End Sub, popupID)
    End Sub

    <Fact>
    Public Sub WithTheScaleOffTheProductIsAddedAtItsPlainPrice()
        weigh(0, "0.350", 20.0, Sub()
                                    Assert.Equal(1, TheProgram.Main.dgCart.RowCount)
                                    ' With isActive 0 the scale reading is ignored, and the
                                    ' product goes in once at $20.00.
                                    Assert.Equal("$20.00", TheProgram.Main.lblTotal.Text)
                                End Sub)
    End Sub

End Class
