' Staff, till report and options DAOs against the SQL Server stand-in (TestSupport).
' Each test inserts its own rows with unique values, so reruns on the same database don't clash.
Public Class DaoTests

    ''' <summary>
    ''' One generator, shared by the class's tests, for the random tags.
    ''' </summary>
    Shared ReadOnly rnd As New Random()

    Public Sub New()
        ' xUnit builds a new instance for each test, so the database is selected before every
        ' test.
        TestSupport.UseDatabase()
    End Sub

    ''' <summary>
    ''' Adds a shown admin with the pin as its password and returns its new ID from scope_identity.
    ''' </summary>
    Private Function addStaff(ByVal name As String, ByVal pin As Integer) As Integer
        Return CInt(TestSupport.Sql("insert into staff (t_name, t_pass, t_admin, t_show) values (@p0, @p1, 1, 1); select scope_identity() as ID;", name, pin))
    End Function

    <Fact>
    Public Sub StaffLogin_RightPinFindsStaff_WrongPinGivesZero()
        ' No staff row has this pin, so the login can find only this row; a second unused pin must
        ' give a staff ID of 0 rather than an error.
        Dim pin As Integer = TestSupport.Unique("staff", "t_pass")
        Dim name As String = "login" & pin
        Dim staffID As Integer = addStaff(name, pin)
        Dim dao As New DAO.Staff.staffDAOImpl

        Dim found = dao.staffLogin(pin)
        Assert.Equal(staffID, found.t_staffIDProperty)
        Assert.Equal(name, found.t_nameProperty)
        Assert.Equal(1, found.t_adminProperty)
        Assert.Equal(0, dao.staffLogin(TestSupport.Unique("staff", "t_pass")).t_staffIDProperty)
        Assert.Equal(staffID, dao.getStaffID(name))
        Assert.Equal(9, dao.getStaffDefaultPage(staffID).Count)
    End Sub

    <Fact>
    Public Sub ClockIn_ThenClockOut()
        Dim pin As Integer = TestSupport.Unique("staff", "t_pass")
        Dim staffID As Integer = addStaff("clock" & pin, pin)
        Dim dao As New DAO.Staff.staffDAOImpl
        Assert.Equal(0, dao.checkClock(staffID))

        ' ClockIn and ClockOut take no staff argument, so the staff is put on frmMain first;
        ' checkClock goes from 0 before, to 1 after clocking in, to 2 after clocking out.
        frmMain.theStaffID = staffID
        frmMain.theStaffName = "clock" & pin
        Assert.Equal(1, dao.ClockIn())
        Assert.Equal(1, dao.checkClock(staffID))
        Assert.Equal(1, dao.ClockOut())
        Assert.Equal(2, dao.checkClock(staffID))
    End Sub

    <Fact>
    Public Sub TillReport_SumsByPaymentType()
        ' The tag makes this test's payment methods unique, so Single finds exactly the rows
        ' inserted here.
        Dim tag As String = rnd.Next(100000000, 999999999).ToString()
        ' Taken before the inserts and passed to printTillReport, so every payment this run adds
        ' has a higher ID.
        Dim lastPaymentID As Integer = CInt(TestSupport.Sql("select isnull(max(ID), 0) as ID from payments"))
        Dim insertPayment As String = "insert into payments (t_orderID, t_paymentMethod, t_paid, t_date) values (0, @p0, @p1, {fn now()})"
        TestSupport.Sql(insertPayment, "Cash" & tag, 10.0)
        TestSupport.Sql(insertPayment, "Cash" & tag, 5.5)
        TestSupport.Sql(insertPayment, "EFTPOS" & tag, 20.25)

        Dim rows = New DAO.Printing.printDAOImpl().printTillReport(0, "", 0, lastPaymentID)
        Dim cash = rows.Single(Function(r) r.PaymentTypeProperty = "Cash" & tag)
        Dim eftpos = rows.Single(Function(r) r.PaymentTypeProperty = "EFTPOS" & tag)
        ' Cash is 10.00 + 5.50 = 15.50 over two payments; counts come back as text and totals as
        ' currency in the current culture.
        Assert.Equal("2", cash.TransactionsProperty)
        Assert.Equal(String.Format("{0:C}", 15.5), cash.ExpectedProperty)
        Assert.Equal("1", eftpos.TransactionsProperty)
        Assert.Equal(String.Format("{0:C}", 20.25), eftpos.ExpectedProperty)
    End Sub

    <Fact>
    Public Sub Options_SavedThenLoaded()
        Dim dao As New DAO.simplyTouchForTakeaway.simplyTouchDAOImpl
        Dim original = dao.getOptions()
        Dim printer As String = "printer" & rnd.Next(100000000, 999999999)
        Dim options = dao.getOptions()
        options.T_printerNameProperty = printer
        ' One minus the flag turns 0 into 1 and 1 into 0, so the saved value differs from the
        ' stored one.
        options.isTyroProperty = 1 - original.isTyroProperty
        Assert.Equal(1, dao.updateOptions(options))

        Dim loaded = dao.getOptions()
        Assert.Equal(printer, loaded.T_printerNameProperty)
        Assert.Equal(1 - original.isTyroProperty, loaded.isTyroProperty)
        ' Writes back the options as first read, so they are left as found.
        dao.updateOptions(original)
    End Sub

    <Fact>
    Public Sub SQLDate_ProbeIsMonthFirst()
        Dim dao As New DAO.simplyTouchForTakeaway.simplyTouchDAOImpl
        ' getSQLDate is handed the whole probe query, and the literal in it parses only when read
        ' month first.
        Assert.Equal(1, dao.getSQLDate("DECLARE @dt DATETIME SET @dt = '1/31/2011' SELECT @dt as test"))
    End Sub

End Class
