Imports jalraTix.DAO.Reservations
Imports jalraTix.DTO.Reservations

''' <summary>
''' Changes (its time too), seats or cancels the booking bookingID. The callers set tableName and the booking's
''' day (theYear, theMonth, theDay) for display.
''' </summary>
Public Class frmUpdateReservation

    ''' <summary>
    ''' The booking every read and write on this form refers to.
    ''' </summary>
    Public bookingID As Integer
    ''' <summary>
    ''' Compared with cboTable.Text on save to tell whether the table has changed.
    ''' </summary>
    Public tableName As String
    Public theYear As Integer
    Public theMonth As Integer
    Public theDay As Integer
    ' The booking's first half-hour slot (frmFloorReservation.slotColumn), -1 when not found.
    Dim startSlot As Integer

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmUpdateReservation_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The lists are filled only once; later loads reuse them.
        If cboTable.Items.Count = 0 Then
            For i As Integer = 1 To 50
                ' Item i - 1 is table i, which is why saving adds 1 to SelectedIndex to get the
                ' table ID.
                cboTable.Items.Add(frmMain.getTableName(i))
            Next
            For slot As Integer = 0 To 33
                ' 34 half-hour slots starting at 7:00 AM: slot 0 is 7:00 AM, slot 25 is 7:30 PM
                ' and slot 33 is 11:30 PM.
                cboTime.Items.Add(Format(DateAdd(DateInterval.Minute, 30 * slot, Today.AddHours(7)), "h:mm tt"))
            Next
        End If
        ' FindStringExact gives -1 when the name is not in the list, which leaves no table
        ' selected.
        cboTable.SelectedIndex = cboTable.FindStringExact(tableName)

        Try
            ' If DateSerial throws for the given parts, the date label is left blank and the form
            ' still opens.
            lblDate.Text = FormatDateTime(DateSerial(theYear, theMonth, theDay), DateFormat.LongDate)
        Catch ex As Exception
            lblDate.Text = ""
        End Try

        Dim dao As New reservationDAOImpl
        Dim booking As reservationViewDTO = dao.getReservationForUpdate(bookingID)
        t_name.Text = booking.t_nameProperty
        t_contact.Text = booking.t_contactProperty
        t_email.Text = booking.t_emailProperty
        t_covers.Text = booking.t_coversProperty
        t_notes.Text = booking.t_notesProperty

        ' The start from the day's list: 1950 is 19:30, slot 25.
        startSlot = -1
        For Each r As reservationPanelDTO In dao.getReservations(theYear, theMonth, theDay)
            ' Only starts from 700 on are converted, so an earlier start leaves -1; when several
            ' rows match, the last one wins.
            If r.t_bookingIDProperty = bookingID And r.t_startingProperty >= 700 Then
                ' Twice the hours after 7, plus 1 only when the remainder is 50: 750 gives slot 1
                ' and 2200 gives 30; any other remainder adds nothing.
                startSlot = (r.t_startingProperty \ 100 - 7) * 2 + IIf(r.t_startingProperty Mod 100 = 50, 1, 0)
            End If
        Next
        ' -1 clears the time selection, and btnSave_Click then skips moving the slots.
        cboTime.SelectedIndex = startSlot
    End Sub

    Private Sub textBox_Click(sender As System.Object, e As System.EventArgs) Handles t_name.Click, t_contact.Click, t_email.Click, t_covers.Click, t_notes.Click
        Dim t As TextBox = sender
        ' The name without "t_" is the prompt, e.g. t_covers gives "COVERS:".
        frmKeyboard.theLabel = UCase(t.Name.Substring(2)) & ":"
        frmKeyboard.theText = t.Text
        frmKeyboard.ShowDialog()
        t.Text = frmKeyboard.t_information.Text
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Dim dao As New reservationDAOImpl
        ' A new time or table moves the booking's slots, keeping its length, when the table is free then.
        If startSlot > -1 And (cboTime.SelectedIndex <> startSlot Or cboTable.Text <> tableName) Then
            ' The stored length is reused with the new start, so a booking of two slots still
            ' covers two slots at its new time.
            Dim duration As Double = dao.getReservationDuration(bookingID)
            Dim columns As List(Of String) = frmFloorReservation.slotColumns(cboTime.SelectedIndex, duration)
            ' The old slots are deleted before the check so the booking does not clash with
            ' itself; if the new time is taken, the next step puts the old slots back from
            ' startSlot.
            dao.deleteReservationTime(bookingID)
            ' A result of 1 is taken to mean the table is already booked in those columns.
            If dao.isAvailable(theYear, theMonth, theDay, cboTable.SelectedIndex + 1, frmFloorReservation.whereBooked(columns)) = 1 Then
                dao.addReservationTime(frmFloorReservation.timeSQL(bookingID, frmFloorReservation.slotColumns(startSlot, duration)))
                ' Exiting here also drops any name, contact, covers or notes edits made on the
                ' form.
                frmInformation.lblInformation.Text = "Table " & cboTable.Text & " is already booked at this time!"
                frmInformation.ShowDialog()
                Exit Sub
            End If
            dao.addReservationTime(frmFloorReservation.timeSQL(bookingID, columns))
        End If
        ' Covers go through Val and CInt, so "4 people" saves 4 and text without a leading number
        ' saves 0.
        dao.updateReservationForUpdate1(bookingID, t_name.Text, t_contact.Text, CInt(Val(t_covers.Text)), t_email.Text)
        dao.updateReservationForUpdate2(bookingID, t_notes.Text)
        ' Table IDs 1 to 50 are the list positions 0 to 49.
        If cboTable.SelectedIndex > -1 And cboTable.Text <> tableName Then
            dao.updateReservation(bookingID, cboTable.SelectedIndex + 1, 0)
        End If
        Me.Close()
    End Sub

    Private Sub btnSeated_Click(sender As System.Object, e As System.EventArgs) Handles btnSeated.Click
        Dim dao As New reservationDAOImpl
        ' Seating does not save any edits made on the form.
        dao.tickAsSeated(bookingID)
        Me.Close()
    End Sub

    Private Sub btnCancelBooking_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelBooking.Click
        frmError.lblError.Text = "Cancel the booking for " & t_name.Text & "?"
        frmError.ShowDialog()
        ' Only a returnClick of 2 stops the cancel; frmError is shown as a question here.
        If frmError.returnClick = 2 Then Exit Sub

        Dim dao As New reservationDAOImpl
        ' The same call as a table change, here with table 0 and the flag 1.
        dao.updateReservation(bookingID, 0, 1)
        Me.Close()
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
