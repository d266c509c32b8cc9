' Card payments at the till, the running list of partial payments, and adding products to the
' cart. The Mastercard and Amex handlers validate the sale, pick an amount, and then send it to
' the PC EFTPOS control or the Tyro adapter, or record it directly. Each handler stores its card
' type in processIndex, and eftposSuccess later reads it to decide how to finish. Every recorded
' payment is appended to the eftposDTO list. calculatePaymentRemainingEtc and makeDouble total
' that list against orderTotal, and the order is created once the payments cover it. updateCart
' looks up a product in the cache, prices it, may divert to a popup, checks stock and appends it
' to cartDTO.
Imports System.Data.OleDb

Imports Tyro.Integ

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub btnMastercard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMastercard.Click
        ' While a barcode is being typed, the click is treated as Enter and no payment is
        ' attempted.
        If barcodeFlag = 1 Then
            enterKeyPressed()

            Exit Sub
        End If

        If checkPaymentErrors() = 1 Then
            Exit Sub
        End If

        If checkEftposPaymentExtra() = 1 Then
            Exit Sub
        End If

        ' With nothing typed, the amount is the value shown in txtTotal, which after earlier
        ' partial payments holds the remaining balance. Otherwise it is the typed amount.
        Dim purchaseAmount As Double = 0
        If AmountEntered = 0 Then
            ' An empty change box is set to "0" so the later numeric comparisons on txtChange.Text
            ' have a number to read.
            If txtChange.Text = "" Then
                txtChange.Text = "0"
            End If
            purchaseAmount = txtTotal.Text
        Else
            purchaseAmount = AmountEntered
        End If

        If purchaseAmount <= 0 Then
            frmInformation.lblInformation.Text = "Please enter an amount greater than $0."
            hideThenShow(1)
            Exit Sub
        End If

        If Common.Constants.optionsDTO.isPCEftposProperty = 1 Then
            Try
                ' Index 2 means MasterCard, both in EftposAddTo and in the processIndex check in
                ' eftposSuccess.
                processIndex = 2

                pcEftpos.whereFrom = 1
                pcEftpos.AxCsdEft1.CutReceipt = False
                pcEftpos.AxCsdEft1.ReceiptAutoPrint = False

                ' Each transaction gets a fresh reference from RandomNumber.
                pcEftpos.AxCsdEft1.TxnRef = RandomNumber(100000000, 1000)

                If purchaseAmount > 0 Then
                    pcEftpos.AxCsdEft1.TxnType = "P"
                Else
                    pcEftpos.AxCsdEft1.TxnType = "R"
                End If
                pcEftpos.AxCsdEft1.AmtPurchase = Decimal.Parse(purchaseAmount)
                pcEftpos.AxCsdEft1.AmtCash = Decimal.Parse(0)

                pcEftpos.AxCsdEft1.DoTransaction()

            Catch ex As Exception
                ' Any exception raised in the Try block, including one from DoTransaction, shows
                ' this same message, and no payment is recorded.
                frmError.lblError.Text = "PC EFTPOS is not installed on this machine!" + vbNewLine + _
                    "Disable this option in 'POS OPTIONS', then try again."
                Me.Hide()
                frmError.ShowDialog()
                Me.Show()

                Exit Sub
            End Try
        Else
            If Common.Constants.optionsDTO.isTyroProperty = 1 Then
                processIndex = 2
                EFTPOSOrderTotal = purchaseAmount

                ' Tyro takes whole cents, for example 12.34 becomes 1234. EFTPOSOrderTotal keeps
                ' the dollar amount for the completion path.
                adapter.Purchase(Convert.ToInt32(Double.Parse(purchaseAmount * 100)), 0)
            Else
                ' With no integrated terminal enabled, the payment is recorded as MasterCard
                ' straight away without contacting a terminal.
                EftposAddTo(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the MasterCard handler, except that processIndex and the EftposAddTo index are
    ''' 3, which records the payment as Amex.
    ''' </summary>
    Private Sub btnAmex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAmex.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()

            Exit Sub
        End If

        If checkPaymentErrors() = 1 Then
            Exit Sub
        End If

        If checkEftposPaymentExtra() = 1 Then
            Exit Sub
        End If

        Dim purchaseAmount As Double = 0
        If AmountEntered = 0 Then
            If txtChange.Text = "" Then
                txtChange.Text = "0"
            End If
            purchaseAmount = txtTotal.Text
        Else
            purchaseAmount = AmountEntered
        End If

        If purchaseAmount <= 0 Then
            frmInformation.lblInformation.Text = "Please enter an amount greater than $0."
            hideThenShow(1)
            Exit Sub
        End If

        If Common.Constants.optionsDTO.isPCEftposProperty = 1 Then
            Try
                processIndex = 3

                pcEftpos.whereFrom = 1
                pcEftpos.AxCsdEft1.CutReceipt = False
                pcEftpos.AxCsdEft1.ReceiptAutoPrint = False

                pcEftpos.AxCsdEft1.TxnRef = RandomNumber(100000000, 1000)

                If purchaseAmount > 0 Then
                    pcEftpos.AxCsdEft1.TxnType = "P"
                Else
                    pcEftpos.AxCsdEft1.TxnType = "R"
                End If
                pcEftpos.AxCsdEft1.AmtPurchase = Decimal.Parse(purchaseAmount)
                pcEftpos.AxCsdEft1.AmtCash = Decimal.Parse(0)

                pcEftpos.AxCsdEft1.DoTransaction()

            Catch ex As Exception
                frmError.lblError.Text = "PC EFTPOS is not installed on this machine!" + vbNewLine + _
                    "Disable this option in 'POS OPTIONS', then try again."
                Me.Hide()
                frmError.ShowDialog()
                Me.Show()

                Exit Sub
            End Try
        Else
            If Common.Constants.optionsDTO.isTyroProperty = 1 Then
                processIndex = 3
                EFTPOSOrderTotal = purchaseAmount

                adapter.Purchase(Convert.ToInt32(Double.Parse(purchaseAmount * 100)), 0)
            Else
                EftposAddTo(3)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finishes a terminal payment according to the processIndex set before the transaction
    ''' started. Values 0 to 3 record a card payment of that type, 8 continues a split payment, 9
    ''' opens the drawer and pays only the selection, and any other value goes to YYEftposAddTo with
    ''' YYprocessIndex.
    ''' </summary>
    Public Sub eftposSuccess()
        If processIndex < 4 Then
            EftposAddTo(processIndex)

            ' A negative change value after recording means money is still owed, so the controls
            ' are locked until the sale is settled.
            If txtChange.Text < 0 Then
                disableAfterEftpos()
            End If

            btnExitEftpos.Visible = False
        ElseIf processIndex = 8 Then
            doSplitPayAfterEftpos()
        ElseIf processIndex = 9 Then
            mainFunctions.opendrawer()
            payThisOnly()
        Else
            YYEftposAddTo(YYprocessIndex)
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 on the first failed check and 0 if all pass. Each later check runs only while the
    ''' result is still 0, so only one message appears. For example, an empty cart with no table
    ''' selected shows only the cart message.
    ''' </summary>
    Function checkPaymentErrors() As Integer
        checkPaymentErrors = 0
        If cartDTO.Count <= 0 Then
            frmInformation.lblInformation.Text = "Please make sure that you have:" + vbNewLine + _
                "- Added at least 1 item to your Cart."
            hideThenShow(1)

            checkPaymentErrors = 1
        End If

        If TableTakeawaySelected = 0 Then
            If checkPaymentErrors = 0 Then ' else its very confusing
                frmInformation.lblInformation.Text = "Please Select a Table/Takeaway!"
                hideThenShow(1)

                checkPaymentErrors = 1
            End If
        End If

        If orderTotal < 0 Then
            If checkPaymentErrors = 0 Then
                frmInformation.lblInformation.Text = "Order total is less than $0, please check the" + vbNewLine + "order or use Cash payment."
                hideThenShow(1)

                checkPaymentErrors = 1
            End If
        End If
    End Function

    ''' <summary>
    ''' Same as checkPaymentErrors, but without the negative-total check, so cash can settle an
    ''' order whose total is below zero.
    ''' </summary>
    Function checkPaymentErrorsForCash() As Integer
        checkPaymentErrorsForCash = 0
        If cartDTO.Count <= 0 Then
            frmInformation.lblInformation.Text = "Please make sure that you have:" + vbNewLine + _
                "- Added at least 1 item to your Cart."
            hideThenShow(1)

            checkPaymentErrorsForCash = 1
        End If

        If TableTakeawaySelected = 0 Then
            If checkPaymentErrorsForCash = 0 Then ' else its very confusing
                frmInformation.lblInformation.Text = "Please Select a Table/Takeaway!"
                hideThenShow(1)

                checkPaymentErrorsForCash = 1
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns 1 when the new amount plus the card payments already recorded would exceed
    ''' orderTotal. For example, with an order of 50, 30 already paid and 25 typed, 55 is more than
    ''' 50, so the message offers 20.00, the typed entry is cleared and the display is refreshed.
    ''' </summary>
    Function checkEftposPaymentExtra() As Integer
        checkEftposPaymentExtra = 0
        Dim purchaseAmount As Double = 0
        If AmountEntered = 0 Then
            If txtChange.Text = "" Then
                txtChange.Text = "0"
            End If
            purchaseAmount = orderTotal * -1
        Else
            purchaseAmount = AmountEntered
        End If

        Dim paymentTotal As Double = 0
        For i = 0 To eftposDTO.Count - 1
            paymentTotal += eftposDTO(i).paymentTotalProperty
        Next

        If paymentTotal + purchaseAmount > orderTotal Then
            frmInformation.lblInformation.Text = "Please enter an amount less than the remaining, or equal to:" + vbNewLine + _
                (orderTotal - paymentTotal).ToString("c", New System.Globalization.CultureInfo(Common.Constants.defaultCulture, False))
            hideThenShow(1)
            clearAmountEntered()
            makeDouble()
            Return 1
        End If
    End Function

    ''' <summary>
    ''' The local eftposDTO is the new record and Me.eftposDTO is the list of payments. An index
    ''' outside 0 to 3 leaves the payment type unset.
    ''' </summary>
    Public Sub EftposAddTo(ByVal index As Integer)
        Dim eftposDTO As New DTO.SimplyTouchTill.eftposDTO

        If AmountEntered = 0 Then
            If txtChange.Text = "" Then
                txtChange.Text = "0"
            End If
            eftposDTO.paymentTotalProperty = txtTotal.Text
        Else
            eftposDTO.paymentTotalProperty = AmountEntered
        End If

        If index = 0 Then
            eftposDTO.paymentTypeProperty = "Eftpos"
        ElseIf index = 1 Then
            eftposDTO.paymentTypeProperty = "Visa"
        ElseIf index = 2 Then
            eftposDTO.paymentTypeProperty = "MasterCard"
        ElseIf index = 3 Then
            eftposDTO.paymentTypeProperty = "Amex"
        End If

        ' Marked as processed, so btnExitEftpos_Click counts it in the amount that would need a
        ' manual refund.
        eftposDTO.isProcessedProperty = 1

        Me.eftposDTO.Add(eftposDTO)

        calculatePaymentRemainingEtc()
    End Sub

    ''' <summary>
    ''' Rebuilds the paid summary and totals from every recorded payment. txtChange is payments
    ''' minus orderTotal and txtTotal is its negation, which is the amount still owed. For example,
    ''' an order of 50 with payments of 20 and 30 gives a change of 0 and a remaining total of 0,
    ''' which creates the order.
    ''' </summary>
    Public Sub calculatePaymentRemainingEtc()
        Dim paymentTotal As Double = 0
        For i = 0 To eftposDTO.Count - 1
            If i = 0 Then
                lblAlreadyPaid.Text = eftposDTO(i).paymentTypeProperty + ": " + String.Format("{0:C}", eftposDTO(i).paymentTotalProperty)
            Else
                lblAlreadyPaid.Text += ", " + eftposDTO(i).paymentTypeProperty + ": " + String.Format("{0:C}", eftposDTO(i).paymentTotalProperty)
            End If
            paymentTotal += eftposDTO(i).paymentTotalProperty
        Next

        txtAmountEntered.Text = paymentTotal.ToString("c", New System.Globalization.CultureInfo(Common.Constants.defaultCulture, False))
        txtChange.Text = (paymentTotal - orderTotal).ToString("c", New System.Globalization.CultureInfo(Common.Constants.defaultCulture, False))
        txtTotal.Text = (txtChange.Text * -1).ToString("c", New System.Globalization.CultureInfo(Common.Constants.defaultCulture, False))

        If txtChange.Text < 0 Then
            txtChange.BackColor = Color.FromArgb(255, 128, 128)
        Else
            txtChange.BackColor = Color.White
        End If

        If paymentTotal >= orderTotal Then
            ' doCreateOrder is 1 only for the duration of createOrder and is reset to 0 straight
            ' after.
            doCreateOrder = 1
            createOrder()
            doCreateOrder = 0
            ' Errors from clearing the delivery address boxes are ignored so that the payment flow
            ' carries on.
            Try
                t_address1_delivery.Text = ""
                t_address2_delivery.Text = ""
                t_address3_delivery.Text = ""
                t_address4_delivery.Text = ""
            Catch ex As Exception

            End Try

            If showPayPanel = 1 Then
                showPay()
            End If
        End If

        ' Runs whether or not the order was created, so the next entry starts from zero.
        clearAmountEntered()
    End Sub

    ''' <summary>
    ''' Refreshes the display for a typed amount that has not yet been recorded. The remaining
    ''' amount is orderTotal minus the recorded payments, and the change is the typed amount minus
    ''' that remainder. For example, an order of 50 with 20 paid and 40 typed gives a remainder of
    ''' 30, a change of 10 and a txtTotal of -10.
    ''' </summary>
    Public Sub makeDouble()
        Dim remaining As Double
        Dim paymentTotal As Double = 0
        For i = 0 To eftposDTO.Count - 1
            If i = 0 Then
                lblAlreadyPaid.Text = eftposDTO(i).paymentTypeProperty + ": " + String.Format("{0:C}", eftposDTO(i).paymentTotalProperty)
            Else
                lblAlreadyPaid.Text += ", " + eftposDTO(i).paymentTypeProperty + ": " + String.Format("{0:C}", eftposDTO(i).paymentTotalProperty)
            End If
            paymentTotal += eftposDTO(i).paymentTotalProperty
        Next

        remaining = orderTotal - paymentTotal

        txtAmountEntered.Text = AmountEntered.ToString("c", New System.Globalization.CultureInfo(Common.Constants.defaultCulture, False))
        ' removeDecimalDigit also receives the numeric difference alongside the formatted text.
        txtChange.Text = removeDecimalDigit((AmountEntered - remaining).ToString("c", New System.Globalization.CultureInfo(Common.Constants.defaultCulture, False)), AmountEntered - remaining)
        txtTotal.Text = (txtChange.Text * -1).ToString("c", New System.Globalization.CultureInfo(Common.Constants.defaultCulture, False))

        lblTotal.Text = orderTotal.ToString("c", New System.Globalization.CultureInfo(Common.Constants.defaultCulture, False))
        lblTotal_2.Text = lblTotal.Text

        If txtChange.Text < 0 Then
            txtChange.BackColor = Color.FromArgb(255, 128, 128)
        Else
            txtChange.BackColor = Color.White
        End If
    End Sub

    Public Sub clearAmountEntered()
        theLabel = ""
        AmountEntered = 0
        DotEntered = 0
    End Sub

    ''' <summary>
    ''' Drops every recorded payment and all typed input, shows the full orderTotal again and resets
    ''' the gift voucher selection.
    ''' </summary>
    Public Sub clearPay()
        eftposDTO = New List(Of DTO.SimplyTouchTill.eftposDTO)

        theLabel = ""
        AmountEntered = 0
        DotEntered = 0

        ' Runs after the payment list is emptied, so the remainder it computes is the whole order.
        makeDouble()

        txtTotal.Text = orderTotal.ToString("c", New System.Globalization.CultureInfo(Common.Constants.defaultCulture, False))
        lblTotal.Text = txtTotal.Text
        lblTotal_2.Text = lblTotal.Text
        lblAlreadyPaid.Text = ""

        btnGiftVoucher2.Text = "Gift Voucher" + vbNewLine
        voucherToUse = New List(Of DTO.Customer.voucherToUseDTO)
    End Sub

    Private Sub btnExitEftpos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitEftpos.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()

            Exit Sub
        End If

        ' Only processed payments of the four card types are summed, because those are the ones
        ' the operator would have to refund by hand.
        Dim processedAmount As Double = 0
        For i = 0 To eftposDTO.Count - 1

            If eftposDTO(i).paymentTypeProperty = "Eftpos" Or _
                eftposDTO(i).paymentTypeProperty = "Visa" Or _
                eftposDTO(i).paymentTypeProperty = "MasterCard" Or _
                eftposDTO(i).paymentTypeProperty = "Amex" Then
                If eftposDTO(i).isProcessedProperty = 1 Then
                    processedAmount += eftposDTO(i).paymentTotalProperty
                End If
            End If
        Next

        ' returnClick is reset to 0 first, so a value of 1 after the prompt reflects the
        ' operator's choice on this dialog.
        frmError.returnClick = 0
        frmError.lblError.Text = "You are in the middle of an Eftpos Transaction." + vbNewLine + _
            "If you cancel now, you will need to manually refund Eftpos total of: " + _
            processedAmount.ToString("c", New System.Globalization.CultureInfo(Common.Constants.defaultCulture, False)) + vbNewLine + vbNewLine + _
            "Are you really sure?"
        hideThenShow(0)
        If frmError.returnClick = 1 Then
            clearPay()
            enableAfterEftpos()
            btnExitEftpos.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Either adds one unit of the product to cartDTO or, when a popup applies, stores the item in
    ''' form fields, shows the popup and returns without adding it.
    ''' </summary>
    Public Sub updateCart(ByVal productID As Integer, ByVal popupInformation As String, ByVal extraCharges As Double)
        Dim simplyTouchDAOImpl As New DAO.simplyTouchForTakeaway.simplyTouchDAOImpl

        ' The paid summary is cleared and the display refreshed first, because the cart is
        ' changing.
        hideAllDeleteButtons()
        lblAlreadyPaid.Text = ""
        makeDouble()

        Dim cacheDAOImpl As New DAO.Cache.cacheDAOImpl

        Dim cartItem As New DTO.Product.cartDTO
        Dim productDTO As New List(Of DTO.Cache.productsDTO)

        Dim productDAOImpl As New DAO.Product.ProductDAOImpl

        productDTO = cacheDAOImpl.getProductCache(productID)
        If productDTO.Count > 0 Then
            cartItem.t_barcodeProperty = productDTO(0).t_barcodeProperty
            cartItem.t_productIDProperty = productDTO(0).t_productIDProperty
            cartItem.t_qtyProperty = 1

            ' The holiday price takes priority over the happy hour price. The override is written
            ' into the cached DTO before the selling price is copied from it.
            If Common.Constants.isHoliday = 1 Then
                productDTO(0).t_IncTax_sProperty = productDTO(0).t_IncTax_hProperty
            ElseIf simplyTouchDAOImpl.isHappyHourNow = 1 Then
                productDTO(0).t_IncTax_sProperty = productDTO(0).t_IncTax_hhProperty
            End If

            cartItem.t_sellingPriceProperty = productDTO(0).t_IncTax_sProperty

            If extraCharges <> 0 Then
                cartItem.t_sellingPriceProperty += extraCharges
            End If

            cartItem.t_categoryProperty = productDTO(0).t_categoryProperty

            ' Products with this name are given zero tax regardless of their stored tax value.
            If UCase(productDTO(0).t_productProperty) = "MISC. GST FREE" Then
                cartItem.t_taxProperty = 0
            Else
                cartItem.t_taxProperty = productDTO(0).t_Tax_sProperty
            End If

            cartItem.t_totalProperty = cartItem.t_sellingPriceProperty

            cartItem.t_line1Property = productDTO(0).t_line1Property

            cartItem.t_line2Property = productDTO(0).t_stockProperty

            cartItem.t_pictureProperty = productDTO(0).t_pictureProperty
            cartItem.t_ignoreStockProperty = productDTO(0).t_ignoreStockProperty

            cartItem.t_itemCategoryProperty = productDTO(0).t_itemCategoryProperty

            Dim popupID As Integer

            ' The popup check runs only for products whose line1 text is not blank, and those
            ' products also get line1 appended to their name.
            If Trim(productDTO(0).t_line1Property) <> "" Then
                cartItem.t_productProperty = productDTO(0).t_productProperty + " (" + productDTO(0).t_line1Property + ")"

                popupID = 0
                popupID = cacheDAOImpl.getProductpopupIDCache(productID)
                If popupID > 0 Then
                    If doNotShowPopupAgain = 0 Then
                        Try
                            ' The flag is set before the popup opens, so any later call while it
                            ' is still 1 adds the item directly.
                            doNotShowPopupAgain = 1

                            t_originalPrice = cartItem.t_totalProperty
                            t_productDescription = cartItem.t_productProperty
                            Me.popupID = popupID
                            t_productID = productID

                            initial_t_originalPrice = cartItem.t_totalProperty
                            initial_t_productDescription = cartItem.t_productProperty
                            initial_popupID = popupID
                            initial_t_productID = productID

                            ' On success the item is not added here and the method exits. If
                            ' showPopup throws, control jumps to bypass and the item is added like
                            ' an ordinary product.
                            showPopup()
                        Catch ex As Exception
                            GoTo bypass
                        End Try
                        Exit Sub
                    End If
bypass:
                End If
            Else
                cartItem.t_productProperty = productDTO(0).t_productProperty
            End If

            ' When popup details are supplied, the name becomes the base product name plus those
            ' details, which drops any line1 suffix.
            If popupInformation <> "" Then
                cartItem.t_productProperty = productDTO(0).t_productProperty + popupInformation
            End If

            If productDTO(0).t_ignoreStockProperty = 0 Then

                ' Starts at 1 for the unit being added, then adds every cart line of the same
                ' product. For example, 2 already in the cart plus this one gives 3.
                Dim totalQty As Double = 1
                For i = 0 To cartDTO.Count - 1
                    If cartDTO(i).t_productIDProperty = cartItem.t_productIDProperty Then
                        totalQty += cartDTO(i).t_qtyProperty
                    End If
                Next

                ' With 3 in stock and a total of 3, the warning does not appear because 3 is not
                ' less than 3. Choosing return value 2 on the warning cancels the add.
                If productDTO(0).t_stockProperty < totalQty Then
                    If Common.Constants.optionsDTO.outOfStockReminderProperty = 1 Then
                        frmError.lblError.Text = "You are about to add: " & totalQty & " (" & cartItem.t_productProperty & ")." & vbNewLine & _
                        " We only have " & productDTO(0).t_stockProperty & " in Stock! " & vbNewLine & vbNewLine & _
                        "Would you like to continue anyway?"
                        hideThenShow(0)

                        If frmError.returnClick = 2 Then
                            Exit Sub
                        End If
                    End If
                End If

                ' For example, with a stock of 3, a total of 3 and a notify level of 0, the
                ' difference is 0, which triggers the reminder when that option is on.
                If productDTO(0).t_stockProperty - totalQty <= productDTO(0).t_notifyProperty Then
                    If totalQty > 0 Then
                        If Common.Constants.optionsDTO.stockReminderProperty = 1 Then
                            frmInformation.lblInformation.Text = "REMINDER: You are running out of stock for" + vbNewLine + _
                                "Product: '" + cartItem.t_productProperty + "'."
                            hideThenShow(1)
                        End If
                    End If
                End If
            End If

            cartDTO.Add(cartItem)

            populateDatagridBG()
        Else
            ' An unknown product ID gets an error with the Cancel button hidden, and nothing is
            ' added to the cart.
            frmError.lblError.Text = "The Product ID you have entered (" & productID & ")" + vbNewLine + _
                " doesn't exist in the database!"
            frmError.btnCancel.Visible = False
            hideThenShow(0)
        End If

        ' Promotions run only when the cart has items and customerID is above 1001. Both
        ' conditions are evaluated, because And does not short-circuit.
        If cartDTO.Count > 0 And customerID > 1001 Then
            doPromotion()
        End If
    End Sub

#Region "Gift Voucher2"


#End Region

End Class
