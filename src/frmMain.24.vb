' Handles several main till screen actions: merging the current cart into an existing takeaway
' order, opening and closing the pay, options, split-bill and login panels, and showing the chosen
' table or takeaway along with that table's saved order lines. A panel is shown by moving it to a
' point centred from screenSize and hidden by moving it to (5000, 5000), while xPanel_Main is
' hidden as long as an overlay is up. The flags showPayPanel and showOptionPanel record which
' overlay is open, and each show routine clears the other flag, so only one of the two is ever
' open. Each click handler first checks barcodeFlag and hands off to enterKeyPressed when it is 1.
' selectTableTakeaway sets captions and buttons from TableTakeawaySelected and then always calls
' populateTableOptions, which loads a table's stored lines into the grid with totals, tips and
' partial payments.
Imports Tyro.Integ
Imports System.Security.Cryptography
Imports System.Threading
Imports jalraTix.DTO.Branch
Imports jalraTix.DTO.General
Imports jalraTix.DTO.Product
Imports jalraTix.DTO.Order
Imports jalraTix.DTO.SimplyTouchTill
Imports jalraTix.DAO.Product
Imports jalraTix.DAO.Branch
Imports jalraTix.DAO.Order
Imports jalraTix.DAO.Cache
Imports jalraTix.DAO.SimplyTouchTill
Imports jalraTix.DAO.General
Imports jalraTix.Common
Imports System.Drawing.Printing
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Merges the cart into a takeaway order chosen in frmAppendTakeaway. The steps run in order:
    ''' update the order header, read the last item IDs, write the new lines, add kitchen monitor
    ''' rows, build a single Account payment, and start the print thread. Any failure of updateOrder
    ''' stops everything after it.
    ''' </summary>
    Private Sub btnAppendTakeaway_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAppendTakeaway.Click
        If barcodeFlag = 1 Then
            Call enterKeyPressed()
        Else
            ' When the floor panel sits at its shown position (centred, y = 82), the click is
            ' ignored.
            If xPanel_Floor.Location = New Point(CInt(screenSize / 2 - 487), 82) Then Exit Sub
            ' whereStart becomes 1 at the first cart line whose text is not one of the separator
            ' strings. An empty cart, or one made only of separators, leaves it at 0 and leads to
            ' the "cart is empty" message.
            Dim whereStart = 0
            For i = 0 To cartDTO.Count - 1
                If Not (cartDTO(i).t_productProperty = "************************" _
                Or cartDTO(i).t_productProperty = "******** ENTREE ********" _
                Or cartDTO(i).t_productProperty = "********* MAIN *********" _
                Or cartDTO(i).t_productProperty = "****** DESSERTS ******" _
                Or cartDTO(i).t_productProperty = "********* SHARE ********" _
                Or cartDTO(i).t_productProperty = "********* TA ********" _
                Or cartDTO(i).t_productProperty = "******* CONTINUE ******" _
                Or cartDTO(i).t_productProperty = "******* SIDES *******" _
                Or cartDTO(i).t_productProperty = "******* MTF *******" _
                Or cartDTO(i).t_productProperty = "******* HOLD *******" _
                Or cartDTO(i).t_productProperty = "******* TBC *******" _
                Or cartDTO(i).t_productProperty = "**** TBC Coffees ***" _
                Or cartDTO(i).t_productProperty = "**** No Entrees ****" _
                Or cartDTO(i).t_productProperty = "**** Hold Beverages ****" _
                Or cartDTO(i).t_productProperty = "****** Hold Kitchen ******" _
                Or cartDTO(i).t_productProperty = "*** Ignore Beverages ***" _
                Or cartDTO(i).t_productProperty = "**** Ignore Kitchen ****" _
                Or cartDTO(i).t_productProperty = "****** Hurry Please ******") Then
                    whereStart = 1
                    Exit For
                End If
            Next

            ' Going on needs at least one line that is not a separator row.
            If whereStart = 1 Then
                ' Cleared before the modal dialog so that a value from an earlier merge cannot
                ' start a write. After ShowDialog returns, only a positive value, taken as the
                ' target order ID, continues.
                doJoinTakeaway = 0
                ' The main and bottom-right panels are hidden only while the modal dialog is open
                ' and are restored as soon as it closes, whatever the result.
                xPanel_Main.Visible = False
                pnlBottomRight.Visible = False
                frmAppendTakeaway.ShowDialog()
                xPanel_Main.Visible = True
                pnlBottomRight.Visible = True
                If doJoinTakeaway > 0 Then
                    Dim lastItemID As Integer = 0
                    Dim lastItemID_2 As Integer = 0
                    Dim orderDB As New orderDAOImpl
                    ' The discount is passed negated. A return value greater than 0 counts as
                    ' success, and only then are the item IDs read and the lines written.
                    If orderDB.updateOrder(doJoinTakeaway, orderGST, orderDiscountExtra * -1, orderTotal, orderTotal) > 0 Then
                        ' Both last-item IDs are read before createOrderItems runs. They are kept
                        ' for the print thread through appendOrderItemsLastID and
                        ' appendOrderItemsLastID_2.
                        lastItemID = orderDB.updateOrderGetLastItemID(doJoinTakeaway)
                        lastItemID_2 = orderDB.updateOrderGetLastItemID_2(doJoinTakeaway)
                        orderDB.updateOrderPayment(doJoinTakeaway, orderTotal)
                        Dim productDB As New ProductDAOImpl
                        Dim cacheDB As New cacheDAOImpl
                        Dim orderItemsDTO_1 As New List(Of orderItemsDTO)
                        Dim orderItemsDTO_2 As New List(Of orderItemsDTO)

                        ' Builds two lists from one pass over the cart. orderItemsDTO_1 holds only
                        ' real product lines, leaving out separator rows. orderItemsDTO_2 holds
                        ' every cart line, separators included, with P1_Property to P20_Property
                        ' copied over as well.
                        For i = 0 To cartDTO.Count - 1
                            Dim orderItemsDTO As New orderItemsDTO
                            If cartDTO(i).t_productProperty = "************************" _
                            Or cartDTO(i).t_productProperty = "******** ENTREE ********" _
                            Or cartDTO(i).t_productProperty = "********* MAIN *********" _
                            Or cartDTO(i).t_productProperty = "****** DESSERTS ******" _
                            Or cartDTO(i).t_productProperty = "********* SHARE ********" _
                            Or cartDTO(i).t_productProperty = "********* TA ********" _
                            Or cartDTO(i).t_productProperty = "******* CONTINUE ******" _
                            Or cartDTO(i).t_productProperty = "******* SIDES *******" _
                            Or cartDTO(i).t_productProperty = "******* MTF *******" _
                            Or cartDTO(i).t_productProperty = "******* HOLD *******" _
                            Or cartDTO(i).t_productProperty = "******* TBC *******" _
                            Or cartDTO(i).t_productProperty = "**** TBC Coffees ***" _
                            Or cartDTO(i).t_productProperty = "**** No Entrees ****" _
                            Or cartDTO(i).t_productProperty = "**** Hold Beverages ****" _
                            Or cartDTO(i).t_productProperty = "****** Hold Kitchen ******" _
                            Or cartDTO(i).t_productProperty = "*** Ignore Beverages ***" _
                            Or cartDTO(i).t_productProperty = "**** Ignore Kitchen ****" _
                            Or cartDTO(i).t_productProperty = "****** Hurry Please ******" Then
                            Else
                                orderItemsDTO.t_orderIDProperty = doJoinTakeaway
                                orderItemsDTO.t_productIDProperty = cartDTO(i).t_productIDProperty
                                orderItemsDTO.t_dscaProperty = cartDTO(i).t_productProperty
                                ' Stores the amount without tax. For example, a selling price of
                                ' 11.00 with tax 10 and qty 2 gives 11 / 1.1 = 10, times 2 = 20.
                                orderItemsDTO.t_amtaProperty = ((cartDTO(i).t_sellingPriceProperty / ((1 + cartDTO(i).t_taxProperty / 100))) * cartDTO(i).t_qtyProperty)
                                ' Cost comes from the product cost cache keyed by product ID, not
                                ' from the cart line.
                                orderItemsDTO.t_coprProperty = cacheDB.getProductCostCache(cartDTO(i).t_productIDProperty)
                                orderItemsDTO.t_qanaProperty = cartDTO(i).t_qtyProperty
                                orderItemsDTO.t_taxProperty = cartDTO(i).t_taxProperty
                                orderItemsDTO_1.Add(orderItemsDTO)
                            End If
                            ' This record is built for every line, including separator rows, so
                            ' the second list keeps the cart's full layout.
                            Dim orderItemsDTO_2_DTO As New orderItemsDTO
                            orderItemsDTO_2_DTO.t_orderIDProperty = doJoinTakeaway
                            orderItemsDTO_2_DTO.t_productIDProperty = cartDTO(i).t_productIDProperty
                            orderItemsDTO_2_DTO.t_dscaProperty = cartDTO(i).t_productProperty
                            orderItemsDTO_2_DTO.t_amtaProperty = ((cartDTO(i).t_sellingPriceProperty / ((1 + cartDTO(i).t_taxProperty / 100))) * cartDTO(i).t_qtyProperty)
                            orderItemsDTO_2_DTO.t_coprProperty = cacheDB.getProductCostCache(cartDTO(i).t_productIDProperty)
                            orderItemsDTO_2_DTO.t_qanaProperty = cartDTO(i).t_qtyProperty
                            orderItemsDTO_2_DTO.t_taxProperty = cartDTO(i).t_taxProperty
                            orderItemsDTO_2_DTO.P1_Property = cartDTO(i).P1_Property
                            orderItemsDTO_2_DTO.P2_Property = cartDTO(i).P2_Property
                            orderItemsDTO_2_DTO.P3_Property = cartDTO(i).P3_Property
                            orderItemsDTO_2_DTO.P4_Property = cartDTO(i).P4_Property
                            orderItemsDTO_2_DTO.P5_Property = cartDTO(i).P5_Property
                            orderItemsDTO_2_DTO.P6_Property = cartDTO(i).P6_Property
                            orderItemsDTO_2_DTO.P7_Property = cartDTO(i).P7_Property
                            orderItemsDTO_2_DTO.P8_Property = cartDTO(i).P8_Property
                            orderItemsDTO_2_DTO.P9_Property = cartDTO(i).P9_Property
                            orderItemsDTO_2_DTO.P10_Property = cartDTO(i).P10_Property
                            orderItemsDTO_2_DTO.P11_Property = cartDTO(i).P11_Property
                            orderItemsDTO_2_DTO.P12_Property = cartDTO(i).P12_Property
                            orderItemsDTO_2_DTO.P13_Property = cartDTO(i).P13_Property
                            orderItemsDTO_2_DTO.P14_Property = cartDTO(i).P14_Property
                            orderItemsDTO_2_DTO.P15_Property = cartDTO(i).P15_Property
                            orderItemsDTO_2_DTO.P16_Property = cartDTO(i).P16_Property
                            orderItemsDTO_2_DTO.P17_Property = cartDTO(i).P17_Property
                            orderItemsDTO_2_DTO.P18_Property = cartDTO(i).P18_Property
                            orderItemsDTO_2_DTO.P19_Property = cartDTO(i).P19_Property
                            orderItemsDTO_2_DTO.P20_Property = cartDTO(i).P20_Property

                            orderItemsDTO_2.Add(orderItemsDTO_2_DTO)
                        Next
                        ' Both lists are written in one call, after the header update and the
                        ' last-ID reads.
                        orderDB.createOrderItems(orderItemsDTO_1, orderItemsDTO_2)
                        ' Only orderItemsDTO_1 is walked, so separator rows never reach the
                        ' kitchen monitor. A printer list is used only when it has exactly 8
                        ' entries, and any other length skips the item. Each entry equal to 1 adds
                        ' one monitor row with that position as its index. For example,
                        ' {1,0,0,1,0,0,0,0} adds rows for indexes 0 and 3.
                        For x = 0 To orderItemsDTO_1.Count - 1
                            Dim ListOfPrinterIDs_KITCHEN As New List(Of Integer)
                            ListOfPrinterIDs_KITCHEN = cacheDB.getProductPrinterCache(orderItemsDTO_1(x).t_productIDProperty)
                            If ListOfPrinterIDs_KITCHEN.Count = 8 Then
                                If ListOfPrinterIDs_KITCHEN(0) = 1 Then
                                    orderDB.addToKitchenMonitor(doJoinTakeaway, 0, orderItemsDTO_1(x).t_dscaProperty, orderItemsDTO_1(x).t_qanaProperty)
                                End If
                                If ListOfPrinterIDs_KITCHEN(1) = 1 Then
                                    orderDB.addToKitchenMonitor(doJoinTakeaway, 1, orderItemsDTO_1(x).t_dscaProperty, orderItemsDTO_1(x).t_qanaProperty)
                                End If
                                If ListOfPrinterIDs_KITCHEN(2) = 1 Then
                                    orderDB.addToKitchenMonitor(doJoinTakeaway, 2, orderItemsDTO_1(x).t_dscaProperty, orderItemsDTO_1(x).t_qanaProperty)
                                End If
                                If ListOfPrinterIDs_KITCHEN(3) = 1 Then
                                    orderDB.addToKitchenMonitor(doJoinTakeaway, 3, orderItemsDTO_1(x).t_dscaProperty, orderItemsDTO_1(x).t_qanaProperty)
                                End If
                                If ListOfPrinterIDs_KITCHEN(4) = 1 Then
                                    orderDB.addToKitchenMonitor(doJoinTakeaway, 4, orderItemsDTO_1(x).t_dscaProperty, orderItemsDTO_1(x).t_qanaProperty)
                                End If
                                If ListOfPrinterIDs_KITCHEN(5) = 1 Then
                                    orderDB.addToKitchenMonitor(doJoinTakeaway, 5, orderItemsDTO_1(x).t_dscaProperty, orderItemsDTO_1(x).t_qanaProperty)
                                End If
                                If ListOfPrinterIDs_KITCHEN(6) = 1 Then
                                    orderDB.addToKitchenMonitor(doJoinTakeaway, 6, orderItemsDTO_1(x).t_dscaProperty, orderItemsDTO_1(x).t_qanaProperty)
                                End If
                                If ListOfPrinterIDs_KITCHEN(7) = 1 Then
                                    orderDB.addToKitchenMonitor(doJoinTakeaway, 7, orderItemsDTO_1(x).t_dscaProperty, orderItemsDTO_1(x).t_qanaProperty)
                                End If

                            End If
                        Next

                        ' Sets the shared state used when the merged order is printed and paid:
                        ' the order ID, the amount given, and an eftposDTO list with a single
                        ' Account entry for the full orderTotal, already marked as processed.
                        theNewOrderID = doJoinTakeaway
                        givenProperty = orderTotal
                        eftposDTO = New List(Of eftposDTO)
                        Dim eftposDTO_item As New eftposDTO
                        eftposDTO_item.paymentTotalProperty = orderTotal
                        eftposDTO_item.paymentTypeProperty = "Account"
                        eftposDTO_item.isProcessedProperty = 1
                        eftposDTO.Add(eftposDTO_item)

                        Try
                            ' The IDs are stored in the shared fields before the thread starts, so
                            ' checkPrintStatus sees this merge's values from its first
                            ' instruction. Any exception from creating or starting the thread is
                            ' caught and ignored.
                            appendOrderItemsLastID = lastItemID
                            appendOrderItemsLastID_2 = lastItemID_2
                            doPrintThread = New Thread(AddressOf Me.checkPrintStatus)
                            doPrintThread.Start()
                        Catch ex As Exception
                        End Try

                    Else
                        ' Reached when updateOrder returns 0 or less. No items, monitor rows or
                        ' payment are written on this path.
                        frmError.lblError.Text = "Oops! An error appending, please logout then try again?"
                        Call hideThenShow(0)
                    End If
                End If
            Else
                ' Shown when no cart line passed the separator check in the first loop.
                frmInformation.lblInformation.Text = "Your cart is empty." + vbNewLine + "Please add at least 1 item before merging takeaway."
                Call hideThenShow(1)
            End If

        End If

    End Sub

    ''' <summary>
    ''' A second EFTPOS button that reuses btnEftpos_Click with the same sender and arguments, once
    ''' barcode mode is ruled out.
    ''' </summary>
    Private Sub btnEftpos_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEftpos_2.Click
        If barcodeFlag = 1 Then
            Call enterKeyPressed()
        Else
            Call btnEftpos_Click(sender, e)
        End If
    End Sub

    Private Sub btn_show_pay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_show_pay.Click
        If barcodeFlag = 1 Then
            Call enterKeyPressed()
        Else
            ' The pay panel does not open while the table button's caption contains "TABLE" in any
            ' letter case, which is how a selected table is detected here.
            If btnSelectTable.Text.ToUpper.Contains("TABLE") Then
            Else
                Call showPay()
            End If
        End If
    End Sub

    Private Sub btn_show_options_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_show_options.Click
        If barcodeFlag = 1 Then
            Call enterKeyPressed()
        Else
            Call showOptions()
        End If
    End Sub

    ''' <summary>
    ''' Toggles the pay panel. It always closes the options and change panels and resets their
    ''' button first, then flips showPayPanel. For example, with screenSize 1024 the first call
    ''' places the panel at (104, 43) and the next call moves it back off-screen and restores
    ''' xPanel_Main.
    ''' </summary>
    Sub showPay()
        showOptionPanel = 0
        btn_show_options.Text = "&Open Till"
        btn_show_options.BackColor = Color.Gray
        btn_show_options.ForeColor = Color.White
        xPanel_Options.Location = New Point(5000, 5000)
        xPanel_Change.Location = New Point(5000, 5000)
        If showPayPanel = 0 Then
            btn_show_pay.Text = "&Back"
            btn_show_pay.BackColor = Color.White
            btn_show_pay.ForeColor = Color.Black

            showPayPanel = 1
            ' The offset 408 centres the panel horizontally on screenSize, the same offset used
            ' for the split, login, covers and table options panels.
            xPanel_Pay.Location = New Point(CInt(screenSize / 2 - 408), CInt(43))
            xPanel_Main.Visible = False
        Else
            btn_show_pay.Text = "&Pay"
            btn_show_pay.BackColor = Color.Gray
            btn_show_pay.ForeColor = Color.White

            showPayPanel = 0
            xPanel_Main.Visible = True
            xPanel_Pay.Location = New Point(5000, 5000)
        End If

    End Sub

    ''' <summary>
    ''' Mirrors showPay for the options panel. It always resets the pay state first, so opening
    ''' options also closes the pay panel, and calling it a second time closes options.
    ''' </summary>
    Sub showOptions()
        showPayPanel = 0
        btn_show_pay.Text = "&Pay"
        btn_show_pay.BackColor = Color.Gray
        btn_show_pay.ForeColor = Color.White
        xPanel_Pay.Location = New Point(5000, 5000)
        xPanel_Change.Location = New Point(5000, 5000)
        If showOptionPanel = 0 Then
            showOptionPanel = 1
            btn_show_options.Text = "&Back"
            btn_show_options.BackColor = Color.White
            btn_show_options.ForeColor = Color.Black
            ' The options panel is centred with an offset of 235 at y = 175, unlike the 408 offset
            ' used by the pay panel.
            xPanel_Options.Location = New Point(CInt(screenSize / 2 - 235), CInt(175))
            xPanel_Main.Visible = False
        Else
            showOptionPanel = 0
            btn_show_options.Text = "&Open Till"
            btn_show_options.BackColor = Color.Gray
            btn_show_options.ForeColor = Color.White
            xPanel_Main.Visible = True
            xPanel_Options.Location = New Point(5000, 5000)
        End If

    End Sub

    ''' <summary>
    ''' Opens the split-bill panel where the pay panel would sit. This is not a toggle and it
    ''' changes no flag except showOptionPanel. The partial-pay buttons and Label71 are always
    ''' hidden on entry.
    ''' </summary>
    Sub showSplitBill()
        showOptionPanel = 0
        btn_show_options.Text = "&Open Till"
        btn_show_options.BackColor = Color.Gray
        btn_show_options.ForeColor = Color.White
        xPanel_Options.Location = New Point(5000, 5000)
        xPanel_Change.Location = New Point(5000, 5000)
        xPanel_Split.Location = New Point(CInt(screenSize / 2 - 408), CInt(43))
        xPanel_Main.Visible = False

        btnPartialPay.Visible = False
        btnPartialPayVisa.Visible = False
        btnPartialPayMastercard.Visible = False
        btnPartialPayAmex.Visible = False
        btnPartialPayEftpos.Visible = False
        Label71.Visible = False
    End Sub

    ''' <summary>
    ''' resetlogin runs before the panels move. Every main, floor, table and printer panel is sent
    ''' off-screen so that only the login panel, placed at y = 63, remains on view.
    ''' </summary>
    Sub showLogin()

        Call resetlogin()

        showOptionPanel = 0
        btn_show_options.Text = "&Open Till"
        btn_show_options.BackColor = Color.Gray
        btn_show_options.ForeColor = Color.White
        xPanel_Options.Location = New Point(5000, 5000)
        xPanel_Change.Location = New Point(5000, 5000)
        xPanel_TableOptions.Location = New Point(5000, 5000)
        xPanel_Main.Visible = False
        xPanel_Floor.Location = New Point(5000, 5000)
        btnLogoutFromFloor.Location = New Point(5000, 5000)
        lbl_select_table.Location = New Point(5000, 5000)
        btnPrinterLogs.Location = New Point(5000, 5000)
        xPanel_PrinterStatus.Location = New Point(5000, 5000)

        xPanel_Login.Location = New Point(CInt(screenSize / 2 - 408), CInt(63))

    End Sub


    ''' <summary>
    ''' Chooses the caption and button set from TableTakeawaySelected. A value of 0 means nothing is
    ''' selected. Values from 1 to 50 or above 100 are treated as tables and values from 51 to 100
    ''' as takeaways. For example, 12 shows "TABLE: " plus getTableName(12), 75 shows "TAKEAWAY:
    ''' 75", and 150 is a table again.
    ''' </summary>
    Sub selectTableTakeaway()
        If TableTakeawaySelected = 0 Then
            TableTakeawaySelected = 0
            btnSelectTable.Text = "Select Table"
            btnAccount.Visible = False
            btnAccount_2.Visible = False
            btnDelivery.Visible = False
        Else
            If TableTakeawaySelected <= 50 Or TableTakeawaySelected > 100 Then
                ' The window title repeats the caption and the staff name in proper case, and
                ' lblDesc also mirrors it.
                btnSelectTable.Text = "TABLE: " + getTableName(TableTakeawaySelected)
                Me.Text = btnSelectTable.Text + " | Elrodex POS | Welcome, " + StrConv(theStaffName, VbStrConv.ProperCase) + "."
                lblDesc.Text = btnSelectTable.Text
                ' For a table, every direct payment button and the takeaway merge button is hidden
                ' and only the account buttons are shown, so orders are sent first and paid later.
                btn5Dollars.Visible = False
                btn10Dollars.Visible = False
                btn20Dollars.Visible = False
                btn50Dollars.Visible = False
                btnCash.Visible = False
                btnEftpos.Visible = False
                btnCash_2.Visible = False
                btnAppendTakeaway.Visible = False
                btnEftpos_2.Visible = False
                btnMastercard.Visible = False
                btnVisa.Visible = False
                btnAmex.Visible = False
                btnAccount.Visible = True
                btnAccount_2.Visible = True
                btnLoyalty.Visible = False
                btnDelivery.Visible = False
            Else
                ' Takeaway numbers are shown as they are, without going through getTableName. The
                ' buttons for this case are left to setTableOrTakeaway.
                btnSelectTable.Text = "TAKEAWAY: " & TableTakeawaySelected
                Me.Text = btnSelectTable.Text + " | Elrodex POS | Welcome, " + StrConv(theStaffName, VbStrConv.ProperCase) + "."
                lblDesc.Text = btnSelectTable.Text
                Call setTableOrTakeaway()
            End If
        End If
        ' Runs in all three cases, including when nothing is selected.
        Call populateTableOptions()
    End Sub

    ''' <summary>
    ''' Sets the send and pay buttons to match the caption, then shows either the table's stored
    ''' order or the main panel. When the covers panel is on view at its shown point, nothing is
    ''' loaded from the database and the main panel is shown directly.
    ''' </summary>
    Sub populateTableOptions()
        If xPanel_covers.Location = New Point(CInt(screenSize / 2 - 408), 63) Then
            If btnSelectTable.Text.ToUpper.Contains("TABLE") Then
                btnAccount_2.Text = "&Send" + vbNewLine + "Order!"
                ' The separate send-then-pay button appears only when restType is 0.
                If restType = 0 Then btnSendThenPay.Visible = True Else btnSendThenPay.Visible = False
                btn_show_pay.Enabled = False
            End If
            Call showMainPanel()
        Else
            If btnSelectTable.Text.ToUpper.Contains("TABLE") Then
                btnAccount_2.Text = "&Send" + vbNewLine + "Order!"
                If restType = 0 Then btnSendThenPay.Visible = True Else btnSendThenPay.Visible = False
                btn_show_pay.Enabled = False

                Dim orderDB As New orderDAOImpl
                Dim ListOfOrders As New List(Of orderItemsFastDTO)
                Dim totalAmount As Double = 0

                ' Lines are fetched by table name, not by number, so two numbers that map to the
                ' same name get the same lines.
                ListOfOrders = orderDB.getOrderItemsByTableFast(getTableName(TableTakeawaySelected))
                Dim tipsTotalAmount As Double = 0

                If ListOfOrders.Count > 0 Then

                    partialPaidSoFarDTO = New List(Of splitPayDTO)
                    ' This local cartDTO hides the form's cart of the same name, so the table grid
                    ' is filled without touching the cart used for new items.
                    Dim cartDTO As New List(Of tableCartDTO)
                    Dim prevOrderID As Integer = 0
                    Dim partialPaidMode As Integer = 0
                    ' Adds each order's total once, when the order ID changes from the line
                    ' before. For example, IDs 5, 5, 7 with order totals 30, 30, 12 give 42. Lines
                    ' of one order split by another order's lines would add that order's total
                    ' twice. A single line with partialPay above 0 is enough to switch on
                    ' partial-payment lookups.
                    For index = 0 To ListOfOrders.Count - 1
                        If ListOfOrders(index).t_orderIDProperty <> prevOrderID Then
                            totalAmount = totalAmount + ListOfOrders(index).t_orderTotal_Property
                            prevOrderID = ListOfOrders(index).t_orderIDProperty
                        End If
                        If ListOfOrders(index).partialPay_Property > 0 Then
                            partialPaidMode = 1
                        End If
                    Next
                    For index2 = 0 To ListOfOrders.Count - 1
                        Dim cartDTO_item As New tableCartDTO()
                        cartDTO_item.t_productProperty = ListOfOrders(index2).t_dscaProperty.Trim()
                        cartDTO_item.t_qanaProperty = ListOfOrders(index2).t_qanaProperty
                        ' Displays the amount including tax, formatted as currency for the current
                        ' culture. For example, an amta of 10 with tax 10 shows as $11.00.
                        cartDTO_item.t_totalProperty = String.Format("{0:C}", ListOfOrders(index2).t_amtaProperty * (1 + ListOfOrders(index2).t_taxProperty / 100))
                        cartDTO_item.t_orderIDProperty = ListOfOrders(index2).t_orderIDProperty
                        cartDTO_item.t_amtaProperty = ListOfOrders(index2).t_amtaProperty
                        cartDTO_item.t_coprProperty = ListOfOrders(index2).t_coprProperty
                        cartDTO_item.t_dscaProperty = ListOfOrders(index2).t_dscaProperty
                        cartDTO_item.t_taxProperty = ListOfOrders(index2).t_taxProperty
                        cartDTO_item.t_amtaIncGSTProperty = ListOfOrders(index2).t_amtaIncGst_Property
                        cartDTO_item.t_sendToPrinterProperty = ListOfOrders(index2).t_sendToPrinterProperty
                        cartDTO_item.T_sentToPrinterBarProperty = ListOfOrders(index2).T_sentToPrinterBarProperty
                        cartDTO_item.T_sentToPrinterPizzaProperty = ListOfOrders(index2).T_sentToPrinterPizzaProperty
                        cartDTO_item.t_printerAProperty = ListOfOrders(index2).t_printerAProperty
                        cartDTO_item.t_printerBProperty = ListOfOrders(index2).t_printerBProperty
                        cartDTO_item.t_printerCProperty = ListOfOrders(index2).t_printerCProperty
                        cartDTO_item.t_printerDProperty = ListOfOrders(index2).t_printerDProperty
                        cartDTO_item.t_printerEProperty = ListOfOrders(index2).t_printerEProperty

                        ' The partial-payment checks run only when some line was flagged. A
                        ' splitPayDTO entry is added for each line whose P1_Property gives a
                        ' result above 0 from isPartialPayIDExist, using the line's amount
                        ' including GST and the type from getPartialPaymentType.
                        If partialPaidMode = 1 Then
                            If orderDB.isPartialPayIDExist(ListOfOrders(index2).P1_Property) > 0 Then
                                Dim partialPaidSoFarDTO_item As New splitPayDTO
                                partialPaidSoFarDTO_item.t_amountProperty = cartDTO_item.t_amtaIncGSTProperty
                                partialPaidSoFarDTO_item.t_paidByProperty = orderDB.getPartialPaymentType(ListOfOrders(index2).P1_Property)
                                partialPaidSoFarDTO.Add(partialPaidSoFarDTO_item)
                            End If
                        End If

                        cartDTO.Add(cartDTO_item)
                    Next

                    Call populateTableDG(cartDTO)

                    ' Tips and covers are read from the first line only, and the table total shown
                    ' includes the tips.
                    tipsTotalAmount = ListOfOrders(0).theTips_Property
                    If tipsTotalAmount > 0 Then
                        lblTips.Visible = True
                        lblTipsTotal.Visible = True
                        lblTipsTotal.Text = String.Format("{0:C}", tipsTotalAmount)
                    Else
                        lblTips.Visible = False
                        lblTipsTotal.Visible = False
                    End If

                    lblTableTotal.Text = String.Format("{0:C}", totalAmount + tipsTotalAmount)
                    lblTableNumber.Text = "TABLE: " + getTableName(TableTakeawaySelected)
                    btnCovers.Text = "Covers: " & ListOfOrders(0).numberOfPeople_Property

                    Try
                        ' The label is cleared first, so a failed lookup or a table number of 100
                        ' or less leaves it empty.
                        lblTapNumber.Text = ""
                        If TableTakeawaySelected > 100 Then
                            Dim tapNumberString As String = orderDB.getTapDetails(TableTakeawaySelected, 2)
                            lblTapNumber.Text = tapNumberString
                        End If
                    Catch ex As Exception

                    End Try

                    ' The table options panel is shown while the main panel stays in its current
                    ' state, so an existing table opens on its summary rather than the product
                    ' screen.
                    xPanel_TableOptions.Location = New Point(CInt(screenSize / 2 - 408), CInt(53))

                Else
                    ' A table with no stored lines goes straight to the main panel to start a new
                    ' order.
                    Call showMainPanel()
                End If

            Else
                ' For takeaways and no selection, the account button becomes "Pay Later" and the
                ' pay button is enabled again after a table may have disabled it.
                btnAccount_2.Text = "Pay Later"
                btnSendThenPay.Visible = False
                btn_show_pay.Enabled = True

                Call showMainPanel()
            End If
        End If
    End Sub

End Class
