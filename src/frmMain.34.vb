' Drives the order screen's stage-by-stage choice flow and its split-bill view. While barcodeFlag
' is 1, the product, skip, skip-all, restart and back handlers pass control to enterKeyPressed.
' Otherwise most of them add to or trim allClicks, the answers given so far, and then call
' doEngine. The stage being answered is allpopups.Item(allClicks.Count). A product whose choice
' maps to a cached product opens frmCustomizePizza as a dialog and folds x_returnedCartDTO into
' the answer. populateSplitBill loads a table's items into theMainDG and moves items already
' part-paid to bill 1, and populateTableDGForSplit rebinds and stripes dgSplitMain after each
' change.
Imports jalraTix.DTO.Popups
Imports jalraTix.DTO.Product
Imports jalraTix.DTO.Order
Imports jalraTix.Common

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Next-Stage-Handling-Methods"
    ''' <summary>
    ''' Clears and hides the product buttons from a zero-based slot onward: slot n maps to
    ''' x_btn_pro_(n+1). For example, resetButtons(3) blanks x_btn_pro_4 to x_btn_pro_35.
    ''' </summary>
    Public Sub resetButtons(ByVal fromID As Integer)
        For iii As Integer = fromID To 36
            Dim butt As New Button
            ' Only slots 0 to 34 match a branch. For slots 35 and 36, butt stays the new Button
            ' made for that pass, so no control on the form changes.
            If iii = 0 Then
                butt = x_btn_pro_1
            ElseIf iii = 1 Then
                butt = x_btn_pro_2
            ElseIf iii = 2 Then
                butt = x_btn_pro_3
            ElseIf iii = 3 Then
                butt = x_btn_pro_4
            ElseIf iii = 4 Then
                butt = x_btn_pro_5
            ElseIf iii = 5 Then
                butt = x_btn_pro_6
            ElseIf iii = 6 Then
                butt = x_btn_pro_7
            ElseIf iii = 7 Then
                butt = x_btn_pro_8
            ElseIf iii = 8 Then
                butt = x_btn_pro_9
            ElseIf iii = 9 Then
                butt = x_btn_pro_10
            ElseIf iii = 10 Then
                butt = x_btn_pro_11
            ElseIf iii = 11 Then
                butt = x_btn_pro_12
            ElseIf iii = 12 Then
                butt = x_btn_pro_13
            ElseIf iii = 13 Then
                butt = x_btn_pro_14
            ElseIf iii = 14 Then
                butt = x_btn_pro_15
            ElseIf iii = 15 Then
                butt = x_btn_pro_16
            ElseIf iii = 16 Then
                butt = x_btn_pro_17
            ElseIf iii = 17 Then
                butt = x_btn_pro_18
            ElseIf iii = 18 Then
                butt = x_btn_pro_19
            ElseIf iii = 19 Then
                butt = x_btn_pro_20
            ElseIf iii = 20 Then
                butt = x_btn_pro_21
            ElseIf iii = 21 Then
                butt = x_btn_pro_22
            ElseIf iii = 22 Then
                butt = x_btn_pro_23
            ElseIf iii = 23 Then
                butt = x_btn_pro_24
            ElseIf iii = 24 Then
                butt = x_btn_pro_25
            ElseIf iii = 25 Then
                butt = x_btn_pro_26
            ElseIf iii = 26 Then
                butt = x_btn_pro_27
            ElseIf iii = 27 Then
                butt = x_btn_pro_28
            ElseIf iii = 28 Then
                butt = x_btn_pro_29
            ElseIf iii = 29 Then
                butt = x_btn_pro_30
            ElseIf iii = 30 Then
                butt = x_btn_pro_31
            ElseIf iii = 31 Then
                butt = x_btn_pro_32
            ElseIf iii = 32 Then
                butt = x_btn_pro_33
            ElseIf iii = 33 Then
                butt = x_btn_pro_34
            ElseIf iii = 34 Then
                butt = x_btn_pro_35
            End If

            butt.Text = ""
            butt.Visible = False
        Next
    End Sub
    ''' <summary>
    ''' A skip records an empty answer (extra 0, blank name) for the current stage, so the stage
    ''' still counts as answered and allClicks stays aligned with allpopups.
    ''' </summary>
    Private Sub btnSkip_Click(sender As System.Object, e As System.EventArgs) Handles btnSkip.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            ' No skip while xPanel_Floor sits at this computed spot or xPanel_Main is showing; the
            ' click is then ignored.
            If xPanel_Floor.Location = New Point(Constants.screenSize / 2 - 487, 82) Then
                Exit Sub
            ElseIf xPanel_Main.Visible = True Then
                Exit Sub
            Else
                Dim popup As New popupDTO
                popup.t_extraProperty = 0
                popup.t_nameProperty = ""
                allClicks.Add(popup)
                doEngine()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike btnSkip_Click, this checks the floor panel's position before the barcode flag. So
    ''' while that panel is in place, even enterKeyPressed is not reached.
    ''' </summary>
    Private Sub btnSkipAll_Click(sender As System.Object, e As System.EventArgs) Handles btnSkipAll.Click
        If xPanel_Floor.Location = New Point(Constants.screenSize / 2 - 487, 82) Then
            Exit Sub
        End If
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            ' Jumps straight to doEnd without recording answers for the stages left.
            doEnd()
            Exit Sub
        End If
    End Sub

    Private Sub btnRestart_Click(sender As System.Object, e As System.EventArgs) Handles btnRestart.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            doRestartPopup()
        End If
    End Sub

    ''' <summary>
    ''' Back drops the most recent answer and reruns doEngine, which steps back one stage. With no
    ''' answers yet, the click does nothing.
    ''' </summary>
    Private Sub btnPopupBack_Click(sender As System.Object, e As System.EventArgs) Handles btnPopupBack.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If allClicks.Count > 0 Then
                allClicks.RemoveAt(allClicks.Count - 1)
                doEngine()
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all 35 product buttons. It records the chosen option as a popupDTO in
    ''' allClicks, and may first run the pizza customiser.
    ''' </summary>
    Private Sub btn_pro_Click(sender As System.Object, e As System.EventArgs) Handles x_btn_pro_1.Click, x_btn_pro_10.Click, x_btn_pro_11.Click, x_btn_pro_12.Click, x_btn_pro_13.Click, x_btn_pro_14.Click, x_btn_pro_15.Click, x_btn_pro_16.Click, x_btn_pro_17.Click, x_btn_pro_18.Click, x_btn_pro_19.Click, x_btn_pro_2.Click, x_btn_pro_20.Click, x_btn_pro_21.Click, x_btn_pro_22.Click, x_btn_pro_23.Click, x_btn_pro_24.Click, x_btn_pro_25.Click, x_btn_pro_26.Click, x_btn_pro_27.Click, x_btn_pro_28.Click, x_btn_pro_29.Click, x_btn_pro_3.Click, x_btn_pro_30.Click, x_btn_pro_31.Click, x_btn_pro_32.Click, x_btn_pro_33.Click, x_btn_pro_34.Click, x_btn_pro_35.Click, x_btn_pro_4.Click, x_btn_pro_5.Click, x_btn_pro_6.Click, x_btn_pro_7.Click, x_btn_pro_8.Click, x_btn_pro_9.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            Dim objPopup As popupDTO
            Dim objProductID As Integer
            Dim objButton As New Button
            ' The pressed button is found by which one has focus; sender is not used. If none is
            ' focused, objButton stays a new empty Button.
            If x_btn_pro_1.Focused = True Then
                objButton = x_btn_pro_1
            ElseIf x_btn_pro_2.Focused = True Then
                objButton = x_btn_pro_2
            ElseIf x_btn_pro_3.Focused = True Then
                objButton = x_btn_pro_3
            ElseIf x_btn_pro_4.Focused = True Then
                objButton = x_btn_pro_4
            ElseIf x_btn_pro_5.Focused = True Then
                objButton = x_btn_pro_5
            ElseIf x_btn_pro_6.Focused = True Then
                objButton = x_btn_pro_6
            ElseIf x_btn_pro_7.Focused = True Then
                objButton = x_btn_pro_7
            ElseIf x_btn_pro_8.Focused = True Then
                objButton = x_btn_pro_8
            ElseIf x_btn_pro_9.Focused = True Then
                objButton = x_btn_pro_9
            ElseIf x_btn_pro_10.Focused = True Then
                objButton = x_btn_pro_10
            ElseIf x_btn_pro_11.Focused = True Then
                objButton = x_btn_pro_11
            ElseIf x_btn_pro_12.Focused = True Then
                objButton = x_btn_pro_12
            ElseIf x_btn_pro_13.Focused = True Then
                objButton = x_btn_pro_13
            ElseIf x_btn_pro_14.Focused = True Then
                objButton = x_btn_pro_14
            ElseIf x_btn_pro_15.Focused = True Then
                objButton = x_btn_pro_15
            ElseIf x_btn_pro_16.Focused = True Then
                objButton = x_btn_pro_16
            ElseIf x_btn_pro_17.Focused = True Then
                objButton = x_btn_pro_17
            ElseIf x_btn_pro_18.Focused = True Then
                objButton = x_btn_pro_18
            ElseIf x_btn_pro_19.Focused = True Then
                objButton = x_btn_pro_19
            ElseIf x_btn_pro_20.Focused = True Then
                objButton = x_btn_pro_20
            ElseIf x_btn_pro_21.Focused = True Then
                objButton = x_btn_pro_21
            ElseIf x_btn_pro_22.Focused = True Then
                objButton = x_btn_pro_22
            ElseIf x_btn_pro_23.Focused = True Then
                objButton = x_btn_pro_23
            ElseIf x_btn_pro_24.Focused = True Then
                objButton = x_btn_pro_24
            ElseIf x_btn_pro_25.Focused = True Then
                objButton = x_btn_pro_25
            ElseIf x_btn_pro_26.Focused = True Then
                objButton = x_btn_pro_26
            ElseIf x_btn_pro_27.Focused = True Then
                objButton = x_btn_pro_27
            ElseIf x_btn_pro_28.Focused = True Then
                objButton = x_btn_pro_28
            ElseIf x_btn_pro_29.Focused = True Then
                objButton = x_btn_pro_29
            ElseIf x_btn_pro_30.Focused = True Then
                objButton = x_btn_pro_30
            ElseIf x_btn_pro_31.Focused = True Then
                objButton = x_btn_pro_31
            ElseIf x_btn_pro_32.Focused = True Then
                objButton = x_btn_pro_32
            ElseIf x_btn_pro_33.Focused = True Then
                objButton = x_btn_pro_33
            ElseIf x_btn_pro_34.Focused = True Then
                objButton = x_btn_pro_34
            ElseIf x_btn_pro_35.Focused = True Then
                objButton = x_btn_pro_35
            End If
            Dim popupName As String = ""
            ' The button's Name is converted to Double and used as the option's extra amount, so
            ' Name must hold numeric text.
            Dim popupLevel As Double = objButton.Name
            ' Strips a price suffix from the caption: "Garlic Bread ($4.50)" gives "Garlic Bread".
            ' Captions without " ($" and ")" are used whole.
            If objButton.Text.Contains("$") And objButton.Text.Contains(" ($") And objButton.Text.Contains(")") Then
                Try
                    popupName = objButton.Text.Substring(0, objButton.Text.IndexOf(" ($"))
                Catch ex As Exception
                End Try
            Else
                popupName = objButton.Text
            End If

            Dim objCacheDAO As New DAO.Cache.cacheDAOImpl
            ' Looks up the popup id for the current stage, using the name of allpopups at index
            ' allClicks.Count, which is the stage now being answered. It then maps the option name
            ' to a product id, where 0 or less means no product.
            objProductID = objCacheDAO.getPopupProductIDCache(objCacheDAO.getpopupIDCache(1, popupID, allpopups.Item(allClicks.Count).t_nameProperty), popupName)
            If objProductID > 0 Then
                Dim tempproduct As New List(Of DTO.Cache.productsDTO)
                tempproduct = objCacheDAO.getProductCache(objProductID)
                ' The customiser opens only when the product cache returns at least one row. Its
                ' first row supplies the picture.
                If tempproduct.Count > 0 Then
                    frmCustomizePizza.comingFromMain = 1
                    frmCustomizePizza.t_productID = objProductID
                    frmCustomizePizza.t_product.Text = popupName
                    frmCustomizePizza.t_qty = 1
                    frmCustomizePizza.picture = tempproduct(0).t_pictureProperty
                    frmCustomizePizza.t_sellingPrice = 0
                    ' The main panel and bottom-right panel are hidden while the modal customiser
                    ' is open, and shown again once ShowDialog returns.
                    xPanel_Main.Visible = False
                    pnlBottomRight.Visible = False
                    frmCustomizePizza.ShowDialog()
                    xPanel_Main.Visible = True
                    pnlBottomRight.Visible = True
                    ' When x_returnedCartDTO carries a product id, the answer becomes multi-line.
                    ' For a medium thin base with ham removed and olives added, the name is "__
                    ' Name", then " **Medium | Thin", then "(-) Ham", then "(+) Olives". Toppings
                    ' get "(-)". Additional toppings and condiments both get "(+)".
                    If x_returnedCartDTO.t_productIDProperty > 0 Then
                        popupName = "__ " + popupName + Chr(13) + Chr(10) + " **" + x_returnedCartDTO.t_pizza_sizeProperty + " | " + x_returnedCartDTO.t_pizza_BaseProperty
                        For iii As Integer = 0 To x_returnedCartDTO.t_pizza_toppingsProperty.Count - 1
                            popupName = popupName + Chr(13) + Chr(10) + "(-) " + x_returnedCartDTO.t_pizza_toppingsProperty.Item(iii).ToString
                        Next
                        For iii As Integer = 0 To x_returnedCartDTO.t_pizza_additional_toppingsProperty.Count - 1
                            popupName = popupName + Chr(13) + Chr(10) + "(+) " + x_returnedCartDTO.t_pizza_additional_toppingsProperty.Item(iii).ToString
                        Next
                        For iii As Integer = 0 To x_returnedCartDTO.t_pizza_condimentsProperty.Count - 1
                            popupName = popupName + Chr(13) + Chr(10) + "(+) " + x_returnedCartDTO.t_pizza_condimentsProperty.Item(iii).ToString
                        Next
                        ' The customised price is added to the button's own amount. For example,
                        ' Name 2 plus a selling price of 12.5 gives an extra of 14.5.
                        popupLevel = popupLevel + x_returnedCartDTO.t_sellingPriceProperty
                    End If
                End If
            End If

            ' Cleared on every path, including when no product matched, so other openings of
            ' frmCustomizePizza are not treated as coming from here.
            frmCustomizePizza.comingFromMain = 0
            objPopup = New popupDTO
            objPopup.t_extraProperty = popupLevel
            objPopup.t_nameProperty = popupName
            ' On holidays, for a business whose name contains a given text in any case, the amount
            ' is raised 10 percent. For example, 14.5 becomes 15.95. Only the stored extra
            ' changes; popupLevel keeps the base.
            If Constants.isHoliday = 1 Then
                If Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("CALLAVIA") = True Then
                    objPopup.t_extraProperty = popupLevel * 1.1
                End If
            End If
            allClicks.Add(objPopup)

            ' Cleared so the next product click does not reuse this customisation.
            x_returnedCartDTO = New DTO.Product.cartDTO ' Reset this value to empty 
            '-- If loop 
            If allpopups.Item(allClicks.Count - 1).t_loopProperty = 1 Then
                ' A looping stage is repeated. The stage just answered (index allClicks.Count - 1)
                ' is inserted again right after itself. For stages [A, B, C] with B just answered,
                ' allpopups becomes [A, B, B, C], so doEngine offers B next.
                Dim newAllPopups As New List(Of popupDTO)
                Dim objPopups As popupDTO
                For jjj As Integer = 0 To allpopups.Count - 1
                    objPopups = New popupDTO
                    objPopups.IDProperty = allpopups.Item(jjj).IDProperty
                    objPopups.t_extraProperty = allpopups.Item(jjj).t_extraProperty
                    objPopups.t_extraStringProperty = allpopups.Item(jjj).t_extraStringProperty
                    objPopups.t_nameProperty = allpopups.Item(jjj).t_nameProperty
                    objPopups.t_loopProperty = allpopups.Item(jjj).t_loopProperty
                    newAllPopups.Add(objPopups)
                    ' The duplicate is the same object added twice. The second pass below copies
                    ' every entry into its own popupDTO, so no two entries in allpopups share an
                    ' instance.
                    If jjj = allClicks.Count - 1 Then
                        newAllPopups.Add(objPopups)
                    End If
                Next
                allpopups = New List(Of DTO.Popups.popupDTO)
                Dim objPopups2 As popupDTO
                For jjj As Integer = 0 To newAllPopups.Count - 1
                    objPopups2 = New popupDTO
                    objPopups2.IDProperty = newAllPopups.Item(jjj).IDProperty
                    objPopups2.t_extraProperty = newAllPopups.Item(jjj).t_extraProperty
                    objPopups2.t_extraStringProperty = newAllPopups.Item(jjj).t_extraStringProperty
                    objPopups2.t_nameProperty = newAllPopups.Item(jjj).t_nameProperty
                    objPopups2.t_loopProperty = newAllPopups.Item(jjj).t_loopProperty
                    allpopups.Add(objPopups2)
                Next
            End If
            ' Runs after allClicks and any loop insertion are both done, so doEngine sees the
            ' updated stage list.
            doEngine()

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Builds the split-bill screen for the selected table. It resets the main list, the four bill
    ''' lists and splitPay, loads the table's items into theMainDG, and sets up four bills with bill
    ''' 1 selected and payment locked.
    ''' </summary>
    Public Sub populateSplitBill()
        theMainDG = New List(Of splitTableCartDTO)
        theMainDG1 = New List(Of splitTableCartDTO)
        theMainDG2 = New List(Of splitTableCartDTO)
        theMainDG3 = New List(Of splitTableCartDTO)
        theMainDG4 = New List(Of splitTableCartDTO)
        splitPay = New List(Of splitPayDTO)
        Dim objOrderDAO As New DAO.Order.orderDAOImpl
        Dim objLocal As New List(Of DTO.Order.paymentRestaurantDTO)
        Dim objOrderItems As New List(Of DTO.Order.orderItemsDTO)
        ' The items are loaded only when the table has an order total under the "TABLE: " key.
        ' Otherwise an error text is set and the pay-table view is shown.
        objLocal = objOrderDAO.getRestaurantTotalOrder("TABLE: " + getTableName(TableTakeawaySelected), 0)
        If objLocal.Count > 0 Then
            objOrderItems = objOrderDAO.getOrderItemsByTable(getTableName(TableTakeawaySelected))
            Dim tmpSpitCartDTO As splitTableCartDTO
            Dim tmpSplitCart As New List(Of splitTableCartDTO)
            For i As Integer = 0 To objOrderItems.Count - 1 Step 1
                tmpSpitCartDTO = New splitTableCartDTO
                ' Indexes start as the item's position, 0 to n-1, in the loaded order.
                tmpSpitCartDTO.t_indexProperty = i ' it will be replaced after running the loop 
                tmpSpitCartDTO.t_productProperty = objOrderItems.Item(i).t_dscaProperty.Trim
                tmpSpitCartDTO.t_qanaProperty = objOrderItems.Item(i).t_qanaProperty
                tmpSpitCartDTO.t_amtaIncGSTProperty = objOrderItems.Item(i).t_amtaIncGst_Property
                tmpSpitCartDTO.t_orderItemIDProperty = objOrderItems.Item(i).P1_Property
                tmpSplitCart.Add(tmpSpitCartDTO)
            Next
            theMainDG = tmpSplitCart

            populateTableDGForSplit()
            ' The total comes from getTableTotal, not from summing the grid rows.
            lblSplitOrderTotal.Text = String.Format("{0:C}", getTableTotal(TableTakeawaySelected, ""))
        Else
            frmError.lblError.Text = "Oops, error while getting Table Items"
            showPayTableOrder()
        End If

        ' Refreshes each small bill view from its list, which is empty at this point unless filled
        ' by the partial-pay pass below.
        populateSplitSmall(1)
        populateSplitSmall(2)
        populateSplitSmall(3)
        populateSplitSmall(4)

        ' Bill 1 is selected: its button gets the highlight colour and the other three the dark
        ' one.
        splitLevelSelected = 1
        btnBill_1.Text = "Bill 1"
        btnBill_2.Text = "Bill 2"
        btnBill_3.Text = "Bill 3"
        btnBill_4.Text = "Bill 4"

        btnBill_1.Visible = True
        btnBill_2.Visible = True
        btnBill_3.Visible = True
        btnBill_4.Visible = True

        btnBill_1.BackColor = System.Drawing.Color.FromArgb(243, 73, 74)
        btnBill_2.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        btnBill_3.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        btnBill_4.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)

        ' Split payment buttons start disabled, with the locked label shown. Nothing in this
        ' method enables them.
        btnVisa_Split.Enabled = False
        btnMasterCard_Split.Enabled = False
        btnAMEX_Split.Enabled = False
        btnEFTPOS_Split.Enabled = False
        btnCASH_Split.Enabled = False
        lblLocked.Visible = True

        ' --- In Case that the Bill has been already partialy paid ----

        Dim objOrderIDs As New List(Of Integer)
        Dim objCheckID As Integer
        Dim objAmount As Double
        ' When the table lookup failed, objOrderItems is still empty and this pass does nothing.
        For i As Integer = 0 To objOrderItems.Count - 1 Step 1
            ' An item with a partial-pay record is moved to bill 1, and its amount is added to
            ' objAmount.
            objCheckID = objOrderDAO.isPartialPayIDExist(objOrderItems.Item(i).P1_Property)
            If objCheckID > 0 Then
                objOrderIDs.Add(objOrderItems.Item(i).P1_Property)
                Dim objKey As Integer = i
                Dim ObjDTO As New splitTableCartDTO
                ObjDTO.t_indexProperty = 1
                ObjDTO.t_amtaIncGSTProperty = objOrderItems.Item(i).t_amtaIncGst_Property
                ObjDTO.t_productProperty = objOrderItems.Item(i).t_dscaProperty.Trim
                ObjDTO.t_qanaProperty = objOrderItems.Item(i).t_qanaProperty
                ObjDTO.t_orderItemIDProperty = objOrderItems.Item(i).P1_Property
                objAmount = objAmount + objOrderItems.Item(i).t_amtaIncGst_Property
                theMainDG1.Add(ObjDTO)
                ' Bill 1's indexes are renumbered 0, 1, 2… after each add, so they stay positions
                ' in theMainDG1.
                For iii As Integer = 0 To theMainDG1.Count - 1
                    theMainDG1.Item(iii).t_indexProperty = iii
                Next
            End If
        Next
        ' A single splitPay entry marked "Cash" covers the whole part-paid amount, and only when
        ' that amount is positive. For two paid items of 10 and 5.5, one Cash entry of 15.5 is
        ' added.
        If objOrderIDs.Count > 0 Then
            If objAmount > 0 Then
                Dim objPay As New splitPayDTO
                objPay.t_amountProperty = objAmount
                objPay.t_paidByProperty = "Cash"
                splitPay.Add(objPay)
            End If
            ' Each paid item is removed from theMainDG by order item id. Exit For removes only the
            ' first match, and restarts the search after each removal, since indexes shift.
            For i As Integer = 0 To objOrderIDs.Count - 1
                For ii As Integer = 0 To theMainDG.Count - 1
                    If theMainDG.Item(ii).t_orderItemIDProperty = objOrderIDs.Item(i) Then
                        theMainDG.RemoveAt(ii)
                        Exit For
                    End If
                Next
            Next
            splitLevelSelected = 1
            populateSplitSmall(1)
            populateTableDGForSplit()
            ' theMainDG indexes are renumbered after the removals so they match positions again.
            ' This happens after the grid was rebound.
            For i As Integer = 0 To theMainDG.Count - 1
                theMainDG.Item(i).t_indexProperty = i
            Next
            ' Once part of the bill is paid, further partial payment is hidden and bill 1 is shown
            ' as "PAID" in green.
            btnPartialPay.Visible = False
            btnPartialPayVisa.Visible = False
            btnPartialPayMastercard.Visible = False
            btnPartialPayAmex.Visible = False
            btnPartialPayEftpos.Visible = False
            Label71.Visible = False
            btnBill_1.Text = "PAID"
            btnBill_1.BackColor = System.Drawing.Color.FromArgb(132, 196, 71)
        End If
    End Sub

    ''' <summary>
    ''' Rebinds dgSplitMain to theMainDG and applies column layout and alternating row colours. Call
    ''' it after every change to theMainDG.
    ''' </summary>
    Public Sub populateTableDGForSplit()
        Dim flag As Integer = 0
        Dim flagBorder As Integer = 0

        Dim val2 As New List(Of splitTableCartDTO)
        ' An empty list of the same type is bound first, so the grid still gets its columns when
        ' theMainDG is empty. The column settings below index columns 0 to 4. A new binding context
        ' first: Mono's kept position in theMainDG would point past a row taken out, and rebinding
        ' moves the current cell there and throws.
        dgSplitMain.BindingContext = New BindingContext()
        dgSplitMain.DataSource = val2

        If theMainDG.Count > 0 Then
            flag = 1
            dgSplitMain.DataSource = theMainDG
        End If

        ' With more than five rows, column 3 narrows from 70 to 53.
        If theMainDG.Count > 5 Then
            flagBorder = 1
        End If

        ' Column indexes follow the order of the columns generated from splitTableCartDTO's
        ' properties, so reordering those properties changes which column each setting hits.
        ' Columns 0 and 4 are hidden, and column 1 wraps its text.
        dgSplitMain.Columns.Item(1).DefaultCellStyle.WrapMode = DataGridViewTriState.[True]


        dgSplitMain.Columns(0).Visible = False
        dgSplitMain.Columns(1).Width = "179"
        dgSplitMain.Columns(2).Width = "29"
        If flagBorder = 1 Then
            dgSplitMain.Columns(3).Width = "53"
        Else
            dgSplitMain.Columns(3).Width = "70"
        End If

        dgSplitMain.Columns(4).Visible = False

        Dim counterColor As Integer


        Dim counter As Integer = 0
        If dgSplitMain.ColumnCount <> 0 Then

            ' Rows alternate white and Gainsboro, starting with white on row 0. The toggle after
            ' each row decides the next colour; the assignments inside the cell loops do not
            ' change it.
            For Each row As DataGridViewRow In dgSplitMain.Rows
                '  set Color

                If counterColor = 0 Then
                    For Each cell As DataGridViewCell In row.Cells
                        cell.Style.BackColor = ColorTranslator.FromHtml("#ffffff")
                        counterColor = 0
                    Next
                Else
                    For Each cell As DataGridViewCell In row.Cells
                        cell.Style.BackColor = Color.Gainsboro
                        counterColor = 1
                    Next
                End If

                If counterColor = 0 Then
                    counterColor = 1
                Else
                    counterColor = 0
                End If
                counter = counter + 1
            Next
        End If

        ' Clears the highlight the grid gives row 0 after binding, so no item looks selected.
        If theMainDG.Count > 0 Then
            dgSplitMain.Rows(0).Selected = False
        End If

        ' Scrolls so the last item is the first row shown. Any exception from setting the scroll
        ' position is ignored, leaving the scroll as it was.
        Try
            If theMainDG.Count > 0 Then
                dgSplitMain.FirstDisplayedScrollingRowIndex = theMainDG.Count - 1
            End If
        Catch ex As Exception
        End Try

    End Sub
End Class
