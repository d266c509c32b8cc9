' Partial frmMain code that drives the restaurant floor and payment screens. It loads today's
' reservations into a grid, totals covers per time band and stamps reservation times onto the
' matching tbl1..tbl50 buttons. It also finds the highest-numbered table joined with a given one
' by querying the cache around the button's position, and returns a table button's position while
' moving floor controls off-screen. Finally it resets or runs the payment step. doPay depends on
' the XX payment fields being filled first; doClearTablePay resets them, and doPay calls it when a
' card total exceeds the order total.
Imports jalraTix.DTO.Order
Imports jalraTix.DAO.Cache
Imports jalraTix.DAO.Reservations

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' populates the Reservation dataGridView
    ''' </summary>
    Public Sub doReservationPanel()
        ' The DAO instance is local, so each refresh makes a new query rather than reusing a
        ' shared object.
        Dim reservationDAOImpl As New reservationDAOImpl()
        Dim resList As New List(Of DTO.Reservations.reservationPanelDTO)

        ' Binding the empty list first clears any rows left from an earlier refresh; if today has
        ' no reservations, the grid keeps this empty binding.
        dgReservations.DataSource = resList

        ' Reservations are requested for the current local date, passed as separate year, month
        ' and day values.
        resList = reservationDAOImpl.getReservations(Now.Year, Now.Month, Now.Day)
        If (resList.Count > 0) Then
            dgReservations.DataSource = resList
        End If

        ' Widths are given as string literals and converted to Integer implicitly. The fixed
        ' indexes 0 to 8 assume the DTO yields at least nine columns in this order.
        dgReservations.Columns(0).Width = "47"
        dgReservations.Columns(1).Width = "120"
        dgReservations.Columns(2).Width = "20"
        dgReservations.Columns(3).Width = "80"

        ' With more than 11 rows the fifth column is 17 pixels narrower (81 - 64); for example, 12
        ' rows give 64 and 11 rows give 81.
        If (resList.Count > 11) Then
            dgReservations.Columns(4).Width = "64"
        Else
            dgReservations.Columns(4).Width = "81"

        End If

        ' Hidden columns still hold their values, and column 7 is read later to choose each row's
        ' colours.
        dgReservations.Columns(5).Visible = False
        dgReservations.Columns(6).Visible = False
        dgReservations.Columns(7).Visible = False
        dgReservations.Columns(8).Visible = False

        ' The three counters start at 0 and sum covers, not reservations. A start of 0 is skipped,
        ' up to 1130 goes to band 1, 1131 to 1600 to band 2, and anything later to band 3. For
        ' example, 1130 goes to band 1, 1131 to band 2 and 1700 to band 3.
        Dim theCount1 As Integer
        Dim theCount2 As Integer
        Dim theCount3 As Integer
        For i = 0 To resList.Count - 1

            'count how many starting at each time...
            If resList(i).t_startingProperty = 0 Then
                'do nothing..
            ElseIf resList(i).t_startingProperty <= 1130 Then
                theCount1 += resList(i).t_coversProperty

            ElseIf resList(i).t_startingProperty <= 1600 Then
                theCount2 += resList(i).t_coversProperty
            Else
                theCount3 += resList(i).t_coversProperty
            End If

            ' The new Button is replaced by tbl1 on the first pass. The inner loop then checks all
            ' 50 table buttons for every reservation, so the work is 50 times the row count.
            Dim theButton As New Button
            'label it.
            For ctr = 1 To 50
                If ctr = 1 Then
                    theButton = tbl1
                ElseIf ctr = 2 Then
                    theButton = tbl2
                ElseIf ctr = 3 Then
                    theButton = tbl3
                ElseIf ctr = 4 Then
                    theButton = tbl4
                ElseIf ctr = 5 Then
                    theButton = tbl5
                ElseIf ctr = 6 Then
                    theButton = tbl6
                ElseIf ctr = 7 Then
                    theButton = tbl7
                ElseIf ctr = 8 Then
                    theButton = tbl8
                ElseIf ctr = 9 Then
                    theButton = tbl9
                ElseIf ctr = 10 Then
                    theButton = tbl10
                ElseIf ctr = 11 Then
                    theButton = tbl11
                ElseIf ctr = 12 Then
                    theButton = tbl12
                ElseIf ctr = 13 Then
                    theButton = tbl13
                ElseIf ctr = 14 Then
                    theButton = tbl14
                ElseIf ctr = 15 Then
                    theButton = tbl15
                ElseIf ctr = 16 Then
                    theButton = tbl16
                ElseIf ctr = 17 Then
                    theButton = tbl17
                ElseIf ctr = 18 Then
                    theButton = tbl18
                ElseIf ctr = 19 Then
                    theButton = tbl19
                ElseIf ctr = 20 Then
                    theButton = tbl20
                ElseIf ctr = 21 Then
                    theButton = tbl21
                ElseIf ctr = 22 Then
                    theButton = tbl22
                ElseIf ctr = 23 Then
                    theButton = tbl23
                ElseIf ctr = 24 Then
                    theButton = tbl24
                ElseIf ctr = 25 Then
                    theButton = tbl25
                ElseIf ctr = 26 Then
                    theButton = tbl26
                ElseIf ctr = 27 Then
                    theButton = tbl27
                ElseIf ctr = 28 Then
                    theButton = tbl28
                ElseIf ctr = 29 Then
                    theButton = tbl29
                ElseIf ctr = 30 Then
                    theButton = tbl30

                ElseIf ctr = 31 Then
                    theButton = tbl31
                ElseIf ctr = 32 Then
                    theButton = tbl32
                ElseIf ctr = 33 Then
                    theButton = tbl33
                ElseIf ctr = 34 Then
                    theButton = tbl34
                ElseIf ctr = 35 Then
                    theButton = tbl35
                ElseIf ctr = 36 Then
                    theButton = tbl36
                ElseIf ctr = 37 Then
                    theButton = tbl37
                ElseIf ctr = 38 Then
                    theButton = tbl38
                ElseIf ctr = 39 Then
                    theButton = tbl39
                ElseIf ctr = 40 Then
                    theButton = tbl40
                ElseIf ctr = 41 Then
                    theButton = tbl41
                ElseIf ctr = 42 Then
                    theButton = tbl42
                ElseIf ctr = 43 Then
                    theButton = tbl43
                ElseIf ctr = 44 Then
                    theButton = tbl44
                ElseIf ctr = 45 Then
                    theButton = tbl45
                ElseIf ctr = 46 Then
                    theButton = tbl46
                ElseIf ctr = 47 Then
                    theButton = tbl47
                ElseIf ctr = 48 Then
                    theButton = tbl48
                ElseIf ctr = 49 Then
                    theButton = tbl49
                ElseIf ctr = 50 Then
                    theButton = tbl50
                End If

                ' Matching is on the button's current Text. Once a time has been appended, the
                ' text no longer equals the table name. A second reservation for the same table,
                ' or a later refresh that does not reset the labels, will therefore not match that
                ' button again.
                If theButton.Text = resList(i).t_tableProperty Then

                    ' Buttons already showing the orange back colour (245, 152, 41) are left
                    ' unlabelled.
                    If (theButton.BackColor <> System.Drawing.Color.FromArgb(245, 152, 41)) Then
                        'label
                        theButton.Text &= vbNewLine & resList(i).t_timeProperty.ToString().Substring(0, 5)
                        theButton.ForeColor = System.Drawing.Color.Aqua

                    End If

                End If

            Next

        Next

        ' The integer totals are converted implicitly to label text.
        Me.lblReservation1.Text = theCount1
        Me.lblReservation2.Text = theCount2
        Me.lblReservation3.Text = theCount3

        ' Row styling runs only when the grid has columns.
        If (dgReservations.ColumnCount <> 0) Then
            Dim BackColor As Integer

            For Each row As DataGridViewRow In dgReservations.Rows
                ' Rows whose hidden column 7 holds "1" get a dark grey background with pink text;
                ' every other row gets a darker grey with cyan text.
                If row.Cells(7).Value = "1" Then
                    BackColor = 0
                Else
                    BackColor = 1
                End If

                If (BackColor = 0) Then

                    For Each cell As DataGridViewCell In row.Cells
                        cell.Style.BackColor = Color.FromArgb(64, 64, 64)
                        cell.Style.ForeColor = System.Drawing.Color.FromArgb(255, 128, 128)

                    Next cell
                Else

                    For Each cell As DataGridViewCell In row.Cells
                        cell.Style.BackColor = Color.FromArgb(43, 43, 43)
                        cell.Style.ForeColor = System.Drawing.Color.Cyan
                    Next cell

                End If
            Next row
        End If

        ' Setting the first displayed row to the last index scrolls the grid as far down as it can
        ' go.
        If resList.Count > 0 Then
            dgReservations.FirstDisplayedScrollingRowIndex = resList.Count - 1
        End If

        ' Clearing the selection stops the grid from showing a highlighted first row after
        ' rebinding.
        dgReservations.ClearSelection()

    End Sub

    ''' <summary>
    ''' returns the highest table number joint with this table
    ''' </summary>
    ''' <param name="theTable"></param>
    ''' <param name="tableID"></param>
    ''' <returns></returns>
    Public Function returnTopTable(theTable As Button, tableID As Integer) As Integer
        ' Every lookup below passes the table's floor from getTableFloor. Each one passes the same
        ' list in and stores the returned list back, so one collection runs through all the calls.
        ' The trailing 0, 2, 3 or 4 selects a different lookup, per the inline comments.
        Dim cacheDAOImpl As New cacheDAOImpl()
        Dim topTable As Integer = tableID

        ' The top-left lookups above run for every table shape; the extra lookups depend on the
        ' button's size.
        Dim tableIDs As New List(Of Integer)

        'get the tables with X and Y in this floor
        tableIDs = cacheDAOImpl.returnAllTables(theTable.Location.X, theTable.Location.Y, cacheDAOImpl.getTableFloor(tableID), tableIDs, 0)
        'chef
        tableIDs = cacheDAOImpl.returnAllTables(theTable.Location.X, theTable.Location.Y, cacheDAOImpl.getTableFloor(tableID), tableIDs, 2)
        'bookings top left 
        tableIDs = cacheDAOImpl.returnAllTables(theTable.Location.X, theTable.Location.Y, cacheDAOImpl.getTableFloor(tableID), tableIDs, 3)
        'bookings top left 
        tableIDs = cacheDAOImpl.returnAllTables(theTable.Location.X, theTable.Location.Y, cacheDAOImpl.getTableFloor(tableID), tableIDs, 4)

        'top right
        If theTable.Width = 120 And theTable.Height = 49 Then
            ' A 120 x 49 button also probes 60 pixels to the right, and a 60 x 98 button probes 60
            ' pixels down. A 120 x 98 button probes only the point 60 right and 60 down, not the
            ' right or lower point on its own. Any other size gets no extra probe.
            tableIDs = cacheDAOImpl.returnAllTables(theTable.Location.X + 60, theTable.Location.Y, cacheDAOImpl.getTableFloor(tableID), tableIDs, 0)
            'chef
            tableIDs = cacheDAOImpl.returnAllTables(theTable.Location.X + 60, theTable.Location.Y, cacheDAOImpl.getTableFloor(tableID), tableIDs, 2)
            'bookings top left 
            tableIDs = cacheDAOImpl.returnAllTables(theTable.Location.X + 60, theTable.Location.Y, cacheDAOImpl.getTableFloor(tableID), tableIDs, 3)
            'bookings top left 
            tableIDs = cacheDAOImpl.returnAllTables(theTable.Location.X + 60, theTable.Location.Y, cacheDAOImpl.getTableFloor(tableID), tableIDs, 4)

        ElseIf theTable.Width = 60 And theTable.Height = 98 Then
            'bottom left
            tableIDs = cacheDAOImpl.returnAllTables(theTable.Location.X, theTable.Location.Y + 60, cacheDAOImpl.getTableFloor(tableID), tableIDs, 0)
            'chef
            tableIDs = cacheDAOImpl.returnAllTables(theTable.Location.X, theTable.Location.Y + 60, cacheDAOImpl.getTableFloor(tableID), tableIDs, 2)
            'bookings top left 
            tableIDs = cacheDAOImpl.returnAllTables(theTable.Location.X, theTable.Location.Y + 60, cacheDAOImpl.getTableFloor(tableID), tableIDs, 3)
            'bookings top left 
            tableIDs = cacheDAOImpl.returnAllTables(theTable.Location.X, theTable.Location.Y + 60, cacheDAOImpl.getTableFloor(tableID), tableIDs, 4)

        ElseIf theTable.Width = 120 And theTable.Height = 98 Then
            'bottom right 
            tableIDs = cacheDAOImpl.returnAllTables(theTable.Location.X + 60, theTable.Location.Y + 60, cacheDAOImpl.getTableFloor(tableID), tableIDs, 0)
            'chef
            tableIDs = cacheDAOImpl.returnAllTables(theTable.Location.X + 60, theTable.Location.Y + 60, cacheDAOImpl.getTableFloor(tableID), tableIDs, 2)
            'bookings top left 
            tableIDs = cacheDAOImpl.returnAllTables(theTable.Location.X + 60, theTable.Location.Y + 60, cacheDAOImpl.getTableFloor(tableID), tableIDs, 3)
            'bookings top left 
            tableIDs = cacheDAOImpl.returnAllTables(theTable.Location.X + 60, theTable.Location.Y + 60, cacheDAOImpl.getTableFloor(tableID), tableIDs, 4)
        End If

        ' With exactly one ID found, the result is tableID even if that ID differs. Otherwise the
        ' result is the largest of tableID and all found IDs; for example, tableID 12 with found
        ' {12, 15, 14} gives 15. An empty list also yields tableID.
        If tableIDs.Count = 1 Then
            topTable = tableID

        Else
            'get the top table
            topTable = tableID

            ' Starting from tableID means the result is never lower than the table passed in.
            For i = 0 To tableIDs.Count - 1
                If tableIDs(i) > topTable Then
                    topTable = tableIDs(i)
                End If
            Next

        End If

        ' The message and hideThenShow(1) run only when a higher table was found, so every call on
        ' a joined table pops up this notice as a side effect.
        If topTable > tableID Then
            frmInformation.lblInformation.Text = "Table: " & getTableName(tableID) & " is joint with Table: " & getTableName(topTable) & "."
            hideThenShow(1)
        End If

        Return topTable
    End Function

    ''' <summary>
    ''' gets the x and Y for this table
    ''' </summary>
    ''' <param name="i"></param>
    ''' <returns></returns>
    Public Function getXYofTable(i As Integer) As List(Of Integer)
        ' The result is a two-item list, X then Y, taken from the button's Location.
        Dim theXY As New List(Of Integer)
        Dim tableButton As New Button

        ' An i outside 1 to 50 leaves the freshly created Button, whose default location gives (0,
        ' 0).
        If i = 1 Then
            tableButton = tbl1
        ElseIf i = 2 Then
            tableButton = tbl2
        ElseIf i = 3 Then
            tableButton = tbl3
        ElseIf i = 4 Then
            tableButton = tbl4
        ElseIf i = 5 Then
            tableButton = tbl5
        ElseIf i = 6 Then
            tableButton = tbl6
        ElseIf i = 7 Then
            tableButton = tbl7
        ElseIf i = 8 Then
            tableButton = tbl8
        ElseIf i = 9 Then
            tableButton = tbl9
        ElseIf i = 10 Then
            tableButton = tbl10
        ElseIf i = 11 Then
            tableButton = tbl11
        ElseIf i = 12 Then
            tableButton = tbl12
        ElseIf i = 13 Then
            tableButton = tbl13
        ElseIf i = 14 Then
            tableButton = tbl14
        ElseIf i = 15 Then
            tableButton = tbl15
        ElseIf i = 16 Then
            tableButton = tbl16
        ElseIf i = 17 Then
            tableButton = tbl17
        ElseIf i = 18 Then
            tableButton = tbl18
        ElseIf i = 19 Then
            tableButton = tbl19
        ElseIf i = 20 Then
            tableButton = tbl20
        ElseIf i = 21 Then
            tableButton = tbl21
        ElseIf i = 22 Then
            tableButton = tbl22
        ElseIf i = 23 Then
            tableButton = tbl23
        ElseIf i = 24 Then
            tableButton = tbl24
        ElseIf i = 25 Then
            tableButton = tbl25
        ElseIf i = 26 Then
            tableButton = tbl26
        ElseIf i = 27 Then
            tableButton = tbl27
        ElseIf i = 28 Then
            tableButton = tbl28
        ElseIf i = 29 Then
            tableButton = tbl29
        ElseIf i = 30 Then
            tableButton = tbl30
        ElseIf i = 31 Then
            tableButton = tbl31
        ElseIf i = 32 Then
            tableButton = tbl32
        ElseIf i = 33 Then
            tableButton = tbl33
        ElseIf i = 34 Then
            tableButton = tbl34
        ElseIf i = 35 Then
            tableButton = tbl35
        ElseIf i = 36 Then
            tableButton = tbl36
        ElseIf i = 37 Then
            tableButton = tbl37
        ElseIf i = 38 Then
            tableButton = tbl38
        ElseIf i = 39 Then
            tableButton = tbl39
        ElseIf i = 40 Then
            tableButton = tbl40
        ElseIf i = 41 Then
            tableButton = tbl41
        ElseIf i = 42 Then
            tableButton = tbl42
        ElseIf i = 43 Then
            tableButton = tbl43
        ElseIf i = 44 Then
            tableButton = tbl44
        ElseIf i = 45 Then
            tableButton = tbl45
        ElseIf i = 46 Then
            tableButton = tbl46
        ElseIf i = 47 Then
            tableButton = tbl47
        ElseIf i = 48 Then
            tableButton = tbl48
        ElseIf i = 49 Then
            tableButton = tbl49
        ElseIf i = 50 Then
            tableButton = tbl50
        End If

        theXY.Add(tableButton.Location.X)
        theXY.Add(tableButton.Location.Y)

        ' Moving these controls to (5000, 5000) puts them outside the visible form area without
        ' changing their Visible flag. Every call to this function has that side effect on the
        ' floor screen.
        xPanel_Floor.Location = New Point(5000, 5000)
        lbl_select_table.Location = New Point(5000, 5000)

        btnPrinterLogs.Location = New Point(5000, 5000)
        xPanel_PrinterStatus.Location = New Point(5000, 5000)
        btnLogoutFromFloor.Location = New Point(5000, 5000)

        Return theXY

    End Function

    ''' <summary>
    ''' clear this for payment
    ''' </summary>
    Public Sub doClearTablePay()
        ' Zeroing the totals and flags and creating fresh lists means a following doPay sees no
        ' orders and no payments. The four text boxes are emptied to match.
        XXlblTotal = 0
        YYremainingTotal = 0
        XXisMulti = 0
        XXorderID = 0
        XXchangeFromSplit = 0
        XXlistOfInvoices = ""
        XXallPayments = New List(Of paymentDTO)
        XXorderDTO = New List(Of paymentRestaurantDTO)

        lblTotal_2_2.Text = ""
        txtTotal_2.Text = ""
        txtAmountEntered_2.Text = ""
        txtChange_2.Text = ""

    End Sub


    ''' <summary>
    ''' do pay
    ''' </summary>
    Public Sub doPay()


        ' One order marks a single payment and stores its ID. More than one sets the multi flag
        ' and leaves XXorderID at whatever value it held before. With zero orders neither field
        ' changes.
        If XXorderDTO.Count = 1 Then
            XXisMulti = 0
            XXorderID = XXorderDTO(0).OrderIDProperty

        ElseIf XXorderDTO.Count > 1 Then
            XXisMulti = 1
        End If


        ' Builds text such as "Inv#: 101 , Inv#: 102", with a line break inserted before the
        ' seventh invoice (z = 6).
        For z = 0 To XXorderDTO.Count - 1

            If z = 0 Then
                XXlistOfInvoices = "Inv#: " & XXorderDTO(z).OrderIDProperty
            Else
                If z = 6 Then
                    XXlistOfInvoices += vbNewLine
                End If
                XXlistOfInvoices &= " , Inv#: " & XXorderDTO(z).OrderIDProperty
            End If

            ' When the upper-cased business name contains this text, each pass resets the list to
            ' the first order's ID only, so the final text names a single invoice.
            If Common.Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("CALLAVIA") Then
                XXlistOfInvoices = "Inv#: " & XXorderDTO(0).OrderIDProperty
            End If

        Next
        'if we do not have card payment..
        If XXallPayments Is Nothing Then
            'no-one clicked on a button...
        Else
            'are we to create a card payment ?
            Dim thePaidAmount As Double = 0
            ' Only payments whose method is Eftpos, Visa, MasterCard or Amex are summed; other
            ' methods are not counted. When XXallPayments is Nothing, doPay does nothing past
            ' building the invoice text.
            For i = 0 To XXallPayments.Count - 1
                If XXallPayments(i).t_paymentMethodProperty = "Eftpos" Then
                    thePaidAmount += XXallPayments(i).paidProperty
                ElseIf XXallPayments(i).t_paymentMethodProperty = "Visa" Then
                    thePaidAmount += XXallPayments(i).paidProperty
                ElseIf XXallPayments(i).t_paymentMethodProperty = "MasterCard" Then
                    thePaidAmount += XXallPayments(i).paidProperty
                ElseIf XXallPayments(i).t_paymentMethodProperty = "Amex" Then
                    thePaidAmount += XXallPayments(i).paidProperty
                End If
            Next

            ' A card total above the order total shows an error with the total formatted as
            ' currency, then restores the main panel, clears the payment state and refreshes the
            ' table labels. For example, a total of 50 with 60 on card fails, while exactly 50
            ' proceeds.
            If thePaidAmount > 0 Then

                If thePaidAmount > XXlblTotal Then
                    frmError.lblError.Text = "Please enter an amount less than: " + String.Format("{0:C}", CDbl(XXlblTotal))
                    hideThenShow(0)

                    showMainPanel_2()
                    doClearTablePay()
                    setTableOrderLabels()

                Else
                    'we have a split !
                    createOrderSplit_2()
                End If
            Else
                ' With no card amount at all, the order split is created directly, without the
                ' over-total check.
                createOrderSplit_2()

            End If
        End If
    End Sub

End Class
