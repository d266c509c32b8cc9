' Handles paying an order that has been split into up to four bills. There are two flows: a full
' split, where every bill is settled before the order closes, and a partial payment that records
' one bill's items as paid. splitLevelSelected picks the bill, lblSplitSelectedBill holds its
' amount, and theMainDG1 to theMainDG4 hold its items. Card payments go to a terminal when the
' isPCEftposProperty or isTyroProperty option is on, and processIndex records which flow started
' the charge (8 for split, 9 for partial). Without a terminal the payment is recorded at once, and
' each recorded amount is subtracted from YYremainingTotal and shown in txtTotal_2.
Imports System.Data.SqlClient
Imports System.Drawing.Image
Imports System.Drawing

Imports System
Imports System.Collections.Generic
Imports System.Security.Cryptography
Imports System.Management
Imports jalraTix.DTO.Order
Imports jalraTix.DTO.Product
Imports jalraTix.DTO.About
Imports jalraTix.DTO.eWay
Imports jalraTix.DTO.Reports
Imports jalraTix.DTO.Till
Imports jalraTix.DTO.Outlet
Imports jalraTix.DTO.User
Imports jalraTix.DTO.Common
Imports jalraTix.DAO.Product
Imports jalraTix.DAO.Order
Imports jalraTix.DAO.About
Imports jalraTix.DAO.eWay
Imports jalraTix.DAO.Till
Imports jalraTix.DAO.Outlet
Imports jalraTix.DAO.User
Imports jalraTix.DAO.Common
Imports System.Security.Permissions
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "TYRO EFTPOS"
#End Region

#Region "SPLIT BILL"

    ''' <summary>
    ''' Starts paying the selected split bill by the given method. The method name is stored in
    ''' splitBillPaidBy so doSplitPayAfterEftpos can log it later. When a terminal branch runs, the
    ''' bill is not marked paid here.
    ''' </summary>
    Public Sub doSplitPay(ByVal paidBy As String)
        splitBillPaidBy = paidBy

        ' Cash never touches a terminal, and neither does a card when both terminal options are
        ' off; both go straight to recording the payment.
        If paidBy <> "Cash" Then
            If Common.Constants.optionsDTO.isPCEftposProperty = 1 Then
                Try
                    ' processIndex 8 tags the terminal transaction as a split-bill payment, unlike
                    ' the partial-pay buttons, which use 9.
                    processIndex = 8
                    pcEftpos.whereFrom = 1
                    pcEftpos.AxCsdEft1.CutReceipt = False
                    pcEftpos.AxCsdEft1.ReceiptAutoPrint = False
                    ' Each transaction gets a fresh reference from RandomNumber, so repeated
                    ' charges of the same amount carry different references.
                    pcEftpos.AxCsdEft1.TxnRef = RandomNumber(100000000, 1000)
                    ' The label text is compared as a number. A positive bill is sent as a
                    ' purchase ("P"); zero or a negative amount is sent as "R".
                    If lblSplitSelectedBill.Text > 0 Then
                        pcEftpos.AxCsdEft1.TxnType = "P"
                    Else
                        pcEftpos.AxCsdEft1.TxnType = "R"
                    End If
                    pcEftpos.AxCsdEft1.AmtPurchase = Decimal.Parse(CDbl(lblSplitSelectedBill.Text))
                    pcEftpos.AxCsdEft1.AmtCash = Decimal.Parse(0)
                    pcEftpos.AxCsdEft1.DoTransaction()
                Catch ex As Exception
                    frmError.lblError.Text = "PC EFTPOS is not installed on this machine!" + vbNewLine + "Disable this option in 'POS OPTIONS', then try again."
                    Me.Hide()
                    frmError.ShowDialog()
                    Me.Show()
                    Return
                End Try
            ElseIf Common.Constants.optionsDTO.isTyroProperty = 1 Then
                processIndex = 8
                ' The amount goes to the adapter in whole cents. A bill label of 12.50 becomes
                ' 1250, and EFTPOSOrderTotal keeps the unscaled 12.50.
                EFTPOSOrderTotal = CDbl(lblSplitSelectedBill.Text)
                adapter.Purchase(Convert.ToInt32(Double.Parse((lblSplitSelectedBill.Text * 100))), 0)
            Else
                doSplitPayAfterEftpos()
            End If
        Else
            doSplitPayAfterEftpos()
        End If
    End Sub

    ''' <summary>
    ''' Marks the selected bill button paid and records its amount and method. Once no unpaid
    ''' visible bill remains, it replays every recorded split against the remaining total.
    ''' </summary>
    Public Sub doSplitPayAfterEftpos()
        ' Only levels 1 to 4 have a button. The button turns green and reads PAID only if it did
        ' not already say PAID.
        If splitLevelSelected = 1 Then
            If btnBill_1.Text <> "PAID" Then
                btnBill_1.BackColor = Color.FromArgb(132, 196, 71)
                btnBill_1.Text = "PAID"
            End If
        ElseIf splitLevelSelected = 2 Then
            If btnBill_2.Text <> "PAID" Then
                btnBill_2.BackColor = Color.FromArgb(132, 196, 71)
                btnBill_2.Text = "PAID"
            End If
        ElseIf splitLevelSelected = 3 Then
            If btnBill_3.Text <> "PAID" Then
                btnBill_3.BackColor = Color.FromArgb(132, 196, 71)
                btnBill_3.Text = "PAID"
            End If
        ElseIf splitLevelSelected = 4 Then
            If btnBill_4.Text <> "PAID" Then
                btnBill_4.BackColor = Color.FromArgb(132, 196, 71)
                btnBill_4.Text = "PAID"
            End If
        End If
        ' The split is appended to splitPay whether or not the button was already marked, so the
        ' list holds one entry per call.
        Dim spDTO As splitPayDTO = New splitPayDTO
        spDTO.t_amountProperty = lblSplitSelectedBill.Text
        spDTO.t_paidByProperty = splitBillPaidBy
        splitPay.Add(spDTO)
        ' A bill counts as settled if its button says PAID or is hidden. An order split two ways
        ' therefore completes once buttons 1 and 2 are paid, with 3 and 4 hidden.
        If (btnBill_1.Text = "PAID") Or (btnBill_1.Visible = False) Then
            If (btnBill_2.Text = "PAID") Or (btnBill_2.Visible = False) Then
                If (btnBill_3.Text = "PAID") Or (btnBill_3.Visible = False) Then
                    If (btnBill_4.Text = "PAID") Or (btnBill_4.Visible = False) Then
                        ' Each recorded split is applied in the order it was added. An order of
                        ' 100 paid as 60 then 40 takes YYremainingTotal from 100 to 40 to 0, and
                        ' txtTotal_2 shows the currency-formatted value after each step.
                        For i As Integer = 0 To splitPay.Count - 1 Step 1
                            YYtheLabel = splitPay(i).t_amountProperty
                            YYAmountEntered = splitPay(i).t_amountProperty
                            YYmakeDouble()
                            YYpopulatePayment(splitPay(i).t_paidByProperty)
                            YYremainingTotal = YYremainingTotal - YYAmountEntered
                            txtTotal_2.Text = String.Format("{0:C}", YYremainingTotal)

                        Next
                        ' Only when the shown remaining total is zero or less is the pay table
                        ' refreshed and doPay called to finish the order. A shortfall leaves the
                        ' order open.
                        If txtTotal_2.Text <= 0 Then
                            Me.showPayTableOrder()
                            doPay()
                        End If

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cash partial payment. While barcodeFlag is 1 the click is handled as an Enter key press
    ''' instead. Otherwise the drawer opens first, and payThisOnly then applies its own refusal
    ''' checks.
    ''' </summary>
    Private Sub btnPartialPay_Click(sender As Object, e As EventArgs) Handles btnPartialPay.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            Common.mainFunctions.opendrawer() 'open me the drawer
            payThisOnlyString = "Cash"
            payThisOnly()
        End If
    End Sub

    ''' <summary>
    ''' Card partial payment. The button only sets payThisOnlyString; the amount comes from
    ''' lblSplitSelectedBill as in the other card buttons.
    ''' </summary>
    Private Sub btnPartialPayVisa_Click(sender As Object, e As EventArgs) Handles btnPartialPayVisa.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Return
        Else
            payThisOnlyString = "Visa"
        End If

        ' A bill that payThisOnly refuses is refused before a terminal charges the card for it.
        If (Common.Constants.optionsDTO.isPCEftposProperty = 1 Or Common.Constants.optionsDTO.isTyroProperty = 1) AndAlso isPartialPayRefused() Then
            Return
        End If
        ' With a terminal option on, only the terminal transaction starts here (processIndex 9),
        ' and payThisOnly is not called in this method. Without one, the drawer opens and the
        ' items are recorded as paid at once.
        If Common.Constants.optionsDTO.isPCEftposProperty = 1 Then
            Try
                processIndex = 9
                pcEftpos.whereFrom = 1
                pcEftpos.AxCsdEft1.CutReceipt = False
                pcEftpos.AxCsdEft1.ReceiptAutoPrint = False
                pcEftpos.AxCsdEft1.TxnRef = RandomNumber(100000000, 1000)
                If lblSplitSelectedBill.Text > 0 Then
                    pcEftpos.AxCsdEft1.TxnType = "P"
                Else
                    pcEftpos.AxCsdEft1.TxnType = "R"
                End If
                pcEftpos.AxCsdEft1.AmtPurchase = Decimal.Parse(CDbl(lblSplitSelectedBill.Text))
                pcEftpos.AxCsdEft1.AmtCash = Decimal.Parse(0)
                pcEftpos.AxCsdEft1.DoTransaction()
            Catch ex As Exception
                frmError.lblError.Text = "PC EFTPOS is not installed on this machine!" + vbNewLine + "Disable this option in 'POS OPTIONS', then try again."
                Me.Hide()
                frmError.ShowDialog()
                Me.Show()
                Return
            End Try
        ElseIf Common.Constants.optionsDTO.isTyroProperty = 1 Then
            processIndex = 9
            EFTPOSOrderTotal = CDbl(lblSplitSelectedBill.Text)
            ' The amount is in cents, so a bill of 8.40 is sent as 840.
            adapter.Purchase(Convert.ToInt32(Double.Parse((lblSplitSelectedBill.Text * 100))), 0)
        Else
            Common.mainFunctions.opendrawer() 'open me the drawer
            payThisOnly()
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the other card buttons, with MasterCard stored as the method.
    ''' </summary>
    Private Sub btnPartialPayMastercard_Click(sender As Object, e As EventArgs) Handles btnPartialPayMastercard.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Return
        Else
            payThisOnlyString = "MasterCard"
        End If

        ' A bill that payThisOnly refuses is refused before a terminal charges the card for it.
        If (Common.Constants.optionsDTO.isPCEftposProperty = 1 Or Common.Constants.optionsDTO.isTyroProperty = 1) AndAlso isPartialPayRefused() Then
            Return
        End If
        If Common.Constants.optionsDTO.isPCEftposProperty = 1 Then
            Try
                processIndex = 9
                pcEftpos.whereFrom = 1
                pcEftpos.AxCsdEft1.CutReceipt = False
                pcEftpos.AxCsdEft1.ReceiptAutoPrint = False
                pcEftpos.AxCsdEft1.TxnRef = RandomNumber(100000000, 1000)
                If lblSplitSelectedBill.Text > 0 Then
                    pcEftpos.AxCsdEft1.TxnType = "P"
                Else
                    pcEftpos.AxCsdEft1.TxnType = "R"
                End If
                pcEftpos.AxCsdEft1.AmtPurchase = Decimal.Parse(CDbl(lblSplitSelectedBill.Text))
                pcEftpos.AxCsdEft1.AmtCash = Decimal.Parse(0)
                pcEftpos.AxCsdEft1.DoTransaction()
            Catch ex As Exception
                frmError.lblError.Text = "PC EFTPOS is not installed on this machine!" + vbNewLine + "Disable this option in 'POS OPTIONS', then try again."
                Me.Hide()
                frmError.ShowDialog()
                Me.Show()
                Return
            End Try
        ElseIf Common.Constants.optionsDTO.isTyroProperty = 1 Then
            processIndex = 9
            EFTPOSOrderTotal = CDbl(lblSplitSelectedBill.Text)
            adapter.Purchase(Convert.ToInt32(Double.Parse((lblSplitSelectedBill.Text * 100))), 0)
        Else
            Common.mainFunctions.opendrawer() 'open me the drawer
            payThisOnly()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the other card buttons, with Amex stored as the method.
    ''' </summary>
    Private Sub btnPartialPayAmex_Click(sender As Object, e As EventArgs) Handles btnPartialPayAmex.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Return
        Else
            payThisOnlyString = "Amex"
        End If

        ' A bill that payThisOnly refuses is refused before a terminal charges the card for it.
        If (Common.Constants.optionsDTO.isPCEftposProperty = 1 Or Common.Constants.optionsDTO.isTyroProperty = 1) AndAlso isPartialPayRefused() Then
            Return
        End If
        If Common.Constants.optionsDTO.isPCEftposProperty = 1 Then
            Try
                processIndex = 9
                pcEftpos.whereFrom = 1
                pcEftpos.AxCsdEft1.CutReceipt = False
                pcEftpos.AxCsdEft1.ReceiptAutoPrint = False
                pcEftpos.AxCsdEft1.TxnRef = RandomNumber(100000000, 1000)
                If lblSplitSelectedBill.Text > 0 Then
                    pcEftpos.AxCsdEft1.TxnType = "P"
                Else
                    pcEftpos.AxCsdEft1.TxnType = "R"
                End If
                pcEftpos.AxCsdEft1.AmtPurchase = Decimal.Parse(CDbl(lblSplitSelectedBill.Text))
                pcEftpos.AxCsdEft1.AmtCash = Decimal.Parse(0)
                pcEftpos.AxCsdEft1.DoTransaction()
            Catch ex As Exception
                frmError.lblError.Text = "PC EFTPOS is not installed on this machine!" + vbNewLine + "Disable this option in 'POS OPTIONS', then try again."
                Me.Hide()
                frmError.ShowDialog()
                Me.Show()
                Return
            End Try
        ElseIf Common.Constants.optionsDTO.isTyroProperty = 1 Then
            processIndex = 9
            EFTPOSOrderTotal = CDbl(lblSplitSelectedBill.Text)
            adapter.Purchase(Convert.ToInt32(Double.Parse((lblSplitSelectedBill.Text * 100))), 0)
        Else
            Common.mainFunctions.opendrawer() 'open me the drawer
            payThisOnly()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the other card buttons, with Eftpos stored as the method.
    ''' </summary>
    Private Sub btnPartialPayEftpos_Click(sender As Object, e As EventArgs) Handles btnPartialPayEftpos.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Return
        Else
            payThisOnlyString = "Eftpos"
        End If

        ' A bill that payThisOnly refuses is refused before a terminal charges the card for it.
        If (Common.Constants.optionsDTO.isPCEftposProperty = 1 Or Common.Constants.optionsDTO.isTyroProperty = 1) AndAlso isPartialPayRefused() Then
            Return
        End If
        If Common.Constants.optionsDTO.isPCEftposProperty = 1 Then
            Try
                processIndex = 9
                pcEftpos.whereFrom = 1
                pcEftpos.AxCsdEft1.CutReceipt = False
                pcEftpos.AxCsdEft1.ReceiptAutoPrint = False
                pcEftpos.AxCsdEft1.TxnRef = RandomNumber(100000000, 1000)
                If lblSplitSelectedBill.Text > 0 Then
                    pcEftpos.AxCsdEft1.TxnType = "P"
                Else
                    pcEftpos.AxCsdEft1.TxnType = "R"
                End If
                pcEftpos.AxCsdEft1.AmtPurchase = Decimal.Parse(CDbl(lblSplitSelectedBill.Text))
                pcEftpos.AxCsdEft1.AmtCash = Decimal.Parse(0)
                pcEftpos.AxCsdEft1.DoTransaction()
            Catch ex As Exception
                frmError.lblError.Text = "PC EFTPOS is not installed on this machine!" + vbNewLine + "Disable this option in 'POS OPTIONS', then try again."
                Me.Hide()
                frmError.ShowDialog()
                Me.Show()
                Return
            End Try
        ElseIf Common.Constants.optionsDTO.isTyroProperty = 1 Then
            processIndex = 9
            EFTPOSOrderTotal = CDbl(lblSplitSelectedBill.Text)
            adapter.Purchase(Convert.ToInt32(Double.Parse((lblSplitSelectedBill.Text * 100))), 0)
        Else
            Common.mainFunctions.opendrawer() 'open me the drawer
            payThisOnly()
        End If
    End Sub

    ''' <summary>
    ''' Whether payThisOnly refuses the selected bill: an empty bill, or one that is the whole order
    ''' or leaves no items. The card buttons ask it before a terminal charges the card.
    ''' </summary>
    Private Function isPartialPayRefused() As Boolean
        ' The empty-bill check covers only levels 1 to 4. Any other splitLevelSelected value skips
        ' it and goes on to the total checks.
        If splitLevelSelected = 1 Then
            ' An empty selected bill is refused without a message.
            If theMainDG1.Count = 0 Then
                Return True
            End If
        ElseIf splitLevelSelected = 2 Then
            If theMainDG2.Count = 0 Then
                Return True
            End If
        ElseIf splitLevelSelected = 3 Then
            If theMainDG3.Count = 0 Then
                Return True
            End If
        ElseIf splitLevelSelected = 4 Then
            If theMainDG4.Count = 0 Then
                Return True
            End If
        End If

        ' A bill equal to the whole order total is refused, since only partial payments go through
        ' payThisOnly.
        If CDbl(lblSplitSelectedBill.Text) = CDbl(lblSplitOrderTotal.Text) Then
            ' For example, an order total of 50 with a selected bill of 50 is refused, while a
            ' bill of 20 passes. The values are parsed from the label text, so a label that cannot
            ' be converted throws.
            frmInformation.lblInformation.Text = "Only partial payments are allowed."
            hideThenShow(1)
            Return True
        End If

        ' An empty theMainDG list also refuses the bill, with the same message.
        If CDbl(lblSplitSelectedBill.Text) = CDbl(lblSplitOrderTotal.Text) Or theMainDG.Count = 0 Then
            frmInformation.lblInformation.Text = "Only partial payments are allowed."
            hideThenShow(1)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Records every item of the selected bill as paid by one method, then deducts the bill amount
    ''' from the remaining total. Refused bills change nothing.
    ''' </summary>
    Public Sub payThisOnly()
        If isPartialPayRefused() Then
            Return
        End If

        Dim theArray As List(Of partialPayDTO) = New List(Of partialPayDTO)

        ' Method codes: Cash is 0, and the four card strings map to 1 through 4. Any other
        ' payThisOnlyString value keeps the default 0.
        Dim paidByWhat As Integer = 0
        If payThisOnlyString = "Cash" Then
            paidByWhat = 0
        ElseIf payThisOnlyString = "Visa" Then
            paidByWhat = 1
        ElseIf payThisOnlyString = "MasterCard" Then
            paidByWhat = 2
        ElseIf payThisOnlyString = "Amex" Then
            paidByWhat = 3
        ElseIf payThisOnlyString = "Eftpos" Then
            paidByWhat = 4
        End If

        ' One partialPayDTO is built per order item ID in the selected bill, all with the same
        ' method code. A level outside 1 to 4 leaves theArray empty.
        If splitLevelSelected = 1 Then
            For i As Integer = 0 To theMainDG1.Count - 1 Step 1
                Dim pp1 As partialPayDTO = New partialPayDTO
                pp1.t_IDProperty = theMainDG1(i).t_orderItemIDProperty
                pp1.t_paidByProperty = paidByWhat
                theArray.Add(pp1)
            Next
        ElseIf splitLevelSelected = 2 Then
            For i As Integer = 0 To theMainDG2.Count - 1 Step 1
                Dim pp2 As partialPayDTO = New partialPayDTO
                pp2.t_IDProperty = theMainDG2(i).t_orderItemIDProperty
                pp2.t_paidByProperty = paidByWhat
                theArray.Add(pp2)
            Next
        ElseIf splitLevelSelected = 3 Then
            For i As Integer = 0 To theMainDG3.Count - 1 Step 1
                Dim pp3 As partialPayDTO = New partialPayDTO
                pp3.t_IDProperty = theMainDG3(i).t_orderItemIDProperty
                pp3.t_paidByProperty = paidByWhat
                theArray.Add(pp3)
            Next
        ElseIf splitLevelSelected = 4 Then
            For i As Integer = 0 To theMainDG4.Count - 1 Step 1
                Dim pp4 As partialPayDTO = New partialPayDTO
                pp4.t_IDProperty = theMainDG4(i).t_orderItemIDProperty
                pp4.t_paidByProperty = paidByWhat
                theArray.Add(pp4)
            Next
        End If

        ' Nothing is saved or deducted unless at least one item was collected.
        If theArray.Count > 0 Then
            Dim ord As orderDAOImpl = New orderDAOImpl
            ' The whole batch of item IDs goes to orderDAOImpl.addPartialPay in one call.
            ord.addPartialPay(theArray)

            ' The bill amount is deducted from YYremainingTotal only after the items are saved.
            ' For example, a remaining 100 with a bill of 35 leaves 65 in txtTotal_2.
            YYtheLabel = CDbl(lblSplitSelectedBill.Text)
            YYAmountEntered = YYtheLabel
            YYmakeDouble()
            YYpopulatePayment(payThisOnlyString)
            YYremainingTotal = YYremainingTotal - YYAmountEntered
            txtTotal_2.Text = String.Format("{0:C}", YYremainingTotal)

            showPayTableOrder()
        End If
    End Sub



    ''' <summary>
    ''' Opens the calculator seeded with the split order total. As with the pay buttons, barcodeFlag
    ''' 1 turns the click into an Enter key press.
    ''' </summary>
    Private Sub btnCalculator_Click(sender As Object, e As EventArgs) Handles btnCalculator.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Return
        End If
        ' orderTotal receives the label text as it is, before hideThenShow(18) shows the
        ' calculator.
        frmCalculator.orderTotal = lblSplitOrderTotal.Text
        hideThenShow(18)
    End Sub


#End Region

End Class
