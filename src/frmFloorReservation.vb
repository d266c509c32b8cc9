Imports jalraTix.DAO.Reservations
Imports jalraTix.DTO.Reservations

''' <summary>
''' Adds a reservation: a table, a day, a start time and a length in half-hour slots (columns
''' t_7 to t_23_half of reservationTime), and the customer from frmAddReservation.
''' </summary>
Public Class frmFloorReservation

    ''' <summary>
    ''' The customer returned by frmAddReservation, cleared on each Load so a reopened form starts
    ''' with no customer.
    ''' </summary>
    Dim custName As String = ""
    Dim custContact As String = ""
    Dim custEmail As String = ""

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Slot 0 is 7:00 (t_7), slot 1 is 7:30 (t_7_half), up to slot 33, 23:30 (t_23_half).
    ''' </summary>
    Shared Function slotColumn(ByVal slot As Integer) As String
        ' There are two slots to an hour from 7:00: slot 23 gives 7 + 11 = 18 and, being odd,
        ' t_18_half (18:30).
        slotColumn = "t_" & (7 + slot \ 2)
        If slot Mod 2 = 1 Then slotColumn &= "_half"
    End Function

    ''' <summary>
    ''' The slot columns of a booking from slot first for duration hours, up to 23:30.
    ''' </summary>
    Shared Function slotColumns(ByVal first As Integer, ByVal duration As Double) As List(Of String)
        slotColumns = New List(Of String)
        ' Duration is doubled into a slot count, with the range capped at slot 33. A 2-hour
        ' booking from slot 22 (18:00) takes t_18 to t_19_half, while one from slot 32 takes only
        ' slots 32 and 33.
        For slot As Integer = first To Math.Min(33, first + CInt(duration * 2) - 1)
            slotColumns.Add(slotColumn(slot))
        Next
    End Function

    ' The slot columns are fixed names from slotColumn and the values are numbers.
    Shared Function timeSQL(ByVal bookingID As Integer, ByVal columns As List(Of String)) As String
        ' Booking 12 on t_18 and t_18_half gives "insert into reservationTime (reservationID,
        ' t_18, t_18_half) values (12, 1, 1)".
        Return "insert into reservationTime (reservationID, " & String.Join(", ", columns) & ") values (" & bookingID & String.Concat(Enumerable.Repeat(", 1", columns.Count)) & ")"
    End Function

    Shared Function whereBooked(ByVal columns As List(Of String)) As String
        ' This is true when any chosen slot is already 1, e.g. " where t_18 = 1 or t_18_half = 1".
        Return " where " & String.Join(" = 1 or ", columns) & " = 1"
    End Function

    Private Sub frmFloorReservation_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Filled only once, so reopening the form does not add the 50 tables, 34 times and seven
        ' durations again.
        If cboTable.Items.Count = 0 Then
            For i As Integer = 1 To 50
                cboTable.Items.Add(frmMain.getTableName(i))
            Next
            For slot As Integer = 0 To 33
                ' Slot i is 7:00 plus 30 × i minutes, so the list index equals the slot number
                ' slotColumn takes: 0 is 7:00 AM, 33 is 11:30 PM.
                cboTime.Items.Add(Format(DateAdd(DateInterval.Minute, 30 * slot, Today.AddHours(7)), "h:mm tt"))
            Next
            cboDuration.Items.AddRange(New Object() {"1", "1.5", "2", "2.5", "3", "3.5", "4"})
        End If

        ' Table numbers 1 to 50 map to indices 0 to 49; any other value falls back to the first
        ' table.
        If frmMain.TableTakeawaySelected > 0 And frmMain.TableTakeawaySelected <= 50 Then
            cboTable.SelectedIndex = frmMain.TableTakeawaySelected - 1
        Else
            cboTable.SelectedIndex = 0
        End If
        dtDate.Value = Today
        ' The next half-hour slot from now, kept within 7:00 to 23:30.
        cboTime.SelectedIndex = Math.Max(0, Math.Min(33, (Now.Hour - 7) * 2 + IIf(Now.Minute >= 30, 2, 1)))
        ' Index 2 is "2", so a booking defaults to two hours, four slots.
        cboDuration.SelectedIndex = 2
        t_covers.Text = "2"
        t_notes.Text = ""
        custName = ""
        custContact = ""
        custEmail = ""
        lblCustomer.Text = ""
    End Sub

    Private Sub textBox_Click(sender As System.Object, e As System.EventArgs) Handles t_covers.Click, t_notes.Click
        Dim t As TextBox = sender
        frmKeyboard.theLabel = UCase(t.Name.Substring(2)) & ":"
        frmKeyboard.theText = t.Text
        frmKeyboard.ShowDialog()
        t.Text = frmKeyboard.t_information.Text
    End Sub

    Private Sub btnCustomer_Click(sender As System.Object, e As System.EventArgs) Handles btnCustomer.Click
        If frmAddReservation.ShowDialog() = DialogResult.OK Then
            custName = frmAddReservation.t_name.Text
            custContact = frmAddReservation.t_contact.Text
            custEmail = frmAddReservation.t_email.Text
            lblCustomer.Text = custName & vbNewLine & custContact
        End If
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' Saving needs a customer from frmAddReservation, which itself refuses a blank name.
        If custName.Trim = "" Then
            frmInformation.lblInformation.Text = "Please add the customer for this booking!"
            frmInformation.ShowDialog()
            Exit Sub
        End If

        Dim tableID As Integer = cboTable.SelectedIndex + 1
        Dim theDate As Date = dtDate.Value.Date
        ' "1.5" gives 1.5 hours and three slots.
        Dim duration As Double = Val(cboDuration.Text)
        Dim columns As List(Of String) = slotColumns(cboTime.SelectedIndex, duration)

        Dim dao As New reservationDAOImpl
        ' This check runs before anything is written, so a clash adds no rows; a result of 1 is
        ' taken as a clash.
        If dao.isAvailable(theDate.Year, theDate.Month, theDate.Day, tableID, whereBooked(columns)) = 1 Then
            frmInformation.lblInformation.Text = "Table " & cboTable.Text & " is already booked at this time!"
            frmInformation.ShowDialog()
            Exit Sub
        End If

        Dim booking As New reservationDTO
        booking.t_staffIDProperty = frmMain.theStaffID
        booking.tableIDProperty = tableID
        booking.t_yearProperty = theDate.Year
        booking.t_monthProperty = theDate.Month
        booking.t_dayProperty = theDate.Day
        booking.t_durationProperty = duration
        booking.t_notesProperty = t_notes.Text
        booking.t_KitchenNotesProperty = ""
        ' The reservation row comes first because its returned ID keys both the contact row and
        ' the slot row.
        Dim bookingID As Integer = dao.addReservation(booking)

        If bookingID > 0 Then
            Dim contact As New reservationContactDTO
            contact.reservationIDProperty = bookingID
            contact.t_nameProperty = custName
            contact.t_contactProperty = custContact
            contact.t_emailProperty = custEmail
            ' Covers are stored as whole-number text: "3.7" gives 4, and non-numeric text gives 0.
            contact.t_coversProperty = CStr(CInt(Val(t_covers.Text)))
            dao.addReservationContact(contact)
            ' Marks with 1 the same columns whereBooked checked.
            dao.addReservationTime(timeSQL(bookingID, columns))
        End If

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
