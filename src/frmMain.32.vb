' Runs the cash-tender keypad and the table-options panel of the main form. The digit and note
' buttons build a typed amount in YYtheLabel and copy it as a number into YYAmountEntered.
' YYmakeDouble then redraws the entered, change and total boxes against YYremainingTotal, and
' YYdoClear resets that shared entry state. YYremoveDecimalDigit rounds a currency amount to the
' nearest five cents. Every click handler first checks barcodeFlag and, when it is 1, calls
' enterKeyPressed instead of doing its own work. The table-option buttons hide their panel by
' moving it to (5000, 5000), and two of them demand a login first, storing a goBackAfterLogin code
' before showing the login screen.
Imports jalraTix.DAO.Common
Imports jalraTix.Common
Imports jalraTix.DTO.Tyro
Imports jalraTix.DTO.Common
Imports jalraTix.Integration
Imports jalraTix.Model.Common
Imports jalraTix.Common.CommonFunctions
Imports jalraTix.DAO.Products
Imports jalraTix.DAO.Customer
Imports jalraTix.DAO.Order
Imports jalraTix.DTO.Order
Imports jalraTix.DTO.Customer
Imports jalraTix.DTO.Products
Imports jalraTix.DAO.Login
Imports System.Globalization
Imports jalraTix.Report
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' When barcodeFlag is 1, the click goes to enterKeyPressed and nothing is appended. Otherwise
    ''' the digit is added to the end of the typed string, so pressing 1 then 2 gives "12" and an
    ''' entered amount of 12. The other digit buttons follow the same pattern.
    ''' </summary>
    Private Sub YYbtn_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_0_2.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        YYtheLabel &= "0"
        ' The numeric copy, not the string, is what YYmakeDouble formats and compares with the
        ' remaining total.
        YYAmountEntered = CDbl(YYtheLabel)
        YYmakeDouble()
    End Sub


    Private Sub YYbtn_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_1_2.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        YYtheLabel &= "1"
        YYAmountEntered = CDbl(YYtheLabel)
        YYmakeDouble()
    End Sub

    Private Sub YYbtn_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_2_2.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        YYtheLabel &= "2"
        YYAmountEntered = CDbl(YYtheLabel)
        YYmakeDouble()
    End Sub

    Private Sub YYbtn_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_3_2.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        YYtheLabel &= "3"
        YYAmountEntered = CDbl(YYtheLabel)
        YYmakeDouble()
    End Sub

    Private Sub YYbtn_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_4_2.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        YYtheLabel &= "4"
        YYAmountEntered = CDbl(YYtheLabel)
        YYmakeDouble()
    End Sub

    Private Sub YYbtn_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_5_2.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        YYtheLabel &= "5"
        YYAmountEntered = CDbl(YYtheLabel)
        YYmakeDouble()
    End Sub

    Private Sub YYbtn_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_6_2.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        YYtheLabel &= "6"
        YYAmountEntered = CDbl(YYtheLabel)
        YYmakeDouble()
    End Sub

    Private Sub YYbtn_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_7_2.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        YYtheLabel &= "7"
        YYAmountEntered = CDbl(YYtheLabel)
        YYmakeDouble()
    End Sub

    Private Sub YYbtn_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_8_2.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        YYtheLabel &= "8"
        YYAmountEntered = CDbl(YYtheLabel)
        YYmakeDouble()
    End Sub

    Private Sub YYbtn_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_9_2.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        YYtheLabel &= "9"
        YYAmountEntered = CDbl(YYtheLabel)
        YYmakeDouble()
    End Sub

    ''' <summary>
    ''' Note buttons add their face value to whatever has been typed: an empty entry becomes 5, and
    ''' "12" becomes 17. The Double result is stored back into the string field by implicit
    ''' conversion.
    ''' </summary>
    Private Sub btn5Dollars_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5Dollars_2.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        If YYtheLabel = "" Then
            YYtheLabel = 5
        Else
            YYtheLabel = CDbl(YYtheLabel) + 5
        End If

        YYAmountEntered = CDbl(YYtheLabel)
        YYmakeDouble()

        ' The change is read back by parsing the currency text that YYmakeDouble just wrote. If
        ' the tender now covers the remaining total, the cash button handler runs at once, so one
        ' press of a large enough note tenders it.
        If CDbl(txtChange_2.Text) >= 0 Then YYbtnCash_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Same as the $5 button with 10, so an empty entry becomes 10 and "15" becomes 25. The cash
    ''' handler fires once the change is zero or more.
    ''' </summary>
    Private Sub btn10Dollars_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn10Dollars_2.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        If YYtheLabel = "" Then
            YYtheLabel = 10
        Else
            YYtheLabel = CDbl(YYtheLabel) + 10
        End If

        YYAmountEntered = CDbl(YYtheLabel)
        YYmakeDouble()

        If CDbl(txtChange_2.Text) >= 0 Then YYbtnCash_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Same as the $5 button with 20; for example "3" becomes 23.
    ''' </summary>
    Private Sub btn20Dollars_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn20Dollars_2.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        If YYtheLabel = "" Then
            YYtheLabel = 20
        Else
            YYtheLabel = CDbl(YYtheLabel) + 20
        End If

        YYAmountEntered = CDbl(YYtheLabel)
        YYmakeDouble()

        If CDbl(txtChange_2.Text) >= 0 Then YYbtnCash_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Same as the $5 button with 50; for example "" becomes 50.
    ''' </summary>
    Private Sub btn50Dollars_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn50Dollars_2.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        If YYtheLabel = "" Then
            YYtheLabel = 50
        Else
            YYtheLabel = CDbl(YYtheLabel) + 50
        End If

        YYAmountEntered = CDbl(YYtheLabel)
        YYmakeDouble()

        If CDbl(txtChange_2.Text) >= 0 Then YYbtnCash_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Returns the tender screen to a blank state: voucher choice, already-paid label, typed
    ''' string, entered amount and decimal-point flag.
    ''' </summary>
    Public Sub YYdoClear()

        btnVoucher.Text = "Gift Voucher"
        ' A new list drops any vouchers chosen for the previous payment.
        voucherToUse = New List(Of voucherToUseDTO)

        lblAlreadyPaid_2.Text = ""

        YYtheLabel = ""
        YYAmountEntered = 0
        YYDotEntered = 0

        ' setTableOrderLabels runs before YYmakeDouble, so the three amount boxes are drawn last,
        ' from the zeroed entry.
        setTableOrderLabels()
        YYmakeDouble()

    End Sub


    ''' <summary>
    ''' Formats entered, change and total as currency in Constants.defaultCulture. Change is entered
    ''' minus YYremainingTotal, so entering 20 against 23.50 shows a change of -3.50.
    ''' </summary>
    Public Sub YYmakeDouble()
        txtAmountEntered_2.Text = CDbl(YYAmountEntered).ToString("c", New CultureInfo(Constants.defaultCulture, False))
        txtChange_2.Text = CDbl(YYAmountEntered - YYremainingTotal).ToString("c", New CultureInfo(Constants.defaultCulture, False))
        txtTotal_2.Text = CDbl(YYremainingTotal).ToString("c", New CultureInfo(Constants.defaultCulture, False))

        ' Negative change means the tender is short, and the box stays light red until the entered
        ' amount reaches the total.
        If CDbl(txtChange_2.Text) < 0 Then
            txtChange_2.BackColor = Color.FromArgb(255, 128, 128)
        Else
            txtChange_2.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Rounds an amount to the nearest five cents by looking at the last character of its formatted
    ''' string. Endings 1 and 2 go down to 0, 3 and 4 go up to 5, 6 and 7 go down to 5, and 8 and 9
    ''' go up to 10. Both arguments must describe the same value.
    ''' </summary>
    Public Function YYremoveDecimalDigit(ByVal theNumberString As String, ByVal theNumber As Double) As String

        ' The string must end in a digit, since this character is converted with CInt.
        Dim lastDigit As Integer = CInt(theNumberString.Substring(theNumberString.Length - 1))
        Dim theNewNumber As String = ""

        theNewNumber = theNumberString
        Dim temp As Double

        ' For positive amounts, 12.47 ends in 7 and becomes 12.45, while 12.48 ends in 8 and
        ' becomes 12.50. Endings 0 and 5 are left as they are.
        If theNumber > 0 Then
            If lastDigit = 0 Then

            ElseIf lastDigit = 1 Then
                temp = theNumber - 0.01
                theNewNumber = temp.ToString("c", New CultureInfo(Constants.defaultCulture, False))
            ElseIf lastDigit = 2 Then
                temp = theNumber - 0.02
                theNewNumber = temp.ToString("c", New CultureInfo(Constants.defaultCulture, False))
            ElseIf lastDigit = 3 Then
                temp = theNumber + 0.02
                theNewNumber = temp.ToString("c", New CultureInfo(Constants.defaultCulture, False))
            ElseIf lastDigit = 4 Then
                temp = theNumber + 0.01
                theNewNumber = temp.ToString("c", New CultureInfo(Constants.defaultCulture, False))
            ElseIf lastDigit = 5 Then

            ElseIf lastDigit = 6 Then
                temp = theNumber - 0.01
                theNewNumber = temp.ToString("c", New CultureInfo(Constants.defaultCulture, False))
            ElseIf lastDigit = 7 Then
                temp = theNumber - 0.02
                theNewNumber = temp.ToString("c", New CultureInfo(Constants.defaultCulture, False))
            ElseIf lastDigit = 8 Then
                temp = theNumber + 0.02
                theNewNumber = temp.ToString("c", New CultureInfo(Constants.defaultCulture, False))
            ElseIf lastDigit = 9 Then
                temp = theNumber + 0.01
                theNewNumber = temp.ToString("c", New CultureInfo(Constants.defaultCulture, False))
            End If

        ElseIf theNumber < 0 Then
            ' Negative amounts mirror the positive case so the magnitude is rounded the same way:
            ' -12.47 becomes -12.45 and -12.48 becomes -12.50.
            If lastDigit = 0 Then
            ElseIf lastDigit = 1 Then
                temp = theNumber + 0.01
                theNewNumber = temp.ToString("c", New CultureInfo(Constants.defaultCulture, False))
            ElseIf lastDigit = 2 Then
                temp = theNumber + 0.02
                theNewNumber = temp.ToString("c", New CultureInfo(Constants.defaultCulture, False))
            ElseIf lastDigit = 3 Then
                temp = theNumber - 0.02
                theNewNumber = temp.ToString("c", New CultureInfo(Constants.defaultCulture, False))
            ElseIf lastDigit = 4 Then
                temp = theNumber - 0.01
                theNewNumber = temp.ToString("c", New CultureInfo(Constants.defaultCulture, False))
            ElseIf lastDigit = 5 Then

            ElseIf lastDigit = 6 Then
                temp = theNumber + 0.01
                theNewNumber = temp.ToString("c", New CultureInfo(Constants.defaultCulture, False))
            ElseIf lastDigit = 7 Then
                temp = theNumber + 0.02
                theNewNumber = temp.ToString("c", New CultureInfo(Constants.defaultCulture, False))
            ElseIf lastDigit = 8 Then
                temp = theNumber - 0.02
                theNewNumber = temp.ToString("c", New CultureInfo(Constants.defaultCulture, False))
            ElseIf lastDigit = 9 Then
                temp = theNumber - 0.01
                theNewNumber = temp.ToString("c", New CultureInfo(Constants.defaultCulture, False))
            End If
        End If

        ' For zero, or a last digit of 0 or 5, the input string is returned exactly as given and
        ' is not reformatted.
        Return theNewNumber
    End Function

    Private Sub btnCancelTableOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelTableOptions.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        ' The panel is hidden by moving it far off the form, not by changing its visibility.
        xPanel_TableOptions.Location = New Point(5000, 5000)
        showFloorMap()

    End Sub

    Private Sub btnAddToTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToTable.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        ' Without a login, code 3 is stored in goBackAfterLogin before the login screen is shown,
        ' and the panel stays where it is.
        If Constants.isLoggedIn = False Then
            goBackAfterLogin = 3
            showLogin()
            Exit Sub
        End If

        showMainPanel()
        xPanel_TableOptions.Location = New Point(5000, 5000)
    End Sub


    Private Sub btnPayTableOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayTableOrder.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        ' The login prompt is skipped when dontAskForLoginAgain is nonzero. Otherwise code 12 is
        ' stored in goBackAfterLogin and the handler stops.
        If Constants.isLoggedIn = False And dontAskForLoginAgain = 0 Then
            goBackAfterLogin = 12
            showLogin()
            Exit Sub
        End If

        ' Restaurant types 1, 2 and 3 do nothing here.
        If Constants.restType = 1 Or Constants.restType = 2 Or Constants.restType = 3 Then Exit Sub

        ' The earlier table payment is cleared before the new order is loaded.
        doClearTablePay()
        Dim yyorderDao As New orderDAOImpl
        ' Orders are looked up by the label "TABLE: " followed by the table name, with 0 as the
        ' second argument.
        XXorderDTO = yyorderDao.getRestaurantTotalOrder("TABLE: " & getTableName(TableTakeawaySelected), 0)
        ' If the table has no orders, the handler stops here and the options panel stays on
        ' screen.
        If XXorderDTO.Count = 0 Then Exit Sub

        ' The payable total comes from getTableTotal with an empty second argument.
        XXlblTotal = getTableTotal(TableTakeawaySelected, "")

        ' The options panel is hidden and the labels are refreshed before the pay screen is shown.
        xPanel_TableOptions.Location = New Point(5000, 5000)
        setTableOrderLabels()
        showPayTableOrder()
    End Sub
End Class
