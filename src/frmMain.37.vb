' Implements the staff PIN login numpad, the covers (party size) picker, the name-or-number entry
' panel and a set of buttons that open modal dialogs. The digit buttons build the PIN in
' theLabel_Login and amountEntered_Login, and btnLogin_Click hands it to doLogin. doLogin looks
' the staff member up through staffDAOImpl and sets isLoggedIn. btnLogin_Click then reads
' goBackAfterLogin to decide which screen or pending action comes next. Panels are hidden by
' moving them to (5000, 5000) and shown by placing them near the screen's horizontal middle. Each
' click handler first checks barcodeFlag and, when it is 1, hands the press to enterKeyPressed
' instead.
Imports Tyro.Integ

Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Imports jalraTix.DAO.Category
Imports jalraTix.DTO.Category
Imports jalraTix.DAO.Company
Imports jalraTix.DTO.Company
Imports jalraTix.DAO.Product
Imports jalraTix.DTO.Product

Imports jalraTix.DAO.Inventory
Imports jalraTix.DTO.Inventory
Imports jalraTix.DAO.Staff

Imports jalraTix.DAO.Department
Imports jalraTix.DTO.Department
Imports jalraTix.DTO.Staff
Imports jalraTix.DAO
Imports jalraTix.DTO


Imports jalraTix.DAO.Invoice
Imports jalraTix.DTO.Invoice

Imports jalraTix.DTO.OrderItems
Imports jalraTix.DAO.OrderItems
Imports jalraTix.DTO.Tables
Imports jalraTix.DAO.Purchases
Imports jalraTix.DTO.Purchases

Imports jalraTix.DAO.Runner
Imports jalraTix.DTO.Runner
Imports jalraTix.Common



Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the login, then routes on goBackAfterLogin: 1 opens covers, 2 starts a new takeaway on
    ''' the main panel, 3 returns to the main panel, 4 to 13 replay a table action, 15 opens the
    ''' name-or-number panel, and any other value (14 included) goes to the floor map.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click

        ' This guard repeats at the top of every handler here: while barcodeFlag is 1, any button
        ' press is diverted to enterKeyPressed and the button's own action never runs.
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' amountEntered_Login is a Double built from the typed digits. CInt throws
        ' OverflowException above 2147483647, so a PIN above that is not passed to doLogin. An empty
        ' PIN is 0, because resetlogin stores Val("").
        If amountEntered_Login <= Integer.MaxValue Then
            Call doLogin(CInt(amountEntered_Login))
        End If

        ' This runs whether or not the PIN matched, so the typed digits are always wiped and the
        ' next attempt starts from an empty buffer.
        Call resetlogin()

        ' doLogin sets isLoggedIn to 1 on a match but never clears it on a miss, so routing
        ' depends on whatever value the flag already holds.
        If isLoggedIn = 1 Then
            If goBackAfterLogin = 1 Then
                Call showCovers()
            ElseIf goBackAfterLogin = 2 Then
                Call getNextTakeawayID(0)
                Call showMainPanel()
            ElseIf goBackAfterLogin = 3 Then
                ' Moving a panel to (5000, 5000) hides it by placing it far off-screen; Visible is
                ' left untouched.
                xPanel_TableOptions.Location = New Point(5000, 5000)
                Call showMainPanel()
            ElseIf goBackAfterLogin = 4 Then
                xPanel_Login.Location = New Point(5000, 5000)
                ' The x position is screenSize / 2 − 408. The division gives a Double that is
                ' converted to Integer with banker's rounding: screenSize 1280 gives 640 − 408 =
                ' 232, and 1025 gives 512.5 − 408 = 104.5, which becomes 104.
                xPanel_TableOptions.Location = New Size((screenSize / 2) - 408, 53)
                btnAwayEntree_Click(sender, e)
                ' Clearing isLoggedIn after the pending table action means the next protected
                ' action asks for a PIN again. Codes 4 to 13 all follow this pattern.
                isLoggedIn = 0
            ElseIf goBackAfterLogin = 5 Then
                xPanel_Login.Location = New Point(5000, 5000)
                xPanel_TableOptions.Location = New Size((screenSize / 2) - 408, 53)
                btnAwayMains_Click(sender, e)
                isLoggedIn = 0
            ElseIf goBackAfterLogin = 6 Then
                xPanel_Login.Location = New Point(5000, 5000)
                xPanel_TableOptions.Location = New Size((screenSize / 2) - 408, 53)
                btnAwayDessert_Click(sender, e)
                isLoggedIn = 0
            ElseIf goBackAfterLogin = 7 Then
                xPanel_Login.Location = New Point(5000, 5000)
                xPanel_TableOptions.Location = New Size((screenSize / 2) - 408, 53)
                btnAwayLogs_Click(sender, e)
                isLoggedIn = 0
            ElseIf goBackAfterLogin = 8 Then
                xPanel_Login.Location = New Point(5000, 5000)
                xPanel_TableOptions.Location = New Size((screenSize / 2) - 408, 53)
                btnMerge_Click(sender, e)
                isLoggedIn = 0
            ElseIf goBackAfterLogin = 9 Then
                xPanel_Login.Location = New Point(5000, 5000)
                xPanel_TableOptions.Location = New Size((screenSize / 2) - 408, 53)
                btnAddTips_Click(sender, e)
                isLoggedIn = 0
            ElseIf goBackAfterLogin = 10 Then
                xPanel_Login.Location = New Point(5000, 5000)
                xPanel_TableOptions.Location = New Size((screenSize / 2) - 408, 53)
                btnDiscountOrder_Click(sender, e)
                isLoggedIn = 0
            ElseIf goBackAfterLogin = 11 Then
                xPanel_Login.Location = New Point(5000, 5000)
                xPanel_TableOptions.Location = New Size((screenSize / 2) - 408, 53)
                btnCovers_Click(sender, e)
                isLoggedIn = 0
            ElseIf goBackAfterLogin = 12 Then
                xPanel_Login.Location = New Point(5000, 5000)
                xPanel_TableOptions.Location = New Size((screenSize / 2) - 408, 53)
                btnPayTableOrder_Click(sender, e)
                isLoggedIn = 0
            ElseIf goBackAfterLogin = 13 Then
                xPanel_Login.Location = New Point(5000, 5000)
                xPanel_TableOptions.Location = New Size((screenSize / 2) - 408, 53)
                dgTableCart_DoubleClick(sender, e)
                isLoggedIn = 0
            ElseIf goBackAfterLogin = 15 Then
                ' Code 15 does not hide the login panel here; showTap moves the other panels and
                ' shows the entry panel.
                Call showTap()
            Else
                ' Any unmatched code, including 0, hides login and falls back to the floor map.
                xPanel_Login.Location = New Point(5000, 5000)
                Call showFloorMap()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancelling leaves goBackAfterLogin and the typed digits as they are, so nothing in this
    ''' handler clears the PIN buffer.
    ''' </summary>
    Private Sub btnCancel_Login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel_Login.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        xPanel_Login.Location = New Point(5000, 5000)
        Call showFloorMap()
    End Sub

    Public Sub resetlogin()
        ' Clears the display, the error label and the digit buffer, then redraws the mask through
        ' PopulateLabel. After this, the mask is blank.
        lblNumberEntered.Text = ""
        lblWrongPass.Visible = False
        theLabel_Login = ""
        amountEntered_Login = Val("")
        Call PopulateLabel()
    End Sub

    ''' <summary>
    ''' Looks up the staff record for the PIN. A positive t_staffIDProperty counts as a match: the
    ''' name and ID are stored, the window title is set, access rules are applied and isLoggedIn is
    ''' set to 1. Any other result shows the wrong-password label.
    ''' </summary>
    Public Sub doLogin(ByVal theID As Integer)

        lblNumberEntered.Text = ""
        lblWrongPass.Visible = False

        ' A negative ID skips the lookup entirely and leaves lblWrongPass hidden. Values from
        ' btnLogin_Click are built only from digits, so they are never negative.
        If theID >= 0 Then
            Dim theStaffDao As New staffDAOImpl
            Dim theStaffDTO As DTO.Cache.staffDTO = New DTO.Cache.staffDTO
            theStaffDTO = theStaffDao.staffLogin(theID)

            ' CHECK IF CLOCKED IN
            If invoiceDTO.t_businessNameProperty.ToUpper.Contains("VOLCANO") Then
                If isClockedIn <> 1 Then
                    frmError.lblError.Text = "You must Clock IN before you can place orders @ Redwood Grill!"
                    frmError.ShowDialog()
                    ' Returning here skips the reset of theLabel and AmountEntered at the end and
                    ' leaves isLoggedIn unchanged.
                    Call showNumpad()
                    Exit Sub
                End If
            End If

            If theStaffDTO.t_staffIDProperty > 0 Then
                theStaffName = theStaffDTO.t_nameProperty
                theStaffID = theStaffDTO.t_staffIDProperty
                Dim theName As String

                ' ProperCase capitalises each word for the title bar, so "KITCHEN STAFF" becomes
                ' "Kitchen Staff".
                theName = StrConv(theStaffDTO.t_nameProperty, VbStrConv.ProperCase)

                Me.Text = "Elrodex POS | Welcome, " & theName & "."
                lblDesc.Text = "Description"

                Dim theMain As New mainFunctions
                ' Access restrictions are applied before isLoggedIn is set, so the routing in
                ' btnLogin_Click runs with those restrictions already in place.
                Call theMain.restrictAccess(theStaffDTO.t_adminProperty)

                isLoggedIn = 1

            Else
                lblWrongPass.Visible = True
            End If
        End If
        ' These are the main numpad's buffer, separate from theLabel_Login. They are cleared on
        ' every path except the clock-in exit.
        theLabel = ""
        AmountEntered = 0
    End Sub

    ''' <summary>
    ''' Each digit button appends its digit to the text buffer and re-parses the whole string.
    ''' Pressing 0, 0, 7 gives "007", which CDbl turns into 7, so leading zeros are lost and "007"
    ''' logs in the same as "7".
    ''' </summary>
    Private Sub btn_0_login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_0_login.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        lblWrongPass.Visible = False
        theLabel_Login = theLabel_Login & "0"
        ' CDbl can hold long digit strings without failing; the overflow limit is enforced later
        ' in btnLogin_Click.
        amountEntered_Login = CDbl(theLabel_Login)
        Call PopulateLabel()
    End Sub

    Private Sub btn_1_login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_1_login.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        lblWrongPass.Visible = False
        theLabel_Login = theLabel_Login & "1"
        amountEntered_Login = CDbl(theLabel_Login)
        Call PopulateLabel()
    End Sub

    Private Sub btn_2_login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_2_login.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        lblWrongPass.Visible = False
        theLabel_Login = theLabel_Login & "2"
        amountEntered_Login = CDbl(theLabel_Login)
        Call PopulateLabel()
    End Sub

    Private Sub btn_3_login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_3_login.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        lblWrongPass.Visible = False
        theLabel_Login = theLabel_Login & "3"
        amountEntered_Login = CDbl(theLabel_Login)
        Call PopulateLabel()
    End Sub

    Private Sub btn_4_login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_4_login.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        lblWrongPass.Visible = False
        theLabel_Login = theLabel_Login & "4"
        amountEntered_Login = CDbl(theLabel_Login)
        Call PopulateLabel()
    End Sub

    Private Sub btn_5_login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_5_login.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        lblWrongPass.Visible = False
        theLabel_Login = theLabel_Login & "5"
        amountEntered_Login = CDbl(theLabel_Login)
        Call PopulateLabel()
    End Sub

    Private Sub btn_6_login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_6_login.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        lblWrongPass.Visible = False
        theLabel_Login = theLabel_Login & "6"
        amountEntered_Login = CDbl(theLabel_Login)
        Call PopulateLabel()
    End Sub

    Private Sub btn_7_login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_7_login.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        lblWrongPass.Visible = False
        theLabel_Login = theLabel_Login & "7"
        amountEntered_Login = CDbl(theLabel_Login)
        Call PopulateLabel()
    End Sub

    Private Sub btn_8_login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_8_login.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        lblWrongPass.Visible = False
        theLabel_Login = theLabel_Login & "8"
        amountEntered_Login = CDbl(theLabel_Login)
        Call PopulateLabel()
    End Sub

    ''' <summary>
    ''' This follows the same pattern as the other digit buttons: append, re-parse, then redraw the
    ''' mask.
    ''' </summary>
    Private Sub btn_9_login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_9_login.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        lblWrongPass.Visible = False
        theLabel_Login = theLabel_Login & "9"
        amountEntered_Login = CDbl(theLabel_Login)
        Call PopulateLabel()
    End Sub

    ''' <summary>
    ''' Clear only empties the login buffer; goBackAfterLogin and the panel positions stay as they
    ''' are.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Call resetlogin()
    End Sub

    ''' <summary>
    ''' Shows one asterisk per typed character so the PIN stays hidden; four digits display as
    ''' "****". An empty buffer leaves the label blank.
    ''' </summary>
    Public Sub PopulateLabel()
        lblNumberEntered.Text = ""
        If theLabel_Login.Length > 0 Then
            For I = 0 To theLabel_Login.Count - 1
                lblNumberEntered.Text &= "*"
            Next
        End If
    End Sub

    'covers
    Public Sub showCovers()

        ' Resets the options toggle to its closed "Open Till" look, hides the other panels and
        ' shows the covers panel at y = 63. For a business whose name contains a particular word,
        ' covers are skipped: numberOfPeople is set to 0 and the takeaway continues at once.
        showOptionPanel = 0

        btn_show_options.Text = "&Open Till"
        btn_show_options.BackColor = Color.Gray
        btn_show_options.ForeColor = Color.White
        xPanel_Options.Location = New Point(5000, 5000)
        xPanel_Change.Location = New Point(5000, 5000)
        xPanel_Floor.Location = New Point(5000, 5000)
        xPanel_covers.Location = New Size((screenSize / 2) - 408, 63)

        ' Any exception from the business-name check is swallowed, and the covers panel then stays
        ' on screen for a manual choice.
        Try
            ' BUSINESS-SPECIFIC RULES
            If invoiceDTO.t_businessNameProperty.ToUpper.Contains("NOODLE FORUM") Then
                numberOfPeople = 0
                Call showCovers_Hide()
                Exit Sub
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Every covers choice ends here after numberOfPeople is set. The takeaway invoice is selected
    ''' before the covers panel is moved off-screen.
    ''' </summary>
    Public Sub showCovers_Hide()

        ' GET INVOICE ID FOR THIS TAKEAWAY =)
        Call selectTableTakeaway()

        xPanel_covers.Location = New Point(5000, 5000)

    End Sub

    Private Sub btnCancel_covers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel_covers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' Cancel does not abort the order; it continues with zero covers.
        numberOfPeople = 0
        Call showCovers_Hide()
    End Sub

    Private Sub btn_1_covers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_1_covers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' Buttons 1 through 14 each set a fixed count and continue in the same way.
        numberOfPeople = 1
        Call showCovers_Hide()
    End Sub

    Private Sub btn_2_covers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_2_covers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 2
        Call showCovers_Hide()
    End Sub

    Private Sub btn_3_covers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_3_covers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 3
        Call showCovers_Hide()
    End Sub

    Private Sub btn_4_covers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_4_covers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 4
        Call showCovers_Hide()
    End Sub

    Private Sub btn_5_covers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_5_covers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If


        numberOfPeople = 5
        Call showCovers_Hide()
    End Sub

    Private Sub btn_6_covers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_6_covers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 6
        Call showCovers_Hide()
    End Sub

    Private Sub btn_7_covers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_7_covers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 7
        Call showCovers_Hide()
    End Sub

    Private Sub btn_8_covers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_8_covers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 8
        Call showCovers_Hide()
    End Sub

    Private Sub btn_9_covers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_9_covers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If


        numberOfPeople = 9
        Call showCovers_Hide()
    End Sub

    Private Sub btn_10_covers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_10_covers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If


        numberOfPeople = 10
        Call showCovers_Hide()
    End Sub

    Private Sub btn_11_covers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_11_covers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If


        numberOfPeople = 11
        Call showCovers_Hide()
    End Sub

    Private Sub btn_12_covers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_12_covers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 12
        Call showCovers_Hide()
    End Sub

    Private Sub btn_13_covers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_13_covers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If


        numberOfPeople = 13
        Call showCovers_Hide()
    End Sub

    Private Sub btn_14_covers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_14_covers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 14
        Call showCovers_Hide()
    End Sub

    Private Sub btn_15_covers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_15_covers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' For more than 14 covers the count is typed in, with 15 as the default. CInt rounds, so
        ' "2.6" becomes 3. Text that won't convert, including the empty string that Cancel
        ' returns, shows a message and leaves the value at 0.
        Dim amountEntered As String = ""
        Dim amountEnteredValue As Integer
        amountEntered = InputBox("Please enter a number:" & vbNewLine & "Tip: use number only!", "Covers", "15")
        Try
            amountEnteredValue = CInt(amountEntered)
        Catch ex As Exception
            MsgBox("Please enter a number.")
        End Try

        ' Zero or negative counts are ignored and the covers panel stays open, so the user has to
        ' choose again.
        If amountEnteredValue > 0 Then
            numberOfPeople = amountEnteredValue
            Call showCovers_Hide()
        End If
    End Sub

    ''' <summary>
    ''' Sets merge mode on the search dialog and hides the main panels while it is open modally.
    ''' Afterwards the panels are restored and doMerge is cleared, while isOrder is left at 1.
    ''' </summary>
    Private Sub btnMergeOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMergeOrder.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        frmSearch.doMerge = 1
        frmSearch.isOrder = 1
        xPanel_Main.Visible = False
        pnlBottomRight.Visible = False
        frmSearch.ShowDialog()
        xPanel_Main.Visible = True
        pnlBottomRight.Visible = True
        frmSearch.doMerge = 0
    End Sub

    ''' <summary>
    ''' Delete uses the same dialog as merge, with doDelete set for its duration and cleared
    ''' afterwards.
    ''' </summary>
    Private Sub btnDeleteOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteOrder.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        frmSearch.doDelete = 1
        frmSearch.isOrder = 1
        xPanel_Main.Visible = False
        pnlBottomRight.Visible = False
        frmSearch.ShowDialog()
        xPanel_Main.Visible = True
        pnlBottomRight.Visible = True
        frmSearch.doDelete = 0
    End Sub

    ''' <summary>
    ''' Clears doDelete before opening so the search dialog opens in view mode.
    ''' </summary>
    Private Sub btnViewOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewOrder.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        frmSearch.doDelete = 0
        frmSearch.isOrder = 1
        xPanel_Main.Visible = False
        pnlBottomRight.Visible = False
        frmSearch.ShowDialog()
        xPanel_Main.Visible = True
        pnlBottomRight.Visible = True
    End Sub

    Private Sub btnReCallOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReCallOrder.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        xPanel_Main.Visible = False
        pnlBottomRight.Visible = False
        frmReCall.ShowDialog()
        xPanel_Main.Visible = True
        pnlBottomRight.Visible = True
    End Sub

    ''' <summary>
    ''' Sets reprintTable before opening the search dialog, with the main panels hidden while it is
    ''' shown.
    ''' </summary>
    Private Sub btnReprintTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReprintTable.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        frmSearch.reprintTable = 1

        xPanel_Main.Visible = False
        pnlBottomRight.Visible = False
        frmSearch.ShowDialog()
        xPanel_Main.Visible = True
        pnlBottomRight.Visible = True

    End Sub

    ''' <summary>
    ''' Sets dontEnd to 1 on the activation form before showing it from inside the running till.
    ''' </summary>
    Private Sub btnActivateSoftware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivateSoftware.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If


        frmActivate.dontEnd = 1
        xPanel_Main.Visible = False
        pnlBottomRight.Visible = False
        frmActivate.ShowDialog()
        xPanel_Main.Visible = True
        pnlBottomRight.Visible = True
    End Sub

    ''' <summary>
    ''' Unlike the dialog buttons, this leaves the main panels visible while the update check runs.
    ''' </summary>
    Private Sub btnUpdatePOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdatePOS.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Call checkForUpdates()

    End Sub

    Private Sub btnPOSOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPOSOptions.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If


        xPanel_Main.Visible = False
        pnlBottomRight.Visible = False
        frmOptions.ShowDialog()
        xPanel_Main.Visible = True
        pnlBottomRight.Visible = True
    End Sub

    ''' <summary>
    ''' The main panels are restored only if theStaffID is non-zero after the report closes. If
    ''' theStaffID is 0 at that point, they stay hidden.
    ''' </summary>
    Private Sub btnTillReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTillReport.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        xPanel_Main.Visible = False
        pnlBottomRight.Visible = False
        frmTillReport.ShowDialog()
        If theStaffID <> 0 Then
            xPanel_Main.Visible = True
            pnlBottomRight.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Hides the main panels while the expense dialog is open and always restores them afterwards.
    ''' </summary>
    Private Sub btnTillExpenses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTillExpenses.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        xPanel_Main.Visible = False
        pnlBottomRight.Visible = False
        frmTillExpense.ShowDialog()
        XPanel_Main.Visible = True
        pnlBottomRight.Visible = True

    End Sub

    ' TAP MENU

    Public Sub showTap()
        ' Also hides the floor's table label, printer controls and logout button, which showCovers
        ' leaves in place. The tap list is populated before both fields and tapName and tapNumber
        ' are cleared.
        showOptionPanel = 0
        btn_show_options.Text = "&Open Till"
        btn_show_options.BackColor = Color.Gray
        btn_show_options.ForeColor = Color.White
        xPanel_Options.Location = New Point(5000, 5000)
        xPanel_Change.Location = New Point(5000, 5000)
        xPanel_Floor.Location = New Point(5000, 5000)
        lbl_select_table.Location = New Point(5000, 5000)
        btnPrinterLogs.Location = New Point(5000, 5000)
        xPanel_PrinterStatus.Location = New Point(5000, 5000)
        btnLogoutFromFloor.Location = New Point(5000, 5000)
        xPanel_Tap.Location = New Size((screenSize / 2) - 408, 63)

        Call populateTap()


        tapName = ""
        tapNumber = ""
        t_name.Text = ""
        t_number.Text = ""
        ' The value 0 marks that neither field is chosen yet. Selecting t_name moves focus there,
        ' and t_name_Enter then records 1 unless barcodeFlag is set.
        nameOrNumberSelected = 0
        t_name.Select()

    End Sub

    ''' <summary>
    ''' The panel is hidden before the takeaway invoice is selected, the opposite order to
    ''' showCovers_Hide.
    ''' </summary>
    Public Sub showTap_Hide()
        xPanel_Tap.Location = New Point(5000, 5000)
        ' GET INVOICE ID FOR THIS TAKEAWAY =)
        Call selectTableTakeaway()
    End Sub

    ''' <summary>
    ''' nameOrNumberSelected records which entry field last received focus: 1 for the name and 2 for
    ''' the number. While barcodeFlag is 1 the value is not updated.
    ''' </summary>
    Private Sub t_name_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_name.Enter

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        nameOrNumberSelected = 1

    End Sub

    Private Sub t_number_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_number.Enter

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        nameOrNumberSelected = 2

    End Sub

End Class
