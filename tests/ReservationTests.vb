Imports System.Reflection

' Reservations on the floor: making one (lnkAddReservation → frmFloorReservation), changing its
' time and cancelling it (dgReservations → frmUpdateReservation), finding it (lnkSearchBookings →
' frmSearch), through the program's own forms on the UI thread.
Public Class ReservationTests

    ' A start two hours or more from now, so populateTables does not paint the table orange
    ' (a booked table's button is then labelled with the time): slot 4 is 9:00, 28 is 21:00.
    Private ReadOnly slot As Integer = If(Now.Hour < 15, 28, 4)
    Private ReadOnly slotText As String = If(Now.Hour < 15, "9.00 PM", "9.00 AM")
    Private staffID As Integer

    ''' <summary>
    ''' Runs before each test and leaves it logged in on the floor with a new staff member. It logs
    ''' out first if the floor is already up, so that LogIn's PIN entry lands on the PIN panel and
    ''' not on the floor.
    ''' </summary>
    Public Sub New()
        TheProgram.Start()
        ' The floor panel counts as on screen when its X is below 5000. Every floor check in these
        ' files uses the same test.
        If Ui.Run(Function() TheProgram.Main.xPanel_Floor.Location.X < 5000) Then Ui.Run(Sub() TheProgram.Main.btnLogoutFromFloor.PerformClick())
        Dim pin = TheProgram.AddStaff()
        ' The new staff row is found by its PIN. Its ID is read before logging in and kept for the
        ' bookings that Book inserts.
        staffID = CInt(TestSupport.Sql("select t_staffID from staff where t_pass = @p0", pin))
        TheProgram.LogIn(pin)
        ' If the floor never comes up, the assertion fails in the constructor, before the test
        ' body runs.
        Assert.True(Ui.WaitFor(Function() TheProgram.Main.xPanel_Floor.Location.X < 5000), "the floor panel is not on screen")
    End Sub

    <Fact>
    Public Sub AReservationMadeOnTheFloorShowsInTodaysListAndMarksTheTable()
        ' FreeTable cancels today's earlier bookings on table 47. Without that, the save could be
        ' refused as an overlap, or the button could show another booking's time.
        Dim table = FreeTable(47)
        ' The number from TestSupport.Unique makes the guest name distinct, so the lookup by name
        ' after the save finds this booking and not one left by an earlier run.
        Dim guest = "Guest " & TestSupport.Unique("reservations", "ID")
        ' The answer is registered before the link click that opens the form. The form is then
        ' filled and saved from inside the answer.
        Ui.Answer(Of frmFloorReservation)(Sub(f)
                                               ' cboTable is zero based, so table n is index n - 1.
                                               f.cboTable.SelectedIndex = table - 1
                                               f.cboTime.SelectedIndex = slot
                                               ' The checks below expect a two-hour booking across
                                               ' four half-hour slots. For slot 4 that is slots 4
                                               ' to 7, shown as 9.00 AM - 11.00 AM.
                                               f.cboDuration.SelectedIndex = 2
                                               f.t_covers.Text = "4"
                                               ' frmAddReservation opens from inside
                                               ' frmFloorReservation, which Ui.Answer does not see.
                                               ' The response is therefore hooked up before
                                               ' btnCustomer is pressed.
                                               WhenShown(TheProgram.Forms.frmAddReservation, Sub(a)
                                                                                                  a.t_name.Text = guest
                                                                                                  a.t_contact.Text = "0400 000 000"
                                                                                                  a.btnOK.PerformClick()
                                                                                              End Sub)
                                               f.btnCustomer.PerformClick()
                                               f.btnSave.PerformClick()
                                           End Sub)
        ' The link is clicked on the UI thread, and the answered frmFloorReservation opens from
        ' this click.
        Ui.Run(Sub() ClickLink(TheProgram.Main.lnkAddReservation))

        ' bookingID is Nothing when no contact row carries the guest name, and the NotNull check
        ' below catches that.
        Dim bookingID = TestSupport.Sql("select reservationID from reservationContacts where t_name = @p0", guest)
        Assert.NotNull(bookingID)
        ' slotColumn turns a slot index into a column name. The count needs both the first and
        ' last half-hour column set: for slot 28, the columns for 21:00 and 22:30.
        Assert.Equal(1, CInt(TestSupport.Sql("select count(*) from reservationTime where reservationID = @p0 and " & frmFloorReservation.slotColumn(slot) & " = 1 and " & frmFloorReservation.slotColumn(slot + 3) & " = 1", bookingID)))
        Dim row = GridRow(CInt(bookingID))
        ' The first four cells are table, start - end, covers and guest. For slot 28 the second
        ' cell is "9.00 PM - 11.00 PM".
        Assert.Equal({CStr(table), slotText & " - " & If(slot = 4, "11.00 AM", "11.00 PM"), "4", guest}, row.Take(4).ToArray())
        ' A booked table's button shows its number, a line break and the start hour "9.00 ", which
        ' both slots share. So the expected text does not depend on AM or PM.
        Assert.Equal(table & vbNewLine & "9.00 ", Ui.Run(Function() TableButton(table).Text))
        ' Ui.Unanswered lists dialogs that opened with no answer registered. An empty list means
        ' the flow showed nothing unexpected.
        Assert.Empty(Ui.Unanswered)
    End Sub

    <Fact>
    Public Sub ATableBookedAtAnOverlappingTimeIsRefused()
        Dim table = FreeTable(46)
        ' Book writes the first booking straight into the database from slot for two hours. Only
        ' the second booking goes through the form.
        Book(table, "Guest " & TestSupport.Unique("reservations", "ID"))
        ' The reservation count is taken first so the refused save can be shown to add no row.
        Dim before = CInt(TestSupport.Sql("select count(*) from reservations"))
        Dim message As String = Nothing
        Ui.Answer(Of frmFloorReservation)(Sub(f)
                                               f.cboTable.SelectedIndex = table - 1
                                               ' slot + 3 is the last half hour of the existing
                                               ' booking (10.30 for slot 4), so the two overlap by
                                               ' exactly one slot.
                                               f.cboTime.SelectedIndex = slot + 3
                                               WhenShown(TheProgram.Forms.frmAddReservation, Sub(a)
                                                                                                  a.t_name.Text = "Second Guest"
                                                                                                  a.btnOK.PerformClick()
                                                                                              End Sub)
                                               f.btnCustomer.PerformClick()
                                               ' The refusal comes as a frmInformation opened from
                                               ' inside the form. Its text is captured and OK is
                                               ' pressed so the save returns.
                                               WhenShown(TheProgram.Forms.frmInformation, Sub(i)
                                                                                               message = i.lblInformation.Text
                                                                                               i.btnOK.PerformClick()
                                                                                           End Sub)
                                               f.btnSave.PerformClick()
                                               ' After a refused save the form is still open, so
                                               ' Cancel closes it and the link click can return.
                                               f.btnCancel.PerformClick()
                                           End Sub)
        Ui.Run(Sub() ClickLink(TheProgram.Main.lnkAddReservation))

        Assert.Equal("Table " & table & " is already booked at this time!", message)
        Assert.Equal(before, CInt(TestSupport.Sql("select count(*) from reservations")))
    End Sub

    <Fact>
    Public Sub AReservationIsMovedToAnotherTimeThenCancelled()
        Dim table = FreeTable(48)
        Dim bookingID = Book(table, "Guest " & TestSupport.Unique("reservations", "ID"))
        ' The refresh reloads dgReservations so the row that Book inserted is there. ClickRow's
        ' First throws when no row matches.
        Ui.Run(Sub() TheProgram.Main.btnRefresh.PerformClick())

        ' Half an hour later: the two hours run from slot + 1.
        Ui.Answer(Of frmUpdateReservation)(Sub(f)
                                                f.cboTime.SelectedIndex = slot + 1
                                                f.btnSave.PerformClick()
                                            End Sub)
        ' Clicking the booking's row opens frmUpdateReservation, which the answer above fills and
        ' saves.
        ClickRow(bookingID)
        ' The query returns the old start, the new start and the new last slot as "a,b,c", with
        ' isnull turning an empty old column into 0. For slot 4, the 9.00 column is cleared and
        ' the 9.30 to 11.00 columns are set.
        Assert.Equal("0,1,1", CStr(TestSupport.Sql("select cast(isnull(" & frmFloorReservation.slotColumn(slot) & ", 0) as varchar) + ',' + cast(" & frmFloorReservation.slotColumn(slot + 1) & " as varchar) + ',' + cast(" & frmFloorReservation.slotColumn(slot + 4) & " as varchar) from reservationTime where reservationID = @p0", bookingID)))
        ' The start shown in the grid moves from 9.00 to 9.30, for example "9.30 PM".
        Assert.StartsWith(slotText.Replace(".00", ".30"), GridRow(bookingID)(1))

        Ui.Answer(Of frmUpdateReservation)(Sub(f)
                                                ' Cancelling a booking asks for confirmation through
                                                ' frmError. The answer is hooked up before the
                                                ' button press that opens it.
                                                WhenShown(TheProgram.Forms.frmError, Sub(e) e.btnOK.PerformClick())
                                                f.btnCancelBooking.PerformClick()
                                            End Sub)
        ' No refresh comes first: the row is still in the grid when it is clicked.
        ClickRow(bookingID)
        ' A cancelled booking is kept with t_show set to 0, the same way FreeTable clears old
        ' bookings.
        Assert.Equal(0, CInt(TestSupport.Sql("select t_show from reservations where ID = @p0", bookingID)))
        Assert.Null(GridRow(bookingID))
        ' With the booking gone, the table button shows only its number.
        Assert.Equal(CStr(table), Ui.Run(Function() TableButton(table).Text))
        Assert.Empty(Ui.Unanswered)
    End Sub

    <Fact>
    Public Sub ABookingMovedOntoATableBookedThenIsRefused()
        Dim booked = FreeTable(46)
        ' Table 46 gets a booking at the same time as the one that is moved.
        Book(booked, "Guest " & TestSupport.Unique("reservations", "ID"))
        Dim bookingID = Book(FreeTable(49), "Guest " & TestSupport.Unique("reservations", "ID"))
        Ui.Run(Sub() TheProgram.Main.btnRefresh.PerformClick())
        Dim message As String = Nothing
        ' This answer covers the refusal message that the update form shows while its queued
        ' clicks run.
        Ui.Answer(Of frmInformation)(Sub(i)
                                         message = i.lblInformation.Text
                                         i.btnOK.PerformClick()
                                     End Sub)
        ' Begun after the answer returns, so the message it shows is answered too.
        Ui.Answer(Of frmUpdateReservation)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                                              ' Only the table changes. The time stays at slot, so
                                                                              ' the booking now overlaps the one on table 46.
                                                                              f.cboTable.SelectedIndex = booked - 1
                                                                              f.btnSave.PerformClick()
                                                                              ' Close runs after the refused save so the update
                                                                              ' form shuts and ClickRow can return.
                                                                              f.btnClose.PerformClick()
                                                                          End Sub)))
        ClickRow(bookingID)

        Assert.Equal("Table " & booked & " is already booked at this time!", message)
        ' The refused move leaves the booking on table 49.
        Assert.Equal(49, CInt(TestSupport.Sql("select tableID from reservations where ID = @p0", bookingID)))
    End Sub

    <Fact>
    Public Sub ABookingIsFoundBySearch()
        Dim table = FreeTable(49)
        Dim guest = "Guest " & TestSupport.Unique("reservations", "ID")
        Dim bookingID = Book(table, guest)
        Dim found As New List(Of String)
        Ui.Answer(Of frmSearch)(Sub(f)
                                     ' Search option 0 is used with the guest's name. The results
                                     ' are read straight after the text is set, with no button
                                     ' pressed.
                                     f.cboSearchOption_customer.SelectedIndex = 0
                                     f.t_search_customer.Text = guest
                                     For Each r As DataGridViewRow In f.dgSearchResults.Rows
                                         ' The first three cells of each row are joined as
                                         ' "ID|table|name".
                                         found.Add(String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Take(3).Select(Function(c) CStr(c.Value))))
                                     Next
                                     f.btnCancel.PerformClick()
                                 End Sub)
        Ui.Run(Sub() ClickLink(TheProgram.Main.lnkSearchBookings))

        ' The search must return exactly one row, this booking.
        Assert.Equal({bookingID & "|" & table & "|" & guest}, found.ToArray())
        Assert.Empty(Ui.Unanswered)
    End Sub

    <Fact>
    Public Sub TheUnprintedOrdersLinkListsTheOnlineOrdersNotYetPrinted()
        ' The order is inserted directly as an online order that is not yet printed.
        ' scope_identity in the same batch returns its new ID.
        Dim orderID = CInt(TestSupport.Sql("insert into orders (t_date, t_orderNotes, t_orderTotal, t_staffString, t_show, t_isPrinted) values (getdate(), 'ONLINE', 12, 'Web', 1, 0); select scope_identity()"))
        Dim found As New List(Of String)
        Ui.Answer(Of frmSearch)(Sub(f)
                                     ' The first cell of each result row is read as text.
                                     found.AddRange(f.dgSearchResults.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
                                     f.btnCancel.PerformClick()
                                 End Sub)
        Ui.Run(Sub() ClickLink(TheProgram.Main.lnkUnprintedOrders))

        ' Contains and not Equal: other unprinted orders may be listed alongside this one.
        Assert.Contains(CStr(orderID), found)
        Assert.Empty(Ui.Unanswered)
    End Sub

    ' The table, with today's bookings on it from earlier runs cancelled.
    Private Function FreeTable(ByVal table As Integer) As Integer
        ' Today's bookings on the table are cancelled the same way the program cancels them, by
        ' t_show = 0, not deleted.
        TestSupport.Sql("update reservations set t_show = 0 where tableID = @p0 and t_year = @p1 and t_month = @p2 and t_day = @p3", table, Now.Year, Now.Month, Now.Day)
        Return table
    End Function

    ' A booking for today from slot, two hours, as frmFloorReservation writes it.
    Private Function Book(ByVal table As Integer, ByVal guest As String) As Integer
        ' The reservation row is inserted with a duration of 2, and its new ID comes back from
        ' scope_identity.
        Dim id = CInt(TestSupport.Sql("insert into reservations (t_staffID, tableID, t_year, t_month, t_day, t_duration, t_notes, t_date, t_show, isOnline, t_kitchenNotes) values (@p0, @p1, @p2, @p3, @p4, 2, '', getdate(), 1, 0, ''); select scope_identity()", staffID, table, Now.Year, Now.Month, Now.Day))
        ' The contact row carries the guest name, which the tests search for, and 2 covers.
        TestSupport.Sql("insert into reservationContacts (reservationID, t_name, t_contact, t_email, t_covers) values (@p0, @p1, '0400 000 000', '', 2)", id, guest)
        ' timeSQL and slotColumns from frmFloorReservation write the half-hour columns for two
        ' hours from slot, the same SQL the form uses.
        TestSupport.Sql(frmFloorReservation.timeSQL(id, frmFloorReservation.slotColumns(slot, 2)))
        Return id
    End Function

    ' A user's click on the link.
    Private Shared Sub ClickLink(ByVal link As LinkLabel)
        ' OnLinkClicked is protected, so reflection calls it with the link's first Link. That
        ' raises LinkClicked as a real click does.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ' A user's click on the booking's row of the reservation panel.
    Private Shared Sub ClickRow(ByVal bookingID As Integer)
        Ui.Run(Sub()
                   Dim grid = TheProgram.Main.dgReservations
                   ' Cell 8 holds the booking ID. First throws if the booking is not in the grid.
                   Dim row = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(8).Value) = bookingID)
                   grid.CurrentCell = row.Cells(0)
                   ' The current cell and selection are set before CellMouseClick is raised, so a
                   ' handler reading the current or selected row finds this one.
                   row.Selected = True
                   ' The event is raised through the protected OnCellMouseClick with a left click
                   ' at (5, 5) in column 0 of the row.
                   GetType(DataGridView).GetMethod("OnCellMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellMouseEventArgs(0, row.Index, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
               End Sub)
    End Sub

    ' The cells of the booking's row in the reservation panel, or Nothing.
    Private Shared Function GridRow(ByVal bookingID As Integer) As String()
        ' FirstOrDefault gives Nothing when no row carries the ID. The cancel test relies on that.
        Return Ui.Run(Function() TheProgram.Main.dgReservations.Rows.Cast(Of DataGridViewRow)().
                          Where(Function(r) CInt(r.Cells(8).Value) = bookingID).
                          Select(Function(r) r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)).ToArray()).FirstOrDefault())
    End Function

    Private Shared Function TableButton(ByVal table As Integer) As Button
        ' Only tables 47 to 49 are mapped: table - 47 indexes the array, so 48 gives tbl48, and
        ' any other number falls outside it.
        Return {TheProgram.Main.tbl47, TheProgram.Main.tbl48, TheProgram.Main.tbl49}(table - 47)
    End Function

    ' Answers a dialog the program opens from inside another dialog (Ui.Answer sees only the
    ' outer one): respond runs once the dialog is next shown.
    Private Shared Sub WhenShown(Of T As Form)(ByVal dialog As T, ByVal respond As Action(Of T))
        ' handler starts as Nothing so the lambda can refer to itself and remove itself.
        Dim handler As EventHandler = Nothing
        handler = Sub(s, e)
                      ' VisibleChanged also fires when the dialog hides. Only the change to
                      ' visible is answered.
                      If Not dialog.Visible Then Return
                      ' The handler is removed at the first showing, so respond runs once even if
                      ' the dialog is reused later.
                      RemoveHandler dialog.VisibleChanged, handler
                      ' BeginInvoke queues respond to run after the event returns, once the dialog
                      ' is up, not inside VisibleChanged.
                      dialog.BeginInvoke(New Action(Sub() respond(dialog)))
                  End Sub
        AddHandler dialog.VisibleChanged, handler
    End Sub

End Class
