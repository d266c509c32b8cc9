' Handles the main form's numeric-password login screen and the registry settings that choose
' which database the form uses. doLogin_Login_New looks up a staff member by the entered number
' and stores who is logged in, in form fields and in shared Constants. It then loads per-staff
' page defaults, clock state, scale and add-on status, and finally either shows the trial panel or
' calls mainLoad. The clock-in and clock-out handlers use the same lookup but only record a clock
' event, then clear the identity fields again. Each login-screen button first checks
' barcodeFlag_Login_New and, when it is set, treats the press as Enter instead.
' checkClientOrServer fills Constants.dbConnectionString from registry values and seeds defaults
' on first run; login compares against that string, so it must be set before doLogin_Login_New
' runs.
#Region "Imports"
Imports System.Management
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Windows
Imports jalraTix.Common
#End Region
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations"

#End Region

#Region "Common Functions"
#End Region

#Region "Login New"

    ''' <summary>
    ''' A negative theID skips straight to clearing the entry state. A returned t_staffIDProperty of
    ''' zero or less means no staff matched the number, and only the wrong-password label is shown.
    ''' </summary>
    Sub doLogin_Login_New(ByVal theID As Integer)
        lblNumberEntered_Login_New.Text = ""
        lblWrongPass_Login_New.Visible = False
        If theID >= 0 Then
            Dim theStaff As New DAO.Staff.staffDAOImpl
            Dim staffDTO As New DTO.Cache.staffDTO
            staffDTO = theStaff.staffLogin(theID)

            If staffDTO.t_staffIDProperty > 0 Then
                Constants.isLoggedIn = 1
                theStaffName = staffDTO.t_nameProperty
                theStaffID = staffDTO.t_staffIDProperty
                MyBase.Text = "Elrodex POS"


                ' restrictAccess receives the staff member's admin flag, so what the form allows
                ' depends on who logged in.
                Dim theAdmin As New Common.mainFunctions()
                Call theAdmin.restrictAccess(staffDTO.t_adminProperty)

                Dim resultList As New List(Of Integer)
                resultList = theStaff.getStaffDefaultPage(staffDTO.t_staffIDProperty)

                ' The default-page list is used only when it has exactly nine entries, read by
                ' position: category and subcategory, the genius panel flag, a second category and
                ' subcategory, then the from and until values for both sets. Any other count,
                ' including an empty list, falls back to the fixed values below.
                If resultList.Count = 9 Then
                    Constants.defaultCat = resultList(0)
                    Constants.defaultSubCat = resultList(1)
                    Constants.showGeniusPanel = resultList(2)

                    Constants.defaultCat_2 = resultList(3)
                    Constants.defaultSubCat_2 = resultList(4)
                    Constants.t_from = resultList(5)
                    Constants.t_from_2 = resultList(6)
                    Constants.t_until = resultList(7)
                    Constants.t_until_2 = resultList(8)
                Else
                    ' Fixed fallbacks: both category pairs are 1/1 and the genius panel flag is 0.
                    Constants.defaultCat = 1
                    Constants.defaultSubCat = 1
                    Constants.showGeniusPanel = 0
                    Constants.defaultCat_2 = 1
                    Constants.defaultSubCat_2 = 1
                    Constants.t_from = 5
                    Constants.t_from_2 = 12
                    Constants.t_until = 12
                    Constants.t_until_2 = 3
                End If

                ' The primary screen width is kept for later layout, such as centring the trial
                ' panel below.
                Constants.screenSize = Screen.PrimaryScreen.Bounds.Width

                Dim tableNames As New DAO.simplyTouchForTakeaway.simplyTouchDAOImpl
                Constants.tableNames = tableNames.getTableNames()

                ' checkClock returns a status; the clock handlers below treat 1 as clocked in, and
                ' 0 or 2 as not clocked in.
                Dim isClockedIn As Integer = 0
                isClockedIn = theStaff.checkClock(staffDTO.t_staffIDProperty)
                Constants.isClockedIn = isClockedIn
                ' For a business whose name contains a particular word, a status other than 1
                ' blocks the login. A modal error is shown, the numpad is brought back, and the
                ' rest of setup is skipped.
                If Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("VOLCANO") Then
                    If Constants.isClockedIn <> 1 Then
                        frmError.lblError.Text = "You must Clock IN before you can place orders @ Harbour Grill!"
                        frmError.ShowDialog()
                        Call showNumpad()
                        Exit Sub

                    End If

                End If

                ' Only admins (non-zero admin flag) can delete orders.
                If staffDTO.t_adminProperty = 0 Then
                    btnDeleteOrder.Enabled = False
                Else
                    btnDeleteOrder.Enabled = True
                End If

                Dim theList As List(Of DTO.SimplyTouchForTakeaway.scaleSettingsDTO) = New List(Of DTO.SimplyTouchForTakeaway.scaleSettingsDTO)
                Dim theDAO2 As New DAO.simplyTouchForTakeaway.simplyTouchDAOImpl
                theList = theDAO2.getScaleSettings()
                ' Only the first scale-settings row counts; with no rows the scale is treated as
                ' disabled.
                If theList.Count > 0 Then
                    Constants.isScaleEnabled = theList.Item(0).isActiveProperty
                Else
                    Constants.isScaleEnabled = 0
                End If

                Call checkAddOnExpiry()

                If Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("NOODLE FORUM") Then
                    Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                End If
                Call checkSoftwareInstallment()

                ' The cache is loaded only when the connection string is not the fixed demo one.
                If Constants.dbConnectionString <> "Data Source=203.0.113.10\SQLExpress,8888;Initial Catalog=simplypo_demo;Persist Security Info=True;User ID=demo_user;Password=YOUR_PASSWORD" Then
                    doLoadCache()

                End If
                doLoadInitials()
                showHidePrinters()

                ' On the demo database the trial panel is shown once, guarded by isTrialShown. The
                ' login panels and End button are moved off-screen to (5000, 5000) rather than
                ' hidden. The trial panel's x is screenSize / 2 - 408, so on a 1920-pixel-wide
                ' screen it sits at 552, with y at 43. mainLoad is not called on this path.
                If Constants.dbConnectionString = "Data Source=203.0.113.10\SQLExpress,8888;Initial Catalog=simplypo_demo;Persist Security Info=True;User ID=demo_user;Password=YOUR_PASSWORD" And isTrialShown = 0 Then
                    xPanel_LoginFirst.Location = New Point(5000, 5000)
                    Panel1_Login_New.Location = New Point(5000, 5000)
                    btnEnd.Location = New Point(5000, 5000)

                    xPanel_Trial.Location = New Point(CInt((Constants.screenSize) / 2 - 408), 43)
                    isTrialShown = 1
                Else
                    mainLoad()
                End If

            Else
                lblWrongPass_Login_New.Visible = True
            End If
        End If
        ' The typed entry is cleared on every outcome, including a failed lookup or a negative ID.
        theLabel_Login_New = ""
        AmountEntered_Login_New = 0

    End Sub
    ''' <summary>
    ''' Uses the number typed so far as the password. A barcode entry in progress is finished
    ''' through the Enter path instead of clocking anyone.
    ''' </summary>
    Private Sub btnClockIn_Login_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClockIn_Login_New.Click
        If barcodeFlag_Login_New = 1 Then
            enterKeyPressed_Login_New()
        Else
            Dim theStaff As New DAO.Staff.staffDAOImpl
            Dim staffDTO As New DTO.Cache.staffDTO
            staffDTO = theStaff.staffLogin(AmountEntered_Login_New)

            If staffDTO.t_staffIDProperty > 0 Then
                'check if staff is already clocked in
                Dim isClockedIn As Integer = 0
                isClockedIn = theStaff.checkClock(staffDTO.t_staffIDProperty)
                ' Status 0 or 2 means not clocked in. theStaffName and theStaffID hold this staff
                ' member only while ClockIn, which takes no arguments, runs. They are reset
                ' afterwards, so clocking in does not leave anyone logged in.
                If isClockedIn = 0 Or isClockedIn = 2 Then
                    lblClock_Login_New.Text = "Thanks " & StrConv(staffDTO.t_nameProperty, VbStrConv.ProperCase) & ", you've been clocked-in."
                    theStaffName = StrConv(staffDTO.t_nameProperty, VbStrConv.ProperCase)
                    theStaffID = staffDTO.t_staffIDProperty
                    Call theStaff.ClockIn()
                    theStaffName = ""
                    theStaffID = 0
                ElseIf isClockedIn = 1 Then
                    ' The login panel is moved off-screen while the modal dialog is open, then put
                    ' back at loginFirstX/loginFirstY. A status other than 0, 1 or 2 falls through
                    ' both branches and only the reset below happens.
                    xPanel_LoginFirst.Location = New Point(5000, 5000)
                    frmInformation.lblInformation.Text = "Hey " & StrConv(staffDTO.t_nameProperty, VbStrConv.ProperCase) & ", you're already clocked-in!"
                    frmInformation.ShowDialog()
                    lblClock_Login_New.Text = ""
                    xPanel_LoginFirst.Location = New Point(loginFirstX, loginFirstY)
                End If
            Else
                xPanel_LoginFirst.Location = New Point(5000, 5000)
                ' The unknown number is echoed in the error text.
                frmError.lblError.Text = "Password: " & AmountEntered_Login_New & " doesn't exist, please try again."
                frmError.ShowDialog()
                lblClock_Login_New.Text = ""
                xPanel_LoginFirst.Location = New Point(loginFirstX, loginFirstY)
            End If
            ' The entry state is reset and the display refreshed after every attempt, whatever its
            ' outcome.
            lblNumberEntered_Login_New.Text = ""
            lblWrongPass_Login_New.Visible = False
            theLabel_Login_New = ""
            AmountEntered_Login_New = 0
            Call PopulateLabel_Login_New()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the clock-in handler with the status test reversed: only status 1 leads to ClockOut,
    ''' while 0 or 2 asks the staff member to clock in first.
    ''' </summary>
    Private Sub btnClockOut_Login_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClockOut_Login_New.Click
        If barcodeFlag_Login_New = 1 Then
            enterKeyPressed_Login_New()
        Else
            Dim theStaff As New DAO.Staff.staffDAOImpl
            Dim staffDTO As New DTO.Cache.staffDTO
            staffDTO = theStaff.staffLogin(AmountEntered_Login_New)
            If staffDTO.t_staffIDProperty > 0 Then
                'check if staff is already clocked out
                Dim isClockedIn As Integer = 0
                isClockedIn = theStaff.checkClock(staffDTO.t_staffIDProperty)
                If isClockedIn = 0 Or isClockedIn = 2 Then

                    xPanel_LoginFirst.Location = New Point(5000, 5000)
                    frmInformation.lblInformation.Text = "Hey " & StrConv(staffDTO.t_nameProperty, VbStrConv.ProperCase) & ", please clock-in first!"
                    frmInformation.ShowDialog()
                    lblClock_Login_New.Text = ""
                    xPanel_LoginFirst.Location = New Point(loginFirstX, loginFirstY)
                ElseIf isClockedIn = 1 Then
                    lblClock_Login_New.Text = "Thanks " & StrConv(staffDTO.t_nameProperty, VbStrConv.ProperCase) & ", you've been clocked-out."
                    theStaffName = StrConv(staffDTO.t_nameProperty, VbStrConv.ProperCase)
                    theStaffID = staffDTO.t_staffIDProperty
                    Call theStaff.ClockOut()
                    theStaffName = ""
                    theStaffID = 0
                End If
            Else
                xPanel_LoginFirst.Location = New Point(5000, 5000)
                frmError.lblError.Text = "Password: " & AmountEntered_Login_New & " doesn't exist, please try again."
                frmError.ShowDialog()
                lblClock_Login_New.Text = ""
                xPanel_LoginFirst.Location = New Point(loginFirstX, loginFirstY)
            End If

            lblNumberEntered_Login_New.Text = ""
            lblWrongPass_Login_New.Visible = False
            theLabel_Login_New = ""
            AmountEntered_Login_New = 0
            Call PopulateLabel_Login_New()
        End If
    End Sub

    ''' <summary>
    ''' Opens the business's social page through the shell, which normally means the default
    ''' browser.
    ''' </summary>
    Private Sub lnkFacebook_Login_New_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFacebook_Login_New.LinkClicked
        If barcodeFlag_Login_New = 1 Then
            enterKeyPressed_Login_New()
        Else
            System.Diagnostics.Process.Start("https://www.facebook.com/ExamplePosSystems")
        End If
    End Sub

    ''' <summary>
    ''' Closes the form unless a barcode entry is in progress.
    ''' </summary>
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        If barcodeFlag_Login_New = 1 Then
            enterKeyPressed_Login_New()
        Else
            Me.Close()
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Opens the product's key under HKLM for writing, adds a subkey and stores a fixed identifier
    ''' plus the current time as local_date. If the parent key is missing, OpenSubKey returns
    ''' Nothing and the next call throws. A lack of write access to HKLM also throws. Either way the
    ''' exception is caught and ignored, so nothing is written and the caller is not told.
    ''' </summary>
    Sub createReservationkey()
        Try
            Dim theKey As Microsoft.Win32.RegistryKey

            theKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.", True)
            theKey.CreateSubKey("POS #1")
            theKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.\POS #1", True)

            theKey.SetValue("uniqueID", "jaujn2kk242.dll")
            theKey.SetValue("local_date", Now)
            theKey.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as createReservationkey, writing three month-named values with fixed strings
    ''' under an Updates subkey; any failure is silently caught.
    ''' </summary>
    Sub createAddOnkey()
        Try
            Dim theKey As Microsoft.Win32.RegistryKey

            theKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.", True)
            theKey.CreateSubKey("Updates")
            theKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.\Updates", True)

            theKey.SetValue("jan", "5224856.dll")
            theKey.SetValue("feb", "9947166.dll")
            theKey.SetValue("mar", "8484668.dll")

            theKey.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Resets isHoliday to "0" directly on the product key; as above, a missing key or denied write
    ''' is silently ignored.
    ''' </summary>
    Sub createHolidayRegistry()
        Try
            Dim theKey As Microsoft.Win32.RegistryKey
            theKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.", True)
            theKey.SetValue("isHoliday", "0")

            theKey.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only a failed open of the POS Inc. key sets the flag. A key that exists but has
    ''' no isSQL value reads as Nothing without throwing, so it takes the Else branch.
    ''' </summary>
    Sub checkClientOrServer()
        Dim isServerKeyFlag As Integer = 0
        Try
            ' The key is opened read-only. If it does not exist, OpenSubKey returns Nothing and
            ' the GetValue call throws, and that is how a first run is detected.
            Using serverKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\POS Inc.", False)
                Dim isServer = serverKey.GetValue("isSQL")
            End Using
        Catch ex As Exception
            isServerKeyFlag = 1
        End Try

        If isServerKeyFlag = 1 Then

            Dim theKey As Microsoft.Win32.RegistryKey

            ' First run: the product key is created under SOFTWARE and seeded with defaults, all
            ' string values apart from local_date. Unlike the methods above, this branch has no
            ' Try, so a denied write to HKLM raises to the caller.
            theKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
            theKey.CreateSubKey("POS Inc.").Close()
            theKey.Close()
            theKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\POS Inc.", True)

            theKey.SetValue("cashDrawer", "Main Till")
            theKey.SetValue("display", "1")
            theKey.SetValue("exe_path", "wilplda.dll")
            theKey.SetValue("interval", "300")
            theKey.SetValue("isHoliday", "0")
            theKey.SetValue("isHolidayBy", "1")
            theKey.SetValue("isMobile", "0")
            theKey.SetValue("isSQL", "1")
            theKey.SetValue("isStep1", "1")
            theKey.SetValue("isStep2", "1")
            theKey.SetValue("isStep3", "1")
            theKey.SetValue("isStep4", "1")
            theKey.SetValue("iSync", "0")
            theKey.SetValue("lastOrder", Format(Now, "dd MMM, yyyy"))
            theKey.SetValue("local_date", Now)
            theKey.SetValue("onlineID", "5000")
            theKey.SetValue("printer1", "")
            theKey.SetValue("printer2", "")
            theKey.SetValue("printer3", "")
            theKey.SetValue("printerA", "")
            theKey.SetValue("printerB", "")
            theKey.SetValue("printerC", "")
            theKey.SetValue("printerD", "")
            theKey.SetValue("printerE", "")
            theKey.SetValue("reIns", "0")
            theKey.SetValue("report", "54321")
            theKey.SetValue("serverIP", "203.0.113.10")
            theKey.SetValue("storeID", "0")
            theKey.SetValue("tillFloat", "0")
            theKey.SetValue("tIp", "203.0.113.10")

            theKey.Close()

            ' After seeding, the machine points at the demo database and is marked as a server, so
            ' login will follow the demo and trial paths.
            Constants.dbConnectionString = "Data Source=203.0.113.10\SQLExpress,8888;Initial Catalog=simplypo_demo;Persist Security Info=True;User ID=demo_user;Password=YOUR_PASSWORD"
            Constants.isServer = 1
        Else
            Dim theServer = ""
            Dim theKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\POS Inc.", False)
            Try
                ' A missing serverIP value reads as Nothing. VB compares Nothing equal to "", so
                ' it is handled as empty below.
                theServer = theKey.GetValue("serverIP")
            Catch ex As Exception

            End Try

            ' Four cases: the demo server address gives the demo string with isServer 1; "." gives
            ' a named instance on the local domain name with isServer 0; any other non-empty value
            ' gives the same named instance on that host with isServer 1; empty goes to the
            ' fallback.
            If theServer = "203.0.113.10" Then
                Constants.dbConnectionString = "Data Source=203.0.113.10\SQLExpress,8888;Initial Catalog=simplypo_demo;Persist Security Info=True;User ID=demo_user;Password=YOUR_PASSWORD"
                Constants.isServer = 1
            ElseIf theServer = "." Then
                Constants.dbConnectionString = "Data Source=" & System.Environment.UserDomainName.ToString() & "\SIMPLYTOUCH;Initial Catalog=simplyTouch;Persist Security Info=True;User ID=sa;Password=YOUR_PASSWORD"
                Constants.isServer = 0
            ElseIf theServer <> "" Then
                Constants.dbConnectionString = "Data Source=" & theServer & "\SIMPLYTOUCH;Initial Catalog=simplyTouch;Persist Security Info=True;User ID=sa;Password=YOUR_PASSWORD"
                Constants.isServer = 1
            Else
                ' Fallback: first point at the local named instance, then use serverIP2 if it is
                ' non-empty. isServer is set only when serverIP2 is used; otherwise it keeps
                ' whatever value it already had.
                Constants.dbConnectionString = "Data Source=" & System.Environment.UserDomainName.ToString() & "\SIMPLYTOUCH;Initial Catalog=simplyTouch;Persist Security Info=True;User ID=sa;Password=YOUR_PASSWORD"
                Try
                    theServer = theKey.GetValue("serverIP2")
                    If theServer <> "" Then
                        Constants.dbConnectionString = "Data Source=" & theServer & "\SIMPLYTOUCH;Initial Catalog=simplyTouch;Persist Security Info=True;User ID=sa;Password=YOUR_PASSWORD"
                        Constants.isServer = 1
                    End If
                Catch ex As Exception

                End Try
            End If

            ' The read-only key opened above is closed here.
            theKey.Close()
        End If
    End Sub


End Class
