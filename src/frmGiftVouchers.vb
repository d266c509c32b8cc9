' Looks up a gift voucher by number, whether typed, entered on the on-screen keyboard or scanned,
' shows its details and adds an amount from it to frmMain.voucherToUse for the current order.
' doSearch runs on every change to t_search and fills the result panel from the first match,
' setting currentVoucher and maximumValue, which btnSend_Click then checks. Key presses between a
' "~" and Enter are collected into barcodeData and kept from the controls. While that capture is
' open, search, send and cancel only end the capture. The shared orderRemaining caps the amount
' added, and this form never sets it.
Imports System.Data.OleDb
Imports System.Data.Common
Imports jalraTix.Common
Imports jalraTix.DAO.Customer
Imports jalraTix.DTO.Customer

Public Class frmGiftVouchers

    Dim mainFunctions As New jalraTix.Common.mainFunctions
    Dim barcodeData As String
    ''' <summary>
    ''' Holds 1 while a scan is being captured and 0 otherwise.
    ''' </summary>
    Dim barcodeFlag As Object = 0

    Private Sub frmGiftVouchers_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Escape closes the form, and Enter in the search box runs a search. The code after that feeds
    ''' the scanner capture.
    ''' </summary>
    Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        ElseIf e.KeyChar = Chr(Keys.Enter) Then
            If t_search.Focused = True Then
                btnSearch_Click(sender, e)
                e.Handled = True
            End If
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            If t_search.Focused = True And Not e.Handled Then
                btnSearch_Click(sender, e)
            End If
        End If

        ''''''''''manual barcode entry, for when the 2d scanner is used as a normal scanner/keyboard/manually scanned
        Try

            ' A "~" starts a scan and clears the buffer. Enter during a scan ends it and hands the
            ' buffer to enterKeyPressed.
            If e.KeyChar.ToString = "~" Then
                barcodeData = ""
                '2d scanner begin
                barcodeFlag = 1
            ElseIf e.KeyChar = Chr(Keys.Enter) And barcodeFlag = 1 Then
                barcodeFlag = 0
                e.Handled = True
                'below is the end of the barcode, payment can be processed here
                If barcodeData <> "" Then
                    enterKeyPressed()
                End If
            End If
        Catch ex As Exception

        End Try

        '2d scanner fix

        If barcodeFlag = 1 Then
            ' While capturing, every character except "~" is appended and swallowed, so it never
            ' reaches the focused control. The closing Enter has already reset the flag, so it is
            ' not appended.
            If (Not e.KeyChar.ToString.Equals("~")) Then
                barcodeData += e.KeyChar.ToString
            End If
            e.Handled = True
        End If

    End Sub

    'for the 2d scanner
    Public Sub enterKeyPressed()
        ' Setting t_search.Text raises TextChanged, and doSearch then runs the lookup because the
        ' flag is now 0. An empty buffer leaves the search text unchanged.
        barcodeFlag = 0
        If Not barcodeData = "" Then
            t_search.Text = barcodeData
        End If
    End Sub

    Private Sub t_search_GotFocus(sender As Object, e As EventArgs) Handles t_search.GotFocus
        t_search.BackColor = Color.FromArgb(0, 173, 238)
        t_search.SelectAll()
    End Sub

    Private Sub t_search_LostFocus(sender As Object, e As EventArgs) Handles t_search.LostFocus
        t_search.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub t_value_GotFocus(sender As Object, e As EventArgs) Handles t_value.GotFocus
        t_value.BackColor = Color.FromArgb(0, 173, 238)
        t_value.SelectAll()
    End Sub

    Private Sub t_value_LostFocus(sender As Object, e As EventArgs) Handles t_value.LostFocus
        t_value.BackColor = Color.FromArgb(135, 135, 135)
    End Sub
    Private Sub t_value_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles t_value.KeyPress
        mainFunctions.checkIfNumberIsDouble(sender, e)
    End Sub

    ''' <summary>
    ''' Lists vouchers already applied to the order, with amounts shown as currency, and keeps the
    ''' result panel hidden until a search finds something.
    ''' </summary>
    Private Sub frmAwayLogs_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        pnl_search.Visible = False

        If frmMain.voucherToUse.Count > 0 Then
            lblPreviousVouchers.Text = "Current Gift Voucher for this order:" & vbNewLine

            For i As Integer = 0 To frmMain.voucherToUse.Count - 1
                lblPreviousVouchers.Text &= "Voucher#: " & frmMain.voucherToUse(i).t_voucherIDProperty & ", amount: " & String.Format("{0:C}", CDbl(frmMain.voucherToUse(i).t_voucherAmountProperty)) & vbNewLine
            Next
        Else
            lblPreviousVouchers.Text = "There are no Gift Vouchers" & vbNewLine & "used for this order yet!"
        End If

        t_search.Select()
    End Sub

    Private Sub t_search_Click(sender As System.Object, e As System.EventArgs) Handles t_search.Click

        Dim lbl As String = "VOUCHER #:"
        Dim t As New TextBox

        ' t refers to t_search itself, so the new TextBox is discarded and text read back from the
        ' keyboard form lands in t_search, which triggers a search.
        t = t_search

        Me.Hide()

        frmKeyboard.theLabel = lbl
        frmKeyboard.theText = t.Text

        frmKeyboard.ShowDialog()

        t.Text = frmKeyboard.t_information.Text
        t.Select()

        ' With focus back, GotFocus selects all the text. The right arrow collapses that selection
        ' and puts the caret at the end.
        SendKeys.Send("{RIGHT}")
        Me.Show()

    End Sub

    Private Sub t_search_TextChanged(sender As System.Object, e As System.EventArgs) Handles t_search.TextChanged
        ' Runs on every keystroke or scan. Lookup or conversion errors are swallowed so typing can
        ' go on.
        Try
            doSearch()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        doSearch()
    End Sub

    Dim currentVoucher As String
    ''' <summary>
    ''' Hides the panel first, so a search with no match leaves no stale voucher shown. A blank
    ''' search stops there. Only the first match is displayed, while lblCount reports the full
    ''' count.
    ''' </summary>
    Sub doSearch()

        'for the 2d scanner
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        Else
            pnl_search.Visible = False
            If t_search.Text.Trim <> "" Then
                Dim listVouchersFound As New List(Of giftVoucherDTO)
                Dim objCustomer As New CustomerDAOImpl()

                listVouchersFound = objCustomer.searchVoucherToUse(t_search.Text)

                If listVouchersFound.Count > 0 Then
                    currentVoucher = listVouchersFound(0).t_voucherIDProperty
                    pnl_search.Visible = True
                    lblID.Text = listVouchersFound(0).t_voucherIDProperty
                    If listVouchersFound(0).t_fromProperty.Trim <> "" Then
                        lbl_name.Text = listVouchersFound(0).t_nameProperty & " (from: " & listVouchersFound(0).t_fromProperty & ")"
                    Else
                        lbl_name.Text = listVouchersFound(0).t_nameProperty
                    End If
                    lbl_expiry.Text = "Expires: " & FormatDateTime(listVouchersFound(0).t_dateProperty, DateFormat.LongDate)
                    ' The amount box is prefilled with the voucher's remaining balance, which also
                    ' becomes the upper limit checked on send.
                    t_value.Text = listVouchersFound(0).t_remainingProperty
                    lbl_voucher_value.Text = "Voucher Value: " & String.Format("{0:C}", (CDbl(listVouchersFound(0).t_valueProperty)))
                    maximumValue = listVouchersFound(0).t_remainingProperty
                    lblCount.Text = "** " & listVouchersFound.Count & " record(s) found ** "

                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared, so it is readable without an instance of this form. btnSend_Click uses it as the
    ''' most that can be taken for this order.
    ''' </summary>
    Public Shared orderRemaining As Double
    Private maximumValue As Double

    Private Sub btnSend_Click(sender As System.Object, e As System.EventArgs) Handles btnSend.Click
        'for the 2d scanner
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        Else
            If pnl_search.Visible = True Then
                If t_value.Text <> "" Then
                    If CDbl(t_value.Text) > 0 Then

                        ' Each voucher may appear only once in frmMain.voucherToUse. A repeat
                        ' shows an error and keeps this form open.
                        Dim ctr As Integer = 0
                        For i As Integer = 0 To frmMain.voucherToUse.Count - 1
                            If frmMain.voucherToUse(i).t_voucherIDProperty = currentVoucher Then
                                ctr = 1
                                Exit For
                            End If
                        Next

                        If ctr = 1 Then
                            frmError.lblError.Text = "Voucher " & currentVoucher & " is already in use!"
                            Me.Hide()
                            frmError.ShowDialog()
                            Me.Show()
                            Exit Sub
                        End If

                        ' An amount above the voucher's remaining balance is refused, and the user
                        ' stays on the form to correct it.
                        If CDbl(t_value.Text) > maximumValue Then
                            frmInformation.lblInformation.Text = "This voucher value is " & String.Format("{0:C}", CDbl(maximumValue)) & ". Please enter a different amount."
                            Me.Hide()
                            frmInformation.ShowDialog()
                            Me.Show()
                            Exit Sub
                        End If

                        ' An amount above what the order still owes is lowered to that amount. For
                        ' example, a remaining balance of 50, an order remainder of 30 and an
                        ' entry of 40 store 30.
                        If CDbl(t_value.Text) > orderRemaining Then
                            t_value.Text = orderRemaining
                        End If

                        Dim v As New voucherToUseDTO

                        v.t_voucherIDProperty = currentVoucher
                        v.t_voucherAmountProperty = CDbl(t_value.Text)

                        frmMain.voucherToUse.Add(v)

                        Me.Close()
                    End If
                End If
            End If
            ' Reached when nothing was added too, such as an empty or zero amount or no voucher
            ' found, so the form closes without changing the order.
            Me.Close()


        End If
    End Sub

    ''' <summary>
    ''' Closes without adding anything unless a scan is still being captured.
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        'for the 2d scanner
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        Else
            Me.Close()
        End If
    End Sub

End Class
