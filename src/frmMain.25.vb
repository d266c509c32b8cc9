' Works out a restaurant table's bill total, fills the table-cart grid, and handles taps on the
' fifty floor-plan table buttons and on the takeaway button of the main form. getTableTotal is
' shared and reads orders, items, tips and discounts through orderDAOImpl. populateTableDG binds a
' list to dgTableCart and styles it. The table click handler finds the focused button, hides the
' floor view, and resolves the table through returnTopTable. Depending on the button's back
' colour, it then either checks the current and next half-hour bookings and goes on to login or
' covers, or hands off to selectTableTakeaway. Both click handlers defer to enterKeyPressed while
' barcodeFlag is 1, and both set goBackAfterLogin to a different value before calling showLogin.
Imports jalraTix.DTO.Product
Imports jalraTix.BLL.Order
Imports jalraTix.DTO.Order
Imports jalraTix.DAO.Order
Imports jalraTix.BLL.Product
Imports jalraTix.Common
Imports Microsoft.SqlServer.Management.Smo
Imports System.Management
Imports System.Drawing.Printing
Imports jalraTix.BLL.Customer
Imports jalraTix.DAO.Customer
Imports jalraTix.DTO.Customer
Imports Tyro.Integ


Partial Public Class frmMain
    Inherits Form

    ''' <summary>
    ''' Returns the tax-inclusive total of every open order for one table, plus tips and minus
    ''' discounts, rounded to a 0.05 step. If no order is found the result is 0.
    ''' </summary>
    Shared Function getTableTotal(ByVal table As Integer, ByVal tableName As String) As Double
        Dim orderDAOTable As New orderDAOImpl
        Dim tableOrders As New List(Of paymentRestaurantDTO)
        Dim itemsInTable As New List(Of orderItemsDTO)
        ' An empty tableName makes the lookup key "TABLE: " plus getTableName(table). Otherwise
        ' tableName is used as given and the table number is ignored.
        If tableName = "" Then
            tableOrders = orderDAOTable.getRestaurantTotalOrder("TABLE: " + getTableName(table), 0)
        Else
            tableOrders = orderDAOTable.getRestaurantTotalOrder(tableName, 0)
        End If

        Dim total As Double
        Dim discount As Double
        Dim tips As Double
        ' With no orders the whole block is skipped, so neither the item sum nor the rounding runs
        ' and 0 is returned.
        If tableOrders.Count > 0 Then
            ' A single order is read with getOrderItems. Several orders have their IDs collected
            ' so that getMultiOrderItems fetches all of their items in one call.
            If tableOrders.Count = 1 Then
                itemsInTable = orderDAOTable.getOrderItems(tableOrders(0).OrderIDProperty, 0)
            ElseIf tableOrders.Count > 1 Then
                Dim ordersSelected As New List(Of Integer)
                For i As Integer = 0 To tableOrders.Count - 1 Step 1
                    ordersSelected.Add(tableOrders(i).OrderIDProperty)
                Next
                itemsInTable = orderDAOTable.getMultiOrderItems(ordersSelected)
            End If

            For i As Integer = 0 To itemsInTable.Count - 1 Step 1
                ' t_taxProperty is a percentage added on top of each line amount. An amount of 10
                ' with tax 10 adds 10 * 1.10 = 11.
                total += itemsInTable(i).t_amtaProperty * (1 + (itemsInTable(i).t_taxProperty / 100))
            Next

            ' Tips and discounts are looked up per order and summed over all orders. They are
            ' applied after the tax-inclusive item sum, so neither is taxed.
            For i As Integer = 0 To tableOrders.Count - 1 Step 1
                tips += orderDAOTable.getTips(tableOrders(i).OrderIDProperty)
                discount += orderDAOTable.getDiscount(tableOrders(i).OrderIDProperty)
            Next

            total += tips
            total -= discount

            ' The backslash is integer division, so total*100 is first converted to a whole number
            ' of cents. Dividing by 5 drops any remainder toward zero, and dividing by 20 turns
            ' five-cent steps back into currency. For example, 12.37 gives 1237 \ 5 = 247, and 247
            ' / 20 = 12.35. Likewise, 12.34 gives 246 and a result of 12.30.
            total = ((total * 100) \ 5) / 20
        End If

        Return total
    End Function

    ''' <summary>
    ''' Binds the given cart rows to dgTableCart, shows only columns 0, 1 and 16, stripes the rows,
    ''' and scrolls to the last row.
    ''' </summary>
    Public Sub populateTableDG(ByVal theDG As List(Of tableCartDTO))
        Dim one As Integer = 0
        Dim plusrow As Integer = 0
        ' An empty input binds a fresh empty list so the grid is cleared. In that case the width
        ' and visibility block below is skipped, because one stays 0.
        If theDG.Count > 0 Then
            one = 1
            dgTableCart.DataSource = theDG
        Else
            Dim tableCartDTOLIST As New List(Of tableCartDTO)
            dgTableCart.DataSource = tableCartDTOLIST
        End If

        ' With more than five rows, column 16 is set to 53 instead of 70.
        If theDG.Count > 5 Then
            plusrow = 1
        End If

        ' This runs even for an empty list, so it relies on the grid having at least two columns
        ' generated from tableCartDTO.
        dgTableCart.Columns(1).DefaultCellStyle.WrapMode = DataGridViewTriState.[True]
        ' The column indices depend on the column order generated from tableCartDTO and assume at
        ' least 17 columns. Columns 2 to 15 are hidden, leaving 0, 1 and 16 on screen.
        If one = 1 Then
            dgTableCart.Columns(0).Width = "179"
            dgTableCart.Columns(1).Width = "29"
            If plusrow = 1 Then
                dgTableCart.Columns(16).Width = "53"
            Else
                dgTableCart.Columns(16).Width = "70"
            End If
            dgTableCart.Columns(2).Visible = False
            dgTableCart.Columns(3).Visible = False
            dgTableCart.Columns(4).Visible = False
            dgTableCart.Columns(5).Visible = False
            dgTableCart.Columns(6).Visible = False
            dgTableCart.Columns(7).Visible = False
            dgTableCart.Columns(8).Visible = False
            dgTableCart.Columns(9).Visible = False
            dgTableCart.Columns(10).Visible = False
            dgTableCart.Columns(11).Visible = False
            dgTableCart.Columns(12).Visible = False
            dgTableCart.Columns(13).Visible = False
            dgTableCart.Columns(14).Visible = False
            dgTableCart.Columns(15).Visible = False
        End If
        ' y toggles after every row, so rows 0, 2, 4 and so on get a white background and rows 1,
        ' 3, 5 get Gainsboro. The assignments inside each branch are undone by the toggle that
        ' follows.
        Dim y As Integer = 0
        If Not dgTableCart.ColumnCount = 0 Then
            For Each row As DataGridViewRow In dgTableCart.Rows
                If y = 0 Then
                    For Each cell As DataGridViewCell In row.Cells
                        cell.Style.BackColor = ColorTranslator.FromHtml("#ffffff")
                    Next
                    y = 0
                Else
                    For Each cell As DataGridViewCell In row.Cells
                        cell.Style.BackColor = Color.Gainsboro
                    Next
                    y = 1
                End If
                If y = 0 Then
                    y = 1
                Else
                    y = 0
                End If
            Next
        End If
        ' Clears the selection the grid gives its first row after binding, so no row shows as
        ' highlighted.
        If theDG.Count > 0 Then
            dgTableCart.Rows(0).Selected = False
        End If
        ' Moves the view to the newest row. Any exception from setting the scroll position is
        ' swallowed, so filling the grid never fails at this step.
        Try
            If theDG.Count > 0 Then
                dgTableCart.FirstDisplayedScrollingRowIndex = theDG.Count - 1
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' One handler serves all fifty table buttons. It works out which button was touched from focus
    ''' rather than from sender.
    ''' </summary>
    Private Sub tbl1_Click(sender As Object, e As EventArgs) Handles tbl1.Click, tbl2.Click, tbl3.Click, tbl4.Click, tbl5.Click, tbl6.Click, tbl7.Click, tbl8.Click, tbl9.Click, tbl10.Click, tbl11.Click, tbl12.Click, tbl13.Click, tbl14.Click, tbl15.Click, tbl16.Click, tbl17.Click, tbl18.Click, tbl19.Click, tbl20.Click, tbl21.Click, tbl22.Click, tbl23.Click, tbl24.Click, tbl25.Click, tbl26.Click, tbl27.Click, tbl28.Click, tbl29.Click, tbl30.Click, tbl31.Click, tbl32.Click, tbl33.Click, tbl34.Click, tbl35.Click, tbl36.Click, tbl37.Click, tbl38.Click, tbl39.Click, tbl40.Click, tbl41.Click, tbl42.Click, tbl43.Click, tbl44.Click, tbl45.Click, tbl46.Click, tbl47.Click, tbl48.Click, tbl49.Click, tbl50.Click
        ' While barcodeFlag is 1, a table tap is treated as an Enter press and nothing else
        ' happens.
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        Dim button As New Button
        Dim currentTable As Integer = 0
        ' The buttons are tested in order from tbl1 to tbl50, and the first one reporting Focused
        ' wins. currentTable holds its number.
        If tbl1.Focused = True Then
            button = tbl1
            currentTable = 1
            GoTo found
        End If
        If tbl2.Focused = True Then
            button = tbl2
            currentTable = 2
            GoTo found
        End If
        If tbl3.Focused = True Then
            button = tbl3
            currentTable = 3
            GoTo found
        End If
        If tbl4.Focused = True Then
            button = tbl4
            currentTable = 4
            GoTo found
        End If
        If tbl5.Focused = True Then
            button = tbl5
            currentTable = 5
            GoTo found
        End If
        If tbl6.Focused = True Then
            button = tbl6
            currentTable = 6
            GoTo found
        End If
        If tbl7.Focused = True Then
            button = tbl7
            currentTable = 7
            GoTo found
        End If
        If tbl8.Focused = True Then
            button = tbl8
            currentTable = 8
            GoTo found
        End If
        If tbl9.Focused = True Then
            button = tbl9
            currentTable = 9
            GoTo found
        End If
        If tbl10.Focused = True Then
            button = tbl10
            currentTable = 10
            GoTo found
        End If
        If tbl11.Focused = True Then
            button = tbl11
            currentTable = 11
            GoTo found
        End If
        If tbl12.Focused = True Then
            button = tbl12
            currentTable = 12
            GoTo found
        End If
        If tbl13.Focused = True Then
            button = tbl13
            currentTable = 13
            GoTo found
        End If
        If tbl14.Focused = True Then
            button = tbl14
            currentTable = 14
            GoTo found
        End If
        If tbl15.Focused = True Then
            button = tbl15
            currentTable = 15
            GoTo found
        End If
        If tbl16.Focused = True Then
            button = tbl16
            currentTable = 16
            GoTo found
        End If
        If tbl17.Focused = True Then
            button = tbl17
            currentTable = 17
            GoTo found
        End If
        If tbl18.Focused = True Then
            button = tbl18
            currentTable = 18
            GoTo found
        End If
        If tbl19.Focused = True Then
            button = tbl19
            currentTable = 19
            GoTo found
        End If
        If tbl20.Focused = True Then
            button = tbl20
            currentTable = 20
            GoTo found
        End If
        If tbl21.Focused = True Then
            button = tbl21
            currentTable = 21
            GoTo found
        End If
        If tbl22.Focused = True Then
            button = tbl22
            currentTable = 22
            GoTo found
        End If
        If tbl23.Focused = True Then
            button = tbl23
            currentTable = 23
            GoTo found
        End If
        If tbl24.Focused = True Then
            button = tbl24
            currentTable = 24
            GoTo found
        End If
        If tbl25.Focused = True Then
            button = tbl25
            currentTable = 25
            GoTo found
        End If
        If tbl26.Focused = True Then
            button = tbl26
            currentTable = 26
            GoTo found
        End If
        If tbl27.Focused = True Then
            button = tbl27
            currentTable = 27
            GoTo found
        End If
        If tbl28.Focused = True Then
            button = tbl28
            currentTable = 28
            GoTo found
        End If
        If tbl29.Focused = True Then
            button = tbl29
            currentTable = 29
            GoTo found
        End If
        If tbl30.Focused = True Then
            button = tbl30
            currentTable = 30
            GoTo found
        End If
        If tbl31.Focused = True Then
            button = tbl31
            currentTable = 31
            GoTo found
        End If
        If tbl32.Focused = True Then
            button = tbl32
            currentTable = 32
            GoTo found
        End If
        If tbl33.Focused = True Then
            button = tbl33
            currentTable = 33
            GoTo found
        End If
        If tbl34.Focused = True Then
            button = tbl34
            currentTable = 34
            GoTo found
        End If
        If tbl35.Focused = True Then
            button = tbl35
            currentTable = 35
            GoTo found
        End If
        If tbl36.Focused = True Then
            button = tbl36
            currentTable = 36
            GoTo found
        End If
        If tbl37.Focused = True Then
            button = tbl37
            currentTable = 37
            GoTo found
        End If
        If tbl38.Focused = True Then
            button = tbl38
            currentTable = 38
            GoTo found
        End If
        If tbl39.Focused = True Then
            button = tbl39
            currentTable = 39
            GoTo found
        End If
        If tbl40.Focused = True Then
            button = tbl40
            currentTable = 40
            GoTo found
        End If
        If tbl41.Focused = True Then
            button = tbl41
            currentTable = 41
            GoTo found
        End If
        If tbl42.Focused = True Then
            button = tbl42
            currentTable = 42
            GoTo found
        End If
        If tbl43.Focused = True Then
            button = tbl43
            currentTable = 43
            GoTo found
        End If
        If tbl44.Focused = True Then
            button = tbl44
            currentTable = 44
            GoTo found
        End If
        If tbl45.Focused = True Then
            button = tbl45
            currentTable = 45
            GoTo found
        End If
        If tbl46.Focused = True Then
            button = tbl46
            currentTable = 46
            GoTo found
        End If
        If tbl47.Focused = True Then
            button = tbl47
            currentTable = 47
            GoTo found
        End If
        If tbl48.Focused = True Then
            button = tbl48
            currentTable = 48
            GoTo found
        End If
        If tbl49.Focused = True Then
            button = tbl49
            currentTable = 49
            GoTo found
        End If
        If tbl50.Focused = True Then
            button = tbl50
            currentTable = 50
            GoTo found
        End If

        ' Reached only when none of the fifty buttons reports focus. frmError's text is set before
        ' hideThenShow(0), and the handler stops without leaving the floor view.
        frmError.lblError.Text = "Oops! Elrodex POS has detected that more than 1 table were selected." + vbNewLine + "Please select 1 table, touch screen is too sensitive :("
        Call hideThenShow(0)
        Exit Sub
found:
        ' The floor panel and its controls are hidden by moving them to (5000, 5000), well outside
        ' the form, rather than by changing Visible.
        xPanel_Floor.Location = New Point(5000, 5000)
        btnLogoutFromFloor.Location = New Point(5000, 5000)
        lbl_select_table.Location = New Point(5000, 5000)
        btnPrinterLogs.Location = New Point(5000, 5000)
        xPanel_PrinterStatus.Location = New Point(5000, 5000)

        ' returnTopTable can give a different number from the button that was touched. The result
        ' is kept in TableTakeawaySelected for the later steps.
        Dim tableTakeaway As Integer = returnTopTable(button, currentTable) 'numbers...dependent on identify proc
        TableTakeawaySelected = tableTakeaway

        ' The button is re-pointed to the one matching the resolved number, so the colour test
        ' below reads that button. A value outside 1 to 50 leaves the touched button in place.
        If tableTakeaway = 1 Then
            button = tbl1
        ElseIf tableTakeaway = 2 Then
            button = tbl2
        ElseIf tableTakeaway = 3 Then
            button = tbl3
        ElseIf tableTakeaway = 4 Then
            button = tbl4
        ElseIf tableTakeaway = 5 Then
            button = tbl5
        ElseIf tableTakeaway = 6 Then
            button = tbl6
        ElseIf tableTakeaway = 7 Then
            button = tbl7
        ElseIf tableTakeaway = 8 Then
            button = tbl8
        ElseIf tableTakeaway = 9 Then
            button = tbl9
        ElseIf tableTakeaway = 10 Then
            button = tbl10
        ElseIf tableTakeaway = 11 Then
            button = tbl11
        ElseIf tableTakeaway = 12 Then
            button = tbl12
        ElseIf tableTakeaway = 13 Then
            button = tbl13
        ElseIf tableTakeaway = 14 Then
            button = tbl14
        ElseIf tableTakeaway = 15 Then
            button = tbl15
        ElseIf tableTakeaway = 16 Then
            button = tbl16
        ElseIf tableTakeaway = 17 Then
            button = tbl17
        ElseIf tableTakeaway = 18 Then
            button = tbl18
        ElseIf tableTakeaway = 19 Then
            button = tbl19
        ElseIf tableTakeaway = 20 Then
            button = tbl20
        ElseIf tableTakeaway = 21 Then
            button = tbl21
        ElseIf tableTakeaway = 22 Then
            button = tbl22
        ElseIf tableTakeaway = 23 Then
            button = tbl23
        ElseIf tableTakeaway = 24 Then
            button = tbl24
        ElseIf tableTakeaway = 25 Then
            button = tbl25
        ElseIf tableTakeaway = 26 Then
            button = tbl26
        ElseIf tableTakeaway = 27 Then
            button = tbl27
        ElseIf tableTakeaway = 28 Then
            button = tbl28
        ElseIf tableTakeaway = 29 Then
            button = tbl29
        ElseIf tableTakeaway = 30 Then
            button = tbl30
        ElseIf tableTakeaway = 31 Then
            button = tbl31
        ElseIf tableTakeaway = 32 Then
            button = tbl32
        ElseIf tableTakeaway = 33 Then
            button = tbl33
        ElseIf tableTakeaway = 34 Then
            button = tbl34
        ElseIf tableTakeaway = 35 Then
            button = tbl35
        ElseIf tableTakeaway = 36 Then
            button = tbl36
        ElseIf tableTakeaway = 37 Then
            button = tbl37
        ElseIf tableTakeaway = 38 Then
            button = tbl38
        ElseIf tableTakeaway = 39 Then
            button = tbl39
        ElseIf tableTakeaway = 40 Then
            button = tbl40
        ElseIf tableTakeaway = 41 Then
            button = tbl41
        ElseIf tableTakeaway = 42 Then
            button = tbl42
        ElseIf tableTakeaway = 43 Then
            button = tbl43
        ElseIf tableTakeaway = 44 Then
            button = tbl44
        ElseIf tableTakeaway = 45 Then
            button = tbl45
        ElseIf tableTakeaway = 46 Then
            button = tbl46
        ElseIf tableTakeaway = 47 Then
            button = tbl47
        ElseIf tableTakeaway = 48 Then
            button = tbl48
        ElseIf tableTakeaway = 49 Then
            button = tbl49
        ElseIf tableTakeaway = 50 Then
            button = tbl50
        End If

        'Select the table from identify proc frmMain.
        If button.BackColor = Color.FromArgb(51, 51, 51) Or button.BackColor = Color.FromArgb(245, 152, 41) Then
            ' Only buttons whose back colour is (51,51,51) or (245,152,41) reach this block; any
            ' other colour goes to selectTableTakeaway. The booking checks are skipped when the
            ' connection string equals this one fixed string.
            If Not Common.Constants.dbConnectionString = "Data Source=203.0.113.10\SQLExpress,8888;Initial Catalog=pos_demo;Persist Security Info=True;User ID=demo_user;Password=<password>" Then
                'booking webservice web api
                Dim dao As New DAO.Reservations.reservationDAOImpl
                Dim bookingName As String
                ' Builds the booking slot key for the current half hour. At 14:10 it is "t_14",
                ' and at 14:40 it is "t_14_half".
                Dim todayHour As String = "t_" + Hour(Now).ToString
                If Minute(Now) >= 30 Then
                    todayHour = todayHour + "_half"
                End If
                Dim current As Integer = 1
                ' A non-empty name from isAvailableNow means the table has a booking in the
                ' current slot.
                bookingName = dao.isAvailableNow(tableTakeaway, todayHour)
                If Not bookingName = "" Then
                    Dim time As String = "am"
                    Dim half As String = ""
                    Dim hourText As String = Hour(Now).ToString
                    ' Converts to a 12-hour display. Hour 14 becomes "2" pm, 12 stays "12" pm, and
                    ' earlier hours keep their number with am. At 14:40 bookingTime is "2.30 pm".
                    If Hour(Now) > 12 Then
                        time = "pm"
                        hourText = (hourText - 12)
                    ElseIf Hour(Now) = 12 Then
                        time = "pm"
                    End If
                    If Minute(Now) >= 30 Then
                        half = ".30"
                    End If
                    frmTableBooked.bookingTime = "" + hourText + "" + half + " " + time + ""
                    frmTableBooked.bookingName = bookingName
                    ' returnedValue is reset before hideThenShow(12). If it is still 0 afterwards,
                    ' the party count is cleared and the floor map returns. Otherwise current
                    ' becomes 0, so the next-slot warning below is skipped.
                    frmTableBooked.returnedValue = 0
                    Call hideThenShow(12)
                    If frmTableBooked.returnedValue = 0 Then
                        numberOfPeople = 0
                        showFloorMap()
                        Exit Sub
                    End If
                    current = 0
                End If
                ' When the current slot is free, the next half-hour slot is checked so staff are
                ' warned about an upcoming booking. The starting value of x_time is always
                ' overwritten.
                If current = 1 Then

                    Dim x_time As String
                    Dim y_table As String = ""
                    x_time = "1.30pm"
                    ' Before half past, the next slot is the half of the same hour. At 14:10 the
                    ' key is "t_14_half", shown as "2.30 pm".
                    If Minute(Now) < 30 Then
                        y_table = "t_" + Hour(Now).ToString + "_half"

                        Dim displayHour As Integer = Hour(Now)
                        Dim time As String = "am"
                        If Hour(Now) > 12 Then
                            displayHour = displayHour - 12
                            time = "pm"
                        ElseIf Hour(Now) = 12 Then
                            time = "pm"
                        End If
                        x_time = displayHour.ToString + ".30 " + time
                    Else
                        ' From half past on, the next slot is the following full hour. At 14:40
                        ' the key is "t_15", shown as "3pm".
                        y_table = "t_" + (Hour(Now) + 1).ToString
                        Dim displayHour As Integer = (Hour(Now) + 1)
                        Dim time As String = "am"
                        If displayHour > 12 Then
                            displayHour = displayHour - 12
                            time = "pm"
                        ElseIf displayHour = 12 Then
                            time = "pm"
                        End If
                        x_time = displayHour.ToString + "" + time
                    End If
                    bookingName = dao.isAvailableNow(tableTakeaway, y_table)
                    ' A booking in the next slot only shows a warning through hideThenShow(1). The
                    ' handler then carries on to seat the table.
                    If Not bookingName = "" Then
                        frmInformation.lblInformation.Text = ("Important: This table is booked for " + x_time + "!!")
                        Call hideThenShow(1)
                    End If
                End If
            End If

            ' A logged-out user goes to showLogin with goBackAfterLogin set to 1. A logged-in user
            ' goes straight to showCovers.
            If Common.Constants.isLoggedIn = 0 Then
                goBackAfterLogin = 1
                showLogin()
            Else
                showCovers()
            End If
        Else
            ' Buttons with any other back colour skip both the booking checks and the login and
            ' covers step.
            selectTableTakeaway()
        End If
        Exit Sub


    End Sub


    ''' <summary>
    ''' Starts a takeaway order. In barcode mode the click acts as an Enter press instead. A
    ''' logged-out user is sent to showLogin with goBackAfterLogin set to 2, the table handler's
    ''' value being 1.
    ''' </summary>
    Private Sub btnGetTakeaway_Click(sender As Object, e As EventArgs) Handles btnGetTakeaway.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If Common.Constants.isLoggedIn = 0 Then
                goBackAfterLogin = 2
                showLogin()
            Else
                ' getNextTakeawayID(0) runs before showMainPanel, so the takeaway ID is set up
                ' before the main panel is shown.
                getNextTakeawayID(0)
                showMainPanel()
            End If
        End If
    End Sub

End Class
