' Records the payments that settle a table's bill and handles the other buttons on the table-pay
' screen. The tender buttons take an amount, either the keypad entry or the whole remaining total,
' and check it against the remaining total. Card tenders send it to the PC EFTPOS control or the
' Tyro adapter, or record it straight away. Every recorded tender goes through YYpopulatePayment,
' which appends to YYallPayments, lowers YYremainingTotal and hands the list to XXallPayments once
' the bill is settled. Each handler first checks barcodeFlag, so a pending barcode scan is
' finished through enterKeyPressed instead of running the button's action.
Imports System.Data.SqlClient

Imports jalraTix.DTO.Product
Imports jalraTix.DTO.Customer
Imports jalraTix.DTO.Order
Imports jalraTix.DTO.Options
Imports jalraTix.DAO.Product
Imports jalraTix.DAO.Customer
Imports jalraTix.DAO.Order
Imports jalraTix.DAO.Options
Imports jalraTix.BUS.Order
Imports jalraTix.Common

Imports Tyro.Integ
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Payment"

    ' Variables to pass back result

#End Region

#Region "Payment"

#Region "************************************************************************************************************"
    '   MODULE B: Your variables go here...
    '       These are members which your class may need to maintain state.
    '   
#End Region

#End Region

    ''' <summary>
    ''' Pays by EFTPOS; the Visa, MasterCard and Amex handlers below follow the same steps and
    ''' differ only in the index values they set.
    ''' </summary>
    Private Sub YYbtnEftpos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEftpos_2_2.Click
        ' A pending barcode entry takes priority: the click acts as the Enter key and nothing is
        ' paid.
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        Dim amount As Double

        ' With nothing typed on the keypad, the whole remaining total becomes the amount and is
        ' copied back into the keypad state, so YYpopulatePayment later records that exact figure.
        If YYAmountEntered = 0 Then
            If Me.txtTotal_2.Text = "" Then Me.txtTotal_2.Text = "0"

            amount = Me.txtTotal_2.Text
            YYtheLabel = amount
            YYAmountEntered = YYtheLabel
            YYmakeDouble()
        Else
            amount = YYAmountEntered
        End If

        ' An amount above the remaining total is refused, and the keypad is cleared so the
        ' operator can type a new one.
        If amount > Me.txtTotal_2.Text Then
            frmInformation.lblInformation.Text = "Please enter an amount: " & vbCrLf & "- less than the remaining or equal to: " + CDbl(Me.txtTotal_2.Text).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))
            hideThenShow(1)
            YYdoClear()
            YYmakeDouble()
            Exit Sub
        End If

        'CBA
        If Common.Constants.optionsDTO.isPCEftposProperty = 1 Then
            ' Any exception while driving the PC EFTPOS control is reported as the control being
            ' missing, and no payment is recorded.
            Try
                ' PC EFTPOS
                YYprocessIndex = 0
                ' YYprocessIndex 0 matches the index YYEftposAddTo uses for "Eftpos"; processIndex
                ' 4 is this tender's value for the PC EFTPOS path, which Visa, MasterCard and Amex
                ' set to 5, 6 and 7.
                processIndex = 4
                pcEftpos.whereFrom = 1
                pcEftpos.AxCsdEft1.CutReceipt = False
                pcEftpos.AxCsdEft1.ReceiptAutoPrint = False
                pcEftpos.AxCsdEft1.TxnRef = RandomNumber(100000000, 1000)

                ' A positive amount is sent as transaction type "P"; zero or a negative amount is
                ' sent as "R".
                If amount > 0 Then
                    pcEftpos.AxCsdEft1.TxnType = "P"
                Else
                    pcEftpos.AxCsdEft1.TxnType = "R"
                End If

                pcEftpos.AxCsdEft1.AmtPurchase = Decimal.Parse(amount)
                pcEftpos.AxCsdEft1.AmtCash = Decimal.Parse(0)
                pcEftpos.AxCsdEft1.DoTransaction()

            Catch ex As Exception
                frmError.lblError.Text = "PC EFTPOS is not installed on this machine!" & vbCrLf & _
                "Disable this option in 'POS OPTIONS', then try again."
                Me.Hide()
                frmError.ShowDialog()
                Me.Show()
                Exit Sub
            End Try
        ElseIf Common.Constants.optionsDTO.isTyroProperty = 1 Then

            ' The amount is kept in YYEFTPOSOrderTotal so the Tyro result can be matched to it
            ' later; recording the payment is left to that later step.
            YYprocessIndex = 0
            YYEFTPOSOrderTotal = amount
            ' Tyro takes whole cents, so 12.50 becomes 1250.
            YYadapter.Purchase(Convert.ToInt32(Double.Parse(amount * 100)), 0)
        Else

            ' With neither terminal enabled, the payment is recorded at once under index 0.
            YYEftposAddTo(0)

        End If
    End Sub

    ''' <summary>
    ''' Opens the gift-voucher screen with the remaining total and records the voucher that was
    ''' added, if any.
    ''' </summary>
    Private Sub btnVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVoucher.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' The voucher count taken before the dialog shows whether the dialog added a voucher; an
        ' unchanged count means it was cancelled and nothing is recorded.
        Dim zedCounter As Integer = voucherToUse.Count

        frmGiftVouchers.orderRemaining = Me.txtTotal_2.Text

        hideThenShow(13)

        If voucherToUse.Count > zedCounter Then
            btnVoucher.Text = "Gift Voucher" & vbCrLf
            Dim voucherAmount As Double
            ' The button caption shows the sum of all vouchers used so far, for example 20 and 15
            ' give $35.00.
            For i = 0 To voucherToUse.Count - 1
                voucherAmount = voucherAmount + voucherToUse.Item(i).t_voucherAmountProperty
            Next

            btnVoucher.Text += String.Format("{0:C}", CDbl(voucherAmount))

            ' Get values from first phase
            YYtheLabel = voucherToUse.Item(voucherToUse.Count - 1).t_voucherAmountProperty
            ' Only the newest voucher's amount is recorded as this payment, because the earlier
            ' ones were recorded on earlier clicks.
            YYAmountEntered = YYtheLabel
            YYmakeDouble()

            YYpopulatePayment("Voucher")


            Me.txtTotal_2.Text = String.Format("{0:C}", CDbl(YYremainingTotal))

            ' A remaining total of zero or less means the voucher covered the bill, so payment is
            ' finalised.
            If Me.txtTotal_2.Text <= 0 Then
                doPay()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Pays by Visa: same steps as the EFTPOS button, with YYprocessIndex 1 and processIndex 5.
    ''' </summary>
    Private Sub YYbtnVisa_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnVisa_2.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Dim amount As Double

        If YYAmountEntered = 0 Then
            If Me.txtTotal_2.Text = "" Then Me.txtTotal_2.Text = "0"

            amount = Me.txtTotal_2.Text
            YYtheLabel = amount
            YYAmountEntered = YYtheLabel
            YYmakeDouble()
        Else
            amount = YYAmountEntered
        End If

        If amount > Me.txtTotal_2.Text Then
            frmInformation.lblInformation.Text = "Please enter an amount: " & vbCrLf & "- less than the remaining or equal to: " + CDbl(Me.txtTotal_2.Text).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))
            hideThenShow(1)
            YYdoClear()
            YYmakeDouble()
            Exit Sub
        End If

        'CBA
        If Common.Constants.optionsDTO.isPCEftposProperty = 1 Then
            Try
                ' PC EFTPOS
                YYprocessIndex = 1
                processIndex = 5
                pcEftpos.whereFrom = 1
                pcEftpos.AxCsdEft1.CutReceipt = False
                pcEftpos.AxCsdEft1.ReceiptAutoPrint = False
                pcEftpos.AxCsdEft1.TxnRef = RandomNumber(100000000, 1000)

                If amount > 0 Then
                    pcEftpos.AxCsdEft1.TxnType = "P"
                Else
                    pcEftpos.AxCsdEft1.TxnType = "R"
                End If

                pcEftpos.AxCsdEft1.AmtPurchase = Decimal.Parse(amount)
                pcEftpos.AxCsdEft1.AmtCash = Decimal.Parse(0)
                pcEftpos.AxCsdEft1.DoTransaction()

            Catch ex As Exception
                frmError.lblError.Text = "PC EFTPOS is not installed on this machine!" & vbCrLf & _
                "Disable this option in 'POS OPTIONS', then try again."
                Me.Hide()
                frmError.ShowDialog()
                Me.Show()
                Exit Sub
            End Try
        ElseIf Common.Constants.optionsDTO.isTyroProperty = 1 Then
            YYprocessIndex = 1
            YYEFTPOSOrderTotal = amount
            YYadapter.Purchase(Convert.ToInt32(Double.Parse(amount * 100)), 0)
        Else
            YYEftposAddTo(1)

        End If

    End Sub

    ''' <summary>
    ''' Pays by MasterCard: same steps as the EFTPOS button, with YYprocessIndex 2 and processIndex
    ''' 6.
    ''' </summary>
    Private Sub YYbtnMastercard_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnMastercard_2.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Dim amount As Double

        If YYAmountEntered = 0 Then
            If Me.txtTotal_2.Text = "" Then Me.txtTotal_2.Text = "0"

            amount = Me.txtTotal_2.Text
            YYtheLabel = amount
            YYAmountEntered = YYtheLabel
            YYmakeDouble()
        Else
            amount = YYAmountEntered
        End If

        If amount > Me.txtTotal_2.Text Then
            frmInformation.lblInformation.Text = "Please enter an amount: " & vbCrLf & "- less than the remaining or equal to: " + CDbl(Me.txtTotal_2.Text).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))
            hideThenShow(1)
            YYdoClear()
            YYmakeDouble()
            Exit Sub
        End If

        'CBA
        If Common.Constants.optionsDTO.isPCEftposProperty = 1 Then
            Try
                ' PC EFTPOS
                YYprocessIndex = 2
                processIndex = 6
                pcEftpos.whereFrom = 1
                pcEftpos.AxCsdEft1.CutReceipt = False
                pcEftpos.AxCsdEft1.ReceiptAutoPrint = False
                pcEftpos.AxCsdEft1.TxnRef = RandomNumber(100000000, 1000)

                If amount > 0 Then
                    pcEftpos.AxCsdEft1.TxnType = "P"
                Else
                    pcEftpos.AxCsdEft1.TxnType = "R"
                End If

                pcEftpos.AxCsdEft1.AmtPurchase = Decimal.Parse(amount)
                pcEftpos.AxCsdEft1.AmtCash = Decimal.Parse(0)
                pcEftpos.AxCsdEft1.DoTransaction()

            Catch ex As Exception
                frmError.lblError.Text = "PC EFTPOS is not installed on this machine!" & vbCrLf & _
                "Disable this option in 'POS OPTIONS', then try again."
                Me.Hide()
                frmError.ShowDialog()
                Me.Show()
                Exit Sub
            End Try
        ElseIf Common.Constants.optionsDTO.isTyroProperty = 1 Then
            YYprocessIndex = 2
            YYEFTPOSOrderTotal = amount
            YYadapter.Purchase(Convert.ToInt32(Double.Parse(amount * 100)), 0)
        Else

            YYEftposAddTo(2)

        End If

    End Sub

    ''' <summary>
    ''' Pays by Amex: same steps as the EFTPOS button, with YYprocessIndex 3 and processIndex 7.
    ''' </summary>
    Private Sub YYbtnAmex_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnAmex_2.Click


        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Dim amount As Double

        If YYAmountEntered = 0 Then
            If Me.txtTotal_2.Text = "" Then Me.txtTotal_2.Text = "0"

            amount = Me.txtTotal_2.Text
            YYtheLabel = amount
            YYAmountEntered = YYtheLabel
            YYmakeDouble()
        Else
            amount = YYAmountEntered
        End If

        If amount > Me.txtTotal_2.Text Then
            frmInformation.lblInformation.Text = "Please enter an amount: " & vbCrLf & "- less than the remaining or equal to: " + CDbl(Me.txtTotal_2.Text).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))
            hideThenShow(1)
            YYdoClear()
            YYmakeDouble()
            Exit Sub
        End If

        'CBA
        If Common.Constants.optionsDTO.isPCEftposProperty = 1 Then
            Try
                ' PC EFTPOS
                YYprocessIndex = 3
                processIndex = 7
                pcEftpos.whereFrom = 1
                pcEftpos.AxCsdEft1.CutReceipt = False
                pcEftpos.AxCsdEft1.ReceiptAutoPrint = False
                pcEftpos.AxCsdEft1.TxnRef = RandomNumber(100000000, 1000)

                If amount > 0 Then
                    pcEftpos.AxCsdEft1.TxnType = "P"
                Else
                    pcEftpos.AxCsdEft1.TxnType = "R"
                End If

                pcEftpos.AxCsdEft1.AmtPurchase = Decimal.Parse(amount)
                pcEftpos.AxCsdEft1.AmtCash = Decimal.Parse(0)
                pcEftpos.AxCsdEft1.DoTransaction()

            Catch ex As Exception
                frmError.lblError.Text = "PC EFTPOS is not installed on this machine!" & vbCrLf & _
                "Disable this option in 'POS OPTIONS', then try again."
                Me.Hide()
                frmError.ShowDialog()
                Me.Show()
                Exit Sub
            End Try
        ElseIf Common.Constants.optionsDTO.isTyroProperty = 1 Then
            YYprocessIndex = 3
            YYEFTPOSOrderTotal = amount
            YYadapter.Purchase(Convert.ToInt32(Double.Parse(amount * 100)), 0)
        Else

            YYEftposAddTo(3)

        End If

    End Sub

    ''' <summary>
    ''' Records a PayPal payment for the keypad amount, or for the whole remaining total if nothing
    ''' was typed.
    ''' </summary>
    Private Sub btnPayPal_2_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnPayPal_2.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        YYpopulatePayment("PayPal")
        ' YYpopulatePayment has already lowered the remaining total and left YYAmountEntered at
        ' zero, so this subtraction does not change it.
        YYremainingTotal = YYremainingTotal - YYAmountEntered
        Me.txtTotal_2.Text = String.Format("{0:C}", CDbl(YYremainingTotal))

        If Me.txtTotal_2.Text <= 0 Then
            doPay()
        End If

    End Sub

    ''' <summary>
    ''' Records a Charity payment in the same way as PayPal.
    ''' </summary>
    Private Sub btnCharity_2_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnCharity_2.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        YYpopulatePayment("Charity")
        YYremainingTotal = YYremainingTotal - YYAmountEntered
        Me.txtTotal_2.Text = String.Format("{0:C}", CDbl(YYremainingTotal))

        If Me.txtTotal_2.Text <= 0 Then
            doPay()
        End If

    End Sub

    ''' <summary>
    ''' Picks a customer for the table and, if that customer has a loyalty discount and the table
    ''' had none before, spreads the discount over the table's open orders.
    ''' </summary>
    Private Sub btnSearchCustomersTable_Click(sender As Object, e As EventArgs) Handles btnSearchCustomersTable.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        frmSearch.fromHomepage = 1
        selectCustomer = 0
        frmSearch.isCustomer = 1
        frmSearch.isCustomerMain = 1

        ' The search form sets selectCustomer when a customer is chosen; the flags set above are
        ' reset once it closes.
        hideThenShow(4)

        frmSearch.isCustomerMain = 0
        frmSearch.fromHomepage = 0

        If selectCustomer > 0 Then
            Dim alreadyDiscounted As Integer = 0

            ' A zero discount before the customer is loaded means no loyalty discount is on the
            ' table yet, so one is applied only when the new customer brings one.
            If customerDiscount = 0 Then alreadyDiscounted = 1

            populateCustomer("", selectCustomer)

            If customerDiscount > 0 And alreadyDiscounted = 1 Then
                ' Get already made order
                Dim orderDAO As New orderDAOImpl()

                Dim orderDTO As New List(Of paymentRestaurantDTO)()

                orderDTO = orderDAO.getRestaurantTotalOrder("TABLE: " & getTableName(TableTakeawaySelected), 0)

                ' Apply Discount
                ' Get to total price of the order 
                Dim orderTotal As Double = getTableTotal(TableTakeawaySelected, "")

                ' Apply the discount
                Dim discount As Double = orderTotal * customerDiscount / 100

                ' The discount is a percentage of the table total: a 10% customer on a 150.00
                ' table gives 15.00.
                If Not discount = 0 Then

                    If Not orderDTO.Count < 1 Then
                        For i = 0 To orderDTO.Count - 1
                            ' Each order keeps at least 1 of its total. For a 30.00 discount over
                            ' orders of 20.00 and 50.00, the first order gets 19.00, leaving
                            ' 11.00, and the second order takes the 11.00 and ends the loop.
                            If orderDTO.Item(i).orderTotalProperty - 1 > discount Then
                                orderDAO.addDiscountToOrder(orderDTO.Item(i).OrderIDProperty, discount)
                                Exit For
                            Else
                                orderDAO.addDiscountToOrder(orderDTO.Item(i).OrderIDProperty, orderDTO.Item(i).orderTotalProperty - 1)
                                discount = discount - (orderDTO.Item(i).orderTotalProperty - 1)
                            End If

                        Next
                    End If


                    Dim discountNote = "By: " & theStaffName & ":: " & "**Loyalty - " & btnSearchCustomersTable.Text.Trim() & " : " & customerDiscount & "%."
                    ' The note goes on the first order; an exception, such as from an empty order
                    ' list, is ignored so that the refresh below still runs.
                    Try
                        orderDAO.addOrderDiscountNote(orderDTO.Item(0).OrderIDProperty, discountNote)
                    Catch ex As Exception
                    End Try


                    populateTableOptions()
                    doClearTablePay()

                    XXorderDTO = orderDAO.getRestaurantTotalOrder("TABLE: " & getTableName(TableTakeawaySelected), 0)


                    ' Moving the panel far off-screen hides the table options while the totals are
                    ' reloaded.
                    Me.xPanel_TableOptions.Location = New System.Drawing.Point(5000, 5000)

                    XXlblTotal = getTableTotal(TableTakeawaySelected, "")
                    setTableOrderLabels()
                End If
            End If

        End If

        selectCustomer = 0
    End Sub

    ''' <summary>
    ''' Records a Loyalty payment in the same way as PayPal.
    ''' </summary>
    Private Sub btnLoyalty_2_Click(ByVal sender As System.Object, _
           ByVal e As System.EventArgs) Handles btnLoyalty_2.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        YYpopulatePayment("Loyalty")
        YYremainingTotal = YYremainingTotal - YYAmountEntered
        Me.txtTotal_2.Text = String.Format("{0:C}", CDbl(YYremainingTotal))

        If Me.txtTotal_2.Text <= 0 Then
            doPay()
        End If

    End Sub

    ''' <summary>
    ''' Clears the keypad and payment state, then replays every payment already saved for this
    ''' table, rebuilding the payment list and the remaining total without any new entry.
    ''' </summary>
    Private Sub btnClearLast_2_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnClearLast_2.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        YYdoClear()

        If partialPaidSoFarDTO.Count > 0 Then

            ' Each saved amount is loaded as if typed, so YYpopulatePayment records it under the
            ' method name that returnPaidType gives for its stored code.
            For i = 0 To partialPaidSoFarDTO.Count - 1

                YYtheLabel = partialPaidSoFarDTO.Item(i).t_amountProperty
                YYAmountEntered = CDbl(YYtheLabel)
                YYmakeDouble()

                YYpopulatePayment(returnPaidType(partialPaidSoFarDTO.Item(i).t_paidByProperty))
                YYremainingTotal = YYremainingTotal - YYAmountEntered
                Me.txtTotal_2.Text = String.Format("{0:C}", CDbl(YYremainingTotal))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Adds a tip to the table's first order; the operator must be logged in first.
    ''' </summary>
    Private Sub btnTableAddTips_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTableAddTips.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' goBackAfterLogin 9 marks this action so it can be resumed once login succeeds.
        If Common.Constants.isLoggedIn = 0 Then
            goBackAfterLogin = 9
            showLogin()
            Exit Sub
        End If

        hideThenShow(14)

        Dim tipsApplied As Double = 0
        ' Only a positive amount from the tips dialog is applied; zero or a cancelled dialog
        ' changes nothing.
        If frmTips.theAmount > 0 Then tipsApplied = frmTips.theAmount

        If tipsApplied > 0 Then
            Dim orderIssueID As Integer = 0
            Dim orderDAO As New orderDAOImpl()
            Dim orderDTO As New List(Of paymentRestaurantDTO)()

            orderDTO = orderDAO.getRestaurantTotalOrder("TABLE: " & getTableName(TableTakeawaySelected), 0)
            ' If the table has no open orders, order ID 0 is passed on.
            If orderDTO.Count > 0 Then orderIssueID = orderDTO.Item(0).OrderIDProperty

            orderDAO.addTips(orderIssueID, tipsApplied)

            populateTableOptions()
        End If
    End Sub

    ''' <summary>
    ''' Clears any half-entered payment before the split-bill view is shown and filled.
    ''' </summary>
    Private Sub btnSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSplit.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        YYdoClear()
        showSplitBill()
        populateSplitBill()
    End Sub

    ''' <summary>
    ''' Leaves the pay screen and returns to table selection, unless the floor plan is already
    ''' showing at its centred position.
    ''' </summary>
    Private Sub btnCancelTablePay_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnCancelTablePay.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' CLEAR AND GO BACK TO FLOOR PLAN
        If Me.xPanel_Floor.Location = New System.Drawing.Point(CInt((Common.Constants.screenSize / 2) - 487), 82) Then
            Exit Sub
        End If

        ' The pay panel is moved off-screen and its state cleared before going back, so the next
        ' table starts with no leftover payments.
        Me.xPanel_PayTable.Location = New System.Drawing.Point(5000, 5000)
        doClearTablePay()
        selectTableTakeaway()
    End Sub

    ''' <summary>
    ''' Records a card payment under the method name for the index (0 Eftpos, 1 Visa, 2 MasterCard,
    ''' 3 Amex) and finalises once nothing is owed; any other index records nothing.
    ''' </summary>
    Public Sub YYEftposAddTo(ByVal index As Integer)

        If index = 0 Then
            YYpopulatePayment("Eftpos")
        ElseIf index = 1 Then
            YYpopulatePayment("Visa")
        ElseIf index = 2 Then
            YYpopulatePayment("MasterCard")
        ElseIf index = 3 Then
            YYpopulatePayment("Amex")
        End If

        ' A positive remaining total sets YYdoNotExit so the pay screen stays open for the next
        ' tender.
        If CDbl(Me.txtTotal_2.Text) > 0 Then
            YYdoNotExit = 1
        Else
            doPay()
        End If

    End Sub

    ''' <summary>
    ''' Appends one payment to YYallPayments and lowers YYremainingTotal; callers must set
    ''' YYAmountEntered first, and zero means pay the whole remaining total.
    ''' </summary>
    Public Sub YYpopulatePayment(ByVal paymentType As String)

        ' The whole-remaining branch zeroes the remaining total but does not update txtTotal_2,
        ' the keypad or the paid label; callers refresh the total display themselves.
        If YYAmountEntered = 0 Then
            Dim paymentDTO1 As New paymentDTO
            paymentDTO1.paidProperty = YYremainingTotal
            paymentDTO1.t_paymentMethodProperty = paymentType
            YYallPayments.Add(paymentDTO1)
            YYremainingTotal = 0
        Else

            Dim paymentDTO1 As New paymentDTO
            paymentDTO1.paidProperty = YYAmountEntered
            paymentDTO1.t_paymentMethodProperty = paymentType
            YYallPayments.Add(paymentDTO1)
            ' For example, 40.00 entered against 100.00 owed leaves 60.00 and shows $60.00.
            YYremainingTotal = YYremainingTotal - YYAmountEntered
            Me.txtTotal_2.Text = String.Format("{0:C}", CDbl(YYremainingTotal))

            ' The first payment starts the paid label, and later ones are added after a comma, as
            ' in "Visa: $40.00, Eftpos: $60.00".
            If lblAlreadyPaid_2.Text = "" Or lblAlreadyPaid_2.Text = "$0.00" Then
                Me.lblAlreadyPaid_2.Text = paymentType & ": " & String.Format("{0:C}", YYAmountEntered)
            Else
                Me.lblAlreadyPaid_2.Text = Me.lblAlreadyPaid_2.Text & ", " & paymentType & ": " & String.Format("{0:C}", YYAmountEntered)
            End If

            ' The keypad is reset after each partial payment, so the next tender starts from an
            ' empty entry.
            YYtheLabel = ""
            YYAmountEntered = 0
            YYDotEntered = 0
            YYmakeDouble()
        End If


        ' A remaining total of 0.50 or less counts as settled, so payments are handed on even when
        ' up to 50 cents is still owed.
        If YYremainingTotal <= 0.5 Then


            ' An overpayment is taken off the last payment and given as change: 50.00 paid against
            ' 30.00 owed leaves -20.00, so that payment is recorded as 30.00 and the change is
            ' 20.00.
            If YYremainingTotal < 0 Then
                Dim paymentDTO1 As DTO.Order.paymentDTO


                paymentDTO1 = YYallPayments.Item(YYallPayments.Count - 1)
                paymentDTO1.paidProperty = paymentDTO1.paidProperty + YYremainingTotal

                Try
                    Me.XXchangeFromSplit = YYremainingTotal * -1
                Catch ex As Exception

                End Try

            End If

            ' The settled list is handed to XXallPayments, and YYdoNotExit is cleared so the pay
            ' screen may close.
            Me.XXallPayments = Me.YYallPayments
            YYdoNotExit = 0

        End If
    End Sub

    ''' <summary>
    ''' Adds a decimal point to the keypad entry.
    ''' </summary>
    Private Sub YYbtn_Dot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Dot_2.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        YYDotEntered = YYDotEntered + 1

        ' Only the first dot is added, so repeated presses cannot make an entry like "1.2.3".
        If YYDotEntered = 1 Then
            YYtheLabel = YYtheLabel & "."
            ' A lone "." is not copied into YYAmountEntered because it is not a number; the amount
            ' updates once a digit follows.
            If Not YYtheLabel = "." Then
                YYAmountEntered = YYtheLabel
            End If
        End If

        YYmakeDouble()

    End Sub

End Class
