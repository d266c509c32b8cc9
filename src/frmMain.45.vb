Imports jalraTix.Common
Imports jalraTix.Common.Constants
Imports jalraTix.DAO.Order
Imports jalraTix.DTO.Order

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Table options"
    ''' <summary>
    ''' Hands the click to the table screen's btnTableAddTips_Click, so both buttons run one tip
    ''' flow.
    ''' </summary>
    Private Sub btnAddTips_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTips.Click
        btnTableAddTips_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Moves every open order of the selected table to the table picked on floorPlanTables, then
    ''' returns to the floor.
    ''' </summary>
    Private Sub btnMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMerge.Click
        ' When barcodeFlag is 1 the click is given to enterKeyPressed, and the button's own action
        ' is skipped; the same check opens most handlers here.
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' Without a login, 8 is stored in goBackAfterLogin before showLogin, and the merge does
        ' not run on this click.
        If Common.Constants.isLoggedIn = 0 Then
            goBackAfterLogin = 8
            showLogin()
            Exit Sub
        End If

        frmInformation.lblInformation.Text = "Please select the table you wish to merge this order to:"
        hideThenShow(1)
        ' Reset to 0 before the picker opens, so closing it without a choice leaves 0 and nothing
        ' is moved; a value left over from an earlier merge would otherwise be reused.
        floorPlanTables.tableToMerge = 0
        floorPlanTables.ShowDialog()

        If floorPlanTables.tableToMerge > 0 Then
            Dim orderDAO As New orderDAOImpl()
            ' Orders are found by the table's name string ("TABLE: " plus the name), and each one
            ' is re-pointed by its OrderID to the chosen table number.
            For Each anOrder As paymentRestaurantDTO In orderDAO.getRestaurantTotalOrder("TABLE: " & getTableName(TableTakeawaySelected), 0)
                orderDAO.updateTableNumber(anOrder.OrderIDProperty, floorPlanTables.tableToMerge)
            Next
            ' The floor map is shown again only after a table was chosen; a cancelled picker
            ' leaves the current screen as it is.
            showFloorMap()
        End If
    End Sub

    ''' <summary>
    ''' frmDiscountTable applies the discount to the table's orders and refreshes the panel.
    ''' </summary>
    Private Sub btnDiscountOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscountOrder.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        If Common.Constants.isLoggedIn = 0 Then
            ' 10 is the code left for the login flow; the discount dialog opens only for a
            ' logged-in user.
            goBackAfterLogin = 10
            showLogin()
            Exit Sub
        End If

        hideThenShow(15)
    End Sub
#End Region

#Region "Tap tables 101 to 150"
    Function tapTables() As Button()
        ' Index x holds table 101 + x, and both populateTap and tbl101_Click depend on this order
        ' to turn a position into a table number.
        Return {tbl101, tbl102, tbl103, tbl104, tbl105, tbl106, tbl107, tbl108, tbl109, tbl110, tbl111, tbl112, tbl113, tbl114, tbl115, tbl116, tbl117, tbl118, tbl119, tbl120, tbl121, tbl122, tbl123, tbl124, tbl125, tbl126, tbl127, tbl128, tbl129, tbl130, tbl131, tbl132, tbl133, tbl134, tbl135, tbl136, tbl137, tbl138, tbl139, tbl140, tbl141, tbl142, tbl143, tbl144, tbl145, tbl146, tbl147, tbl148, tbl149, tbl150}
    End Function

    ''' <summary>
    ''' As populateTables for the tap tables: an open tab turns blue and shows its name and minutes.
    ''' </summary>
    Sub populateTap()
        Dim orDao As New DAO.Order.orderDAOImpl
        ' Open orders are fetched once, and every one of the 50 buttons is then checked against
        ' the whole list.
        Dim ordList As List(Of DTO.Order.openOrders) = orDao.getOpenRestaurantOrders()
        Dim tables() As Button = tapTables()

        For x = 0 To 49
            ' Each button is first reset to the free colour and plain number, so a tab closed
            ' since the last refresh shows as free; tbl101_Click tests this exact colour to tell
            ' free from open.
            tables(x).BackColor = Color.FromArgb(51, 51, 51)
            tables(x).Text = 101 + x
            tables(x).ForeColor = Color.White
            For Each anOrder As DTO.Order.openOrders In ordList
                ' Matching is by exact name, so x = 4 looks for "TABLE: 105".
                If anOrder.TableNameProperty = "TABLE: " & (101 + x) Then
                    tables(x).BackColor = Color.FromArgb(0, 173, 238)
                    ' An open tab's caption has three lines: the table number, getTapDetails for
                    ' that table, and the order's minutes.
                    tables(x).Text = (101 + x) & vbCrLf & orDao.getTapDetails(101 + x, 1) & vbCrLf & anOrder.MinuteDifferenceProperty & " Min."
                    If anOrder.isPrintedProperty = 1 Then allPrintedButtons.Add(tables(x))
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' A free tap table opens the tab panel (after the PIN if needed); an open one goes to its
    ''' table options, as tbl1_Click does for tables 1 to 50.
    ''' </summary>
    Private Sub tbl101_Click(sender As Object, e As EventArgs) Handles tbl101.Click, tbl102.Click, tbl103.Click, tbl104.Click, tbl105.Click, tbl106.Click, tbl107.Click, tbl108.Click, tbl109.Click, tbl110.Click, tbl111.Click, tbl112.Click, tbl113.Click, tbl114.Click, tbl115.Click, tbl116.Click, tbl117.Click, tbl118.Click, tbl119.Click, tbl120.Click, tbl121.Click, tbl122.Click, tbl123.Click, tbl124.Click, tbl125.Click, tbl126.Click, tbl127.Click, tbl128.Click, tbl129.Click, tbl130.Click, tbl131.Click, tbl132.Click, tbl133.Click, tbl134.Click, tbl135.Click, tbl136.Click, tbl137.Click, tbl138.Click, tbl139.Click, tbl140.Click, tbl141.Click, tbl142.Click, tbl143.Click, tbl144.Click, tbl145.Click, tbl146.Click, tbl147.Click, tbl148.Click, tbl149.Click, tbl150.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' The clicked button's position in tapTables gives the table: tbl107 is at index 6, so 101
        ' + 6 = 107.
        TableTakeawaySelected = 101 + Array.IndexOf(tapTables(), sender)
        ' The floor panels are moved off-screen to (5000, 5000) rather than hidden, the same way
        ' showCustomizeProduct_Hide parks xPanel_Customize.
        xPanel_Floor.Location = New Point(5000, 5000)
        btnLogoutFromFloor.Location = New Point(5000, 5000)
        lbl_select_table.Location = New Point(5000, 5000)
        btnPrinterLogs.Location = New Point(5000, 5000)
        xPanel_PrinterStatus.Location = New Point(5000, 5000)

        ' A button still in populateTap's free colour opens a new tab (login code 15 if needed);
        ' any other colour is an open tab and goes to selectTableTakeaway.
        If CType(sender, Button).BackColor = Color.FromArgb(51, 51, 51) Then
            If Common.Constants.isLoggedIn = 0 Then
                goBackAfterLogin = 15
                showLogin()
            Else
                showTap()
            End If
        Else
            selectTableTakeaway()
        End If
    End Sub
#End Region

#Region "Customize (line edit) panel"
    Function positionButtons() As Button()
        ' Button p - 1 stands for flag P{p}_Property, and both showCustomizeProduct and
        ' btn_P_Click rely on this order.
        Return {btn_P1, btn_P2, btn_P3, btn_P4, btn_P5, btn_P6, btn_P7, btn_P8, btn_P9, btn_P10, btn_P11, btn_P12, btn_P13, btn_P14, btn_P15, btn_P16, btn_P17, btn_P18, btn_P19, btn_P20}
    End Function

    Sub showCustomizeProduct()
        ' The panel is centred on screenSize: with screenSize 1366 its left edge is 1366/2 - 408 =
        ' 275.
        xPanel_Customize.Location = New Point(screenSize / 2 - 408, 23)
        xPanel_Main.Visible = False
        pnlBottomRight.Visible = False

        ' Cell 8 holds a 1-based index into cartDTO, so a row holding 3 edits cartDTO(2).
        Dim theLine As DTO.Product.cartDTO = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1)
        For p = 1 To 20
            ' CallByName reads P1_Property to P20_Property by name; 1 shows gray and any other
            ' value white, and btn_P_Click later toggles from these colours, so they must match
            ' the stored flags.
            positionButtons()(p - 1).BackColor = If(CallByName(theLine, "P" & p & "_Property", CallType.Get) = 1, Color.Gray, Color.White)
        Next
        refreshMainsDesserts(theLine)
        customize_t_product.Select()
    End Sub

    Sub showCustomizeProduct_Hide()
        xPanel_Customize.Location = New Point(5000, 5000)
        xPanel_Main.Visible = True
        pnlBottomRight.Visible = True
    End Sub

    Sub refreshMainsDesserts(ByVal theLine As DTO.Product.cartDTO)
        ' The override holds one value, so at most one of the two buttons is gray.
        btn_main.BackColor = If(theLine.t_itemCategoryOverProperty = 2, Color.Gray, Color.FromArgb(51, 51, 51))
        btn_desserts.BackColor = If(theLine.t_itemCategoryOverProperty = 4, Color.Gray, Color.FromArgb(51, 51, 51))
    End Sub

    ''' <summary>
    ''' btn_P1 to btn_P17, as btn_P18_Click to btn_P20_Click: toggles the position flag of the
    ''' selected cart line.
    ''' </summary>
    Private Sub btn_P_Click(sender As System.Object, e As System.EventArgs) Handles btn_P1.Click, btn_P2.Click, btn_P3.Click, btn_P4.Click, btn_P5.Click, btn_P6.Click, btn_P7.Click, btn_P8.Click, btn_P9.Click, btn_P10.Click, btn_P11.Click, btn_P12.Click, btn_P13.Click, btn_P14.Click, btn_P15.Click, btn_P16.Click, btn_P17.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        Try
            ' Reading SelectedRows(0) throws when no row is selected, and the Catch turns that
            ' into an early exit before anything is changed.
            If dgCart.SelectedRows(0) Is Nothing Then

            End If
        Catch ex As Exception
            Exit Sub
        End Try

        Dim theButton As Button = sender
        ' The flag name comes from the button's position: btn_P5 is at index 4, giving
        ' "P5_Property".
        Dim theFlag As String = "P" & (Array.IndexOf(positionButtons(), theButton) + 1) & "_Property"
        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then
            ' The toggle follows the button's colour rather than re-reading the flag; CallByName
            ' with CallType.Let writes 1 or 0 into the named property.
            If theButton.BackColor = Color.White Then
                CallByName(cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1), theFlag, CallType.Let, 1)
                theButton.BackColor = Color.Gray
            Else
                CallByName(cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1), theFlag, CallType.Let, 0)
                theButton.BackColor = Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' As btn_main_genius_Click / btn_desserts_genius_Click on the selected line: 2 main, 4
    ''' dessert, a second press clears it to 0.
    ''' </summary>
    Private Sub btn_main_Click(sender As System.Object, e As System.EventArgs) Handles btn_main.Click, btn_desserts.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Dim theLine As DTO.Product.cartDTO = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1)
        Dim theCategory As Integer = If(sender Is btn_main, 2, 4)
        ' Pressing the other button switches straight across, for example from 2 to 4, with no
        ' need to clear first.
        theLine.t_itemCategoryOverProperty = If(theLine.t_itemCategoryOverProperty = theCategory, 0, theCategory)
        refreshMainsDesserts(theLine)
    End Sub

    Private Sub customize_KeyboardClick(sender As System.Object, e As System.EventArgs) Handles customize_Button1.Click, customize_Button31.Click, customize_Button32.Click, customize_Button33.Click, customize_Button34.Click, customize_Button35.Click, customize_Button36.Click, customize_Button37.Click, customize_Button38.Click, customize_Button39.Click, customize_Button28.Click, customize_Button27.Click, customize_Button25.Click, customize_Button13.Click, customize_Button26.Click, customize_Button12.Click, customize_Button3.Click, customize_Button14.Click, customize_Button17.Click, customize_Button11.Click, customize_Button4.Click, customize_Button15.Click, customize_Button18.Click, customize_Button10.Click, customize_Button5.Click, customize_Button16.Click, customize_Button19.Click, customize_Button9.Click, customize_Button6.Click, customize_Button24.Click, customize_Button20.Click, customize_Button8.Click, customize_Button7.Click, customize_Button23.Click, customize_Button21.Click, customize_Button22.Click, customize_Button40.Click, customize_Button41.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' The letter and digit keys have one-character captions and are typed as they are.
        Dim btnKey As Button = sender
        If btnKey.Text.Length = 1 Then
            customize_t_product.Text &= btnKey.Text
        ElseIf btnKey.Text = "SPACE" Then
            customize_t_product.Text &= " "
        ElseIf btnKey.Text = "&Backspace" And customize_t_product.Text <> "" Then
            customize_t_product.Text = customize_t_product.Text.Substring(0, customize_t_product.Text.Length - 1)
        End If

        customize_t_product.Select()
        ' Focus goes back to the text box that the click took away, and a Right arrow key is
        ' queued to it with SendKeys.
        SendKeys.Send("{RIGHT}")
    End Sub

    Private Sub customize_btn_Click(sender As System.Object, e As System.EventArgs) Handles customize_btn_1.Click, customize_btn_2.Click, customize_btn_3.Click, customize_btn_4.Click, customize_btn_5.Click, customize_btn_6.Click, customize_btn_7.Click, customize_btn_8.Click, customize_btn_9.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' The preset quantity is the button's position plus one: customize_btn_4 sets "4".
        t_qty.Text = Array.IndexOf({customize_btn_1, customize_btn_2, customize_btn_3, customize_btn_4, customize_btn_5, customize_btn_6, customize_btn_7, customize_btn_8, customize_btn_9}, sender) + 1
    End Sub

    Private Sub customize_t_GotFocus(sender As Object, e As EventArgs) Handles customize_t_sellingPrice.GotFocus, t_qty.GotFocus
        ' The sender is used late-bound; the field is highlighted and its text selected, so the
        ' next digits replace the old value.
        sender.BackColor = Color.FromArgb(0, 173, 238)
        sender.SelectAll()
    End Sub

    Private Sub customize_t_LostFocus(sender As Object, e As EventArgs) Handles customize_t_sellingPrice.LostFocus, t_qty.LostFocus
        sender.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub customize_t_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles customize_t_sellingPrice.KeyPress, t_qty.KeyPress
        ' Key presses in the price and quantity fields go through
        ' mainFunctions.checkIfNumberIsDouble.
        mainFunctions.checkIfNumberIsDouble(sender, e)
    End Sub

    ''' <summary>
    ''' The typed text goes on a new line under the old description; quantity, price and the
    ''' line's course override go through addFromUpdateCart.
    ''' </summary>
    Private Sub customize_btnOK_Click(sender As System.Object, e As System.EventArgs) Handles customize_btnOK.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Dim theProduct As String = t_old_description.Text
        ' Blank or whitespace-only text keeps the old description unchanged; otherwise the typed
        ' text becomes a new line under it.
        If customize_t_product.Text.Trim <> "" Then theProduct &= vbCrLf & customize_t_product.Text
        showCustomizeProduct_Hide()
        ' The course override is read back from the selected cart line, so a main or dessert
        ' choice made on this panel is passed on with the new quantity and price.
        addFromUpdateCart(theProduct, t_qty.Text, customize_t_sellingPrice.Text, cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).t_itemCategoryOverProperty)

        ' Promotions are worked out again only when the cart is not empty and customerID is above
        ' 1001.
        If cartDTO.Count > 0 And customerID > 1001 Then
            doPromotion()
        End If
    End Sub

    Private Sub customize_btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles customize_btnDelete.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        showCustomizeProduct_Hide()
        ' RemoveAt shifts every later cart line down one index, so the stored cell-8 indexes no
        ' longer match until populateDatagridBG runs.
        cartDTO.RemoveAt(dgCart.SelectedRows(0).Cells(8).Value - 1)
        populateDatagridBG()
    End Sub

    Private Sub customize_btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles customize_btnCancel.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        showCustomizeProduct_Hide()
    End Sub
#End Region

#Region "Cart and pay panel"
    Sub hideAllDeleteButtons()
        ' All twelve delete buttons are hidden together.
        For Each theButton As Button In {btn_delete_1, btn_delete_2, btn_delete_3, btn_delete_4, btn_delete_5, btn_delete_6, btn_delete_7, btn_delete_8, btn_delete_9, btn_delete_10, btn_delete_11, btn_delete_12}
            theButton.Visible = False
        Next
    End Sub

    Private Sub btnBarcodeSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBarcodeSearch.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' Reset to 0, so a search closed without a pick adds nothing; a value above 0 is passed to
        ' updateCart as the product.
        theBarcodeProduct = 0
        ' The main panels are hidden while the modal search is open and shown again after it
        ' closes.
        xPanel_Main.Visible = False
        pnlBottomRight.Visible = False
        frmBarcodeSearch.ShowDialog()
        xPanel_Main.Visible = True
        pnlBottomRight.Visible = True
        If theBarcodeProduct > 0 Then updateCart(theBarcodeProduct, "", 0)
    End Sub

    ''' <summary>
    ''' Adds an extra (appendItems) to the selected cart line as a "(+) " line, its cost on the
    ''' line's price.
    ''' </summary>
    Private Sub btnAppend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAppend.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        ' When no cart row is current, IndexOf gives -1 and the handler stops.
        If dgCart.Rows.IndexOf(dgCart.CurrentRow) < 0 Then Exit Sub

        ' Cleared first, so closing the picker without a choice leaves appendItem empty and adds
        ' nothing.
        appendItem = ""
        appendCost = 0
        ' The picker is built at run time on each click, with one button per shown append laid out
        ' by the flow panel.
        Dim picker As New Form With {.Text = "Append", .StartPosition = FormStartPosition.CenterScreen, .Size = New Size(560, 420)}
        Dim pnlList As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
        picker.Controls.Add(pnlList)
        For Each anAppend As DTO.Product.appendDTO In New DAO.Cache.cacheDAOImpl().getAllAppendsCache()
            If anAppend.t_showProperty = 1 Then
                ' Tag carries the append DTO so one shared handler can read the item and cost of
                ' the button clicked; UseMnemonic False shows any ampersand in a name as written.
                Dim theButton As New Button With {.Text = anAppend.t_itemProperty & vbCrLf & String.Format("{0:C}", anAppend.t_costProperty), .Tag = anAppend, .Size = New Size(125, 60), .UseMnemonic = False}
                AddHandler theButton.Click, Sub(s, a)
                                                ' Tag is read late-bound, and closing the picker
                                                ' ends its ShowDialog so the code below runs.
                                                appendItem = s.Tag.t_itemProperty
                                                appendCost = s.Tag.t_costProperty
                                                picker.Close()
                                            End Sub
                pnlList.Controls.Add(theButton)
            End If
        Next
        xPanel_Main.Visible = False
        pnlBottomRight.Visible = False
        picker.ShowDialog()
        xPanel_Main.Visible = True
        pnlBottomRight.Visible = True

        If appendItem <> "" Then
            Dim theLine As DTO.Product.cartDTO = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1)
            ' The new price is the line's price plus the append cost, so 12.50 + 2.00 is passed as
            ' "14.5"; quantity and course override stay as they were.
            addFromUpdateCart(theLine.t_productProperty & vbCrLf & "(+) " & appendItem, theLine.t_qtyProperty, CStr(theLine.t_sellingPriceProperty + appendCost), theLine.t_itemCategoryOverProperty)
        End If
    End Sub

    ''' <summary>
    ''' Prints the receipt of the last order taken on this till again.
    ''' </summary>
    Private Sub btnReprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReprint.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' A lastProcessedOrderID of 0 means no order has been taken yet, so nothing prints.
        If lastProcessedOrderID > 0 Then
            Dim orderDAO As New orderDAOImpl()
            ' printReceipt_DTO must be filled before printReceipt is called, which prints from it.
            Common.doPrint.printReceipt_DTO = mainFunctions.printSmallReceipt(lastProcessedOrderID, orderDAO.getPaymentMethod(lastProcessedOrderID, 1), "", 0)
            Common.doPrint.printReceipt()
        End If
    End Sub

    ''' <summary>
    ''' Prints the takeaway cart as it stands as a bill; no order is stored and nothing is paid.
    ''' </summary>
    Private Sub btn_print_half_way_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_print_half_way.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' An empty cart shows a message instead of a bill.
        If cartDTO.Count = 0 Then
            frmInformation.lblInformation.Text = "Your cart is empty!"
            hideThenShow(1)
            Exit Sub
        End If
        ' The extra discount is passed with its sign flipped: -5 goes in as 5, and
        ' btnSelectTable.Text is used as the bill's heading.
        Common.doPrint.printReceipt_DTO = mainFunctions.printCartBill(btnSelectTable.Text, cartDTO, orderTotal, orderGST, orderDiscountExtra * -1)
        Common.doPrint.printReceipt()
    End Sub

    ''' <summary>
    ''' Takeaway twin of btnClearLast_2_Click: drops the tenders entered so far.
    ''' </summary>
    Private Sub btnClearLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearLast.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        clearPay()
    End Sub

    ''' <summary>
    ''' Takeaway twin of btnCancelTablePay_Click: clears the tenders and closes the pay panel;
    ''' processed card tenders go through Exit Eftpos's refund prompt first.
    ''' </summary>
    Private Sub btnCancelPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelPay.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' When card tenders were processed, the exit flow runs first, and the cancel goes on only
        ' if frmError.returnClick is 1 afterwards.
        If HowManyProcessedEftpos() > 0 Then
            btnExitEftpos_Click(sender, e)
            If frmError.returnClick <> 1 Then Exit Sub
        End If
        clearPay()
        If showPayPanel = 1 Then showPay()
    End Sub
#End Region

#Region "Customers and updates"
    ''' <summary>
    ''' Offers the customer's usual orders, when there are any; the one picked is put in the cart
    ''' at today's prices.
    ''' </summary>
    Sub popupUsuals(ByVal customerID As Integer)
        ' A customer with no usual orders gets no dialog at all.
        If New DAO.Customer.CustomerDAOImpl().getAllUsuals(customerID).Count = 0 Then Exit Sub
        ' The customer must be set on frmSelectUsual before hideThenShow(9) shows it.
        frmSelectUsual.customerID = customerID
        hideThenShow(9)

        If frmSelectUsual.usualOrderID > 0 Then
            Dim orderDAO As New orderDAOImpl()
            For Each anItem As orderItemsDTO In orderDAO.getOrderItems(frmSelectUsual.usualOrderID, 0)
                ' Each item is added one unit at a time: a quantity of 3 makes three updateCart
                ' calls, and 0 makes none.
                For q = 1 To anItem.t_qanaProperty
                    updateCart(anItem.t_productIDProperty, "", 0)
                Next
            Next
            ' isUsual is set only when an order was actually picked.
            isUsual = 1
        End If
    End Sub

    ''' <summary>
    ''' The maker's update server cannot be reached from here, so this only says so.
    ''' </summary>
    Sub checkForUpdates()
        frmInformation.lblInformation.Text = "No update service is reachable." & vbNewLine & "This version stays as it is."
        hideThenShow(1)
    End Sub
#End Region

#Region "Pay panel keypad, delivery and customer"
    ''' <summary>
    ''' Takeaway twins of YYbtn_0_Click to YYbtn_9_Click and YYbtn_Dot_Click.
    ''' </summary>
    Private Sub btn_N_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_0.Click, btn_1.Click, btn_2.Click, btn_3.Click, btn_4.Click, btn_5.Click, btn_6.Click, btn_7.Click, btn_8.Click, btn_9.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' Digits build up as text and are parsed again each time: "1" then "2" gives "12" and
        ' AmountEntered 12.
        theLabel &= CType(sender, Button).Text
        AmountEntered = CDbl(theLabel)
        makeDouble()
    End Sub

    Private Sub btn_Dot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Dot.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' Only the first dot counts; a lone "." is not parsed, but "12." sets 12, and a following
        ' "5" makes "12.5".
        DotEntered = DotEntered + 1
        If DotEntered = 1 Then
            theLabel = theLabel & "."
            If Not theLabel = "." Then AmountEntered = theLabel
        End If
        makeDouble()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The change panel is parked off-screen rather than hidden.
        xPanel_Change.Location = New Point(5000, 5000)
    End Sub

    Private Sub btnDelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelivery.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' Delivery and customer search only open their panels, after the barcode check.
        showDeliveryProduct()
    End Sub

    Private Sub btnMyCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMyCustomer.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        showCustomerSearch()
    End Sub
#End Region

End Class
