' Drives the table-selection screen of the main form: the floor-level buttons, the hiding and
' showing of the main order screen, the default product category chosen by hour, and a timer that
' flashes buttons and reloads the floor plan. Panels are hidden by moving them to (5000, 5000)
' rather than setting Visible, so each screen change moves every other panel away and puts its own
' panels back. The state shared across these methods is levelSelected, barcodeFlag and the
' xPanel_Floor position, which the timer reads to tell whether the table screen is up. Almost
' every click handler first checks barcodeFlag and, when it is 1, calls enterKeyPressed instead of
' doing its own action.
Imports jalraTix.Common.Constants
Imports System.Data.SqlClient
Imports System.Math
Imports jalraTix.Common.Classes
Imports jalraTix.Common.Enums
Imports jalraTix.DTO.Setting
Imports jalraTix.DTO.Staff
Imports System.Linq
Imports jalraTix.DTO.Customer
Imports jalraTix.DTO.Stock
Imports jalraTix.DTO.Order
Imports jalraTix.DTO.Printer
Imports jalraTix.DTO.Invoice
Imports jalraTix.Common.Printing
Imports jalraTix.DAO.Settings
Imports jalraTix.DAO.Stock
Imports jalraTix.DAO.Printer
Imports System.Drawing.Printing
Imports jalraTix.DAO.Invoice
Imports jalraTix.DAO.Customer
Imports jalraTix.DAO.Staff
Imports jalraTix.DAO.Order
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.Net.Mail


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Buttons"

    ''' <summary>
    ''' Opens the takeaway floor plan as a modal dialog over the table screen, hiding the table
    ''' screen's own controls first so they do not show through.
    ''' </summary>
    Private Sub btnPayTakeaway_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPayTakeaway.Click
        ' While barcodeFlag is 1 the click only calls enterKeyPressed, so the button's own action
        ' never runs; the other handlers here follow the same rule.
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        xPanel_Floor.Location = New Point(5000, 5000)
        btnLogoutFromFloor.Location = New Point(5000, 5000)
        lbl_select_table.Location = New Point(5000, 5000)
        btnPrinterLogs.Location = New Point(5000, 5000)
        xPanel_PrinterStatus.Location = New Point(5000, 5000)
        ' ShowDialog blocks until the dialog closes, so the placement below runs only afterwards.
        ' It uses the same offsets as showFloorMap, so that the table screen comes back exactly
        ' where it was.
        floorPlanTakeaway.ShowDialog()
        ' The floor panel is 974 wide and 487 is half of that, so this centres it. For example, a
        ' screenSize of 1366 gives X = 683 - 487 = 196, and the logout button then sits at 196 +
        ' 974 - 132 = 1038, near the panel's right edge.
        xPanel_Floor.Location = New Point(screenSize / 2 - 487, 82)
        lbl_select_table.Location = New Point(screenSize / 2 - 487 - 4, 42)
        btnPrinterLogs.Location = New Point(screenSize / 2 - 487, 584)
        xPanel_PrinterStatus.Location = New Point(btnPrinterLogs.Location.X + 133, 584)
        btnLogoutFromFloor.Location = New Point(btnPrinterLogs.Location.X + 974 - 132, 36)
    End Sub

    ''' <summary>
    ''' Calls enterKeyPressed in barcode mode and otherwise opens the numpad; it has no Handles
    ''' clause of its own.
    ''' </summary>
    Private Sub btnGetTakeaway_2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            showNumpad()
        End If

    End Sub

    ''' <summary>
    ''' Reloads the floor plan and reservation panel. It does nothing while the main order panel is
    ''' visible, so an open order is not pulled away by a refresh.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If xPanel_Main.Visible = True Then
                Exit Sub
            End If
            showFloorMap()
            doReservationPanel()
        End If
    End Sub

    ''' <summary>
    ''' Same behaviour as the takeaway numpad handler: in barcode mode it calls enterKeyPressed,
    ''' otherwise it shows the numpad.
    ''' </summary>
    Private Sub btnLogoutFromFloor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLogoutFromFloor.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            showNumpad()
        End If
    End Sub

    ''' <summary>
    ''' Opens the printer log dialog from the table screen only; it is ignored while the main order
    ''' panel is visible.
    ''' </summary>
    Private Sub btnPrinterLogs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrinterLogs.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If xPanel_Main.Visible = True Then
                Exit Sub
            End If
            frmPrinterLogs.ShowDialog()
        End If
    End Sub

#End Region

#Region "Floor Tables"

    ''' <summary>
    ''' Labels the four named floor-level buttons from the saved settings, and puts the logged-in
    ''' staff name in proper case into the window title.
    ''' </summary>
    Public Sub showFloorMapLoad()
        btn1.Text = otherSettings.t_insideProperty
        btn2.Text = otherSettings.t_outsideProperty
        btn3.Text = otherSettings.t_upstairsProperty
        btn4.Text = otherSettings.t_downstairsProperty
        Me.Text = "Elrodex POS | Welcome, " & StrConv(theStaffName, VbStrConv.ProperCase) & "."
        lblDesc.Text = "Description"
    End Sub

    ''' <summary>
    ''' Returns to the table-selection screen. Level 5 is kept if it is already selected, and any
    ''' other level falls back to level 1; then the tables are reloaded and every order-side panel
    ''' is hidden.
    ''' </summary>
    Public Sub showFloorMap()

        If levelSelected = 5 Then
            levelSelected = 5
            ' Red marks the selected level and blue marks the others. The buttons are repainted
            ' only when the selected one is not already red, so a repeated refresh does no
            ' needless repainting.
            If btn5.BackColor <> Color.FromArgb(243, 73, 74) Then
                btn5.BackColor = Color.FromArgb(243, 73, 74)
                btn2.BackColor = Color.FromArgb(0, 173, 238)
                btn3.BackColor = Color.FromArgb(0, 173, 238)
                btn4.BackColor = Color.FromArgb(0, 173, 238)
                btn1.BackColor = Color.FromArgb(0, 173, 238)
            End If

        Else
            levelSelected = 1
            If btn1.BackColor <> Color.FromArgb(243, 73, 74) Then
                btn1.BackColor = Color.FromArgb(243, 73, 74)
                btn2.BackColor = Color.FromArgb(0, 173, 238)
                btn3.BackColor = Color.FromArgb(0, 173, 238)
                btn4.BackColor = Color.FromArgb(0, 173, 238)
                btn5.BackColor = Color.FromArgb(0, 173, 238)
            End If
        End If

        ' doFloorMapLoad and populateTables run for every level, and populateTap is added only for
        ' level 5, matching what btn5_Click does.
        doFloorMapLoad()
        populateTables()
        If levelSelected = 5 Then
            populateTap()
        End If

        ' Starts the flashing and auto-refresh timer and resets the pay and option panel flags, so
        ' the order screen opens clean next time.
        Timer1.Start()
        showPayPanel = 0
        showOptionPanel = 0
        btn_show_options.Text = "&Open Till"
        btn_show_options.BackColor = Color.Gray
        btn_show_options.ForeColor = Color.White
        xPanel_Main.Visible = False
        xPanel_Pay.Location = New Point(5000, 5000)
        xPanel_Options.Location = New Point(5000, 5000)
        xPanel_PayTable.Location = New Point(5000, 5000)
        xPanel_TableOptions.Location = New Point(5000, 5000)
        x_Panel_popup.Location = New Point(5000, 5000)
        xPanel_Split.Location = New Point(5000, 5000)
        xPanel_Login.Location = New Point(5000, 5000)
        xPanel_covers.Location = New Point(5000, 5000)
        xPanel_Tap.Location = New Point(5000, 5000)
        xPanel_Customize.Location = New Point(5000, 5000)
        xPanel_Customer.Location = New Point(5000, 5000)
        xPanel_Delivery.Location = New Point(5000, 5000)
        ' These positions must match those in btnPayTakeaway_Click. Timer1_Tick treats a floor
        ' panel Y of 82 as meaning the table screen is showing.
        xPanel_Floor.Location = New Point(screenSize / 2 - 487, 82)
        lbl_select_table.Location = New Point(screenSize / 2 - 487 - 4, 42)
        btnPrinterLogs.Location = New Point(screenSize / 2 - 487, 584)
        xPanel_PrinterStatus.Location = New Point(btnPrinterLogs.Location.X + 133, 584)
        btnLogoutFromFloor.Location = New Point(btnPrinterLogs.Location.X + 974 - 132, 36)
        pnlBottomRight.Visible = False

    End Sub

    ''' <summary>
    ''' Switches to the order screen: the main panel is placed at (10, 10) and made visible, and
    ''' every floor and popup panel is moved off-screen.
    ''' </summary>
    Public Sub showMainPanel()

        If xPanel_Main.Location <> New Point(10, 10) Then
            xPanel_Main.Location = New Point(10, 10)
        End If

        xPanel_Main.Visible = True

        pnlBottomRight.Visible = True
        btn_show_pay.Text = "&Pay"
        btn_show_pay.BackColor = Color.Gray
        btn_show_pay.ForeColor = Color.White
        lbl_select_table.Location = New Point(5000, 5000)
        btnPrinterLogs.Location = New Point(5000, 5000)
        xPanel_PrinterStatus.Location = New Point(5000, 5000)
        x_Panel_popup.Location = New Point(5000, 5000)
        xPanel_Change.Location = New Point(5000, 5000)
        xPanel_covers.Location = New Point(5000, 5000)
        xPanel_Customer.Location = New Point(5000, 5000)
        xPanel_Customize.Location = New Point(5000, 5000)
        xPanel_Delivery.Location = New Point(5000, 5000)
        xPanel_Floor.Location = New Point(5000, 5000)
        btnLogoutFromFloor.Location = New Point(5000, 5000)
        xPanel_Login.Location = New Point(5000, 5000)
        xPanel_Options.Location = New Point(5000, 5000)
        xPanel_Pay.Location = New Point(5000, 5000)
        xPanel_PayTable.Location = New Point(5000, 5000)
        xPanel_Split.Location = New Point(5000, 5000)
        xPanel_TableOptions.Location = New Point(5000, 5000)
        xPanel_Tap.Location = New Point(5000, 5000)
        ' When the table button text contains "TABLE", the delete button widens to 279 to fill the
        ' row, and the print-half-way and customer buttons are hidden. Otherwise the delete button
        ' shrinks to 97 to make room for them.
        If btnSelectTable.Text.ToUpper.Contains("TABLE") Then
            btnDeleteItem.Width = 279
            btn_print_half_way.Visible = False
            btnMyCustomer.Visible = False
        Else
            btnDeleteItem.Width = 97
            btn_print_half_way.Visible = True
            btnMyCustomer.Visible = True
        End If

        btnAccount_2.Enabled = True

        ' For one business, identified by two words in its name, the print-half-way button is
        ' relabelled. The empty Catch means that a missing business name leaves the button text
        ' unchanged instead of stopping the screen switch.
        Try
            If btn_print_half_way.Visible = True Then
                If invoiceDTO.t_businessNameProperty.ToUpper.Contains("SPROUT") Then
                    If invoiceDTO.t_businessNameProperty.ToUpper.Contains("GROCE") Then
                        btn_print_half_way.Text = "WASTE"
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Picks the category pages and product category highlighted when an order screen opens, using
    ''' one pair of defaults inside the configured hour window and the other pair outside it, and
    ''' then loads the first page of products.
    ''' </summary>
    Public Sub setDefaultScreens()

        Dim currentCategory As Integer
        Dim currentProdCat As Integer
        Try
            currentCategory = 1
            currentProdCat = 1
            ' The window includes t_from and excludes t_until. With t_from 6 and t_until 17, 16:59
            ' uses defaultCat and defaultSubCat, while 17:00 uses the _2 pair. If t_from is not
            ' below t_until, the _2 pair is always chosen.
            If Now.Hour >= t_from And Now.Hour < t_until Then
                currentCategory = defaultCat
                currentProdCat = defaultSubCat
            Else
                currentCategory = defaultCat_2
                currentProdCat = defaultSubCat_2
            End If

            ' Each left category (1 to 4) sets catPage to match. Its categoryClicked = 1 is then
            ' overwritten by the product category block below. A value outside 1 to 4 leaves
            ' catPage and the left button colours unchanged.
            If currentCategory = 1 Then
                btn_left_cat_1.BackColor = Color.DimGray
                btn_left_cat_2.BackColor = Color.FromArgb(64, 64, 64)
                btn_left_cat_3.BackColor = Color.FromArgb(64, 64, 64)
                btn_left_cat_4.BackColor = Color.FromArgb(64, 64, 64)
                catPage = 1
                categoryClicked = 1
            ElseIf currentCategory = 2 Then
                btn_left_cat_2.BackColor = Color.DimGray
                btn_left_cat_1.BackColor = Color.FromArgb(64, 64, 64)
                btn_left_cat_3.BackColor = Color.FromArgb(64, 64, 64)
                btn_left_cat_4.BackColor = Color.FromArgb(64, 64, 64)
                catPage = 2
                categoryClicked = 1
            ElseIf currentCategory = 3 Then
                btn_left_cat_3.BackColor = Color.DimGray
                btn_left_cat_2.BackColor = Color.FromArgb(64, 64, 64)
                btn_left_cat_1.BackColor = Color.FromArgb(64, 64, 64)
                btn_left_cat_4.BackColor = Color.FromArgb(64, 64, 64)
                catPage = 3
                categoryClicked = 1
            ElseIf currentCategory = 4 Then
                btn_left_cat_4.BackColor = Color.DimGray
                btn_left_cat_2.BackColor = Color.FromArgb(64, 64, 64)
                btn_left_cat_3.BackColor = Color.FromArgb(64, 64, 64)
                btn_left_cat_1.BackColor = Color.FromArgb(64, 64, 64)
                catPage = 4
                categoryClicked = 1
            End If

            ' categoryClicked ends up equal to the product category number, from 1 to 6, and only
            ' that button is shown DimGray. A value outside 1 to 6 leaves categoryClicked as the
            ' left block set it.
            If currentProdCat = 1 Then
                categoryClicked = 1
                btn_cat_1.BackColor = Color.DimGray
                btn_cat_2.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_3.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_4.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_5.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_6.BackColor = Color.FromArgb(64, 64, 64)
            ElseIf currentProdCat = 2 Then
                categoryClicked = 2
                btn_cat_2.BackColor = Color.DimGray
                btn_cat_1.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_3.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_4.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_5.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_6.BackColor = Color.FromArgb(64, 64, 64)
            ElseIf currentProdCat = 3 Then
                categoryClicked = 3
                btn_cat_3.BackColor = Color.DimGray
                btn_cat_2.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_1.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_4.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_5.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_6.BackColor = Color.FromArgb(64, 64, 64)
            ElseIf currentProdCat = 4 Then
                categoryClicked = 4
                btn_cat_4.BackColor = Color.DimGray
                btn_cat_2.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_3.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_1.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_5.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_6.BackColor = Color.FromArgb(64, 64, 64)
            ElseIf currentProdCat = 5 Then
                categoryClicked = 5
                btn_cat_5.BackColor = Color.DimGray
                btn_cat_2.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_3.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_4.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_1.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_6.BackColor = Color.FromArgb(64, 64, 64)
            ElseIf currentProdCat = 6 Then
                categoryClicked = 6
                btn_cat_6.BackColor = Color.DimGray
                btn_cat_2.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_3.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_4.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_5.BackColor = Color.FromArgb(64, 64, 64)
                btn_cat_1.BackColor = Color.FromArgb(64, 64, 64)
            End If

        Catch ex As Exception
            ' On any exception, both rows fall back to their first button, with catPage 1 and
            ' categoryClicked 1.
            btn_left_cat_1.BackColor = Color.DimGray
            btn_left_cat_2.BackColor = Color.FromArgb(64, 64, 64)
            btn_left_cat_3.BackColor = Color.FromArgb(64, 64, 64)
            btn_left_cat_4.BackColor = Color.FromArgb(64, 64, 64)
            catPage = 1
            categoryClicked = 1
            categoryClicked = 1
            btn_cat_1.BackColor = Color.DimGray
            btn_cat_2.BackColor = Color.FromArgb(64, 64, 64)
            btn_cat_3.BackColor = Color.FromArgb(64, 64, 64)
            btn_cat_4.BackColor = Color.FromArgb(64, 64, 64)
            btn_cat_5.BackColor = Color.FromArgb(64, 64, 64)
            btn_cat_6.BackColor = Color.FromArgb(64, 64, 64)
        End Try

        ' Product paging always restarts at page 1 after the category is chosen, so
        ' populateAllProducts must run after catPage and categoryClicked are set.
        productPage = 1
        populateAllProducts()
        showFirstNextPageButtons(0)

    End Sub

    ''' <summary>
    ''' On every tick, each button in allPrintedButtons swaps between dark gray and blue, which
    ''' makes those buttons flash. Twice a minute the tick may also refresh the floor or raise the
    ''' unpaid-tables prompt.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim num As New Integer

        For num = 0 To allPrintedButtons.Count - 1

            Dim btns As New Button
            btns = allPrintedButtons(num)

            ' The toggle is decided from the colour the button has now, so a button whose colour
            ' is neither of the two is set to dark gray on the first tick.
            If btns.BackColor.Equals(Color.FromArgb(64, 64, 64)) = True Then
                btns.BackColor = Color.FromArgb(0, 173, 238)
            Else
                btns.BackColor = Color.FromArgb(64, 64, 64)
            End If

        Next

        ' The refresh runs only during second 30 and only while the floor panel is at its
        ' table-screen Y of 82, so an open order screen is never replaced.
        If Now.Second = 30 Then
            If xPanel_Floor.Location.Y = 82 Then  'only if on tableselect screen
                If invoiceDTO.t_businessNameProperty.ToUpper.Contains("PIZZA PELVOTEC") Then
                    ' For one business name the full showFloorMap runs only on minutes that are
                    ' multiples of 5, such as 12:35:30, but not 12:36:30.
                    If Now.Minute = 5 Or Now.Minute = 10 Or Now.Minute = 15 Or Now.Minute = 20 Or Now.Minute = 25 Or Now.Minute = 30 Or Now.Minute = 35 Or Now.Minute = 40 Or Now.Minute = 45 Or Now.Minute = 50 Or Now.Minute = 55 Or Now.Minute = 0 Then
                        showFloorMap()
                    End If
                Else
                    ' Other businesses reload just the current level by calling that level's click
                    ' handler. Those handlers skip the reload while barcodeFlag is 1. Level 5, or
                    ' any unmatched value, goes through showFloorMap, which also handles
                    ' populateTap.
                    If levelSelected = 1 Then
                        btn1_Click(sender, e)
                    ElseIf levelSelected = 2 Then
                        btn2_Click(sender, e)
                    ElseIf levelSelected = 3 Then
                        btn3_Click(sender, e)
                    ElseIf levelSelected = 4 Then
                        btn4_Click(sender, e)
                    Else
                        showFloorMap()
                    End If

                End If

            End If

        ElseIf Now.Second = 45 And Now.Minute Mod 2 = 0 Then
            ' At second 45 of even minutes, for businesses whose name contains a set word, except
            ' one exact name, and only when restType is 0, staff are asked about tables that are
            ' still unpaid.
            If invoiceDTO.t_businessNameProperty.ToUpper.Contains("JALMEDOR") Then

                'Counter Sales
                If invoiceDTO.t_businessNameProperty.ToLower.Trim <> "jalmedor on the hill" Then
                    If restType = 0 Then
                        Dim JALMEDOR As New List(Of String)
                        Dim openTables As New orderDAOImpl
                        JALMEDOR = openTables.returnJalmedorUnpaidTables
                        Dim tabletext As String = ""
                        ' The table names are joined with " ," and closed with a full stop, so
                        ' ["3", "7"] becomes "3 ,7.". An empty list leaves tabletext empty, and no
                        ' prompt is shown.
                        If JALMEDOR.Count > 0 Then
                            For i As Integer = 0 To JALMEDOR.Count - 1
                                If i = 0 Then
                                    tabletext = JALMEDOR(i).ToString
                                Else
                                    tabletext = tabletext + " ," + JALMEDOR(i).ToString
                                End If
                            Next
                            tabletext = tabletext + "."

                        End If
                        ' The Visible check stops a second prompt from stacking on the first,
                        ' because a Windows Forms timer keeps ticking while a modal dialog runs
                        ' its message loop.
                        If tabletext <> "" AndAlso Not frmInformation.Visible Then
                            frmInformation.lblInformation.Text = "Are these tables paid?" & vbNewLine & tabletext
                            frmInformation.ShowDialog()
                        End If
                    End If
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Selects floor level 1, marks its button red and the other four blue, and reloads the floor
    ''' plan. btn2 to btn4 do the same for their own levels.
    ''' </summary>
    Private Sub btn1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn1.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            levelSelected = 1
            btn1.BackColor = Color.FromArgb(243, 73, 74)
            btn2.BackColor = Color.FromArgb(0, 173, 238)
            btn3.BackColor = Color.FromArgb(0, 173, 238)
            btn4.BackColor = Color.FromArgb(0, 173, 238)
            btn5.BackColor = Color.FromArgb(0, 173, 238)
            doFloorMapLoad()

        End If

    End Sub

    Private Sub btn2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn2.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            levelSelected = 2
            btn2.BackColor = Color.FromArgb(243, 73, 74)
            btn1.BackColor = Color.FromArgb(0, 173, 238)
            btn3.BackColor = Color.FromArgb(0, 173, 238)
            btn4.BackColor = Color.FromArgb(0, 173, 238)
            btn5.BackColor = Color.FromArgb(0, 173, 238)
            doFloorMapLoad()

        End If

    End Sub

    Private Sub btn3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn3.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            levelSelected = 3
            btn3.BackColor = Color.FromArgb(243, 73, 74)
            btn2.BackColor = Color.FromArgb(0, 173, 238)
            btn1.BackColor = Color.FromArgb(0, 173, 238)
            btn4.BackColor = Color.FromArgb(0, 173, 238)
            btn5.BackColor = Color.FromArgb(0, 173, 238)
            doFloorMapLoad()

        End If

    End Sub

    Private Sub btn4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn4.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            levelSelected = 4
            btn4.BackColor = Color.FromArgb(243, 73, 74)
            btn2.BackColor = Color.FromArgb(0, 173, 238)
            btn3.BackColor = Color.FromArgb(0, 173, 238)
            btn1.BackColor = Color.FromArgb(0, 173, 238)
            btn5.BackColor = Color.FromArgb(0, 173, 238)
            doFloorMapLoad()

        End If

    End Sub

    ''' <summary>
    ''' Level 5 also calls populateTap after loading the floor plan, in the same order as
    ''' showFloorMap uses.
    ''' </summary>
    Private Sub btn5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn5.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            levelSelected = 5
            btn5.BackColor = Color.FromArgb(243, 73, 74)
            btn2.BackColor = Color.FromArgb(0, 173, 238)
            btn3.BackColor = Color.FromArgb(0, 173, 238)
            btn1.BackColor = Color.FromArgb(0, 173, 238)
            btn4.BackColor = Color.FromArgb(0, 173, 238)
            doFloorMapLoad()
            populateTap()

        End If

    End Sub

    ''' <summary>
    ''' Acts as a second way to select level 5, with the same barcode-mode check.
    ''' </summary>
    Private Sub Label72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            btn5_Click(sender, e)
        End If
    End Sub

#End Region

End Class
