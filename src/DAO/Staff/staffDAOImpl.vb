Imports System.Data.SqlClient
Imports jalraTix.Common
Imports jalraTix.DAO.simplyTouchForTakeaway

Namespace DAO.Staff

    ''' <summary>
    ''' Reads and writes staff records and their clock history in SQL Server for the till's login
    ''' and clock screens. Each method builds a parameterised command on the one per-instance
    ''' connection, opens it, reads or writes, and closes it in Finally, so two calls on one
    ''' instance must not overlap. Failures never propagate: the message is written through errorDAO
    ''' with a code prefix from ST1 to ST6, and the method returns its starting value, which is 0 or
    ''' an empty result. checkClock reports on the newest clock row, which ClockIn creates and
    ''' ClockOut closes. Those two take the staff member from frmMain rather than from arguments.
    ''' </summary>
    Public Class staffDAOImpl
        Implements staffDAO

        ''' <summary>
        ''' Shared by every method of this instance, and each one opens and closes it around a
        ''' single command. A call made while another call holds it open would fail on Open.
        ''' </summary>
        Dim DBConnection As New SqlConnection(Constants.dbConnectionString)
        ''' <summary>
        ''' A separate instance used only to log failures. Its insertError opens a connection of its
        ''' own, so logging from a Catch block works while DBConnection is still open.
        ''' </summary>
        Public errorDAO As New simplyTouchDAOImpl

        ' A PIN that matches no shown staff member leaves t_staffID at 0.
        Public Function staffLogin(ByVal t_pass As Integer) As DTO.Cache.staffDTO Implements staffDAO.staffLogin
            ' With top 1 and ascending ID, the lowest ID wins when two visible staff share a PIN,
            ' and hidden staff (t_show other than 1) can never log in. isnull turns a missing name
            ' into empty and a missing admin flag into 0, so the reader casts below never meet
            ' DBNull.
            Dim query As String = "select top 1 t_staffID, isnull(t_name, '') as t_name, isnull(t_admin, 0) as t_admin from staff where t_pass = @t_pass and t_show = 1 order by t_staffID asc"
            Dim command As New SqlCommand(query, DBConnection)
            command.Parameters.AddWithValue("@t_pass", t_pass)
            Dim theStaff As New DTO.Cache.staffDTO
            theStaff.t_staffIDProperty = 0
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    theStaff.t_staffIDProperty = reader("t_staffID")
                    theStaff.t_nameProperty = reader("t_name")
                    theStaff.t_adminProperty = reader("t_admin")
                End While
            Catch ex As Exception
                errorDAO.insertError("ST1 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return theStaff
        End Function

        ' 0 = never clocked in, 1 = clocked in, 2 = clocked out.
        Public Function checkClock(ByVal staffID As Integer) As Integer Implements staffDAO.checkClock
            ' Only the newest clock row (highest ID) counts: with no clock-out it is 1, otherwise
            ' 2. Example: for rows ID 5 (closed) and ID 9 (open) the result is 1, and with no rows
            ' the 0 set below stays.
            Dim query As String = "select top 1 case when t_clockOut is null then 1 else 2 end as isClockedIn from clock where t_staffID = @staffID order by ID desc"
            Dim command As New SqlCommand(query, DBConnection)
            command.Parameters.AddWithValue("@staffID", staffID)
            Dim isClockedIn As Integer = 0
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    isClockedIn = reader("isClockedIn")
                End While
            Catch ex As Exception
                ' A failure also returns 0, which is the same answer as never clocked in.
                errorDAO.insertError("ST2 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return isClockedIn
        End Function

        ' ClockIn and ClockOut act on frmMain.theStaffID / theStaffName, set by the caller.
        Public Function ClockIn() As Integer Implements staffDAO.ClockIn
            ' {fn now()} takes the time from the database server, not this machine. Every call
            ' adds a row without consulting checkClock, and that row becomes the newest one that
            ' checkClock and ClockOut look at.
            Dim query As String = "insert into clock (t_staffID, t_name, t_clockIn) values (@staffID, @t_name, {fn now()})"
            Dim command As New SqlCommand(query, DBConnection)
            command.Parameters.AddWithValue("@staffID", frmMain.theStaffID)
            ' A Nothing name is stored as an empty string rather than failing the parameter.
            command.Parameters.AddWithValue("@t_name", If(frmMain.theStaffName, ""))
            Dim result As Integer = 0
            Try
                command.Connection.Open()
                ' This is the count of rows affected: 1 after a successful insert, and the preset
                ' 0 when it fails.
                result = command.ExecuteNonQuery()
            Catch ex As Exception
                errorDAO.insertError("ST3 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return result
        End Function

        Public Function ClockOut() As Integer Implements staffDAO.ClockOut
            ' Only the member's newest row is closed, and only while it is still open. If that row
            ' already has a clock-out, or no row exists, nothing changes and 0 is returned.
            ' Example: for staff 3 with rows 5 and 9, where 9 is open, row 9 gets its clock-out
            ' and the result is 1.
            Dim query As String = "update clock set t_clockOut = {fn now()} where t_clockOut is null and ID = (select max(ID) from clock where t_staffID = @staffID)"
            Dim command As New SqlCommand(query, DBConnection)
            command.Parameters.AddWithValue("@staffID", frmMain.theStaffID)
            Dim result As Integer = 0
            Try
                command.Connection.Open()
                result = command.ExecuteNonQuery()
            Catch ex As Exception
                errorDAO.insertError("ST4 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return result
        End Function

        Public Function getStaffID(ByVal theName As String) As Integer Implements staffDAO.getStaffID
            ' The name must match exactly under the database collation. Among visible staff with
            ' the same name the lowest ID is returned, and 0 means either no match or a failure.
            Dim query As String = "select top 1 t_staffID from staff where t_name = @t_name and t_show = 1 order by t_staffID asc"
            Dim command As New SqlCommand(query, DBConnection)
            command.Parameters.AddWithValue("@t_name", If(theName, ""))
            Dim staffID As Integer = 0
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    staffID = reader("t_staffID")
                End While
            Catch ex As Exception
                errorDAO.insertError("ST5 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return staffID
        End Function

        ' Nine values in the order doLogin_Login_New reads them: cat, subcat, genius panel, cat 2,
        ' subcat 2, from, from 2, until, until 2. Empty when the staff member is not found.
        Public Function getStaffDefaultPage(ByVal staffID As Integer) As List(Of Integer) Implements staffDAO.getStaffDefaultPage
            ' Each null column falls back to a fixed default, so a staff row with none set yields
            ' 1, 1, 0, 1, 1, 5, 12, 12, 3.
            Dim query As String = "select isnull(t_cat, 1) as t_cat, isnull(t_sub_cat, 1) as t_sub_cat, isnull(t_genius, 0) as t_genius, isnull(t_cat_2, 1) as t_cat_2, isnull(t_sub_cat_2, 1) as t_sub_cat_2, isnull(t_from, 5) as t_from, isnull(t_from_2, 12) as t_from_2, isnull(t_until, 12) as t_until, isnull(t_until_2, 3) as t_until_2 from staff where t_staffID = @staffID"
            Dim command As New SqlCommand(query, DBConnection)
            command.Parameters.AddWithValue("@staffID", staffID)
            Dim resultList As New List(Of Integer)
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                ' Nine values are added for each row read. A failure part-way through a row leaves
                ' fewer than nine.
                While reader.Read()
                    resultList.Add(reader("t_cat"))
                    resultList.Add(reader("t_sub_cat"))
                    resultList.Add(reader("t_genius"))
                    resultList.Add(reader("t_cat_2"))
                    resultList.Add(reader("t_sub_cat_2"))
                    resultList.Add(reader("t_from"))
                    resultList.Add(reader("t_from_2"))
                    resultList.Add(reader("t_until"))
                    resultList.Add(reader("t_until_2"))
                End While
            Catch ex As Exception
                errorDAO.insertError("ST6 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return resultList
        End Function

    End Class
End Namespace
