' Handles the main sales form's payment buttons and card-terminal callbacks, plus button shaping
' and a background holiday-flag check. Each payment button adds a processed line to the shared
' eftposDTO list and then calls calculatePaymentRemainingEtc. The card buttons either record the
' payment directly or hand it to a PC EFTPOS control or a Tyro TerminalAdapter. For the Tyro path,
' processIndex and EFTPOSOrderTotal are set before Purchase and read back in TransactionCompleted,
' which decides how to finish the sale. checkAlwaysLoop runs keepLooping once a minute, and
' keepLooping marshals itself onto the UI thread before it reads or writes the shared holiday
' flag.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports jalraTix.DAO.Channel
Imports jalraTix.DAO.Customer
Imports jalraTix.DAO.Order
Imports jalraTix.DAO.ProductDAO
Imports jalraTix.DAO.Remove
Imports jalraTix.DAO.Printer
Imports jalraTix.DTO.ChannelNS
Imports jalraTix.Common
Imports jalraTix.DTO.Customer
Imports jalraTix.DTO.Order
Imports jalraTix.DTO.Printer
Imports jalraTix.DTO.Product
Imports jalraTix.DTO.Remove
Imports System.Threading
Imports System.Windows
Imports jalraTix.DTO.SimplyTouchTill
Imports jalraTix.DAO.SimplyTouchTill
Imports Tyro.Integ

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub doDraw()

        ' Each button gets a Region built from a rounded path of corner radius 5, so drawing and
        ' clicks outside the path are clipped away. For most buttons the path is 5 pixels narrower
        ' than the button, so a strip on the right edge is cut off too; btnShowFloor uses a
        ' 120-wide path on a 125-wide button.
        Dim r1 As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
        Dim cr As CornerRadius
        cr = New CornerRadius(5)
        r1 = Me.DrawCurv(New Rectangle(New System.Drawing.Point(0, 0), New System.Drawing.Size(120, 45)), cr)
        Me.btnShowFloor.Size = New System.Drawing.Point(125, 45)
        Me.btnShowFloor.Region = New Region(r1)

        Dim r2 As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
        ' The path here is 1 pixel smaller than the 45x45 button in each direction, so only a
        ' 1-pixel edge is clipped beyond the rounded corners.
        r2 = Me.DrawCurv(New Rectangle(New System.Drawing.Point(0, 0), New System.Drawing.Size(44, 44)), cr)
        Me.btnPayTake.Size = New System.Drawing.Point(45, 45)
        Me.btnPayTake.Region = New Region(r2)

        Dim r3 As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
        r3 = Me.DrawCurv(New Rectangle(New System.Drawing.Point(0, 0), New System.Drawing.Size(100, 38)), cr)
        Me.btnClearSale.Size = New System.Drawing.Point(105, 38)
        Me.btnClearSale.Region = New Region(r3)

        Dim r4 As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
        r4 = Me.DrawCurv(New Rectangle(New System.Drawing.Point(0, 0), New System.Drawing.Size(68, 45)), cr)
        Me.btnDelivery.Size = New System.Drawing.Point(73, 45)
        Me.btnDelivery.Region = New Region(r4)

        Dim r7 As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
        r7 = Me.DrawCurv(New Rectangle(New System.Drawing.Point(0, 0), New System.Drawing.Size(114, 45)), cr)
        Me.btnMyCustomer.Size = New System.Drawing.Point(119, 45)
        Me.btnMyCustomer.Region = New Region(r7)

        Dim r10 As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
        r10 = Me.DrawCurv(New Rectangle(New System.Drawing.Point(0, 0), New System.Drawing.Size(64, 45)), cr)
        Me.btnReprint.Size = New System.Drawing.Point(69, 45)
        Me.btnReprint.Region = New Region(r10)

        Dim r16 As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
        ' For the two large pay and print buttons the path matches the button size, so only the
        ' corners are clipped.
        r16 = Me.DrawCurv(New Rectangle(New System.Drawing.Point(0, 0), New System.Drawing.Size(124, 124)), cr)
        Me.btnPayTableOrder.Size = New System.Drawing.Point(124, 124)
        Me.btnPayTableOrder.Region = New Region(r16)

        Dim r17 As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
        r17 = Me.DrawCurv(New Rectangle(New System.Drawing.Point(0, 0), New System.Drawing.Size(128, 128)), cr)
        Me.btnPrintBill.Size = New System.Drawing.Point(128, 128)
        Me.btnPrintBill.Region = New Region(r17)

    End Sub

    ''' <summary>
    ''' Never returns, so it is meant to run on a worker thread. It calls keepLooping and then
    ''' sleeps; the string "60000" is converted implicitly to 60000 milliseconds, which is one
    ''' minute between checks.
    ''' </summary>
    Public Sub checkAlwaysLoop()
        While True
            keepLooping()
            Dim sleepTime As String = "60000"
            Thread.Sleep(sleepTime)
        End While
    End Sub

    Public Sub keepLooping()
        Try


            ' When called from the looping worker thread, this re-enters itself on the UI thread
            ' through the delkeepLooping delegate and returns. The flag and form state below are
            ' then only touched on the UI thread.
            If Me.InvokeRequired Then
                Me.Invoke(New delkeepLooping(AddressOf keepLooping))
                Return
            End If

            ' On Sunday the holiday flag is raised for a business whose name contains a particular
            ' text. Both the in-memory flag and the registry values are set, and isHolidayBy is
            ' written as "0" to mark that this loop set the flag.
            If Now.DayOfWeek = DayOfWeek.Sunday Or Now.DayOfWeek = 7 Then
                If Constants.isHoliday = 0 Then
                    If Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("CALLAVIA") Then
                        Constants.isHoliday = 1

                        Try
                            ' A failure to open or write the registry key is ignored, but
                            ' Constants.isHoliday has already been set to 1 in memory.
                            Dim reg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.", True)
                            reg.SetValue("isHoliday", "1")
                            reg.SetValue("isHolidayBy", "0")
                            reg.Close()
                        Catch ex As Exception

                        End Try

                    End If
                End If
            Else
                ' On other days the flag is cleared only when isHolidayBy is absent or "0". Any
                ' other value written there keeps the holiday flag set past Sunday.
                If Constants.isHoliday = 1 Then
                    If Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("CALLAVIA") Then
                        Dim doWeSetIt As Integer = 0
                        ' If the key is missing, OpenSubKey returns Nothing and the GetValue line throws.
                        ' The outer Catch swallows it and the flag stays 1 until a later pass.
                        Dim holidayKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.", True)
                        Dim obj = holidayKey.GetValue("isHolidayBy")
                        holidayKey.Close()
                        If obj Is Nothing Then
                            doWeSetIt = 1
                        ElseIf obj = "0" Then
                            doWeSetIt = 1
                        End If

                        If doWeSetIt = 1 Then
                            Try
                                ' The in-memory flag is cleared before the registry write. It
                                ' stays cleared even if the write below fails.
                                Constants.isHoliday = 0
                                Dim reg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.", True)
                                reg.SetValue("isHoliday", "0")
                                reg.SetValue("isHolidayBy", "0")
                                reg.Close()
                            Catch ex As Exception

                            End Try
                        End If

                    End If
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates the Tyro TerminalAdapter on first use and reuses it afterwards. Because of that, the
    ''' three event handlers are attached only once. If attaching a handler throws, a message is
    ''' shown and the partly set-up adapter is still returned.
    ''' </summary>
    Private ReadOnly Property adapter As TerminalAdapter
        Get
            ' Lazy init - create on first access
            If _adapter Is Nothing Then

                _adapter = New TerminalAdapter(New Tyro.Integ.Domain.POSInformation("Simply POS", "Simply POS", "12.0.0", ""))
                Try
                    AddHandler _adapter.ReceiptReturned, AddressOf ReceiptReturned
                    AddHandler _adapter.ErrorOccured, AddressOf ErrorOccured
                    AddHandler _adapter.TransactionCompleted, AddressOf TransactionCompleted
                Catch ex As Exception
                    MessageBox.Show("An error has occurred while trying to connect with Tyro, more details: " & ex.Message)
                End Try
            End If

            Return _adapter
        End Get
    End Property


    ''' <summary>
    ''' When the terminal asks for a signature, a merchant copy is printed with a signature line
    ''' added under the receipt text. Every receipt, signed or not, is appended to EFTPOSDetails.
    ''' </summary>
    Private Sub ReceiptReturned(ByVal receipt As Tyro.Integ.Domain.Receipt)
        If receipt.IsSignatureRequired() Then
            Dim printList As New List(Of DTO.Cache.productsDTO)
            Dim hisDTO As New DTO.Cache.productsDTO
            hisDTO.t_productProperty = receipt.Text + vbNewLine + vbNewLine + vbNewLine + "Customer Signature: .........................." + vbNewLine + vbNewLine + "** Merchant Copy **"
            printList.Add(hisDTO)
            Common.doPrint.printTyroSignature(printList)
        End If

        EFTPOSDetails += receipt.Text + vbNewLine


    End Sub

    ''' <summary>
    ''' Runs when the terminal finishes a purchase. The outcome is stored whether it succeeded or
    ''' not, with the amount taken from EFTPOSOrderTotal, which the click handler set before calling
    ''' Purchase.
    ''' </summary>
    Private Sub TransactionCompleted(ByVal transaction As Tyro.Integ.Domain.Transaction)

        'Insert into TYRO Transaction Table all Tyro transactions
        Dim Dao As New orderDAOImpl
        Dim DTO As New tyroDTO

        DTO.t_amountProperty = EFTPOSOrderTotal
        DTO.t_statusProperty = transaction.Status
        DTO.t_resultProperty = transaction.Result
        DTO.t_auth_codeProperty = transaction.AuthorisationCode
        DTO.t_trans_refProperty = transaction.ReferenceNumber
        DTO.t_card_typeProperty = transaction.CardType
        DTO.t_gen_trans_idProperty = transaction.ID

        Dao.insertTyroTransaction(DTO)

        ' Only "APPROVED" counts as paid. processIndex, set by the button that started the
        ' purchase, picks how to finish: 8 completes a split payment, 9 opens the drawer and pays
        ' the selected part only, and any other value, such as 0 for Eftpos or 1 for Visa, is
        ' passed to EftposAddTo as the payment type.
        If transaction.Result = "APPROVED" Then
            'Call back EftposAddTo but with new check
            If processIndex = 8 Then
                'do split pay 
                doSplitPayAfterEftpos()
            ElseIf processIndex = 9 Then
                'do pay this only
                Common.mainFunctions.opendrawer()
                payThisOnly()
            Else
                EftposAddTo(processIndex)

                ' txtChange is compared with 0 by implicit numeric conversion. A negative value
                ' leads to disableAfterEftpos being called.
                If txtChange.Text < 0 Then
                    disableAfterEftpos()
                End If
                btnExitEftpos.Visible = False
            End If
        Else
            ' Both branches show the same error and reset the entered amount. They differ only in
            ' btnExitEftpos, which stays visible when at least one card payment has already gone
            ' through.
            If HowManyProcessedEftpos() > 0 Then
                frmError.lblError.Text = "Eftpos transaction result: " + transaction.Result + ", please try again!"
                hideThenShow(0)
                clearAmountEntered()
                makeDouble()
                btnExitEftpos.Visible = True
            Else
                frmError.lblError.Text = "Eftpos transaction result: " + transaction.Result + ", please try again!"
                hideThenShow(0)
                clearAmountEntered()
                makeDouble()
                btnExitEftpos.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same handling as a declined result in TransactionCompleted. The error text also says whether
    ''' the transaction had started, so the operator can tell a failure before the card was charged
    ''' from one after.
    ''' </summary>
    Private Sub ErrorOccured(ByVal [error] As Tyro.Integ.Domain.[Error])


        If HowManyProcessedEftpos() > 0 Then
            frmError.lblError.Text = ("Error while using EFTPOS! Try again!" & vbCr & vbLf) + String.Format("ERROR: {0} {1}Transaction Started: {2}", [error].ErrorMessage, Environment.NewLine, [error].TransactionStarted)
            hideThenShow(0)
            clearAmountEntered()
            makeDouble()
            btnExitEftpos.Visible = True
        Else
            frmError.lblError.Text = ("Error while using EFTPOS! Try again!" & vbCr & vbLf) + String.Format("ERROR: {0} {1}Transaction Started: {2}", [error].ErrorMessage, Environment.NewLine, [error].TransactionStarted)
            hideThenShow(0)
            clearAmountEntered()
            makeDouble()
            btnExitEftpos.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Counts payment lines of any card type (Eftpos, Visa, MasterCard, Amex) that are marked
    ''' processed. Cash, loyalty, account and voucher lines are ignored. For example, lines of Cash,
    ''' Visa and Eftpos, all processed, give 2.
    ''' </summary>
    Public Function HowManyProcessedEftpos() As Integer
        Dim processFlag = 0
        For q As Integer = 0 To eftposDTO.Count - 1
            If eftposDTO(q).paymentTypeProperty = "Eftpos" Or eftposDTO(q).paymentTypeProperty = "Visa" Or eftposDTO(q).paymentTypeProperty = "MasterCard" Or eftposDTO(q).paymentTypeProperty = "Amex" Then
                If eftposDTO(q).isProcessedProperty = 1 Then
                    processFlag += 1
                End If
            End If
        Next
        HowManyProcessedEftpos = processFlag
    End Function

    Private Sub btnCash_Click(sender As Object, e As EventArgs) Handles btnCash.Click

        ' While barcode entry is active, a click on a payment button acts as the Enter key instead
        ' of taking payment.
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' checkPaymentErrorsForCash returns 1 when the payment must not go ahead; it is assumed to
        ' have already told the user why.
        Dim a As Integer = checkPaymentErrorsForCash()
        If a = 1 Then
            Exit Sub
        End If

        Dim paymentDTO As New eftposDTO
        ' An AmountEntered of 0 means the full orderTotal is paid in cash. A blank change box is
        ' set to "0" so later numeric reads of it do not fail.
        If AmountEntered = 0 Then
            If txtChange.Text = "" Then
                txtChange.Text = "0"

            End If

            paymentDTO.paymentTotalProperty = orderTotal
        Else
            paymentDTO.paymentTotalProperty = AmountEntered
        End If
        paymentDTO.paymentTypeProperty = "Cash"
        paymentDTO.isProcessedProperty = 1
        ' The line is added already marked processed. calculatePaymentRemainingEtc then works out
        ' the remaining balance from the whole list.
        eftposDTO.Add(paymentDTO)

        calculatePaymentRemainingEtc()
    End Sub

    ''' <summary>
    ''' Works the same way as cash, but uses the general checkPaymentErrors and records the line as
    ''' "Loyalty".
    ''' </summary>
    Private Sub btnLoyalty_Click(sender As Object, e As EventArgs) Handles btnLoyalty.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Dim a As Integer = checkPaymentErrors()
        If a = 1 Then
            Exit Sub
        End If

        Dim paymentDTO As New eftposDTO
        If AmountEntered = 0 Then
            If txtChange.Text = "" Then
                txtChange.Text = "0"

            End If
            paymentDTO.paymentTotalProperty = orderTotal
        Else
            paymentDTO.paymentTotalProperty = AmountEntered
        End If
        paymentDTO.paymentTypeProperty = "Loyalty"
        paymentDTO.isProcessedProperty = 1
        eftposDTO.Add(paymentDTO)

        calculatePaymentRemainingEtc()
    End Sub

    Private Sub btnAccount_Click(sender As Object, e As EventArgs) Handles btnAccount.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' Takeaway 100 cannot be put on account while an open order exists on Takeaway 51. That
        ' order must be paid off first.
        If btnSelectTable.Text.ToUpper = "TAKEAWAY: 100" Then

            Dim allOpenTakeawayDTO As New List(Of openOrders)
            Dim allOpenTakeawayDAO As New orderDAOImpl
            allOpenTakeawayDTO = allOpenTakeawayDAO.getOpenTakeawayOrders()
            Dim takeawayFlag As Integer = 1
            For q As Integer = 0 To allOpenTakeawayDTO.Count - 1
                If allOpenTakeawayDTO(q).TableNameProperty = "TAKEAWAY: 51" Then
                    takeawayFlag = 0
                    Exit For
                End If
            Next
            If takeawayFlag = 0 Then
                frmInformation.lblInformation.Text = "You cannot click Pay Later for Takeaway 100!" + vbNewLine + "Note: Either click Cash/Eftpos of Pay Off Takeaway 51."
                hideThenShow(1)
                Exit Sub
            End If
        End If

        Dim itemCount As Integer = 0
        ' Looks for at least one real product in the cart. The starred lines are course and
        ' kitchen markers, not items, so a cart holding only markers counts as empty.
        For z As Integer = 0 To cartDTO.Count - 1
            If Not (cartDTO(z).t_productProperty = "************************" Or cartDTO(z).t_productProperty = "******** ENTREE ********" Or cartDTO(z).t_productProperty = "********* MAIN *********" _
                Or cartDTO(z).t_productProperty = "****** DESSERTS ******" Or cartDTO(z).t_productProperty = "********* SHARE ********" Or cartDTO(z).t_productProperty = "********* TA ********" _
                    Or cartDTO(z).t_productProperty = "******* CONTINUE ******" Or cartDTO(z).t_productProperty = "******* SIDES *******" Or cartDTO(z).t_productProperty = "******* MTF *******" _
                    Or cartDTO(z).t_productProperty = "******* HOLD *******" Or cartDTO(z).t_productProperty = "******* TBC *******" Or cartDTO(z).t_productProperty = "**** TBC Coffees ***" _
                    Or cartDTO(z).t_productProperty = "**** No Entrees ****" Or cartDTO(z).t_productProperty = "**** Hold Beverages ****" Or cartDTO(z).t_productProperty = "****** Hold Kitchen ******" _
                    Or cartDTO(z).t_productProperty = "*** Ignore Beverages ***" Or cartDTO(z).t_productProperty = "**** Ignore Kitchen ****" Or cartDTO(z).t_productProperty = "****** Hurry Please ******") Then
                itemCount = 1
                Exit For
            End If
        Next

        If itemCount = 0 Then
            frmInformation.lblInformation.Text = "Your cart is empty!!" + vbNewLine + vbNewLine + "Please add at least 1 item."
            hideThenShow(1)
            Exit Sub
        End If


        Dim a As Integer = checkPaymentErrors()
        If a = 1 Then
            Exit Sub
        End If

        If eftposDTO.Count > 0 Then
            ' Tables numbered 51 to 100 cannot mix Pay Later with payments already on the list.
            If (TableTakeawaySelected > 50) And (TableTakeawaySelected < 101) Then
                frmInformation.lblInformation.Text = "You can't make partial payments when using Pay Later!" + vbNewLine + vbNewLine + "Tip: Click 'Clear Pay' then click 'Pay Later' " + vbNewLine + "to process amount in full."
                hideThenShow(1)
                clearAmountEntered()
                makeDouble()
                Exit Sub
            End If
        End If

        Dim paymentDTO As New eftposDTO
        If AmountEntered = 0 Then
            paymentDTO.paymentTotalProperty = orderTotal
        Else
            paymentDTO.paymentTotalProperty = AmountEntered
        End If
        paymentDTO.paymentTypeProperty = "Account"
        paymentDTO.isProcessedProperty = 1

        ' Pay Later must cover the whole order. For example, with an orderTotal of 40 and an
        ' AmountEntered of 25, nothing is added and the user is told to clear payments first.
        If paymentDTO.paymentTotalProperty = orderTotal Then
            eftposDTO.Add(paymentDTO)
        Else
            frmInformation.lblInformation.Text = "Please 'Clear Pay' before processing an order as 'Pay Later'."
            hideThenShow(1)
            Exit Sub
        End If

        calculatePaymentRemainingEtc()
    End Sub

    Private Sub btnGiftVoucher2_Click(sender As Object, e As EventArgs) Handles btnGiftVoucher2.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' The voucher count is taken before the dialog opens. Because hideThenShow(13) shows the
        ' gift voucher form and returns after it closes, a larger count afterwards means vouchers
        ' were added.
        Dim beforeClick As Integer = voucherToUse.Count
        frmGiftVouchers.orderRemaining = txtTotal.Text
        hideThenShow(13)
        If voucherToUse.Count > beforeClick Then
            btnGiftVoucher2.Text = "Gift Voucher" + vbNewLine
            Dim totalVoucher As Double = 0
            Dim newVoucher As Double = 0

            ' The button shows the sum of every voucher in voucherToUse; the payment line holds
            ' only the ones just added.
            For q As Integer = 0 To voucherToUse.Count - 1
                ' For example, with one $10 voucher already used and a $15 one added now, the
                ' button shows the $25 total in the current culture's currency format, and the new
                ' payment line is 15.
                totalVoucher += voucherToUse(q).t_voucherAmountProperty
                If q >= beforeClick Then
                    newVoucher += voucherToUse(q).t_voucherAmountProperty
                End If
            Next
            btnGiftVoucher2.Text += String.Format("{0:C}", totalVoucher)

            Dim paymentDTO As New eftposDTO
            paymentDTO.paymentTotalProperty = newVoucher

            paymentDTO.paymentTypeProperty = "Voucher"
            paymentDTO.isProcessedProperty = 1
            eftposDTO.Add(paymentDTO)

            calculatePaymentRemainingEtc()

        End If

    End Sub

    ''' <summary>
    ''' Shared by every instance of the form, so repeated transaction references come from a single
    ''' random sequence.
    ''' </summary>
    Private Shared ReadOnly txnRandom As New Random()

    ''' <summary>
    ''' Swaps the bounds if they are given in reverse. Random.Next leaves out the upper bound:
    ''' RandomNumber(100000000, 1000) becomes Next(1000, 100000000), which returns 1000 to 99999999.
    ''' </summary>
    Public Function RandomNumber(ByVal MaxNumber As Integer, Optional ByVal MinNumber As Integer = 0) As Integer
        Dim s As Integer
        If MinNumber > MaxNumber Then
            s = MinNumber
            MinNumber = MaxNumber
            MaxNumber = s
        End If

        Return txnRandom.Next(MinNumber, MaxNumber)


    End Function

    Private Sub btnEftpos_Click(sender As Object, e As EventArgs) Handles btnEftpos.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' The general payment checks run first, then checks specific to card payments. Either one
        ' returning 1 stops the click.
        Dim a As Integer = checkPaymentErrors()
        If a = 1 Then

            Exit Sub
        End If

        a = checkEftposPaymentExtra()
        If a = 1 Then
            Exit Sub
        End If

        Dim eftposAmount As Double = 0


        ' With no amount entered, the card is charged the value shown in txtTotal rather than
        ' orderTotal, which cash and loyalty use.
        If AmountEntered = 0 Then
            If txtChange.Text = "" Then
                txtChange.Text = "0"
            End If
            eftposAmount = CDbl(txtTotal.Text)

        Else
            eftposAmount = AmountEntered
        End If

        If eftposAmount <= 0 Then
            frmInformation.lblInformation.Text = "Please enter an amount greater than $0."
            hideThenShow(1)
            Exit Sub
        End If

        ' Three routes: the PC EFTPOS control, the Tyro terminal, or recording the payment
        ' directly through EftposAddTo. The first enabled option wins.
        If Constants.optionsDTO.isPCEftposProperty = 1 Then
            Try
                ' processIndex 0 marks this as an Eftpos payment. pcEftpos.whereFrom = 1 records
                ' which caller started the control's transaction.
                processIndex = 0
                pcEftpos.whereFrom = 1
                pcEftpos.AxCsdEft1.CutReceipt = False
                pcEftpos.AxCsdEft1.ReceiptAutoPrint = False

                ' A random reference from 1000 to 99999999 is used for each transaction.
                pcEftpos.AxCsdEft1.TxnRef = RandomNumber(100000000, 1000)

                If eftposAmount > 0 Then
                    pcEftpos.AxCsdEft1.TxnType = "P"
                Else
                    pcEftpos.AxCsdEft1.TxnType = "R"
                End If

                pcEftpos.AxCsdEft1.AmtPurchase = System.Decimal.Parse(eftposAmount)
                pcEftpos.AxCsdEft1.AmtCash = System.Decimal.Parse(0)

                ' Any exception while setting up or starting the transaction is reported as PC
                ' EFTPOS not being installed. The main form is hidden while the modal error dialog
                ' is shown.
                pcEftpos.AxCsdEft1.DoTransaction()
            Catch ex As Exception
                frmError.lblError.Text = "PC EFTPOS is not installed on this machine!" + vbNewLine + "Disable this option in 'POS OPTIONS', then try again."
                Me.Hide()
                frmError.ShowDialog()
                Me.Show()
                Exit Sub
            End Try
        ElseIf Constants.optionsDTO.isTyroProperty = 1 Then

            ' The result arrives later in TransactionCompleted, which reads processIndex and
            ' EFTPOSOrderTotal. That is why both are set before Purchase.
            processIndex = 0
            EFTPOSOrderTotal = eftposAmount
            ' The terminal takes whole cents; for example, $12.50 is sent as 1250.
            Dim amountInCents As Integer = System.Convert.ToInt32(System.Double.Parse((eftposAmount) * 100))
            adapter.Purchase(amountInCents, 0)

        Else
            EftposAddTo(0)
        End If

    End Sub



    ''' <summary>
    ''' Same flow as btnEftpos_Click, but processIndex 1 makes the completed payment go to
    ''' EftposAddTo(1) instead of 0.
    ''' </summary>
    Private Sub btnVisa_Click(sender As Object, e As EventArgs) Handles btnVisa.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Dim a As Integer = checkPaymentErrors()
        If a = 1 Then
            Exit Sub
        End If

        a = checkEftposPaymentExtra()
        If a = 1 Then
            Exit Sub
        End If

        Dim VisaAmount As Double = 0


        If AmountEntered = 0 Then
            If txtChange.Text = "" Then
                txtChange.Text = "0"
            End If
            VisaAmount = CDbl(txtTotal.Text)

        Else
            VisaAmount = AmountEntered
        End If

        If VisaAmount <= 0 Then
            frmInformation.lblInformation.Text = "Please enter an amount greater than $0."
            hideThenShow(1)
            Exit Sub
        End If

        If Constants.optionsDTO.isPCEftposProperty = 1 Then


            Try
                processIndex = 1
                pcEftpos.whereFrom = 1
                pcEftpos.AxCsdEft1.CutReceipt = False
                pcEftpos.AxCsdEft1.ReceiptAutoPrint = False

                pcEftpos.AxCsdEft1.TxnRef = RandomNumber(100000000, 1000)

                If VisaAmount > 0 Then
                    pcEftpos.AxCsdEft1.TxnType = "P"
                Else
                    pcEftpos.AxCsdEft1.TxnType = "R"
                End If

                pcEftpos.AxCsdEft1.AmtPurchase = System.Decimal.Parse(VisaAmount)
                pcEftpos.AxCsdEft1.AmtCash = System.Decimal.Parse(0)

                pcEftpos.AxCsdEft1.DoTransaction()
            Catch ex As Exception
                frmError.lblError.Text = "PC EFTPOS is not installed on this machine!" + vbNewLine + "Disable this option in 'POS OPTIONS', then try again."
                Me.Hide()
                frmError.ShowDialog()
                Me.Show()
                Exit Sub
            End Try
        ElseIf Constants.optionsDTO.isTyroProperty = 1 Then

            processIndex = 1
            ' Stored before the purchase starts so TransactionCompleted records the amount that
            ' was charged.
            EFTPOSOrderTotal = VisaAmount
            Dim amountInCents As Integer = System.Convert.ToInt32(System.Double.Parse((VisaAmount) * 100))
            adapter.Purchase(amountInCents, 0)


        Else
            EftposAddTo(1)
        End If

    End Sub

End Class
