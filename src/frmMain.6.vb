' Startup and input handling for the main point-of-sale form. The licence, trial and add-on checks
' read values under the program's HKEY_LOCAL_MACHINE software key and set shared flags on
' Constants. SetSettings loads the restaurant type, report password, holiday, happy-hour and
' delivery settings, then resets the current customer to a cash sale. attachedDatabase attaches
' the data files to the local SQL Server instance. Every expiry path rewrites the same exe_path
' value that checkIfTrial reads, so an expiry persists across restarts. The two key handlers share
' barcode buffers and flags: KeyPress collects card or barcode input between "~" and Enter, while
' KeyDown turns digit keys into PIN button clicks.
Imports System.Data.SqlClient
Imports jalraTix.Common
Imports Tyro
Imports jalraTix.DAO
Imports jalraTix.DAO.simplyTouchForTakeaway
Imports jalraTix.DTO.simplyTouchForTakeaway
Imports jalraTix.DTO.salesHistory
Imports jalraTix.DTO.Order
Imports jalraTix.DAO.Order
Imports Microsoft.Win32
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Net.Sockets
Imports System.Security.Cryptography
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------
    '-----------------------------------------------------------
    '-----------------------:MODULES:---------------------------
    '-----------------------------------------------------------
    '-----------------------------------------------------------

    '----------------------------------------------------------
    '----------------------------------------------------------
    '-----------------------Functions---------------------------
    '----------------------------------------------------------
    '----------------------------------------------------------

    '-------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------

    Public Sub checkIfTrial()

        Try

            ' The value of exe_path picks the licence state below; each known value other than the
            ' expired marker maps to a trial length in days.
            Dim strVersion As String = ""
            Dim key As RegistryKey
            Dim installDate As DateTime

            Try

                ' If the key is missing, key is Nothing and GetValue throws. That or any other
                ' read failure shows an error with no cancel button, and End then stops the whole
                ' process.
                key = Registry.LocalMachine.OpenSubKey("Software\POS Inc.", False)
                strVersion = key.GetValue("exe_path")

            Catch ex As Exception
                frmError.btnCancel.Visible = False
                frmError.lblError.Text = "Registry Error, please contact Support!"
                frmError.ShowDialog()
                End
            End Try

            ' local_date holds the install date as text and is parsed in up to three shapes. Each
            ' failed attempt first sets installDate to 100 days ago, so a value that never parses
            ' counts as 100 days old: past the 14, 31 and 91 day limits but within 180 and 270.
            Dim dt As String = key.GetValue("local_date")
            Try

                installDate = CDate(dt)

            Catch exx As Exception
                installDate = Now.AddDays(-100)
                ' Second attempt drops everything from the first space, so a value with a time
                ' part such as "D/M/Y h:mm" becomes "D/M/Y".
                dt = dt.Substring(0, dt.IndexOf(" "))
                Try

                    installDate = CDate(dt)

                Catch exxx As Exception
                    installDate = Now.AddDays(-100)
                    Try
                        ' Third attempt treats the text as day-month-year and rebuilds it month
                        ' first: a day part of 25 and a month part of 12 give d = "25", m = "12"
                        ' and the string "12-25-" followed by the year.
                        dt = dt.Replace("/", "-")
                        Dim d As String = dt.Substring(0, dt.IndexOf("-"))
                        Dim m As String = dt.Substring(dt.IndexOf("-") + 1, dt.LastIndexOf("-") - (dt.IndexOf("-") + 1))
                        Dim y As String = dt.Substring(dt.LastIndexOf("-") + 1, dt.Length - (dt.LastIndexOf("-") + 1))
                        dt = m & "-" & d & "-" & y
                        installDate = CDate(dt)
                    Catch exxxx As Exception
                        installDate = Now.AddDays(-100)
                    End Try

                End Try

            End Try

            ' The read-only handle is closed here; each expiry branch reopens the key writable to
            ' change exe_path.
            key.Close()

            ' Each trial branch shows the activate button and compares whole elapsed days with its
            ' limit. TimeSpan.Days truncates, so in the 14-day branch 14 days 23 hours gives 14
            ' and still runs, while 15 days expires.
            If strVersion = "wilplda.dll" Then
                btnActivateSoftware.Visible = True
                Constants.isTrial = 0
                Dim dateDifference As System.TimeSpan = Convert.ToDateTime(Now).Subtract(installDate)
                Dim totalDays As Integer = dateDifference.Days
                If totalDays > 14 Then
                    key = Registry.LocalMachine.OpenSubKey("Software\POS Inc.", True)
                    ' Writing the expired marker sends every later start straight to the expired
                    ' branch with no date arithmetic. The activation dialog is modal, and
                    ' isExpired is set to 1 after it closes whatever its result.
                    key.SetValue("exe_path", "wilpldc.dll")
                    key.Close()
                    frmError.btnCancel.Visible = False
                    frmError.lblError.Text = "Your software has expired, please contact Elrodex POS Systems " & vbCrLf & "to get a serial key to activate it. (www.elrodex.example)"
                    frmError.ShowDialog()
                    Me.SendToBack()
                    frmActivate.ShowDialog()
                    Constants.isExpired = 1
                End If
            ElseIf strVersion = "wilpldd.dll" Then
                btnActivateSoftware.Visible = True
                Constants.isTrial = 0
                Dim dateDifference As System.TimeSpan = Convert.ToDateTime(Now).Subtract(installDate)
                Dim totalDays As Integer = dateDifference.Days
                If totalDays > 31 Then
                    key = Registry.LocalMachine.OpenSubKey("Software\POS Inc.", True)
                    key.SetValue("exe_path", "wilpldc.dll")
                    key.Close()
                    frmError.btnCancel.Visible = False
                    frmError.lblError.Text = "Your software has expired, please contact Elrodex POS Systems " & vbCrLf & "to get a serial key to activate it. (www.elrodex.example)"
                    frmError.ShowDialog()
                    Me.SendToBack()
                    frmActivate.ShowDialog()
                    Constants.isExpired = 1
                End If
            ElseIf strVersion = "wilplde.dll" Then
                btnActivateSoftware.Visible = True
                Constants.isTrial = 0
                Dim dateDifference As System.TimeSpan = Convert.ToDateTime(Now).Subtract(installDate)
                Dim totalDays As Integer = dateDifference.Days
                If totalDays > 91 Then
                    key = Registry.LocalMachine.OpenSubKey("Software\POS Inc.", True)
                    key.SetValue("exe_path", "wilpldc.dll")
                    key.Close()
                    frmError.btnCancel.Visible = False
                    frmError.lblError.Text = "Your software has expired, please contact Elrodex POS Systems " & vbCrLf & "to get a serial key to activate it. (www.elrodex.example)"
                    frmError.ShowDialog()
                    Me.SendToBack()
                    frmActivate.ShowDialog()
                    Constants.isExpired = 1
                End If
            ElseIf strVersion = "wilpldf.dll" Then
                btnActivateSoftware.Visible = True
                Constants.isTrial = 0
                Dim dateDifference As System.TimeSpan = Convert.ToDateTime(Now).Subtract(installDate)
                Dim totalDays As Integer = dateDifference.Days
                If totalDays > 180 Then
                    key = Registry.LocalMachine.OpenSubKey("Software\POS Inc.", True)
                    key.SetValue("exe_path", "wilpldc.dll")
                    key.Close()
                    frmError.btnCancel.Visible = False
                    frmError.lblError.Text = "Your software has expired, please contact Elrodex POS Systems " & vbCrLf & "to get a serial key to activate it. (www.elrodex.example)"
                    frmError.ShowDialog()
                    Me.SendToBack()
                    frmActivate.ShowDialog()
                    Constants.isExpired = 1
                End If
            ElseIf strVersion = "wilpldg.dll" Then
                btnActivateSoftware.Visible = True
                Constants.isTrial = 0
                Dim dateDifference As System.TimeSpan = Convert.ToDateTime(Now).Subtract(installDate)
                Dim totalDays As Integer = dateDifference.Days
                If totalDays > 270 Then
                    key = Registry.LocalMachine.OpenSubKey("Software\POS Inc.", True)
                    key.SetValue("exe_path", "wilpldc.dll")
                    key.Close()
                    frmError.btnCancel.Visible = False
                    frmError.lblError.Text = "Your software has expired, please contact Elrodex POS Systems " & vbCrLf & "to get a serial key to activate it. (www.elrodex.example)"
                    frmError.ShowDialog()
                    Me.SendToBack()
                    frmActivate.ShowDialog()
                    Constants.isExpired = 1
                End If
            ElseIf strVersion = "wilpldc.dll" Then
                ' The expired marker skips the date check and always shows the message and the
                ' activation dialog.
                btnActivateSoftware.Visible = True
                Constants.isTrial = 0
                frmError.btnCancel.Visible = False
                frmError.lblError.Text = "Your software has expired, please contact Elrodex POS Systems to get " & vbCrLf & "a serial key to activate it. (www.elrodex.example)"
                frmError.ShowDialog()
                Me.SendToBack()
                frmActivate.ShowDialog()
                Constants.isExpired = 1
            Else
                ' Any other exe_path value, including a missing one, hides the activate button and
                ' sets isTrial to 1.
                btnActivateSoftware.Visible = False
                Constants.isTrial = 1
            End If

        Catch ex As Exception

        End Try

    End Sub

    '---------------------------------------------------------------

    Public Sub SetSettings()

        ' The steps run in order inside one Try with an empty Catch. An exception in a later step,
        ' such as getHappyHour or the delivery check, silently skips the customer reset and
        ' setAllSettings that follow.
        Dim settings As New simplyTouchDAOImpl

        Try

            Dim mainFunc As New Common.mainFunctions
            'Get Restaurant Type
            Try
                ' isMobile selects the type passed to changeRestType: "0" to "3" map to 0 to 3,
                ' and any other text leaves 0. A missing value is written back as "0" so the next
                ' start finds it. A missing key throws into the catch, which also uses type 0.
                Dim restValue As Object = Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.").GetValue("isMobile")
                Dim restType As Integer = 0
                If restValue Is Nothing Then
                    restType = 0
                    Try
                        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.", True)
                        key.SetValue("isMobile", "0")
                        key.Close()
                    Catch exx As Exception
                    End Try
                Else
                    If restValue = "0" Then
                        restType = 0
                    ElseIf restValue = "1" Then
                        restType = 1
                    ElseIf restValue = "2" Then
                        restType = 2
                    ElseIf restValue = "3" Then
                        restType = 3
                    End If
                End If
                If restType = 1 Then
                    mainFunc.changeRestType(1)
                ElseIf restType = 2 Then
                    mainFunc.changeRestType(2)
                ElseIf restType = 3 Then
                    mainFunc.changeRestType(3)
                Else
                    mainFunc.changeRestType(0)
                End If
            Catch ex As Exception
                mainFunc.changeRestType(0)
            End Try

            'Get Password For Reports
            Try
                Dim key As RegistryKey
                key = Registry.LocalMachine.OpenSubKey("Software\POS Inc.", False)
                ' The password comes from the registry value report, and a built-in fallback is
                ' used only if this throws. A key that exists without the value yields Nothing,
                ' not the fallback.
                Constants.reportPassword = key.GetValue("report")
            Catch ex As Exception
                Constants.reportPassword = "REPORT_PASSWORD"
            End Try
            Try
                ' isHoliday is reset to 0 before reading, so only a stored "1" turns it on; a
                ' missing value or key leaves 0.
                Constants.isHoliday = 0
                Dim isHoliday As Object = Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.").GetValue("isHoliday")
                If isHoliday Is Nothing Then
                ElseIf isHoliday = "0" Then
                    Constants.isHoliday = 0
                ElseIf isHoliday = "1" Then
                    Constants.isHoliday = 1
                End If
            Catch ex As Exception
            End Try

            'Get Happy Hours
            Constants.happyHour = settings.getHappyHour(0)

            Dim deliveryAddressDao As deliveryAddressDAOImpl = New deliveryAddressDAOImpl
            ' Delivery is enabled when checkIfDeliveryAddressExist returns 0 and disabled for any
            ' other result.
            If deliveryAddressDao.checkIfDeliveryAddressExist = 0 Then
                Constants.isDeliveryEnabled = 1
            Else
                Constants.isDeliveryEnabled = 0
            End If

            ' Marks the session as logged in and resets the current customer to a cash sale with
            ' ID 1000 and blank delivery and postal address lines.
            Constants.isLoggedIn = 1
            btnMyCustomer.Text = "Select Customer"
            customerName = "Cash Sale"
            customerID = 1000
            deliveryAdd1 = ""
            deliveryAdd2 = ""
            deliveryAdd3 = ""
            postalAdd2 = ""
            postalAdd3 = ""

            settings.setAllSettings()

            'check if its a car wash install
            If (Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("STAR CAR WASH")) Then
                ' Set only when the upper-cased business name contains one fixed name, and never
                ' cleared here, so otherwise isCarWash keeps whatever value it had.
                Constants.isCarWash = 1
            End If


        Catch ex As Exception
        End Try

    End Sub

    '-----------------------------------------------------------------------------------

    Public Function attachedDatabase() As Integer

        ' Returns 0 when the attach script runs without error and 1 on any exception, for example
        ' when the database already exists or the data files are absent.
        Dim Failed As Integer = 0
        Dim ProgramFilesName As String = ""
        ' The drive letter is the text before the first colon of the System folder path.
        ' "C:\Windows\system32" gives "C", so the files are expected at C:\run.mdf and
        ' C:\run_log.ldf.
        Dim sysLoc As String = Environment.GetFolderPath(Environment.SpecialFolder.System)
        Dim Drive As String = Split(sysLoc, ":")(0)
        If (Directory.Exists(Drive & ":\Program Files (x86)")) Then
            ProgramFilesName = "Program Files (x86)"
        Else
            ProgramFilesName = "Program Files"
        End If

        Dim Script As String

        Script = ""
        Script += vbCrLf & "USE [master] "
        ' FOR ATTACH registers existing mdf and ldf files under the database name instead of
        ' creating new ones.
        Script += vbCrLf & "CREATE DATABASE [simplyTouch] ON PRIMARY "
        Script += vbCrLf & "( NAME = N'run', FILENAME = N'" & Drive & ":\run.mdf' , SIZE = 167936KB , MAXSIZE = UNLIMITED, FILEGROWTH = 16384KB ) "
        Script += vbCrLf & " LOG ON  "
        Script += vbCrLf & "( NAME = N'run_log', FILENAME = N'" & Drive & ":\run_log.ldf' , SIZE = 2048KB , MAXSIZE = 2048GB , FILEGROWTH = 16384KB) "
        Script += vbCrLf & "FOR ATTACH"

        ' The command runs against master on the local named instance, and ExecuteReader is read
        ' to the end although the script returns no rows.
        Dim sqlcmd As SqlCommand = New SqlCommand(Script, New SqlConnection("Data Source=.\SIMPLYTOUCH;Initial Catalog=master;Persist Security Info=True;User ID=sa;Password=DB_PASSWORD"))
        Try
            sqlcmd.Connection.Open()
            Dim s As SqlDataReader = sqlcmd.ExecuteReader
            While s.Read

            End While

        Catch ex As Exception
            Failed = 1
        Finally
            ' Finally closes the connection after both success and failure.
            sqlcmd.Connection.Close()
        End Try

        Return Failed
    End Function


    Public Sub checkSoftwareInstallment()

        Dim nowYear As Integer

        Try

            ' isCave becomes 1 when the upper-cased business name contains any listed fragment.
            ' Matching is by substring, so the trailing space in the first entry needs another
            ' character after that word.
            Dim isCave As Integer = 0

            Dim nonLicensedRestNames() As String = {"CAVE ", "dajkdnkasks"}
            Dim restName As String = Constants.invoiceDTO.t_businessNameProperty.ToUpper()

            For Each nonLicensedRestName In nonLicensedRestNames
                If (restName.Contains(nonLicensedRestName)) Then
                    isCave = 1
                End If
            Next

            ' Only the first fragment has a cutoff test: nowYear becomes 1 on or after a fixed
            ' day, found by comparing year, then month, then day. A name that matches only the
            ' second fragment leaves nowYear at its default 0, so nothing happens.
            If (isCave = 1) Then
                If (Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("CAVE ")) Then
                    If (Year(Now) > 2014) Then
                        nowYear = 1
                    ElseIf Year(Now) = 2014 Then
                        If Now.Month > 9 Then
                            nowYear = 1
                        ElseIf (Now.Month = 9) Then
                            If (Now.Day >= 8) Then
                                nowYear = 1
                            End If
                        End If
                    End If
                End If
                ' Past the cutoff, the expired marker is written to exe_path, so checkIfTrial also
                ' treats the install as expired; after the message, End stops the process.
                If (nowYear = 1) Then
                    Dim key As RegistryKey
                    key = Registry.LocalMachine.OpenSubKey("Software\POS Inc.", True)
                    key.SetValue("exe_path", "wilpldc.dll")
                    key.Close()
                    frmError.btnCancel.Visible = False
                    frmError.lblError.Text = "Your software has expired, please contact Elrodex POS Systems " & vbCrLf & "to get a serial key to activate it." & vbCrLf & vbCrLf & "(Have you paid all installments?)"
                    frmError.ShowDialog()
                    End
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    '--------------------------------------------------------------------------------

    Public Sub checkAddOnExpiry()

        ' The new empty list is immediately replaced by the result of returnAddons.
        Dim listAddons As List(Of String) = New List(Of String)
        listAddons = returnAddons()
        ' Anything other than exactly three stored values turns all three add-ons off.
        If listAddons.Count <> 3 Then
            Constants.addOnReservation = 0
            Constants.addOnIngredients = 0
            Constants.addOnRoster = 0
        Else
            ' One fixed set of three values enables every add-on while the current year is at or
            ' below a fixed year, and disables all three after that.
            If listAddons(0) = "5224856.dll" And listAddons(1) = "9947166.dll" And listAddons(2) = "8484668.dll" Then
                If Year(Now) <= 2014 Then
                    Constants.addOnReservation = 1
                    Constants.addOnIngredients = 1
                    Constants.addOnRoster = 1
                Else
                    Constants.addOnReservation = 0
                    Constants.addOnIngredients = 0
                    Constants.addOnRoster = 0
                End If
            Else
                ' Otherwise each position is checked against its own value and switches on only
                ' that add-on. A position that does not match leaves its flag unchanged rather
                ' than clearing it.
                If listAddons(0) = "1224856.dll" Then
                    Constants.addOnReservation = 1
                End If
                If listAddons(1) = "1947166.dll" Then
                    Constants.addOnIngredients = 1
                End If
                If listAddons(2) = "1484668.dll" Then
                    Constants.addOnRoster = 1
                End If
            End If


        End If

    End Sub

    '----------------------------------------------------------------------

    Public Function returnAddons() As List(Of String)

        ' Reads jan, feb and mar in that order and skips absent values, so positions shift. With
        ' feb missing, the mar value lands at index 1 and the list has two entries, which
        ' checkAddOnExpiry treats as no add-ons.
        Dim temp As List(Of String) = New List(Of String)

        Try

            ' If the Updates subkey is missing, OpenSubKey returns Nothing and GetValue throws.
            ' The empty Catch then returns whatever was collected, possibly an empty list.
            Dim jan As Object = Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.\Updates", True).GetValue("jan")
            If Not jan Is Nothing Then
                temp.Add(jan)
            End If

            jan = Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.\Updates", True).GetValue("feb")
            If Not jan Is Nothing Then
                temp.Add(jan)
            End If

            jan = Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.\Updates", True).GetValue("mar")
            If Not jan Is Nothing Then
                temp.Add(jan)
            End If

        Catch ex As Exception

        End Try

        Return temp

    End Function

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Escape closes an open popup through btnSkip_Click. Otherwise, when the category buttons
        ' are enabled, it ends the process if the login panel is showing and shows the numpad if
        ' it is not.
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            If isPopupVisible = 1 Then
                btnSkip_Click(sender, e)
            ElseIf btn_cat_1.Enabled = True Then
                If Panel1_Login_New.Location = New Point(loginNewX, loginNewY) Then
                    End
                Else
                    showNumpad()
                End If
            End If
        End If

        Try

            Dim id As Char = e.KeyChar
            ' "~" starts barcode capture, a staff card's while the PIN panel shows. The characters
            ' that follow are buffered and kept out of the form until Enter.
            If id.ToString = "~" And Panel1_Login_New.Location = New Point(loginNewX, loginNewY) Then
                barcodeData_Login_New = ""
                barcodeFlag_Login_New = 1
                ' The reader's Enter then clicks Login, which submits the swipe.
                btnLogin_Login_New.Focus()
            ElseIf id.ToString = "~" Then
                barcodeData = ""
                barcodeFlag = 1
            ElseIf e.KeyChar = ChrW(Keys.Enter) And barcodeFlag_Login_New = 1 Then
                ' Enter during a staff-card capture goes to enterKeyPressed_Login_New and is kept
                ' from the form.
                e.Handled = True
                enterKeyPressed_Login_New()
            ElseIf e.KeyChar = ChrW(Keys.Enter) And barcodeFlag = 1 Then
                ' For a product barcode, the flag is cleared before the buffer check, so this
                ' Enter is not appended below. An empty capture ("~" then Enter) does nothing.
                barcodeFlag = 0
                e.Handled = True
                If barcodeData <> "" Then
                    enterKeyPressed()
                End If
            End If

        Catch ex As Exception

        End Try

        ' While a capture is on, every key except "~" is appended to the buffer and marked
        ' handled, so the focused control never sees it.
        If barcodeFlag = 1 Then
            Dim id As Char = e.KeyChar
            If Not id.ToString.Equals("~") Then
                barcodeData = barcodeData & e.KeyChar.ToString
            End If
            e.Handled = True
        End If
        If barcodeFlag_Login_New = 1 Then
            If Not e.KeyChar.ToString.Equals("~") Then barcodeData_Login_New = barcodeData_Login_New & e.KeyChar.ToString
            e.Handled = True
        End If

    End Sub

    Private Sub frmMaintainClients_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' The login panel at (loginNewX, loginNewY) means PIN entry is showing. Digits from both
        ' the number row and the numpad feed the PIN there, unless they come from a staff card.
        If Panel1_Login_New.Location = New Point(loginNewX, loginNewY) And barcodeFlag_Login_New = 0 Then

            ' Each digit calls the matching on-screen button handler, then moves focus back to the
            ' Login button.
            If e.KeyCode = Keys.NumPad0 Or e.KeyCode = Keys.D0 Then
                btn_0_Login_New_Click(sender, e)
                btnLogin_Login_New.Select()
            ElseIf e.KeyCode = Keys.NumPad1 Or e.KeyCode = Keys.D1 Then
                btn_1_Login_New_Click(sender, e)
                btnLogin_Login_New.Select()
            ElseIf e.KeyCode = Keys.NumPad2 Or e.KeyCode = Keys.D2 Then
                btn_2_Login_New_Click(sender, e)
                btnLogin_Login_New.Select()
            ElseIf e.KeyCode = Keys.NumPad3 Or e.KeyCode = Keys.D3 Then
                btn_3_Login_New_Click(sender, e)
                btnLogin_Login_New.Select()
            ElseIf e.KeyCode = Keys.NumPad4 Or e.KeyCode = Keys.D4 Then
                btn_4_Login_New_Click(sender, e)
                btnLogin_Login_New.Select()
            ElseIf e.KeyCode = Keys.NumPad5 Or e.KeyCode = Keys.D5 Then
                btn_5_Login_New_Click(sender, e)
                btnLogin_Login_New.Select()
            ElseIf e.KeyCode = Keys.NumPad6 Or e.KeyCode = Keys.D6 Then
                btn_6_Login_New_Click(sender, e)
                btnLogin_Login_New.Select()
            ElseIf e.KeyCode = Keys.NumPad7 Or e.KeyCode = Keys.D7 Then
                btn_7_Login_New_Click(sender, e)
                btnLogin_Login_New.Select()
            ElseIf e.KeyCode = Keys.NumPad8 Or e.KeyCode = Keys.D8 Then
                btn_8_Login_New_Click(sender, e)
                btnLogin_Login_New.Select()
            ElseIf e.KeyCode = Keys.NumPad9 Or e.KeyCode = Keys.D9 Then
                btn_9_Login_New_Click(sender, e)
                btnLogin_Login_New.Select()
            ElseIf e.KeyCode = Keys.Enter Then
                ' Enter submits the typed PIN through the Login button's click handler.
                btnLogin_Login_New_Click(sender, e)
            End If

        Else
            ' Outside PIN entry, or while a staff-card capture is running, F12 starts
            ' checkForUpdates.
            If e.KeyCode = Keys.F12 Then
                checkForUpdates()
            End If
        End If

    End Sub

End Class
