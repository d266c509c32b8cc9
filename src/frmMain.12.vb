' Records a finished sale: it writes the order header, its item rows, each payment, stock changes
' and kitchen monitor rows through the data-access objects, then starts a print-status thread. It
' reads and changes shared form state, including customerName, customerID, orderTotal, cartDTO,
' eftposDTO, voucherToUse and the tap fields. The steps run in a fixed order because every later
' write needs the ID returned by createOrder. The writes are separate calls, so a failure part way
' leaves the earlier rows in place, and the error label says which stage was reached.
Imports jalraTix.Common.Constants
Imports System.Threading
Imports System.Net

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Expects cartDTO, eftposDTO and the customer, staff and address fields to be filled before
    ''' the call. The first two failure checks return early, while the payment failure check lets
    ''' the method carry on.
    ''' </summary>
    Public Sub createOrder_2()
        'This will take a cartDTO list, and place each item into the database according to order/saleItems

        Dim theNewOrderID As Integer = 0

        Dim theOrderLog As New jalraTix.DTO.Order.orderDTO()

        ' Holds only real product lines, not banner lines. It feeds the item insert at the end of
        ' the cart loop and the kitchen monitor loop at the end.
        Dim listOfOrderItems As New List(Of jalraTix.DTO.Order.orderItemsDTO)

        ' Holds the integer result of each DAO call; zero (Nothing for an Integer) is treated as
        ' failure.
        Dim createItems As Integer = 1

        'We setup our order here.
        theOrderLog.t_customerProperty = customerName
        theOrderLog.t_customerIDProperty = customerID
        theOrderLog.t_dateProperty = Now()

        ' The discount is stored as a negative number. For example, orderDiscountExtra 5 is stored
        ' as -5.
        theOrderLog.t_discountProperty = (orderDiscountExtra * -1)

        theOrderLog.t_gstProperty = orderGST

        If theOrderLog.t_discountProperty <> 0 Then
            ' Changes the shared orderTotal in place, rounded to 2 places. For example, 50 + (-5)
            ' gives 45, and that reduced value is saved below and used again in the payment
            ' capping.
            orderTotal = Math.Round(orderTotal + theOrderLog.t_discountProperty, 2)
        End If

        theOrderLog.t_orderTotalProperty = orderTotal

        'Now we get the customer, staff and driver.
        theOrderLog.t_staffProperty = theStaffID
        theOrderLog.t_staffStringProperty = theStaffName
        theOrderLog.t_driverProperty = theDriver

        Dim paidBefore As Double = 0

        'Now we grab the eftposDTO list, and get the total.
        For totalPaid = 0 To eftposDTO.Count - 1

            If totalPaid = 0 Then
                ' The first payment starts the label text and later ones are appended after ", ".
                ' For example, two payments give "Cash: $20.00, Card: $30.00", with the currency
                ' format following the current culture.
                lblAlreadyPaid.Text = eftposDTO(totalPaid).paymentTypeProperty & ": " & String.Format("{0:C}", eftposDTO(totalPaid).paymentTotalProperty)
            Else
                lblAlreadyPaid.Text = lblAlreadyPaid.Text & ", " & eftposDTO(totalPaid).paymentTypeProperty & ": " & String.Format("{0:C}", eftposDTO(totalPaid).paymentTotalProperty)
            End If

            paidBefore += eftposDTO(totalPaid).paymentTotalProperty

        Next

        ' The amount given is the full sum of all payments, taken before any overpayment is
        ' trimmed in the payment loop.
        theOrderLog.t_givenProperty = paidBefore
        ' CDbl throws if the change box holds non-numeric text. That happens before anything is
        ' written to the database.
        theOrderLog.t_changeProperty = CDbl(txtChange.Text)

        ' For these two customer IDs the sold-to name is customerName; for every other ID it is
        ' customerActualName.
        If customerID = 1000 Or customerID = 1001 Then
            theOrderLog.t_soldTo1Property = customerName
        Else
            theOrderLog.t_soldTo1Property = customerActualName
        End If


        theOrderLog.t_soldTo2Property = postalAdd2
        theOrderLog.t_soldTo3Property = postalAdd3

        theOrderLog.t_deliveredTo1Property = deliveryAdd1
        theOrderLog.t_deliveredTo2Property = deliveryAdd2
        theOrderLog.t_deliveredTo3Property = deliveryAdd3
        theOrderLog.NumberOfPeopleProperty = numberOfPeople

        ' This one DAO instance handles the order header, tap details, items, payments and kitchen
        ' monitor rows.
        Dim insertOrder As jalraTix.DAO.Order.orderDAOImpl = New jalraTix.DAO.Order.orderDAOImpl

        'Here we create our order ID.
        Dim payments As jalraTix.DTO.Order.paymentDTO = New jalraTix.DTO.Order.paymentDTO

        createItems = 1
        theNewOrderID = 0
        theOrderLog.t_orderNotesProperty = t_notes

        Try
            ' Any note containing TAKEAWAY, in any letter case, is replaced by "TAKEAWAY: " plus
            ' nextAvailableID as it stands after getNextTakeawayID. If an exception is thrown
            ' first, the original notes are kept.
            If UCase(t_notes).Contains("TAKEAWAY") Then
                'Find a free takeaway number and rebuild the order notes.
                getNextTakeawayID(1)
                theOrderLog.t_orderNotesProperty = "TAKEAWAY: " & nextAvailableID
            End If
        Catch ex As Exception

        End Try

        theOrderLog.t_showProperty = 1

        ' The returned order ID links every row written after this point.
        theNewOrderID = insertOrder.createOrder(theOrderLog)

        ' These are set before the zero check, so they change even when the order insert fails.
        lastProcessedOrderID = theNewOrderID
        lastProcessedOrderTotal = orderTotal

        ' For an Integer, Nothing means 0, so a zero ID stops the method before any items or
        ' payments are written.
        If theNewOrderID = Nothing Then
            frmError.lblError.Text = "CRITICAL ERROR. Order was partially entered (1)"
            Call hideThenShow(0)
            Exit Sub
        End If


        Try
            'Add tap details IF any.
            If TableTakeawaySelected > 100 Then
                ' Tap details are written only for selections above 100 that have a tap name. The
                ' tap fields are cleared whenever the selection is above 100, and any exception
                ' here is ignored.
                If tapName <> "" Then
                    insertOrder.addTapDetails(TableTakeawaySelected, tapName, tapNumber)
                End If
                tapName = ""
                tapNumber = ""
            End If
        Catch ex As Exception

        End Try

        'Now we have the order landed in our db, we can add the iotems

        Dim insertWhatIsAdded As jalraTix.DAO.Product.ProductDAOImpl = New jalraTix.DAO.Product.ProductDAOImpl

        ' The cache supplies each product's cost here and its printer flags in the kitchen monitor
        ' loop.
        Dim searchCache As jalraTix.DAO.Cache.cacheDAOImpl = New jalraTix.DAO.Cache.cacheDAOImpl

        'This is a list that will be added for the kitchen monitor.
        Dim listOfPrintItems As New List(Of jalraTix.DTO.Order.orderItemsDTO)

        For x = 0 To cartDTO.Count - 1

            Dim createOIDetails As New jalraTix.DTO.Order.orderItemsDTO

            ' A cart line whose text matches one of these banner strings is left out of the saved
            ' order items. It still goes into the print list below.
            If cartDTO(x).t_productProperty <> "************************" And _
                   cartDTO(x).t_productProperty <> "******** ENTREE ********" And _
                   cartDTO(x).t_productProperty <> "********* MAIN *********" And _
                   cartDTO(x).t_productProperty <> "****** DESSERTS ******" And _
                   cartDTO(x).t_productProperty <> "********* SHARE ********" And _
                   cartDTO(x).t_productProperty <> "********* TA ********" And _
                   cartDTO(x).t_productProperty <> "******* CONTINUE ******" And _
                    cartDTO(x).t_productProperty <> "******* SIDES *******" And _
                   cartDTO(x).t_productProperty <> "******* MTF *******" And _
                       cartDTO(x).t_productProperty <> "******* HOLD *******" And _
                       cartDTO(x).t_productProperty <> "******* TBC *******" And _
                       cartDTO(x).t_productProperty <> "**** TBC Coffees ***" And _
                       cartDTO(x).t_productProperty <> "**** No Entrees ****" And _
                       cartDTO(x).t_productProperty <> "**** Hold Beverages ****" And _
                       cartDTO(x).t_productProperty <> "****** Hold Kitchen ******" And _
                       cartDTO(x).t_productProperty <> "*** Ignore Beverages ***" And _
                       cartDTO(x).t_productProperty <> "**** Ignore Kitchen ****" And _
                       cartDTO(x).t_productProperty <> "****** Hurry Please ******" Then

                createOIDetails.t_orderIDProperty = theNewOrderID
                createOIDetails.t_productIDProperty = CInt(cartDTO(x).t_productIDProperty)
                createOIDetails.t_dscaProperty = cartDTO(x).t_productProperty

                ' A line marked "(Promotion: 1 Free!)" is saved with an amount of zero.
                If createOIDetails.t_dscaProperty.Contains("(Promotion: 1 Free!)") Then
                    createOIDetails.t_amtaProperty = 0
                Else
                    ' Removes tax from the selling price, then multiplies by quantity. For
                    ' example, price 11 at tax 10 gives 11 / 1.1 = 10, and quantity 2 gives 20.
                    createOIDetails.t_amtaProperty = (cartDTO(x).t_sellingPriceProperty / (1 + (cartDTO(x).t_taxProperty / 100))) * cartDTO(x).t_qtyProperty
                End If

                createOIDetails.t_coprProperty = searchCache.getProductCostCache(cartDTO(x).t_productIDProperty)
                createOIDetails.t_qanaProperty = cartDTO(x).t_qtyProperty
                createOIDetails.t_taxProperty = cartDTO(x).t_taxProperty

                listOfOrderItems.Add(createOIDetails)
            End If


            ' Every cart line, banner lines included, gets a print item. It carries the same
            ' pricing as the saved item plus the twenty option fields.
            Dim createKMItem As New jalraTix.DTO.Order.orderItemsDTO
            createKMItem.t_orderIDProperty = theNewOrderID
            createKMItem.t_productIDProperty = CInt(cartDTO(x).t_productIDProperty)
            createKMItem.t_dscaProperty = cartDTO(x).t_productProperty

            If createKMItem.t_dscaProperty.Contains("(Promotion: 1 Free!)") Then
                createKMItem.t_amtaProperty = 0
            Else
                createKMItem.t_amtaProperty = (cartDTO(x).t_sellingPriceProperty / (1 + (cartDTO(x).t_taxProperty / 100))) * cartDTO(x).t_qtyProperty
            End If

            createKMItem.t_coprProperty = searchCache.getProductCostCache(cartDTO(x).t_productIDProperty)
            createKMItem.t_qanaProperty = cartDTO(x).t_qtyProperty
            createKMItem.t_taxProperty = cartDTO(x).t_taxProperty

            'We grab all the Options from the current cart item.
            createKMItem.P1_Property = cartDTO(x).P1_Property
            createKMItem.P2_Property = cartDTO(x).P2_Property
            createKMItem.P3_Property = cartDTO(x).P3_Property
            createKMItem.P4_Property = cartDTO(x).P4_Property
            createKMItem.P5_Property = cartDTO(x).P5_Property
            createKMItem.P6_Property = cartDTO(x).P6_Property
            createKMItem.P7_Property = cartDTO(x).P7_Property
            createKMItem.P8_Property = cartDTO(x).P8_Property
            createKMItem.P9_Property = cartDTO(x).P9_Property
            createKMItem.P10_Property = cartDTO(x).P10_Property
            createKMItem.P11_Property = cartDTO(x).P11_Property
            createKMItem.P12_Property = cartDTO(x).P12_Property
            createKMItem.P13_Property = cartDTO(x).P13_Property
            createKMItem.P14_Property = cartDTO(x).P14_Property
            createKMItem.P15_Property = cartDTO(x).P15_Property
            createKMItem.P16_Property = cartDTO(x).P16_Property
            createKMItem.P17_Property = cartDTO(x).P17_Property
            createKMItem.P18_Property = cartDTO(x).P18_Property
            createKMItem.P19_Property = cartDTO(x).P19_Property
            createKMItem.P20_Property = cartDTO(x).P20_Property

            listOfPrintItems.Add(createKMItem)

            'Here we add the promotion (1 free) into the db.
            Try
                ' Each free-promotion line logs the item name with the marker removed, along with
                ' the customer. The promotion ID comes from getLastPromotion, or 0 if that call
                ' throws; any other exception skips the log.
                If createKMItem.t_dscaProperty.Contains("(Promotion: 1 Free!)") Then
                    Dim t_promotion As New jalraTix.DTO.Product.promotionLogDTO
                    t_promotion.t_itemProperty = createKMItem.t_dscaProperty.Replace("(Promotion: 1 Free!)", "")
                    t_promotion.t_customerIDProperty = customerID
                    Try
                        Dim t_promotionDTO As New jalraTix.DTO.Product.promotionDTO
                        t_promotionDTO = insertWhatIsAdded.getLastPromotion
                        t_promotion.t_promotionIDProperty = t_promotionDTO.IDProperty
                    Catch ex As Exception
                        t_promotion.t_promotionIDProperty = 0
                    End Try
                    insertWhatIsAdded.addPromotionLog(t_promotion)
                End If
            Catch ex As Exception

            End Try

        Next

        ' Both lists are passed together. A zero result stops the method after the order header
        ' exists but before any payment is recorded.
        createItems = insertOrder.createOrderItems(listOfOrderItems, listOfPrintItems)

        If createItems = Nothing Then
            frmError.lblError.Text = "CRITICAL ERROR. Order was partially entered (2)"
            Call hideThenShow(0)
            Exit Sub
        End If

        Dim totalPSoFar As Double = 0

        ' Payments are trimmed so their running total never exceeds orderTotal minus the stored
        ' discount. With orderTotal 45 and discount -5 the cap is 50, so payments of 30 and 30
        ' reach 60 and the second is cut by 10 to 20.
        For eftPaid = 0 To eftposDTO.Count - 1
            totalPSoFar += eftposDTO(eftPaid).paymentTotalProperty
            If totalPSoFar > (orderTotal - theOrderLog.t_discountProperty) Then
                Dim overPaid As Double = totalPSoFar - (orderTotal - theOrderLog.t_discountProperty)
                eftposDTO(eftPaid).paymentTotalProperty = eftposDTO(eftPaid).paymentTotalProperty - overPaid
                totalPSoFar -= overPaid
            End If

            ' The same paymentDTO instance is overwritten for each payment before addPayment is
            ' called.
            payments.t_orderIDProperty = theNewOrderID
            payments.t_datePaidProperty = Now()
            payments.t_paymentMethodProperty = eftposDTO(eftPaid).paymentTypeProperty
            payments.paidProperty = eftposDTO(eftPaid).paymentTotalProperty

            ''''VOUCHER=========
            If payments.t_paymentMethodProperty = "Voucher" Then

                Dim voucherUsedR As String = ""

                ' Each Voucher payment takes the first voucher still marked unused, in list order,
                ' and marks it used in memory. If none is left, an empty ID is passed.
                For t = 0 To voucherToUse.Count - 1
                    If voucherToUse(t).t_usedProperty = 0 Then
                        voucherToUse(t).t_usedProperty = 1
                        voucherUsedR = voucherToUse(t).t_voucherIDProperty
                        Exit For
                    End If
                Next

                createItems = insertOrder.addPayment(payments, voucherUsedR)

            Else
                createItems = insertOrder.addPayment(payments, "")
            End If
            ''''VOUCHERS===========

            If createItems = Nothing Then
                ' This branch shows the error without exiting, so the remaining payments, stock
                ' updates and kitchen monitor rows still run.
                frmError.lblError.Text = "CRITICAL ERROR. Order was partially entered (3)"
                Call hideThenShow(0)
            End If

            If eftposDTO(eftPaid).paymentTypeProperty = "Loyalty" Then
                Dim updateLoyaltyAmount As jalraTix.DAO.Customer.CustomerDAOImpl = New jalraTix.DAO.Customer.CustomerDAOImpl
                ' A Loyalty payment records the trimmed paid amount against the customer and this
                ' order.
                updateLoyaltyAmount.recordTransaction(customerID, theNewOrderID, payments.paidProperty)


                ' Only when the invoice business name contains this text, and the customer has a
                ' non-blank email, is the remote notice sent.
                If invoiceDTO.t_businessNameProperty.ToUpper.Contains("CORNER BISTRO'S") Then
                    Dim gotCustomer As New List(Of jalraTix.DTO.Customer.customerDTO)
                    gotCustomer = updateLoyaltyAmount.getCustomer(customerID, "customer ID", 0, 0)

                    If gotCustomer.Count > 0 Then
                        If gotCustomer(0).t_emailProperty.Trim <> "" Then
                            ' DownloadString blocks until the reply arrives. An exception from
                            ' it is caught so the rest of the sale still completes.
                            Try
                                Dim client As New WebClient()
                                ' Sends the customer's email and remaining credit as escaped query
                                ' values. The reply text is ignored, and the information message
                                ' appears only when the call succeeds.
                                client.DownloadString("http://loyalty-partner.example/feed/confirm.php?passp=YOUR_PASSP&passi=YOUR_PASSI&passz=YOUR_PASSZ&email=" & Uri.EscapeDataString(gotCustomer(0).t_emailProperty.Trim) & "&total_remaining=" & Uri.EscapeDataString(CStr(updateLoyaltyAmount.getTotalCreditRemaining(customerID))) & "")
                                frmInformation.lblInformation.Text = "Order Up! has also been updated!"
                                Call hideThenShow(1)
                            Catch ex As Exception

                            End Try
                        End If
                    End If
                End If
            End If
        Next

        ' Clears the vouchers so the next sale starts with an empty list.
        voucherToUse = New List(Of jalraTix.DTO.Customer.voucherToUseDTO)

        'Now we need to look up the cartDTO climate, obliterate the ingredients/products from the stock table.

        'Here we use the Ingredients and Recipes and Products to create an effectvie INGREDIENT LOG

        Dim updateStock As String = ""

        ' Builds one stock update per product line that is not a banner line and does not have
        ' t_ignoreStockProperty set to 1, joined with ";". A negative quantity adds stock back, so
        ' -2 becomes "t_stock+2", while 3 becomes "t_stock-3".
        For i = 0 To cartDTO.Count - 1
            If cartDTO(i).t_ignoreStockProperty = 0 Then
                If cartDTO(i).t_productProperty <> "************************" And _
                       cartDTO(i).t_productProperty <> "******** ENTREE ********" And _
                       cartDTO(i).t_productProperty <> "********* MAIN *********" And _
                       cartDTO(i).t_productProperty <> "****** DESSERTS ******" And _
                       cartDTO(i).t_productProperty <> "********* SHARE ********" And _
                       cartDTO(i).t_productProperty <> "********* TA ********" And _
                       cartDTO(i).t_productProperty <> "******* CONTINUE ******" And _
                       cartDTO(i).t_productProperty <> "******* SIDES *******" And _
                       cartDTO(i).t_productProperty <> "******* MTF *******" And _
                       cartDTO(i).t_productProperty <> "******* HOLD *******" And _
                       cartDTO(i).t_productProperty <> "******* TBC *******" And _
                       cartDTO(i).t_productProperty <> "**** TBC Coffees ***" And _
                       cartDTO(i).t_productProperty <> "**** No Entrees ****" And _
                       cartDTO(i).t_productProperty <> "**** Hold Beverages ****" And _
                       cartDTO(i).t_productProperty <> "****** Hold Kitchen ******" And _
                       cartDTO(i).t_productProperty <> "*** Ignore Beverages ***" And _
                       cartDTO(i).t_productProperty <> "**** Ignore Kitchen ****" And _
                        cartDTO(i).t_productProperty <> "****** Hurry Please ******" Then
                    If cartDTO(i).t_qtyProperty < 0 Then
                        updateStock = updateStock & "update products set t_stock = t_stock+" & (cartDTO(i).t_qtyProperty * -1) & " where t_productID = " & CInt(cartDTO(i).t_productIDProperty) & ";"
                    Else
                        updateStock = updateStock & "update products set t_stock = t_stock-" & (cartDTO(i).t_qtyProperty) & " where t_productID = " & CInt(cartDTO(i).t_productIDProperty) & ";"
                    End If
                End If
            End If
        Next

        Try
            Dim makeIngredientLog As New List(Of jalraTix.DTO.Ingredients.ingredientLogDTO)
            ' The built statements go to createIngredientLog together with the order ID. Any
            ' exception there is ignored, so the rest of the sale still finishes.
            makeIngredientLog = createIngredientLog(theNewOrderID, updateStock)
        Catch ex As Exception

        End Try


        createItems = 0

        'We add to the AddToKitchenMonitor db table if this item suits a purpose.

        For addKM = 0 To listOfOrderItems.Count - 1

            Dim checkPrinter As New List(Of Integer)
            ' Only a list of exactly 8 printer flags is used; a list of any other length adds
            ' nothing. Each index holding 1 adds a row for that station number, so flags
            ' 1,0,0,1,0,0,0,0 add two rows, for stations 0 and 3.
            checkPrinter = searchCache.getProductPrinterCache(listOfOrderItems(addKM).t_productIDProperty)

            If checkPrinter.Count = 8 Then
                If checkPrinter(0) = 1 Then
                    insertOrder.addToKitchenMonitor(theNewOrderID, 0, listOfOrderItems(addKM).t_dscaProperty, listOfOrderItems(addKM).t_qanaProperty)
                End If
                If checkPrinter(1) = 1 Then
                    insertOrder.addToKitchenMonitor(theNewOrderID, 1, listOfOrderItems(addKM).t_dscaProperty, listOfOrderItems(addKM).t_qanaProperty)
                End If
                If checkPrinter(2) = 1 Then
                    insertOrder.addToKitchenMonitor(theNewOrderID, 2, listOfOrderItems(addKM).t_dscaProperty, listOfOrderItems(addKM).t_qanaProperty)
                End If
                If checkPrinter(3) = 1 Then
                    insertOrder.addToKitchenMonitor(theNewOrderID, 3, listOfOrderItems(addKM).t_dscaProperty, listOfOrderItems(addKM).t_qanaProperty)
                End If
                If checkPrinter(4) = 1 Then
                    insertOrder.addToKitchenMonitor(theNewOrderID, 4, listOfOrderItems(addKM).t_dscaProperty, listOfOrderItems(addKM).t_qanaProperty)
                End If
                If checkPrinter(5) = 1 Then
                    insertOrder.addToKitchenMonitor(theNewOrderID, 5, listOfOrderItems(addKM).t_dscaProperty, listOfOrderItems(addKM).t_qanaProperty)
                End If
                If checkPrinter(6) = 1 Then
                    insertOrder.addToKitchenMonitor(theNewOrderID, 6, listOfOrderItems(addKM).t_dscaProperty, listOfOrderItems(addKM).t_qanaProperty)
                End If
                If checkPrinter(7) = 1 Then
                    insertOrder.addToKitchenMonitor(theNewOrderID, 7, listOfOrderItems(addKM).t_dscaProperty, listOfOrderItems(addKM).t_qanaProperty)
                End If
            End If
        Next


        ' The local variable hides the form field of the same name, so Me is needed to copy the
        ' new ID into the field.
        Me.theNewOrderID = theNewOrderID

        givenProperty = theOrderLog.t_givenProperty

        ' The order ID and given amount are stored in fields before the print-status thread
        ' starts, so checkPrintStatus runs with both already set.
        doPrintThread = New System.Threading.Thread(New ThreadStart(AddressOf checkPrintStatus))
        doPrintThread.Start()

    End Sub

End Class
