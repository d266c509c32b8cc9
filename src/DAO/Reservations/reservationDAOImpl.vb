Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports jalraTix.Common
Imports jalraTix.Util
Imports jalraTix.DAO.simplyTouchForTakeaway

Namespace DAO.Reservations
''' <summary>
''' Data access for table bookings: one row per booking in reservations, a guest row in
''' reservationContacts keyed by reservationID, and a row of time-slot flags in reservationTime. The
''' slot flags are the columns t_7, t_7_half through t_23, t_23_half. A flag of 1 means the booking
''' holds that half hour. Hidden bookings keep t_show = 0 instead of being removed, and the
''' availability and listing queries only look at t_show = 1.
''' </summary>
Public Class reservationDAOImpl
    Implements reservationDAO

    ''' <summary>
    ''' Error sink used by every catch block here. Each message starts with a short code such as
    ''' "I2" or "I25", so a logged entry can be traced to the method that raised it.
    ''' </summary>
    Public errorDAO As DAO.simplyTouchForTakeaway.simplyTouchDAOImpl = New simplyTouchForTakeaway.simplyTouchDAOImpl
    ''' <summary>
    ''' A single connection is shared by every method of an instance. Each method opens it and
    ''' closes it in its Finally block. Calls on one instance must therefore not overlap, because
    ''' opening a connection that is already open throws.
    ''' </summary>
    Private DBConnection As SqlConnection = New SqlConnection(Constants.dbConnectionString)

    ''' <summary>
    ''' Returns 1 if any visible booking for this table on the given date already holds a slot
    ''' picked out by theSQL, otherwise 0. It also returns 0 when the query fails, after logging the
    ''' error.
    ''' </summary>
    Public Function isAvailable(ByVal theYear As Integer, ByVal theMonth As Integer, ByVal theDay As Integer, ByVal tableID As Integer, ByVal theSQL As String) As Integer Implements reservationDAO.isAvailable
        'grab any values in the SQL time that the NEW (proposed) booking would use
        'since anything with the new time is unavailable
        Dim sSQL As String
        sSQL = ""
        sSQL = sSQL & "Select A.* from"
        ' theSQL is appended straight after the table name, so the caller must pass a full clause
        ' starting with "where". For example, "where t_19 = 1 or t_19_half = 1" selects the slots
        ' the proposed booking would take.
        sSQL = sSQL & " (Select reservationID from reservationTime " & theSQL & ") A,"
        ' Date and table values are integers, so they are concatenated without quotes. Only rows
        ' with t_show = 1 count, so a hidden booking never blocks a table.
        sSQL = sSQL & " (SELECT [ID] from [reservations] where t_show = 1 and t_year = " & theYear & " and t_month = " & theMonth & " and t_day = " & theDay & " and tableID = " & tableID & ") B"
        sSQL = sSQL & " Where A.reservationID = B.ID"
        Dim DBCommand As SqlCommand = New SqlCommand(sSQL, DBConnection)
        Dim DBReader As SqlDataReader
        Dim retVal As Integer = 0
        Try
            DBCommand.Connection.Open()
            DBReader = DBCommand.ExecuteReader()
            ' Any single joined row means a clash. The loop only sets the flag and does not need
            ' the row's contents.
            While DBReader.Read()
                retVal = 1
            End While
        Catch ex As Exception
            errorDAO.insertError("I2 " & ex.Message)
        Finally
            DBCommand.Connection.Close()
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Inserts the booking row and returns the new ID, or 0 if the insert fails. The returned ID is
    ''' the key that the contact row and the time-slot row must use later.
    ''' </summary>
    Public Function addReservation(ByVal theDTO As DTO.Reservations.reservationDTO) As Integer Implements reservationDAO.addReservation
        ' The insert and "select scope_identity()" run as one batch, so the ID read back is the
        ' one this statement generated. t_date is stamped with the server's current time, t_show
        ' starts at 1 (visible) and isOnline at 0.
        Dim sSQL As String = "insert into reservations (t_staffID,tableID,t_year,t_month,t_day,t_duration,t_notes,t_date, t_show, isOnline, t_kitchenNotes) values (@staffID, @tableID, @year, @month, @day, @duration, @notes,  {fn now()}, 1, 0, @kitchenNotes); select scope_identity() as ID;"
        Dim DBCommand As SqlCommand = New SqlCommand(sSQL, DBConnection)
        DBCommand.Parameters.AddWithValue("@staffID", theDTO.t_staffIDProperty)
        DBCommand.Parameters.AddWithValue("@tableID", theDTO.tableIDProperty)
        DBCommand.Parameters.AddWithValue("@year", theDTO.t_yearProperty)
        DBCommand.Parameters.AddWithValue("@month", theDTO.t_monthProperty)
        DBCommand.Parameters.AddWithValue("@day", theDTO.t_dayProperty)
        DBCommand.Parameters.AddWithValue("@duration", theDTO.t_durationProperty)
        DBCommand.Parameters.AddWithValue("@notes", theDTO.t_notesProperty)
        DBCommand.Parameters.AddWithValue("@kitchenNotes", theDTO.t_KitchenNotesProperty)
        Dim DBReader As SqlDataReader
        Dim retVal As Integer = 0
        Try
            DBCommand.Connection.Open()
            ' The batch returns one result row holding ID. The loop stores it, leaving retVal at 0
            ' if nothing comes back.
            DBReader = DBCommand.ExecuteReader()
            While DBReader.Read()
                retVal = DBReader("ID")
            End While
        Catch ex As Exception
            errorDAO.insertError("I3: " & ex.Message)
        Finally
            DBCommand.Connection.Close()
        End Try
        Return retVal
    End Function


    ''' <summary>
    ''' Inserts the guest's contact row for a booking and returns the number of rows affected, or 0
    ''' when a SqlException is caught and logged. Every string property must be set, because Replace
    ''' is called on each one.
    ''' </summary>
    Public Function addReservationContact(ByVal theDTO As DTO.Reservations.reservationContactDTO) As Integer Implements reservationDAO.addReservationContact
        Dim theResult As Integer
        Dim theCommand As New SqlCommand
        With theCommand
            ' Single quotes are doubled so they stay inside the SQL literals. Name and email are
            ' written as N'...' Unicode literals. The covers value is stored as a quoted string
            ' here, although updateReservationForUpdate1 writes it as a bare integer.
            .CommandText = "insert into reservationContacts (reservationID,t_name,t_contact,t_email,t_covers) values (" & theDTO.reservationIDProperty & ", N'" & theDTO.t_nameProperty.Replace("'", "''") & "', '" & theDTO.t_contactProperty.Replace("'", "''") & "', N'" & theDTO.t_emailProperty.Replace("'", "''") & "', '" & theDTO.t_coversProperty.Replace("'", "''") & "')"
        End With
        theCommand.Connection = DBConnection
        Try
            DBConnection.Open()
            theResult = theCommand.ExecuteNonQuery()
        Catch ex As SqlException
            errorDAO.insertError("I4: " & ex.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theResult
    End Function

    ''' <summary>
    ''' Runs a complete statement built by the caller, which is expected to be the insert of a
    ''' booking's slot flags into reservationTime. Returns the rows affected, or 0 after a logged
    ''' SqlException.
    ''' </summary>
    Public Function addReservationTime(ByVal theSQL As String) As Integer Implements reservationDAO.addReservationTime
        Dim theResult As Integer
        Dim theCommand As New SqlCommand
        With theCommand
            .CommandText = theSQL
        End With
        theCommand.Connection = DBConnection
        Try
            DBConnection.Open()
            theResult = theCommand.ExecuteNonQuery()
        Catch ex As SqlException
            errorDAO.insertError("I5: " & ex.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theResult
    End Function

    ''' <summary>
    ''' Returns the guest name of a visible booking made for today on this table whose slot column
    ''' named by theSQL is 1. Returns "" when there is none or when the query fails.
    ''' </summary>
    Public Function isAvailableNow(ByVal tableID As Integer, ByVal theSQL As String) As String Implements reservationDAO.isAvailableNow
        Dim sSQL As String
        sSQL = ""
        sSQL = sSQL & "Select C.t_name from"
        ' "Today" comes from the local machine clock. Year, month and day are read separately from
        ' Now, so a call made exactly at midnight could mix two different days.
        sSQL = sSQL & " (SELECT [ID] from [reservations] where t_show = 1 and t_year = " & Year(Now) & " and t_month = " & Month(Now) & " and t_day = " & Now.Day & " and tableID = " & tableID & ") A,"
        ' Here theSQL must be a single column name such as t_19_half, because the code appends " =
        ' 1" to it.
        sSQL = sSQL & " (Select reservationID from reservationTime where " & theSQL & " = 1) B,"
        sSQL = sSQL & " (select reservationID, t_name from reservationContacts) C"
        sSQL = sSQL & " where A.ID = B.reservationID and A.ID = C.reservationID"
        Dim DBCommand As SqlCommand = New SqlCommand(sSQL, DBConnection)
        Dim DBReader As SqlDataReader
        Dim retVal As String = ""
        Try
            DBCommand.Connection.Open()
            DBReader = DBCommand.ExecuteReader()
            ' If several rows match, the name from the last row read is returned.
            While DBReader.Read()
                retVal = DBReader("t_name")
            End While
        Catch ex As Exception
            errorDAO.insertError("I8 " & ex.Message)
        Finally
            DBCommand.Connection.Close()
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Returns the table IDs of today's visible bookings whose reservationTime row matches the
    ''' predicate in theSQL. A table appears once for each matching booking, so the list can hold
    ''' duplicates.
    ''' </summary>
    Public Function getBookedTablesSoon(ByVal theSQL As String) As List(Of Integer) Implements reservationDAO.getBookedTablesSoon
        ' Unlike isAvailable, this method adds "where" itself, so theSQL must be a bare condition
        ' such as "t_20 = 1".
        Dim sSQL As String = "Select tableID from reservations where t_show = 1 and t_year = " & Year(Now) & " and t_month = " & Month(Now) & " and t_day = " & Now.Day & " and ID in (Select reservationID from [reservationTime] where " & theSQL & ")"
        Dim DBCommand As SqlCommand = New SqlCommand(sSQL, DBConnection)
        Dim DBReader As SqlDataReader
        Dim theList As New List(Of Integer)
        Try
            DBCommand.Connection.Open()
            DBReader = DBCommand.ExecuteReader()
            While DBReader.Read()
                theList.Add(DBReader("tableID"))
            End While
        Catch ex As Exception
            errorDAO.insertError("I9 " & ex.Message)
        Finally
            DBCommand.Connection.Close()
        End Try
        Return theList
    End Function

    ''' <summary>
    ''' Builds the booking panel list for one date: unseated, visible bookings with the guest, staff
    ''' name, table display name, start, end, a due flag and a display time string. The list is
    ''' sorted by start time, and a single placeholder row is returned when there are no bookings.
    ''' </summary>
    Public Function getReservations(ByVal theYear As Integer, ByVal theMonth As Integer, ByVal theDay As Integer) As List(Of DTO.Reservations.reservationPanelDTO) Implements reservationDAO.getReservations
        Dim sSQL As String
        sSQL = ""
        sSQL = sSQL & " Select XX.*, ZZ.tableName, X.ID, X.t_notes, X.t_duration, Y.t_name, Y.t_contact, Y.t_email, Y.t_covers, Z.t_name as t_staff From"
        ' Seated bookings (t_isSeated = 1) are left out. A null t_isSeated counts as not seated.
        sSQL = sSQL & " (Select ID, t_staffID, tableID, t_notes, t_duration from reservations where (t_isSeated is null or t_isSeated = 0) and t_show = 1 and t_year = " & theYear & " and t_month = " & theMonth & " and t_day = " & theDay & ") X,"
        sSQL = sSQL & " (Select reservationID, t_name, t_contact, t_email, t_covers from reservationContacts) Y,"
        sSQL = sSQL & " (SELECT [t_staffID],[t_name] FROM[staff]) Z,"
        ' These are inner joins, so a booking only appears if it has a contact row, a staff row
        ' matching t_staffID and a tableRename row whose tableNumber equals its tableID.
        sSQL = sSQL & " (SELECT [tableNumber],[tableName] FROM [tableRename]) ZZ,"
        ' isnull turns slot flags that were never written into 0. This lets the comparisons with 1
        ' below work on every row.
        sSQL = sSQL & " (SELECT reservationID,isnull(t_7, 0) as t_7,isnull(t_7_half, 0) as t_7_half,isnull(t_8, 0) as t_8,isnull(t_8_half, 0) as t_8_half,isnull(t_9, 0) as t_9,isnull(t_9_half, 0) as t_9_half,isnull(t_10, 0) as t_10,isnull(t_10_half, 0) as t_10_half,isnull(t_11, 0) as t_11,isnull(t_11_half, 0) as t_11_half,isnull(t_12, 0) as t_12,isnull(t_12_half, 0) as t_12_half,isnull(t_13, 0) as t_13,isnull(t_13_half, 0) as t_13_half,isnull(t_14, 0) as t_14,isnull(t_14_half, 0) as t_14_half,isnull(t_15, 0) as t_15,isnull(t_15_half, 0) as t_15_half,isnull(t_16, 0) as t_16,isnull(t_16_half, 0) as t_16_half,isnull(t_17, 0) as t_17,isnull(t_17_half, 0) as t_17_half,isnull(t_18, 0) as t_18,isnull(t_18_half, 0) as t_18_half,isnull(t_19, 0) as t_19,isnull(t_19_half, 0) as t_19_half,isnull(t_20, 0) as t_20,isnull(t_20_half, 0) as t_20_half,isnull(t_21, 0) as t_21,isnull(t_21_half, 0) as t_21_half,isnull(t_22, 0) as t_22,isnull(t_22_half, 0) as t_22_half,isnull(t_23, 0) as t_23,isnull(t_23_half, 0) as t_23_half FROM reservationTime) XX"
        sSQL = sSQL & " where X.ID = Y.reservationID and X.t_staffID = Z.t_staffID and X.tableID = ZZ.tableNumber and X.ID = XX.reservationID "
        Dim DBCommand As SqlCommand = New SqlCommand(sSQL, DBConnection)
        Dim DBReader As SqlDataReader
        Dim theList As New List(Of DTO.Reservations.reservationPanelDTO)
        Dim currentTime As Integer
        Try
            DBCommand.Connection.Open()
            DBReader = DBCommand.ExecuteReader()
            ' currentTime encodes the clock on the same scale as the slots: hour times 100 plus
            ' minutes times 1.67, which is roughly hundredths of an hour. For example, 19:45 gives
            ' 45*1.67 = 75.15, and CInt of "1975.15" gives 1975. It is worked out once, before any
            ' row is read.
            If Now.Minute * 1.67 < 10 Then
                ' Below 10, a "0" is inserted so the minutes keep two digits. For example, 19:03
                ' gives "19" & "0" & "5.01", which becomes 1905, not 195.
                currentTime = CInt(Now.Hour & "0" & Now.Minute * 1.67)
            Else
                currentTime = CInt(Now.Hour & Now.Minute * 1.67)
            End If
            While DBReader.Read()
                Dim theDTO As New DTO.Reservations.reservationPanelDTO
                theDTO.t_coversProperty = DBReader("t_covers")
                theDTO.t_nameProperty = DBReader("t_name")
                theDTO.t_tableProperty = DBReader("tableName")
                theDTO.t_phoneProperty = DBReader("t_contact")
                theDTO.t_bookingIDProperty = DBReader("ID")
                ' The start is the earliest slot flagged 1, checked from 07:00 upward. A half hour
                ' is encoded as +50, so 19:30 is 1950. If no flag is set, the start stays at
                ' whatever value the new DTO holds.
                If DBReader("t_7") = 1 Then
                    theDTO.t_startingProperty = 700
                ElseIf DBReader("t_7_half") = 1 Then
                    theDTO.t_startingProperty = 750
                ElseIf DBReader("t_8") = 1 Then
                    theDTO.t_startingProperty = 800
                ElseIf DBReader("t_8_half") = 1 Then
                    theDTO.t_startingProperty = 850
                ElseIf DBReader("t_9") = 1 Then
                    theDTO.t_startingProperty = 900
                ElseIf DBReader("t_9_half") = 1 Then
                    theDTO.t_startingProperty = 950
                ElseIf DBReader("t_10") = 1 Then
                    theDTO.t_startingProperty = 1000
                ElseIf DBReader("t_10_half") = 1 Then
                    theDTO.t_startingProperty = 1050
                ElseIf DBReader("t_11") = 1 Then
                    theDTO.t_startingProperty = 1100
                ElseIf DBReader("t_11_half") = 1 Then
                    theDTO.t_startingProperty = 1150
                ElseIf DBReader("t_12") = 1 Then
                    theDTO.t_startingProperty = 1200
                ElseIf DBReader("t_12_half") = 1 Then
                    theDTO.t_startingProperty = 1250
                ElseIf DBReader("t_13") = 1 Then
                    theDTO.t_startingProperty = 1300
                ElseIf DBReader("t_13_half") = 1 Then
                    theDTO.t_startingProperty = 1350
                ElseIf DBReader("t_14") = 1 Then
                    theDTO.t_startingProperty = 1400
                ElseIf DBReader("t_14_half") = 1 Then
                    theDTO.t_startingProperty = 1450
                ElseIf DBReader("t_15") = 1 Then
                    theDTO.t_startingProperty = 1500
                ElseIf DBReader("t_15_half") = 1 Then
                    theDTO.t_startingProperty = 1550
                ElseIf DBReader("t_16") = 1 Then
                    theDTO.t_startingProperty = 1600
                ElseIf DBReader("t_16_half") = 1 Then
                    theDTO.t_startingProperty = 1650
                ElseIf DBReader("t_17") = 1 Then
                    theDTO.t_startingProperty = 1700
                ElseIf DBReader("t_17_half") = 1 Then
                    theDTO.t_startingProperty = 1750
                ElseIf DBReader("t_18") = 1 Then
                    theDTO.t_startingProperty = 1800
                ElseIf DBReader("t_18_half") = 1 Then
                    theDTO.t_startingProperty = 1850
                ElseIf DBReader("t_19") = 1 Then
                    theDTO.t_startingProperty = 1900
                ElseIf DBReader("t_19_half") = 1 Then
                    theDTO.t_startingProperty = 1950
                ElseIf DBReader("t_20") = 1 Then
                    theDTO.t_startingProperty = 2000
                ElseIf DBReader("t_20_half") = 1 Then
                    theDTO.t_startingProperty = 2050
                ElseIf DBReader("t_21") = 1 Then
                    theDTO.t_startingProperty = 2100
                ElseIf DBReader("t_21_half") = 1 Then
                    theDTO.t_startingProperty = 2150
                ElseIf DBReader("t_22") = 1 Then
                    theDTO.t_startingProperty = 2200
                ElseIf DBReader("t_22_half") = 1 Then
                    theDTO.t_startingProperty = 2250
                ElseIf DBReader("t_23") = 1 Then
                    theDTO.t_startingProperty = 2300
                ElseIf DBReader("t_23_half") = 1 Then
                    theDTO.t_startingProperty = 2350
                End If
                ' A booking counts as due when the clock is strictly within 50 units, about half
                ' an hour, on either side of its start. For example, start 1950 with current 1975
                ' is due, but current 2000 is not.
                If theDTO.t_startingProperty - 50 < currentTime And theDTO.t_startingProperty + 50 > currentTime Then
                    theDTO.t_isdueProperty = 1
                Else
                    theDTO.t_isdueProperty = 0
                End If
                ' Duration is in hours on the same scale, so 2 hours adds 200 and 1.5 adds 150.
                ' Start 1950 with duration 2 ends at 2150.
                theDTO.t_endProperty = CInt(theDTO.t_startingProperty + (DBReader("t_duration") * 100))
                ' Ends past midnight are capped at 2400. No label exists for 2400, so these rows
                ' show only their start time.
                If theDTO.t_endProperty > 2400 Then
                    theDTO.t_endProperty = 2400
                End If
                theList.Add(theDTO)
            End While
        Catch ex As Exception
            errorDAO.insertError("I12 " & ex.Message)
        Finally
            DBCommand.Connection.Close()
        End Try
        ' Sorting happens before the labels are built. The comparer is constructed with the
        ' property name t_startingProperty.
        theList.Sort(New sortByReservationNew("t_startingProperty"))
        ' Turns each start code into a 12-hour label, with 50 shown as ".30". For example, 1950
        ' becomes "7.30 PM". A start that matches none of the codes leaves t_timeProperty unset.
        For z As Integer = 0 To theList.Count - 1
            If theList(z).t_startingProperty = 700 Then
                theList(z).t_timeProperty = "7.00 AM"
            ElseIf theList(z).t_startingProperty = 750 Then
                theList(z).t_timeProperty = "7.30 AM"
            ElseIf theList(z).t_startingProperty = 800 Then
                theList(z).t_timeProperty = "8.00 AM"
            ElseIf theList(z).t_startingProperty = 850 Then
                theList(z).t_timeProperty = "8.30 AM"
            ElseIf theList(z).t_startingProperty = 900 Then
                theList(z).t_timeProperty = "9.00 AM"
            ElseIf theList(z).t_startingProperty = 950 Then
                theList(z).t_timeProperty = "9.30 AM"
            ElseIf theList(z).t_startingProperty = 1000 Then
                theList(z).t_timeProperty = "10.00 AM"
            ElseIf theList(z).t_startingProperty = 1050 Then
                theList(z).t_timeProperty = "10.30 AM"
            ElseIf theList(z).t_startingProperty = 1100 Then
                theList(z).t_timeProperty = "11.00 AM"
            ElseIf theList(z).t_startingProperty = 1150 Then
                theList(z).t_timeProperty = "11.30 AM"
            ElseIf theList(z).t_startingProperty = 1200 Then
                theList(z).t_timeProperty = "12.00 PM"
            ElseIf theList(z).t_startingProperty = 1250 Then
                theList(z).t_timeProperty = "12.30 PM"
            ElseIf theList(z).t_startingProperty = 1300 Then
                theList(z).t_timeProperty = "1.00 PM"
            ElseIf theList(z).t_startingProperty = 1350 Then
                theList(z).t_timeProperty = "1.30 PM"
            ElseIf theList(z).t_startingProperty = 1400 Then
                theList(z).t_timeProperty = "2.00 PM"
            ElseIf theList(z).t_startingProperty = 1450 Then
                theList(z).t_timeProperty = "2.30 PM"
            ElseIf theList(z).t_startingProperty = 1500 Then
                theList(z).t_timeProperty = "3.00 PM"
            ElseIf theList(z).t_startingProperty = 1550 Then
                theList(z).t_timeProperty = "3.30 PM"
            ElseIf theList(z).t_startingProperty = 1600 Then
                theList(z).t_timeProperty = "4.00 PM"
            ElseIf theList(z).t_startingProperty = 1650 Then
                theList(z).t_timeProperty = "4.30 PM"
            ElseIf theList(z).t_startingProperty = 1700 Then
                theList(z).t_timeProperty = "5.00 PM"
            ElseIf theList(z).t_startingProperty = 1750 Then
                theList(z).t_timeProperty = "5.30 PM"
            ElseIf theList(z).t_startingProperty = 1800 Then
                theList(z).t_timeProperty = "6.00 PM"
            ElseIf theList(z).t_startingProperty = 1850 Then
                theList(z).t_timeProperty = "6.30 PM"
            ElseIf theList(z).t_startingProperty = 1900 Then
                theList(z).t_timeProperty = "7.00 PM"
            ElseIf theList(z).t_startingProperty = 1950 Then
                theList(z).t_timeProperty = "7.30 PM"
            ElseIf theList(z).t_startingProperty = 2000 Then
                theList(z).t_timeProperty = "8.00 PM"
            ElseIf theList(z).t_startingProperty = 2050 Then
                theList(z).t_timeProperty = "8.30 PM"
            ElseIf theList(z).t_startingProperty = 2100 Then
                theList(z).t_timeProperty = "9.00 PM"
            ElseIf theList(z).t_startingProperty = 2150 Then
                theList(z).t_timeProperty = "9.30 PM"
            ElseIf theList(z).t_startingProperty = 2200 Then
                theList(z).t_timeProperty = "10.00 PM"
            ElseIf theList(z).t_startingProperty = 2250 Then
                theList(z).t_timeProperty = "10.30 PM"
            ElseIf theList(z).t_startingProperty = 2300 Then
                theList(z).t_timeProperty = "11.00 PM"
            ElseIf theList(z).t_startingProperty = 2350 Then
                theList(z).t_timeProperty = "11.30 PM"
            End If
        Next
        ' Appends the end as " - label". This must run after the start loop, since it builds on
        ' the text already there. An end off the half-hour grid, such as 1950 + 125 = 2075, gets
        ' no end label.
        For z As Integer = 0 To theList.Count - 1
            If theList(z).t_endProperty = 700 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 7.00 AM"
            ElseIf theList(z).t_endProperty = 750 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 7.30 AM"
            ElseIf theList(z).t_endProperty = 800 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 8.00 AM"
            ElseIf theList(z).t_endProperty = 850 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 8.30 AM"
            ElseIf theList(z).t_endProperty = 900 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 9.00 AM"
            ElseIf theList(z).t_endProperty = 950 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 9.30 AM"
            ElseIf theList(z).t_endProperty = 1000 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 10.00 AM"
            ElseIf theList(z).t_endProperty = 1050 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 10.30 AM"
            ElseIf theList(z).t_endProperty = 1100 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 11.00 AM"
            ElseIf theList(z).t_endProperty = 1150 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 11.30 AM"
            ElseIf theList(z).t_endProperty = 1200 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 12.00 PM"
            ElseIf theList(z).t_endProperty = 1250 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 12.30 PM"
            ElseIf theList(z).t_endProperty = 1300 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 1.00 PM"
            ElseIf theList(z).t_endProperty = 1350 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 1.30 PM"
            ElseIf theList(z).t_endProperty = 1400 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 2.00 PM"
            ElseIf theList(z).t_endProperty = 1450 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 2.30 PM"
            ElseIf theList(z).t_endProperty = 1500 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 3.00 PM"
            ElseIf theList(z).t_endProperty = 1550 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 3.30 PM"
            ElseIf theList(z).t_endProperty = 1600 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 4.00 PM"
            ElseIf theList(z).t_endProperty = 1650 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 4.30 PM"
            ElseIf theList(z).t_endProperty = 1700 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 5.00 PM"
            ElseIf theList(z).t_endProperty = 1750 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 5.30 PM"
            ElseIf theList(z).t_endProperty = 1800 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 6.00 PM"
            ElseIf theList(z).t_endProperty = 1850 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 6.30 PM"
            ElseIf theList(z).t_endProperty = 1900 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 7.00 PM"
            ElseIf theList(z).t_endProperty = 1950 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 7.30 PM"
            ElseIf theList(z).t_endProperty = 2000 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 8.00 PM"
            ElseIf theList(z).t_endProperty = 2050 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 8.30 PM"
            ElseIf theList(z).t_endProperty = 2100 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 9.00 PM"
            ElseIf theList(z).t_endProperty = 2150 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 9.30 PM"
            ElseIf theList(z).t_endProperty = 2200 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 10.00 PM"
            ElseIf theList(z).t_endProperty = 2250 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 10.30 PM"
            ElseIf theList(z).t_endProperty = 2300 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 11.00 PM"
            ElseIf theList(z).t_endProperty = 2350 Then
                theList(z).t_timeProperty = theList(z).t_timeProperty & " - 11.30 PM"
            End If
        Next
        ' When nothing was read, including after a logged failure, callers get one row reading "No
        ' bookings!" with empty text fields rather than an empty list.
        If theList.Count = 0 Then
            Dim tempDTO As New DTO.Reservations.reservationPanelDTO
            tempDTO.t_coversProperty = ""
            tempDTO.t_timeProperty = "No bookings!"
            tempDTO.t_tableProperty = ""
            tempDTO.t_phoneProperty = ""
            tempDTO.t_nameProperty = ""
            theList.Add(tempDTO)
        End If
        Return theList
    End Function

    ''' <summary>
    ''' When doDelete is 0, the booking is moved to another table. Any other value hides it by
    ''' setting t_show = 0. Returns rows affected, or 0 after a logged SqlException.
    ''' </summary>
    Public Function updateReservation(ByVal bookingID As Integer, ByVal tableID As Integer, ByVal doDelete As Integer) As Integer Implements reservationDAO.updateReservation
        Dim sSQL As String = String.Empty
        If doDelete = 0 Then
            sSQL = "Update reservations set tableID = " & tableID & " where ID = " & bookingID
        Else
            ' The hidden row and its contact and time rows stay in the database. They drop out of
            ' every query here that filters on t_show = 1.
            sSQL = "Update reservations set t_show = 0 where ID = " & bookingID
        End If
        Dim DBCommand As New SqlCommand
        With DBCommand
            .CommandText = sSQL
        End With
        DBCommand.Connection = DBConnection
        Dim retval As Integer
        Try
            DBConnection.Open()
            retval = DBCommand.ExecuteNonQuery()
        Catch ex As SqlException
            errorDAO.insertError("I7xx: " & ex.Message)
        Finally
            DBCommand.Connection.Close()
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Marks a booking as seated, which removes it from getReservations. Returns rows affected, or
    ''' 0 on a logged SqlException.
    ''' </summary>
    Public Function tickAsSeated(ByVal bookingID As Integer) As Integer Implements reservationDAO.tickAsSeated
        Dim sSQL As String = "update reservations set t_isSeated = 1 where ID = " & bookingID
        Dim DBCommand As New SqlCommand
        With DBCommand
            .CommandText = sSQL
        End With
        DBCommand.Connection = DBConnection
        Dim retval As Integer
        Try
            DBConnection.Open()
            retval = DBCommand.ExecuteNonQuery()
        Catch ex As SqlException
            errorDAO.insertError("I13: " & ex.Message)
        Finally
            DBCommand.Connection.Close()
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Loads a booking's contact details and notes for editing. The t_show flag is not checked, so
    ''' hidden bookings load too.
    ''' </summary>
    Public Function getReservationForUpdate(ByVal bookingID As Integer) As DTO.Reservations.reservationViewDTO Implements reservationDAO.getReservationForUpdate
        Dim sSQL As String = "Select A.*, B.* from (SELECT [reservationID],[t_name] ,[t_contact] ,[t_covers] ,[t_email] FROM [reservationContacts]) A, (SELECT ID, [t_notes] FROM [reservations] where ID = " & bookingID & ") B where A.reservationID = B.ID"
        Dim DBCommand As SqlCommand = New SqlCommand(sSQL, DBConnection)
        Dim DBReader As SqlDataReader
        Dim theDTO As New DTO.Reservations.reservationViewDTO
        Try
            DBCommand.Connection.Open()
            DBReader = DBCommand.ExecuteReader()
            ' The marker name "nothingf" is set once the query has run. It stays in place when no
            ' contact row matches the booking ID. If the query itself fails, the name is left
            ' unset.
            theDTO.t_nameProperty = "nothingf"
            ' If several contact rows share the reservationID, the values from the last row read
            ' win.
            While DBReader.Read()
                theDTO.t_coversProperty = DBReader("t_covers")
                theDTO.t_nameProperty = DBReader("t_name")
                theDTO.t_notesProperty = DBReader("t_notes")
                theDTO.t_contactProperty = DBReader("t_contact")
                theDTO.t_emailProperty = DBReader("t_email")
            End While
        Catch ex As Exception
            errorDAO.insertError("I14 " & ex.Message)
        Finally
            DBCommand.Connection.Close()
        End Try
        Return theDTO
    End Function


    ''' <summary>
    ''' Overwrites the guest fields of every contact row with this reservationID. Returns rows
    ''' affected, or 0 on a logged SqlException.
    ''' </summary>
    Public Function updateReservationForUpdate1(ByVal bookingID As Integer, ByVal t_name As String, ByVal t_contact As String, ByVal t_covers As Integer, ByVal t_email As String) As Integer Implements reservationDAO.updateReservationForUpdate1
        ' The three text fields have their quotes doubled and must not be Nothing. Covers is an
        ' integer, so it goes in without quotes.
        Dim sSQL As String = "update reservationContacts set t_name = '" & t_name.Replace("'", "''") & "', t_contact = '" & t_contact.Replace("'", "''") & "', t_email = '" & t_email.Replace("'", "''") & "', t_covers = " & t_covers & " where reservationID = " & bookingID
        Dim DBCommand As New SqlCommand
        With DBCommand
            .CommandText = sSQL
        End With
        DBCommand.Connection = DBConnection
        Dim retval As Integer
        Try
            DBConnection.Open()
            retval = DBCommand.ExecuteNonQuery()
        Catch ex As SqlException
            errorDAO.insertError("I15: " & ex.Message)
        Finally
            DBCommand.Connection.Close()
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Replaces the booking's notes and returns rows affected. t_notes must not be Nothing, because
    ''' Replace is called on it.
    ''' </summary>
    Public Function updateReservationForUpdate2(ByVal bookingID As Integer, ByVal t_notes As String) As Integer Implements reservationDAO.updateReservationForUpdate2
        Dim sSQL As String = "update reservations set t_notes = '" & t_notes.Replace("'", "''") & "' where ID = " & bookingID
        Dim DBCommand As New SqlCommand
        With DBCommand
            .CommandText = sSQL
        End With
        DBCommand.Connection = DBConnection
        Dim retval As Integer
        Try
            DBConnection.Open()
            retval = DBCommand.ExecuteNonQuery()
        Catch ex As SqlException
            errorDAO.insertError("I16: " & ex.Message)
        Finally
            DBCommand.Connection.Close()
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Rewrites only the booking's year, month and day columns. Its table, slots and t_show are
    ''' left as they are. Returns rows affected.
    ''' </summary>
    Public Function updateReservationBeforeDelete(ByVal ID As Integer, ByVal theYear As Integer, ByVal theMonth As Integer, ByVal theDay As Integer) As Integer Implements reservationDAO.updateReservationBeforeDelete
        Dim sSQL As String = "update reservations set t_year = " & theYear & ", t_month = " & theMonth & ", t_day = " & theDay & " where ID = " & ID
        Dim DBCommand As New SqlCommand
        With DBCommand
            .CommandText = sSQL
        End With
        DBCommand.Connection = DBConnection
        Dim retval As Integer
        Try
            DBConnection.Open()
            retval = DBCommand.ExecuteNonQuery()
        Catch ex As SqlException
            errorDAO.insertError("I22: " & ex.Message)
        Finally
            DBCommand.Connection.Close()
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Removes every slot row for the booking and returns how many were deleted. The booking then
    ''' holds no slots until addReservationTime writes a new row.
    ''' </summary>
    Public Function deleteReservationTime(ByVal ID As Integer) As Integer Implements reservationDAO.deleteReservationTime
        Dim sSQL As String = "delete from reservationTime where reservationID = " & ID
        Dim DBCommand As New SqlCommand
        With DBCommand
            .CommandText = sSQL
        End With
        DBCommand.Connection = DBConnection
        Dim retval As Integer
        Try
            DBConnection.Open()
            retval = DBCommand.ExecuteNonQuery()
        Catch ex As SqlException
            errorDAO.insertError("I23: " & ex.Message)
        Finally
            DBCommand.Connection.Close()
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Returns the booking's t_duration in hours as a Double. It returns 0 when the ID is not found
    ''' or the query fails, and t_show is not checked.
    ''' </summary>
    Public Function getReservationDuration(ByVal ID As Integer) As Double Implements reservationDAO.getReservationDuration
        Dim sSQL As String = "Select t_duration from reservations where ID = " & ID
        Dim DBCommand As SqlCommand = New SqlCommand(sSQL, DBConnection)
        Dim DBReader As SqlDataReader
        Dim retVal As Double
        Try
            DBCommand.Connection.Open()
            DBReader = DBCommand.ExecuteReader()
            While DBReader.Read()
                retVal = DBReader("t_duration")
            End While
        Catch ex As Exception
            errorDAO.insertError("I24 " & ex.Message)
        Finally
            DBCommand.Connection.Close()
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Finds visible bookings dated from today onward whose guest name, contact or email contains
    ''' t_search. An empty t_search lists every such booking. Each result carries the date parts,
    ''' the reservation ID and a table name.
    ''' </summary>
    Public Function searchReservations(ByVal t_search As String) As List(Of DTO.Reservations.searchReservationDTO) Implements reservationDAO.searchReservations
        Dim dateDAO As DAO.simplyTouchForTakeaway.simplyTouchDAOImpl = New simplyTouchForTakeaway.simplyTouchDAOImpl
        ' A probe query casts the literal '1/31/2011' on the server. The result chooses whether
        ' the date bounds below are written month-first or day-first.
        Dim modFormat As Integer = dateDAO.getSQLDate("DECLARE @dt DATETIME SET @dt = '1/31/2011' SELECT @dt as test")
        Dim t_from As String = ""
        Dim t_to As String = ""
        Dim dtFrom As Date = Now
        ' The upper bound is 100 years ahead, which in effect leaves the future open-ended.
        Dim dtTo As Date = Now.AddYears(100)
        ' With modFormat = 1, day 5 of month 3 is written "3/5/..."; otherwise it is written
        ' "5/3/...".
        If modFormat = 1 Then
            t_from = Month(dtFrom) & "/" & dtFrom.Day & "/" & Year(dtFrom)
            t_to = Month(dtTo) & "/" & dtTo.Day & "/" & Year(dtTo)
        Else
            t_from = dtFrom.Day & "/" & Month(dtFrom) & "/" & Year(dtFrom)
            t_to = dtTo.Day & "/" & Month(dtTo) & "/" & Year(dtTo)
        End If
        ' The bounds run from the first instant of today to the last millisecond of the end day,
        ' so bookings for today are included.
        Dim t_begins As String = " 00:00:00.000"
        Dim t_ends As String = " 23:59:59.999"
        t_from = t_from & t_begins
        t_to = t_to & t_ends

        Dim sSQL As String = ""
        If t_search <> "" Then
            sSQL = sSQL & "Select A.*, B.* from "
            ' The search text is passed as a parameter and wrapped in % on the server, which gives
            ' a substring match. The case-insensitive collation means "smith" also matches
            ' "Smith".
            sSQL = sSQL & " (Select reservationID, t_name, t_contact, t_email from reservationContacts where (t_name like ('%' + @search + '%') COLLATE SQL_Latin1_General_CP1_CI_AS or t_contact like ('%' + @search + '%') COLLATE SQL_Latin1_General_CP1_CI_AS or t_email like ('%' + @search + '%') COLLATE SQL_Latin1_General_CP1_CI_AS)) A,"
            ' Each booking's integer year, month and day are joined into a "Y-M-D" string and cast
            ' to DATETIME, so they can be compared with the two bound literals.
            sSQL = sSQL & " (Select ID, tableID, t_year, t_month, t_day from reservations where t_show = 1 and CAST(CAST(t_year AS varchar) + '-' + CAST(t_month AS varchar) + '-' + CAST(t_day AS varchar) AS DATETIME) between '" & t_from & "' and '" & t_to & "' and ID in (Select reservationID from reservationContacts where (t_name like ('%' + @search + '%') COLLATE SQL_Latin1_General_CP1_CI_AS or t_contact like ('%' + @search + '%') COLLATE SQL_Latin1_General_CP1_CI_AS or t_email like ('%' + @search + '%') COLLATE SQL_Latin1_General_CP1_CI_AS))) B"
            sSQL = sSQL & " where A.reservationID = B.ID"
        Else
            sSQL = sSQL & "Select A.*, B.* from "
            sSQL = sSQL & " (Select reservationID, t_name, t_contact, t_email from reservationContacts) A,"
            sSQL = sSQL & " (Select ID, tableID, t_year, t_month, t_day from reservations where t_show = 1 and CAST(CAST(t_year AS varchar) + '-' + CAST(t_month AS varchar) + '-' + CAST(t_day AS varchar) AS DATETIME) between '" & t_from & "' and '" & t_to & "') B"
            ' Only the list-all branch orders its results, newest ID first. Search results come
            ' back in whatever order the server returns.
            sSQL = sSQL & " where A.reservationID = B.ID order by ID desc"
        End If

        Dim DBCommand As SqlCommand = New SqlCommand(sSQL, DBConnection)
        ' @search is declared only when the SQL that uses it was built.
        If t_search <> "" Then
            DBCommand.Parameters.AddWithValue("@search", t_search)
        End If
        Dim DBReader As SqlDataReader
        Dim theList As New List(Of DTO.Reservations.searchReservationDTO)
        Try
            DBCommand.Connection.Open()
            DBReader = DBCommand.ExecuteReader()
            While DBReader.Read()
                Dim searchDTO As New DTO.Reservations.searchReservationDTO
                Dim tableDTO As New DTO.simplyTouchForTakeaway.tableNamesDTO
                searchDTO.t_contactProperty = DBReader("t_contact")
                searchDTO.t_dayProperty = DBReader("t_day")
                searchDTO.t_emailProperty = DBReader("t_email")
                searchDTO.t_monthProperty = DBReader("t_month")
                searchDTO.t_nameProperty = DBReader("t_name")
                searchDTO.t_reservationIDProperty = DBReader("reservationID")
                searchDTO.t_yearProperty = DBReader("t_year")
                ' Table IDs are 1-based positions in Constants.tableNames, so ID 1 reads item 0.
                ' An ID outside the list throws, and that exception is caught below, ending the
                ' list early.
                tableDTO = Constants.tableNames.Item(DBReader("tableID") - 1)
                searchDTO.t_tableProperty = tableDTO.tableNameProperty
                theList.Add(searchDTO)
            End While
        Catch ex As Exception
            errorDAO.insertError("I25 " & ex.Message)
        Finally
            DBCommand.Connection.Close()
        End Try
        Return theList
    End Function

    ''' <summary>
    ''' Checks one fixed slot on a table and date. It returns -1 if any visible booking holds that
    ''' slot, and otherwise the default 0.
    ''' </summary>
    Public Function isAvailablePeekBoo(ByVal ID As Integer, ByVal theYear As Integer, ByVal theMonth As Integer, ByVal theDay As Integer, ByVal theTable As Integer) As Integer Implements reservationDAO.isAvailablePeekBoo
        'grab any values in the SQL time that the NEW (proposed) booking would use
        'since anything with the new time is unavailable
        Dim sSQL As String = ""
        ' Codes 1 to 7 pick slots 90 minutes apart starting at 09:30 (t_9_half, t_11 ...
        ' t_18_half). Codes 8 to 12 pick slots 90 minutes apart starting at 10:00 (t_10 ... t_16).
        If ID = 1 Then
            sSQL = sSQL & "Select isNull(t_9_half, 0) as t_9_half from [reservationTime] where reservationID in (Select ID from reservations where t_year = " & theYear & " and t_month = " & theMonth & " and t_day = " & theDay & " and tableID = " & theTable & " and t_show = 1)"
        ElseIf ID = 2 Then
            sSQL = sSQL & "Select isNull(t_11, 0) as t_11 from [reservationTime] where reservationID in (Select ID from reservations where t_year = " & theYear & " and t_month = " & theMonth & " and t_day = " & theDay & " and tableID = " & theTable & " and t_show = 1)"
        ElseIf ID = 3 Then
            sSQL = sSQL & "Select isNull(t_12_half, 0) as t_12_half from [reservationTime] where reservationID in (Select ID from reservations where t_year = " & theYear & " and t_month = " & theMonth & " and t_day = " & theDay & " and tableID = " & theTable & " and t_show = 1)"
        ElseIf ID = 4 Then
            sSQL = sSQL & "Select isNull(t_14, 0) as t_14 from [reservationTime] where reservationID in (Select ID from reservations where t_year = " & theYear & " and t_month = " & theMonth & " and t_day = " & theDay & " and tableID = " & theTable & " and t_show = 1)"
        ElseIf ID = 5 Then
            sSQL = sSQL & "Select isNull(t_15_half, 0) as t_15_half from [reservationTime] where reservationID in (Select ID from reservations where t_year = " & theYear & " and t_month = " & theMonth & " and t_day = " & theDay & " and tableID = " & theTable & " and t_show = 1)"
        ElseIf ID = 6 Then
            sSQL = sSQL & "Select isNull(t_17, 0) as t_17 from [reservationTime] where reservationID in (Select ID from reservations where t_year = " & theYear & " and t_month = " & theMonth & " and t_day = " & theDay & " and tableID = " & theTable & " and t_show = 1)"
        ElseIf ID = 7 Then
            sSQL = sSQL & "Select isNull(t_18_half, 0) as t_18_half from [reservationTime] where reservationID in (Select ID from reservations where t_year = " & theYear & " and t_month = " & theMonth & " and t_day = " & theDay & " and tableID = " & theTable & " and t_show = 1)"
        ElseIf ID = 8 Then
            ' Codes 8 to 12 continue with the other series, so code 8 is earlier in the day than
            ' code 2.
            sSQL = sSQL & "Select isNull(t_10, 0) as t_10 from [reservationTime] where reservationID in (Select ID from reservations where t_year = " & theYear & " and t_month = " & theMonth & " and t_day = " & theDay & " and tableID = " & theTable & " and t_show = 1)"
        ElseIf ID = 9 Then
            sSQL = sSQL & "Select isNull(t_11_half, 0) as t_11_half from [reservationTime] where reservationID in (Select ID from reservations where t_year = " & theYear & " and t_month = " & theMonth & " and t_day = " & theDay & " and tableID = " & theTable & " and t_show = 1)"
        ElseIf ID = 10 Then
            sSQL = sSQL & "Select isNull(t_13, 0) as t_13 from [reservationTime] where reservationID in (Select ID from reservations where t_year = " & theYear & " and t_month = " & theMonth & " and t_day = " & theDay & " and tableID = " & theTable & " and t_show = 1)"
        ElseIf ID = 11 Then
            sSQL = sSQL & "Select isNull(t_14_half, 0) as t_14_half from [reservationTime] where reservationID in (Select ID from reservations where t_year = " & theYear & " and t_month = " & theMonth & " and t_day = " & theDay & " and tableID = " & theTable & " and t_show = 1)"
        ElseIf ID = 12 Then
            sSQL = sSQL & "Select isNull(t_16, 0) as t_16 from [reservationTime] where reservationID in (Select ID from reservations where t_year = " & theYear & " and t_month = " & theMonth & " and t_day = " & theDay & " and tableID = " & theTable & " and t_show = 1)"
        End If
        Dim DBCommand As SqlCommand = New SqlCommand(sSQL, DBConnection)
        Dim DBReader As SqlDataReader
        ' With no flagged row, retVal keeps its default of 0. For a code outside 1 to 12, sSQL
        ' stays empty, the reader call throws, the error is logged as I26 and 0 is returned.
        Dim retVal As Integer
        Try
            DBCommand.Connection.Open()
            DBReader = DBCommand.ExecuteReader()
            ' The loop stops at the first booking holding the slot, because a single clash is
            ' enough to report -1.
            While DBReader.Read()
                If ID = 1 Then
                    If DBReader("t_9_half") = 1 Then
                        retVal = -1
                        Exit While
                    End If
                ElseIf ID = 2 Then
                    If DBReader("t_11") = 1 Then
                        retVal = -1
                        Exit While
                    End If
                ElseIf ID = 3 Then
                    If DBReader("t_12_half") = 1 Then
                        retVal = -1
                        Exit While
                    End If
                ElseIf ID = 4 Then
                    If DBReader("t_14") = 1 Then
                        retVal = -1
                        Exit While
                    End If
                ElseIf ID = 5 Then
                    If DBReader("t_15_half") = 1 Then
                        retVal = -1
                        Exit While
                    End If
                ElseIf ID = 6 Then
                    If DBReader("t_17") = 1 Then
                        retVal = -1
                        Exit While
                    End If
                ElseIf ID = 7 Then
                    If DBReader("t_18_half") = 1 Then
                        retVal = -1
                        Exit While
                    End If
                ElseIf ID = 8 Then
                    If DBReader("t_10") = 1 Then
                        retVal = -1
                        Exit While
                    End If
                ElseIf ID = 9 Then
                    If DBReader("t_11_half") = 1 Then
                        retVal = -1
                        Exit While
                    End If
                ElseIf ID = 10 Then
                    If DBReader("t_13") = 1 Then
                        retVal = -1
                        Exit While
                    End If
                ElseIf ID = 11 Then
                    If DBReader("t_14_half") = 1 Then
                        retVal = -1
                        Exit While
                    End If
                ElseIf ID = 12 Then
                    If DBReader("t_16") = 1 Then
                        retVal = -1
                        Exit While
                    End If
                End If
            End While
        Catch ex As Exception
            errorDAO.insertError("I26 " & ex.Message)
        Finally
            DBCommand.Connection.Close()
        End Try
        Return retVal
    End Function

End Class
End Namespace
