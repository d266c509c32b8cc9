' Sets up the main form at startup and runs its login keypad. mainLoad resets the category and
' page state, draws the screen and adjusts the layout once for certain screen sizes. It then
' optionally shows the customer display and parks the login panels off-screen at 5000,5000.
' openMeLogin_Login_New brings those panels back, placed from the primary screen size, moving to
' the UI thread when needed and starting a new order. The digit buttons build theLabel_Login_New,
' show it as asterisks and keep its numeric value in AmountEntered_Login_New, which the login
' button passes to doLogin_Login_New; while barcodeFlag_Login_New is 1, any keypad button instead
' logs in with three characters taken from barcodeData_Login_New.
Imports System.Threading
Imports jalraTix.Common.Data
Imports jalraTix.Common
Imports jalraTix.DAO.Cache
Imports jalraTix.txtNumPad
Imports System.Management
Imports Tyro.Integ
Imports System.Drawing.Printing
Imports System.Data.OleDb


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Sub mainLoad()
        ' Category and product page are set to 1 before doDraw and showFloorMap run, so both see
        ' these starting values.
        categoryClicked = 1
        productPage = 1
        doDraw()
        showFloorMap()
        ' The layout changes below are relative (for example +60 on X and -20 on height), so
        ' running them again would shift the controls a second time. isScreenResetDone is set to 1
        ' at the end, which limits them to the first mainLoad.
        If isScreenResetDone = 0 Then
            pnlBottomRight.Location = New Size(450, 625)
            ' A main panel that is already 1342 wide takes the Else branch, which only moves
            ' pnlBottomRight to X 792. Otherwise the branch is chosen by Constants.screenSize
            ' together with the real primary screen height, e.g. screenSize 1280 on a 1280x768 or
            ' 1280x800 display calls resizeForTablet(1280). A combination that matches none of the
            ' three cases changes nothing beyond the pnlBottomRight move above.
            If xPanel_Main.Width <> 1342 Then
                If Constants.screenSize = 1366 And Screen.PrimaryScreen.Bounds.Height = 768 Then
                    resizeForTablet(1366)
                ElseIf Constants.screenSize = 1280 And (Screen.PrimaryScreen.Bounds.Height = 800 Or Screen.PrimaryScreen.Bounds.Height = 768) Then
                    resizeForTablet(1280)
                ElseIf Constants.screenSize = 1080 And Screen.PrimaryScreen.Bounds.Height = 720 Then
                    ' The 1080 setting with a 720-high screen is handled inline: the main panel
                    ' widens by 50 and the payment buttons lose 20 of height. The cart area and
                    ' the twelve delete buttons move to fixed X positions, and the pay buttons
                    ' shift 60 to the right.
                    xPanel_Main.Width = xPanel_Main.Width + 50
                    btnBarcodeSearch.Height = btnBarcodeSearch.Height - 20
                    btnAppend.Height = btnAppend.Height - 20
                    btnAddDiscount.Height = btnAddDiscount.Height - 20
                    txtDiscount.Location = New Point(txtDiscount.Location.X, txtDiscount.Location.Y - 20)
                    btnSendThenPay.Height = btnSendThenPay.Height - 20
                    btnAccount_2.Height = btnAccount_2.Height - 20
                    btnCash_2.Height = btnCash_2.Height - 20
                    btnEftpos_2.Height = btnEftpos_2.Height - 20
                    pnlBottomRight.Location = New Size(450, 605)
                    panelEmailTop.Location = New Size(771, panelEmailTop.Location.Y)
                    lblCartEmpty.Location = New Size(784, lblCartEmpty.Location.Y)
                    dgCart.Location = New Size(771, dgCart.Location.Y)

                    btn_delete_1.Location = New Size(980, btn_delete_1.Location.Y)
                    btn_delete_2.Location = New Size(980, btn_delete_2.Location.Y)
                    btn_delete_3.Location = New Size(980, btn_delete_3.Location.Y)
                    btn_delete_4.Location = New Size(980, btn_delete_4.Location.Y)
                    btn_delete_5.Location = New Size(980, btn_delete_5.Location.Y)
                    btn_delete_6.Location = New Size(980, btn_delete_6.Location.Y)
                    btn_delete_7.Location = New Size(980, btn_delete_7.Location.Y)
                    btn_delete_8.Location = New Size(980, btn_delete_8.Location.Y)
                    btn_delete_9.Location = New Size(980, btn_delete_9.Location.Y)
                    btn_delete_10.Location = New Size(980, btn_delete_10.Location.Y)
                    btn_delete_11.Location = New Size(980, btn_delete_11.Location.Y)
                    btn_delete_12.Location = New Size(980, btn_delete_12.Location.Y)

                    btn_print_half_way.Location = New Size(btn_print_half_way.Location.X + 60, btn_print_half_way.Location.Y)
                    btnCash_2.Location = New Size(btnCash_2.Location.X + 60, btnCash_2.Location.Y)
                    btnSendThenPay.Location = New Size(btnSendThenPay.Location.X + 60, btnSendThenPay.Location.Y)
                    btnAppendTakeaway.Location = New Size(btnAppendTakeaway.Location.X + 60, btnAppendTakeaway.Location.Y)
                    btnEftpos_2.Location = New Size(btnEftpos_2.Location.X + 60, btnEftpos_2.Location.Y)
                    btnAccount_2.Location = New Size(btnAccount_2.Location.X + 60, btnAccount_2.Location.Y)
                    lblTot.Location = New Size(781, lblTot.Location.Y)
                    lblTotal.Location = New Size(855, lblTotal.Location.Y)
                    lblLastOrder.Location = New Size(944, lblLastOrder.Location.Y)
                    lblLastOrderTotal.Location = New Size(1005, lblLastOrderTotal.Location.Y)
                    btnDeleteItem.Location = New Size(btnDeleteItem.Location.X + 60, btnDeleteItem.Location.Y)

                    btnDelivery.Location = New Size(518, btnDelivery.Location.Y)
                    btnMyCustomer.Location = New Size(587, btnMyCustomer.Location.Y)
                    btnReprint.Location = New Size(702, btnReprint.Location.Y)
                    btn_pro_5.Width = btn_pro_5.Width + 60

                    btn_pro_10.Width = btn_pro_10.Width + 60

                    btn_pro_15.Width = btn_pro_15.Width + 60

                    btn_pro_20.Width = btn_pro_20.Width + 60

                    btn_pro_25.Width = btn_pro_25.Width + 60

                    btn_pro_30.Width = btn_pro_30.Width + 60

                    btn_pro_35.Width = btn_pro_35.Width + 60
                    ' These buttons already moved 60 to the right above; this second step lifts
                    ' them by 10, so each ends at (X+60, Y-10).
                    btnSendThenPay.Location = New Size(btnSendThenPay.Location.X, btnSendThenPay.Location.Y - 10)
                    btnAccount_2.Location = New Size(btnAccount_2.Location.X, btnAccount_2.Location.Y - 10)
                    btnCash_2.Location = New Size(btnCash_2.Location.X, btnCash_2.Location.Y - 10)
                    btnEftpos_2.Location = New Size(btnEftpos_2.Location.X, btnEftpos_2.Location.Y - 10)
                    ' The menu panel and the buttons listed below it all move up by the same 20,
                    ' which keeps their spacing relative to each other.
                    xPanel_Menu.Location = New Size(xPanel_Menu.Location.X, xPanel_Menu.Location.Y - 20)

                    btnViewOrder.Location = New Size(btnViewOrder.Location.X, btnViewOrder.Location.Y - 20)
                    btnMergeOrder.Location = New Size(btnMergeOrder.Location.X, btnMergeOrder.Location.Y - 20)
                    btnReCallOrder.Location = New Size(btnReCallOrder.Location.X, btnReCallOrder.Location.Y - 20)
                    btnReprintTable.Location = New Size(btnReprintTable.Location.X, btnReprintTable.Location.Y - 20)
                    btnDeleteOrder.Location = New Size(btnDeleteOrder.Location.X, btnDeleteOrder.Location.Y - 20)
                    btnTillReport.Location = New Size(btnTillReport.Location.X, btnTillReport.Location.Y - 20)
                    btnTillExpenses.Location = New Size(btnTillExpenses.Location.X, btnTillExpenses.Location.Y - 20)
                    btnPOSOptions.Location = New Size(btnPOSOptions.Location.X, btnPOSOptions.Location.Y - 20)
                    btnUpdatePOS.Location = New Size(btnUpdatePOS.Location.X, btnUpdatePOS.Location.Y - 20)
                    btnActivateSoftware.Location = New Size(btnActivateSoftware.Location.X, btnActivateSoftware.Location.Y - 20)


                End If
            Else
                pnlBottomRight.Location = New Size(792, pnlBottomRight.Location.Y)
            End If
            isScreenResetDone = 1
        End If
        ' An option value of 1 opens the customer display; any error while showing it is ignored,
        ' so loading continues.
        If Constants.optionsDTO.customerDisplayProperty = 1 Then
            Try
                frmCustomerDisplay.Show()
            Catch ex As Exception
            End Try
        End If
        Try
            ' A business name containing a fixed marker (compared in upper case) gets hard-coded
            ' category captions with manual line breaks, while any other name uses the four page
            ' names from Constants.otherSettings. Any exception here leaves the captions as they
            ' were.
            If Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("CALLAVIA") = True Then
                btn_left_cat_1.Text = "FOOD"
                btn_left_cat_2.Text = "BEVE"
                btn_left_cat_3.Text = "ALCO" + vbNewLine + "HOL"
                btn_left_cat_4.Text = "SPEC" + vbNewLine + "IALS"

            Else

                btn_left_cat_1.Text = Constants.otherSettings.t_page_1Property
                btn_left_cat_2.Text = Constants.otherSettings.t_page_2Property
                btn_left_cat_3.Text = Constants.otherSettings.t_page_3Property
                btn_left_cat_4.Text = Constants.otherSettings.t_page_4Property

            End If

        Catch ex As Exception
        End Try
        ' The same business-name test decides whether the background checkAlwaysLoop thread is
        ' started; a failure to start it is ignored.
        If Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("CALLAVIA") = True Then
            Try
                alwaysThread = New Thread(New ThreadStart(AddressOf checkAlwaysLoop))
                alwaysThread.Start()
            Catch ex As Exception
            End Try
        End If
        ' Moving the login panel, keypad panel and btnEnd to 5000,5000 hides them without changing
        ' Visible; openMeLogin_Login_New moves them back on screen.
        xPanel_LoginFirst.Location = New Point(5000, 5000)
        Panel1_Login_New.Location = New Point(5000, 5000)
        btnEnd.Location = New Point(5000, 5000)


    End Sub

    ''' <summary>
    ''' The loop body runs once, because openMeLogin_Login_New is called and the While exits
    ''' straight after, so this acts as a single call. As a parameterless Sub it fits a ThreadStart,
    ''' and the callee handles the move to the UI thread.
    ''' </summary>
    Public Sub checkStatus_Login_New()
        While 1
            openMeLogin_Login_New()
            Exit While
        End While
    End Sub

    ''' <summary>
    ''' Called from a non-UI thread, it re-invokes itself on the form's thread through
    ''' delOpenMeLogin_Login_New, and Invoke waits for that call to finish. On the UI thread it
    ''' hides frmStartup, places the panels and starts a new order. Any exception is swallowed.
    ''' </summary>
    Public Sub openMeLogin_Login_New()
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New delOpenMeLogin_Login_New(AddressOf openMeLogin_Login_New))
            Else
                frmStartup.Hide()
                ' Both panels are offset from the vertical middle: on a 768-high screen
                ' loginFirstY = 384 - 300 = 84 and loginNewY = 384 - 250 = 134. Only loginFirstY
                ' is clamped at 0, so a 480-high screen gives loginFirstY 0 and loginNewY -10.
                If Screen.PrimaryScreen.Bounds.Height / 2 - 300 < 0 Then
                    loginFirstY = 0
                Else
                    loginFirstY = Screen.PrimaryScreen.Bounds.Height / 2 - 300
                End If
                loginNewY = Screen.PrimaryScreen.Bounds.Height / 2 - 250
                ' Screens narrower than 1199 use the closer X positions 460 and 10; a 1366-wide
                ' screen gets 650 and 100.
                If Screen.PrimaryScreen.Bounds.Width < 1199 Then
                    loginFirstX = 460
                    loginNewX = 10
                Else
                    loginFirstX = 650
                    loginNewX = 100
                End If

                xPanel_LoginFirst.Location = New Point(loginFirstX, loginFirstY)
                Panel1_Login_New.Location = New Point(loginNewX, loginNewY)
                ' btnEnd sits 105 in from the right edge, e.g. at X 1261 on a 1366-wide screen.
                btnEnd.Location = New Point(Screen.PrimaryScreen.Bounds.Width - 105, 5)
                ' startNewOrder runs each time the login panels are shown, and focus then goes to
                ' the login button.
                startNewOrder()
                btnLogin_Login_New.Select()

            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Builds one cacheDAOImpl and calls its twelve loaders in a fixed order. None of them is
    ''' wrapped in Try, so an exception from any loader skips the ones after it and reaches the
    ''' caller.
    ''' </summary>
    Sub doLoadCache()
        Dim cache As cacheDAOImpl
        cache = New cacheDAOImpl()
        cache.doPopups()
        cache.doPopupCategory()
        cache.doPopupSubCategory()
        cache.doQuickCategory()
        cache.doQuickProduct()
        cache.doProducts()
        cache.doAppends()
        cache.doFloorMap()
        cache.doIngredientUsage()
        cache.doPizza()
        cache.doStaff()
        cache.doCustomers()

    End Sub

    ''' <summary>
    ''' Runs the initial screen setup in order: reservation panel, default screens, hiding the
    ''' next-page button, then floor map display and load.
    ''' </summary>
    Sub doLoadInitials()
        doReservationPanel()
        setDefaultScreens()
        btnNextPage.Visible = False
        showFloorMapLoad()
        doFloorMapLoad_Load()

    End Sub

    '=======Login_New

    Private Sub btn_0_Login_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_0_Login_New.Click
        ' Every keypad button starts with this test: while a barcode is pending, the press submits
        ' barcodeData_Login_New instead of adding a digit. Otherwise the clock label and the
        ' wrong-password warning are cleared, the digit is appended and the whole string is parsed
        ' again.
        If barcodeFlag_Login_New = 1 Then
            enterKeyPressed_Login_New()
            Exit Sub
        End If
        lblClock_Login_New.Text = ""
        lblWrongPass_Login_New.Visible = False
        theLabel_Login_New += "0"
        ' CDbl drops leading zeros, so pressing 0 then 7 gives theLabel_Login_New "07" but
        ' AmountEntered_Login_New 7; the login uses the number, not the string.
        AmountEntered_Login_New = CDbl(theLabel_Login_New)
        PopulateLabel_Login_New()

    End Sub

    Private Sub btn_1_Login_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_1_Login_New.Click
        If barcodeFlag_Login_New = 1 Then
            enterKeyPressed_Login_New()
            Exit Sub
        End If
        lblClock_Login_New.Text = ""
        lblWrongPass_Login_New.Visible = False
        theLabel_Login_New += "1"
        AmountEntered_Login_New = CDbl(theLabel_Login_New)
        PopulateLabel_Login_New()

    End Sub

    Private Sub btn_2_Login_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_2_Login_New.Click
        If barcodeFlag_Login_New = 1 Then
            enterKeyPressed_Login_New()
            Exit Sub
        End If
        lblClock_Login_New.Text = ""
        lblWrongPass_Login_New.Visible = False
        theLabel_Login_New += "2"
        AmountEntered_Login_New = CDbl(theLabel_Login_New)
        PopulateLabel_Login_New()

    End Sub

    Private Sub btn_3_Login_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_3_Login_New.Click
        If barcodeFlag_Login_New = 1 Then
            enterKeyPressed_Login_New()
            Exit Sub
        End If
        lblClock_Login_New.Text = ""
        lblWrongPass_Login_New.Visible = False
        theLabel_Login_New += "3"
        AmountEntered_Login_New = CDbl(theLabel_Login_New)
        PopulateLabel_Login_New()

    End Sub

    Private Sub btn_4_Login_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_4_Login_New.Click
        If barcodeFlag_Login_New = 1 Then
            enterKeyPressed_Login_New()
            Exit Sub
        End If
        lblClock_Login_New.Text = ""
        lblWrongPass_Login_New.Visible = False
        theLabel_Login_New += "4"
        AmountEntered_Login_New = CDbl(theLabel_Login_New)
        PopulateLabel_Login_New()

    End Sub

    Private Sub btn_5_Login_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_5_Login_New.Click
        If barcodeFlag_Login_New = 1 Then
            enterKeyPressed_Login_New()
            Exit Sub
        End If
        lblClock_Login_New.Text = ""
        lblWrongPass_Login_New.Visible = False
        theLabel_Login_New += "5"
        AmountEntered_Login_New = CDbl(theLabel_Login_New)
        PopulateLabel_Login_New()

    End Sub

    Private Sub btn_6_Login_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_6_Login_New.Click
        If barcodeFlag_Login_New = 1 Then
            enterKeyPressed_Login_New()
            Exit Sub
        End If
        lblClock_Login_New.Text = ""
        lblWrongPass_Login_New.Visible = False
        theLabel_Login_New += "6"
        AmountEntered_Login_New = CDbl(theLabel_Login_New)
        PopulateLabel_Login_New()

    End Sub

    Private Sub btn_7_Login_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_7_Login_New.Click
        If barcodeFlag_Login_New = 1 Then
            enterKeyPressed_Login_New()
            Exit Sub
        End If
        lblClock_Login_New.Text = ""
        lblWrongPass_Login_New.Visible = False
        theLabel_Login_New += "7"
        AmountEntered_Login_New = CDbl(theLabel_Login_New)
        PopulateLabel_Login_New()

    End Sub

    Private Sub btn_8_Login_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_8_Login_New.Click
        If barcodeFlag_Login_New = 1 Then
            enterKeyPressed_Login_New()
            Exit Sub
        End If
        lblClock_Login_New.Text = ""
        lblWrongPass_Login_New.Visible = False
        theLabel_Login_New += "8"
        AmountEntered_Login_New = CDbl(theLabel_Login_New)
        PopulateLabel_Login_New()

    End Sub

    Private Sub btn_9_Login_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_9_Login_New.Click
        If barcodeFlag_Login_New = 1 Then
            enterKeyPressed_Login_New()
            Exit Sub
        End If
        lblClock_Login_New.Text = ""
        lblWrongPass_Login_New.Visible = False
        theLabel_Login_New += "9"
        AmountEntered_Login_New = CDbl(theLabel_Login_New)
        PopulateLabel_Login_New()

    End Sub

    ''' <summary>
    ''' Clear resets both the string and its number, to empty and 0, then redraws the mask, which
    ''' stays blank.
    ''' </summary>
    Private Sub btnClear_Login_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear_Login_New.Click
        If barcodeFlag_Login_New = 1 Then
            enterKeyPressed_Login_New()
            Exit Sub
        End If
        lblClock_Login_New.Text = ""
        lblNumberEntered_Login_New.Text = ""
        lblWrongPass_Login_New.Visible = False
        theLabel_Login_New = ""
        AmountEntered_Login_New = 0
        PopulateLabel_Login_New()

    End Sub

    ''' <summary>
    ''' Rebuilds the masked display from scratch with one asterisk per entered character, so three
    ''' digits show ***; an empty entry leaves the label blank.
    ''' </summary>
    Sub PopulateLabel_Login_New()
        lblNumberEntered_Login_New.Text = ""
        If theLabel_Login_New.Length > 0 Then
            For i As Integer = 0 To theLabel_Login_New.Count - 1
                lblNumberEntered_Login_New.Text = lblNumberEntered_Login_New.Text & "*"
            Next
        End If
    End Sub

    ''' <summary>
    ''' Logs in with the numeric value of the typed digits; right after Clear the value passed is 0.
    ''' </summary>
    Private Sub btnLogin_Login_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin_Login_New.Click
        If barcodeFlag_Login_New = 1 Then
            enterKeyPressed_Login_New()
            Exit Sub
        End If
        lblClock_Login_New.Text = ""
        doLogin_Login_New(AmountEntered_Login_New)
    End Sub

    ''' <summary>
    ''' The flag is cleared first, so the next keypad press types a digit again whatever the outcome
    ''' of the login. An empty barcode does nothing.
    ''' </summary>
    Sub enterKeyPressed_Login_New()
        barcodeFlag_Login_New = 0
        If barcodeData_Login_New <> "" Then
            Try
                ' Characters 2 to 4 of the scan form the login number, so a scan of "S0425" gives
                ' "042" and logs in as 42. A scan shorter than four characters, or one with
                ' non-numeric characters in that range, throws; the exception is swallowed and no
                ' login happens.
                doLogin_Login_New(CInt(barcodeData_Login_New.Substring(1, 3)))
            Catch ex As Exception
            End Try
        End If
    End Sub

End Class
