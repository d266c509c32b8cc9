' Settles a table's bill and then returns the screen to the floor map. createOrderSplit_2 walks
' the collected payments and builds a text summary. For a single order it records each payment at
' once; for several orders it hands the payments to paySplitOrderOneDTO, which spreads them across
' the orders. It then prepares a receipt, logs reprint data, opens the drawer and shows a change
' dialog. showPayTableOrder and setTableOrderLabels prepare the YY-prefixed payment state, which
' the card terminal event handlers and the cash button then update.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports jalraTix.Common
Imports Tyro.Integ
Imports Tyro.Integ.Domain
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads form state set elsewhere: XXallPayments, XXisMulti, XXorderID, XXchangeFromSplit,
    ''' XXorderDTO and voucherToUse. When XXisMulti is 1 the table is settled as several orders; any
    ''' other value settles the single order XXorderID.
    ''' </summary>
    Public Sub createOrderSplit_2()
        Dim theTextBox As String = ""
        Dim ii As Integer = 0

        ' Each payment adds one line such as "Cash: $20.00; Monday, 03 Feb 2025 at 14:05", with
        ' the currency formatted by the current culture. A method name not matched by any branch
        ' below adds no line and no payment row.
        For i As Integer = 0 To XXallPayments.Count - 1
            If XXallPayments(i).t_paymentMethodProperty = "Cash" Then
                theTextBox += vbNewLine & "Cash: " & String.Format("{0:C}", XXallPayments(i).paidProperty) & "; " & Format(Now, "dddd, dd MMM yyyy") & " at " & Now.ToString("HH:mm") & ""

                ' In single-order mode each payment row is written straight away. In multi mode no
                ' rows are written here; paySplitOrderOneDTO writes them later, once per order
                ' share.
                If XXisMulti <> 1 Then
                    addPay("Cash", XXallPayments(i).paidProperty, XXorderID, "")
                End If

            ElseIf XXallPayments(i).t_paymentMethodProperty = "PayPal" Then
                theTextBox += vbNewLine & "PayPal: " & String.Format("{0:C}", XXallPayments(i).paidProperty) & "; " & Format(Now, "dddd, dd MMM yyyy") & " at " & Now.ToString("HH:mm") & ""

                If XXisMulti <> 1 Then
                    addPay("PayPal", XXallPayments(i).paidProperty, XXorderID, "")
                End If

            ElseIf XXallPayments(i).t_paymentMethodProperty = "Charity" Then ' charity 
                theTextBox += vbNewLine & "Charity: " & String.Format("{0:C}", XXallPayments(i).paidProperty) & "; " & Format(Now, "dddd, dd MMM yyyy") & " at " & Now.ToString("HH:mm") & ""

                If XXisMulti <> 1 Then
                    addPay("Charity", XXallPayments(i).paidProperty, XXorderID, "")
                End If

            ElseIf XXallPayments(i).t_paymentMethodProperty = "Eftpos" Then
                theTextBox += vbNewLine & "Eftpos: " & String.Format("{0:C}", XXallPayments(i).paidProperty) & "; " & Format(Now, "dddd, dd MMM yyyy") & " at " & Now.ToString("HH:mm") & ""

                If XXisMulti <> 1 Then
                    addPay("Eftpos", XXallPayments(i).paidProperty, XXorderID, "")
                End If

            ElseIf XXallPayments(i).t_paymentMethodProperty = "Visa" Then
                theTextBox += vbNewLine & "Visa: " & String.Format("{0:C}", XXallPayments(i).paidProperty) & "; " & Format(Now, "dddd, dd MMM yyyy") & " at " & Now.ToString("HH:mm") & ""

                If XXisMulti <> 1 Then
                    addPay("Visa", XXallPayments(i).paidProperty, XXorderID, "")
                End If

            ElseIf XXallPayments(i).t_paymentMethodProperty = "MasterCard" Then
                theTextBox += vbNewLine & "MasterCard: " & String.Format("{0:C}", XXallPayments(i).paidProperty) & "; " & Format(Now, "dddd, dd MMM yyyy") & " at " & Now.ToString("HH:mm") & ""

                If XXisMulti <> 1 Then
                    addPay("MasterCard", XXallPayments(i).paidProperty, XXorderID, "")
                End If

            ElseIf XXallPayments(i).t_paymentMethodProperty = "Amex" Then
                theTextBox += vbNewLine & "Amex: " & String.Format("{0:C}", XXallPayments(i).paidProperty) & "; " & Format(Now, "dddd, dd MMM yyyy") & " at " & Now.ToString("HH:mm") & ""

                If XXisMulti <> 1 Then
                    addPay("Amex", XXallPayments(i).paidProperty, XXorderID, "")
                End If

            ElseIf XXallPayments(i).t_paymentMethodProperty = "Loyalty" Then
                theTextBox += vbNewLine & "Loyalty: " & String.Format("{0:C}", XXallPayments(i).paidProperty) & "; " & Format(Now, "dddd, dd MMM yyyy") & " at " & Now.ToString("HH:mm") & ""

                ' Loyalty records the spend against customerID and links the order to that
                ' customer before writing the payment row. Both account buttons then show the
                ' remaining credit. A failure while reading the credit is swallowed, so the sale
                ' still completes.
                If XXisMulti <> 1 Then
                    Dim newCustomer_ As New DAO.Customer.CustomerDAOImpl
                    newCustomer_.recordTransaction(customerID, XXorderID, XXallPayments(i).paidProperty)
                    Dim newCustomerTransactions_ As New DAO.Order.orderDAOImpl
                    newCustomerTransactions_.updateOrderIDforCustomer(XXorderID, customerID)
                    addPay("Loyalty", XXallPayments(i).paidProperty, XXorderID, "")

                    Try
                        Dim totalCredit3 As Double = newCustomer_.getTotalCreditRemaining(customerID)
                        btnLoyalty.Text = "Account" + vbNewLine + String.Format("{0:C}", totalCredit3)
                        btnLoyalty_2.Text = "Account" + vbNewLine + String.Format("{0:C}", totalCredit3)
                    Catch ex As Exception

                    End Try
                End If


            ElseIf XXallPayments(i).t_paymentMethodProperty = "Voucher" Then
                Dim vouchID As String = ""

                ' Takes the first voucher whose used flag is 0 and sets the flag to 1, so repeated
                ' Voucher payments use vouchers in list order. If no voucher is free, vouchID
                ' stays empty.
                For u As Integer = 0 To voucherToUse.Count - 1
                    If voucherToUse(u).t_usedProperty = 0 Then ' not used 
                        voucherToUse(u).t_usedProperty = 1 'used now
                        vouchID = voucherToUse(u).t_voucherIDProperty
                        Exit For
                    End If
                Next

                theTextBox += vbNewLine & "Voucher " & vouchID & ": " & String.Format("{0:C}", XXallPayments(i).paidProperty) & "; " & Format(Now, "dddd, dd MMM yyyy") & " at " & Now.ToString("HH:mm") & ""

                If XXisMulti <> 1 Then
                    addPay("Voucher", XXallPayments(i).paidProperty, XXorderID, vouchID)
                End If
            End If
        Next

        ' Change is listed only when it exceeds one cent. A value such as 0.005 is left off the
        ' summary.
        If XXchangeFromSplit > 0.01 Then
            theTextBox += vbNewLine & "** Change due: " & String.Format("{0:C}", XXchangeFromSplit)
        End If

        theTextBox += vbNewLine

        If XXisMulti <> 1 Then
            'print small receipt: all outstanding OrderID`s
            'get string of all split payments
            Dim orderDTO_7 As New List(Of DTO.Printing.printOrderSmallDTO)
            Dim orderDAO7 As New DAO.Order.orderDAOImpl
            ' In single mode the receipt's payment text comes from the stored payment methods for
            ' the order, which are the rows addPay just wrote, not from theTextBox.
            Dim lblSplitPaymentType As String = orderDAO7.getPaymentMethod(XXorderID, 1)

            If XXchangeFromSplit > 0.01 Then
                lblSplitPaymentType += "** Change due: " & String.Format("{0:C}", XXchangeFromSplit)
            End If

            orderDTO_7 = Common.mainFunctions.printSmallReceipt(XXorderID, lblSplitPaymentType, "", 0)
            Common.doPrint.printReceipt_DTO = orderDTO_7

            ' ********************************** START: RePrint
            Try
                ' Logs one reprint table entry with a count of 1 and this single order. Errors are
                ' ignored, so a logging failure does not block the payment.
                Dim listsOOO As New List(Of Integer)
                listsOOO.Add(XXorderID)
                Dim spcid_R As Integer = orderDAO7.addRePrintTable(lblTableNumber.Text, 1)
                orderDAO7.addRePrintInvoices(spcid_R, listsOOO)
            Catch ex As Exception

            End Try
            ' ********************************** END: RePrint
            'open till
            Try
                Common.mainFunctions.opendrawer()
            Catch ex As Exception
            End Try
            ' Tracks whether the change dialog has already been shown. If it has not, the
            ' zero-change dialog opens instead. Here the flag is set before ShowDialog, so a
            ' failing dialog is not retried with zero.
            Dim doRequestChange2_ As Integer = 0


            If XXchangeFromSplit <> 0.00 Then
                ' The tendered amount is stored as the total plus the change. For example, a total
                ' of 45.50 with change of 4.50 stores 50.00 tendered and 4.50 change.
                orderDAO7.updateOrderChange(XXorderID, (XXlblTotal + XXchangeFromSplit), XXchangeFromSplit)

                Try
                    If XXchangeFromSplit > 0.01 Then
                        doRequestChange2_ = 1
                        frmChangeSimplePayTable.lblChange.Text = String.Format("{0:C}", XXchangeFromSplit)
                        frmChangeSimplePayTable.ShowDialog()
                    End If
                Catch ex As Exception

                End Try
            End If

            If doRequestChange2_ = 0 Then
                frmChangeSimplePayTable.lblChange.Text = String.Format("{0:C}", 0)
                frmChangeSimplePayTable.ShowDialog()
            End If

        Else

            ' This call lowers each payment's paidProperty as it is allocated, so afterwards
            ' XXallPayments no longer holds the tendered amounts. The summary in theTextBox was
            ' built before this call.
            paySplitOrderOneDTO(XXallPayments)

            Dim orderDTO As New List(Of DTO.Printing.printOrderSmallDTO)
            Dim orderDAO As New DAO.Order.orderDAOImpl

            ' then print ALL as one receipt!

            Dim listOrderDTO As New List(Of Integer)

            ' Collects every order ID on the table. The list feeds both one combined reprint
            ' record and one combined receipt.
            For ii_ As Integer = 0 To XXorderDTO.Count - 1
                listOrderDTO.Add(XXorderDTO(ii_).OrderIDProperty)
            Next

            ' ********************************** START: RePrint
            Try
                Dim spcid_r As Integer = orderDAO.addRePrintTable(lblTableNumber.Text, listOrderDTO.Count)
                orderDAO.addRePrintInvoices(spcid_r, listOrderDTO)
            Catch ex As Exception

            End Try
            ' ********************************** END: RePrint

            'print receipt using order DTO
            If XXchangeFromSplit = 0.0 Then
                ' The combined receipt is built from all order IDs, the payment summary text and
                ' XXlistOfInvoices.
                orderDTO = Common.mainFunctions.printMultiSmallReceipt(String.Format("{0:C}", 0), listOrderDTO, theTextBox, 0, XXlistOfInvoices, 0)
            Else
                orderDTO = Common.mainFunctions.printMultiSmallReceipt(String.Format("{0:C}", 0), listOrderDTO, theTextBox, 0, XXlistOfInvoices, 0)
            End If

            'open the till
            Try
                Common.mainFunctions.opendrawer()
            Catch ex As Exception
                ' In multi mode a drawer failure brings up the error form through hideThenShow(0)
                ' with its Cancel button hidden.
                frmError.btnCancel.Visible = False
                frmError.lblError.Text = "An error has occurred while trying to print your receipt!"
                hideThenShow(0)
            End Try

            'print change plus receipt
            Common.doPrint.printReceipt_DTO = orderDTO

            ' Unlike the single-order branch, the flag is set only after ShowDialog returns. So if
            ' the change dialog throws, the zero-change dialog is shown instead.
            Dim doRequestChange2_ As Integer = 0

            If XXchangeFromSplit <> 0.00 Then
                Try
                    If XXchangeFromSplit > 0.01 Then
                        frmChangeSimple.lblChange.Text = String.Format("{0:C}", XXchangeFromSplit)
                        frmChangeSimple.ShowDialog()
                        doRequestChange2_ = 1
                    End If
                Catch ex As Exception

                End Try
            End If

            If doRequestChange2_ = 0 Then
                frmChangeSimplePayTable.lblChange.Text = String.Format("{0:C}", 0)
                frmChangeSimplePayTable.ShowDialog()
            End If
        End If

        ' Returns to the floor view. The voucher list is reset so the next table starts with none.
        ' The pay panel is parked off-screen and hidden.
        showFloorMap()
        btnVoucher.Text = "Gift Voucher"
        voucherToUse = New List(Of DTO.Customer.voucherToUseDTO)

        getNextTakeawayID(0)

        xPanel_PayTable.Location = New Point(5000, 5000)
        ' Centres the floor panel horizontally. For example, a screenSize of 1920 gives x = 960 −
        ' 487 = 473. The label, printer-log button, status panel and logout button are placed
        ' relative to that same x.
        xPanel_Floor.Location = New Point((Constants.screenSize / 2) - 487, 82)
        xPanel_PayTable.Visible = False
        lbl_select_table.Location = New Size(((Constants.screenSize / 2) - 487) - 4, 42)
        btnPrinterLogs.Location = New Size(((Constants.screenSize / 2) - 487), 584)
        xPanel_PrinterStatus.Location = New Size(btnPrinterLogs.Location.X + 133, 584)
        ' Logout sits 842 pixels (974 − 132) to the right of the printer-log button.
        btnLogoutFromFloor.Location = New Point(btnPrinterLogs.Location.X + 974 - 132, 36)

        pnlBottomRight.Visible = False

    End Sub


    ''' <summary>
    ''' Builds one payment row stamped with the current time. Amounts of zero or less are not
    ''' stored, so a payment used up during splitting leaves no row. voucherID is passed through
    ''' unchanged and is empty for every method except Voucher.
    ''' </summary>
    Public Sub addPay(ByVal payType As String, ByVal tTotal As Double, ByVal tOrderID As Integer, ByVal voucherID As String)
        Dim orderDAO_ As New DAO.Order.orderDAOImpl()

        Dim paymentTable_ As New DTO.Order.paymentDTO()

        paymentTable_.t_orderIDProperty = tOrderID
        paymentTable_.t_datePaidProperty = Now()
        paymentTable_.t_paymentMethodProperty = payType
        paymentTable_.paidProperty = tTotal

        If tTotal > 0 Then
            orderDAO_.addPayment(paymentTable_, voucherID)
        End If
    End Sub


    ''' <summary>
    ''' Greedy allocation across orders. Each order's total is filled from the first payment that
    ''' still has a positive amount. Example: orders of 30 and 20 with Cash 25 and Visa 40 give Cash
    ''' 25 and Visa 5 on order one, then Visa 20 on order two, leaving 15 on Visa with no row. If
    ''' payments run out, the method returns and later orders get no rows.
    ''' </summary>
    Public Sub paySplitOrderOneDTO(ByVal XXallPayments As List(Of DTO.Order.paymentDTO))
        Dim totalToPayForTable_ As Double = 0.0

        For i As Integer = 0 To XXorderDTO.Count - 1
            ' The remaining amount for an order starts at that order's own total, not at the table
            ' total.
            totalToPayForTable_ = XXorderDTO(i).orderTotalProperty

            ' see if first payment is enough

            While totalToPayForTable_ > 0.0

                Dim paymentType_ As Double = 0.0
                Dim nameOfPaymentMethod_ As String = ""
                Dim payIndex As Integer = 0

                For z As Integer = 0 To XXallPayments.Count - 1
                    If XXallPayments(z).paidProperty > 0 Then
                        paymentType_ = XXallPayments(z).paidProperty
                        nameOfPaymentMethod_ = XXallPayments(z).t_paymentMethodProperty
                        payIndex = z
                        Exit For
                    End If
                Next

                If paymentType_ = 0 Then
                    Exit Sub
                End If

                ' When the payment covers the rest of the order, only that rest is recorded and
                ' the payment keeps its balance. Otherwise the whole payment is recorded and set
                ' to zero, so the next pass moves on to the next payment.
                If paymentType_ >= totalToPayForTable_ Then
                    ' In this path the voucher ID is always passed empty, including for Voucher
                    ' payments.
                    addPay(nameOfPaymentMethod_, totalToPayForTable_, XXorderDTO(i).OrderIDProperty, "")
                    XXallPayments(payIndex).paidProperty = XXallPayments(payIndex).paidProperty - totalToPayForTable_
                    totalToPayForTable_ = 0.0

                Else
                    addPay(nameOfPaymentMethod_, XXallPayments(payIndex).paidProperty, XXorderDTO(i).OrderIDProperty, "")
                    totalToPayForTable_ = totalToPayForTable_ - XXallPayments(payIndex).paidProperty
                    XXallPayments(payIndex).paidProperty = 0.0
                End If

            End While
        Next
    End Sub


    ''' <summary>
    ''' Moves the other panels to (5000, 5000) to hide them, and centres the pay panel at x =
    ''' screenSize/2 − 408.
    ''' </summary>
    Public Sub showPayTableOrder()
        showPayPanel = 0
        xPanel_Pay.Location = New Point(5000, 5000)
        xPanel_Split.Location = New Point(5000, 5000)
        xPanel_Login.Location = New Point(5000, 5000)
        showOptionPanel = 0
        btn_show_options.Text = "&Open Till"
        btn_show_options.BackColor = Color.Gray
        btn_show_options.ForeColor = Color.White
        xPanel_Options.Location = New Point(5000, 5000)

        Dim xxScreenSize As Integer = (Constants.screenSize)

        xPanel_Main.Visible = False
        xPanel_PayTable.Location = New Size(((Constants.screenSize) / 2) - 408, 43)
        xPanel_PayTable.Visible = True

        voucherToUse = New List(Of DTO.Customer.voucherToUseDTO)
        btnGiftVoucher2.Text = "Gift Voucher" & vbNewLine

        pnlBottomRight.Visible = False

        ' Split is enabled only when the table cart has more than one row.
        btnSplit.Enabled = False
        If dgTableCart.RowCount > 1 Then
            btnSplit.Enabled = True
        End If

        ' Replays payments already taken on this table. Each amount goes through YYtheLabel and
        ' YYAmountEntered into YYmakeDouble, is added under the method given by returnPaidType,
        ' and is deducted from YYremainingTotal. The remaining total is set to XXlblTotal by
        ' setTableOrderLabels.
        If partialPaidSoFarDTO.Count > 0 Then
            For i As Integer = 0 To partialPaidSoFarDTO.Count - 1
                YYtheLabel = partialPaidSoFarDTO(i).t_amountProperty
                YYAmountEntered = YYtheLabel
                YYmakeDouble()
                YYpopulatePayment(returnPaidType(partialPaidSoFarDTO(i).t_paidByProperty))

                YYremainingTotal -= YYAmountEntered
                txtTotal_2.Text = String.Format("{0:C}", YYremainingTotal)
            Next
        End If

    End Sub


    ''' <summary>
    ''' Maps stored payment codes 0 to 4 to Cash, Visa, MasterCard, Amex and Eftpos. Any other code,
    ''' including a negative one, becomes "Cash".
    ''' </summary>
    Public Function returnPaidType(ByVal theIndex As Integer) As String
        Dim payString_ As String = "Cash"

        If theIndex = 0 Then ' cash 
            payString_ = "Cash"
        ElseIf theIndex = 1 Then
            payString_ = "Visa"
        ElseIf theIndex = 2 Then
            payString_ = "MasterCard"
        ElseIf theIndex = 3 Then
            payString_ = "Amex"
        ElseIf theIndex = 4 Then
            payString_ = "Eftpos"
        Else
            payString_ = "Cash"
        End If

        Return payString_
    End Function


    ''' <summary>
    ''' Parks the pay-table panel off-screen and shows the main panel again, along with the
    ''' bottom-right panel.
    ''' </summary>
    Public Sub showMainPanel_2()
        xPanel_PayTable.Location = New Point(5000, 5000)
        xPanel_Main.Visible = True
        pnlBottomRight.Visible = True
    End Sub


    ''' <summary>
    ''' Clears all YY payment-entry state and any collected terminal receipt text. It also sets the
    ''' remaining total to XXlblTotal, which the cash button and partial-payment replay then deduct
    ''' from.
    ''' </summary>
    Public Sub setTableOrderLabels()
        EFTPOSDetails = ""

        YYtheLabel = ""
        YYAmountEntered = 0.0
        YYDotEntered = 0
        YYpaymentMethod = ""
        YYallPayments = New List(Of DTO.Order.paymentDTO)
        YYEFTPOSOrderTotal = 0.0
        YYdoCreateOrder = 0
        YYdoNotExit = 0
        YYprocessIndex = 0

        lblAlreadyPaid_2.Text = ""

        'Print amount and amount paid
        YYremainingTotal = XXlblTotal
        lblTotal_2_2.Text = String.Format("{0:C}", XXlblTotal)
        txtTotal_2.Text = String.Format("{0:C}", XXlblTotal)
        txtAmountEntered_2.Text = String.Format("{0:C}", 0)
        txtChange_2.Text = String.Format("{0:C}", 0)
        YYmakeDouble()

    End Sub


    ''' <summary>
    ''' Creates the terminal adapter only on first use. The three event handlers are attached only
    ''' inside that branch, so repeated reads do not attach duplicate handlers. If attaching fails,
    ''' a message is shown and the adapter is still returned.
    ''' </summary>
    Private ReadOnly Property YYadapter As TerminalAdapter
        Get
            If YY_adapter Is Nothing Then
                YY_adapter = New TerminalAdapter(New Tyro.Integ.Domain.POSInformation("Simply POS", "Simply POS", "12.0.0", ""))

                Try
                    AddHandler YY_adapter.ReceiptReturned, AddressOf YYReceiptReturned
                    AddHandler YY_adapter.ErrorOccured, AddressOf YYErrorOccured
                    AddHandler YY_adapter.TransactionCompleted, AddressOf YYTransactionCompleted

                Catch ex As Exception
                    MessageBox.Show("An error has occurred while trying to connect with Tyro, more details: " + ex.Message)
                End Try
            End If

            Return YY_adapter
        End Get
    End Property


    ''' <summary>
    ''' A receipt that needs a signature is printed as a merchant copy with a signature line. Every
    ''' receipt's text, signed or not, is appended to EFTPOSDetails.
    ''' </summary>
    Private Sub YYReceiptReturned(ByVal receipt As Receipt)
        If receipt.IsSignatureRequired Then
            Dim cartDTO_ As New List(Of DTO.Cache.productsDTO)
            Dim tempDTO_ As New DTO.Cache.productsDTO
            tempDTO_.t_productProperty = receipt.Text & vbNewLine & vbNewLine & vbNewLine & "Customer Signature: .........................." & vbNewLine & vbNewLine & "** Merchant Copy **"
            cartDTO_.Add(tempDTO_)

            Common.doPrint.printTyroSignature(cartDTO_)
        End If

        EFTPOSDetails += receipt.Text & vbNewLine
    End Sub


    ''' <summary>
    ''' Every completed transaction is stored, whatever its result. The stored amount is
    ''' YYEFTPOSOrderTotal as set on the form, not a value read from the transaction.
    ''' </summary>
    Private Sub YYTransactionCompleted(ByVal transaction As Tyro.Integ.Domain.Transaction)
        Dim paymentDAO_ As New DAO.Order.orderDAOImpl
        Dim paymentTable As New DTO.Order.tyroDTO()

        paymentTable.t_amountProperty = YYEFTPOSOrderTotal
        paymentTable.t_statusProperty = transaction.Status
        paymentTable.t_resultProperty = transaction.Result
        paymentTable.t_auth_codeProperty = transaction.AuthorisationCode
        paymentTable.t_trans_refProperty = transaction.ReferenceNumber
        paymentTable.t_card_typeProperty = transaction.CardType
        paymentTable.t_gen_trans_idProperty = transaction.ID
        paymentDAO_.insertTyroTransaction(paymentTable)

        ' Only a result of exactly "APPROVED" adds the payment at YYprocessIndex. Any other result
        ' shows the result text and clears the entered amount.
        If transaction.Result = "APPROVED" Then
            YYEftposAddTo(YYprocessIndex)
        Else
            frmError.lblError.Text = "Eftpos transaction result: " & transaction.Result & ", please try again!"
            hideThenShow(0)
            YYdoClear()
            YYmakeDouble()
        End If
    End Sub


    ''' <summary>
    ''' Uses the same reset as a declined transaction. It shows the terminal's message and whether
    ''' the transaction had started, then clears the entered amount.
    ''' </summary>
    Private Sub YYErrorOccured(ByVal [error] As Tyro.Integ.Domain.[Error])
        frmError.lblError.Text = "Error while using EFTPOS! Try again!" & vbCrLf & String.Format("ERROR: {0} {1}Transaction Started: {2}", [error].ErrorMessage, Environment.NewLine, [error].TransactionStarted)
        hideThenShow(0)
        YYdoClear()
        YYmakeDouble()
    End Sub


    ''' <summary>
    ''' When barcodeFlag is 1, a click is handled as an Enter key press and no cash payment is
    ''' added.
    ''' </summary>
    Private Sub YYbtnCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCash_2_2.Click
        'Select amount
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        'Cash
        YYpopulatePayment("Cash")

        ' Deduct amt from total
        YYremainingTotal -= YYAmountEntered
        txtTotal_2.Text = String.Format("{0:C}", YYremainingTotal)

        ' Once the displayed remaining total is zero or less, the table is paid and doPay
        ' completes the sale.
        If txtTotal_2.Text <= 0.00 Then
            doPay()
            Exit Sub
        End If
    End Sub


End Class
