' The start (frmStartup running frmMain's start-up routines), the PIN panel, the trial check and
' the shared dialogs, through the program's own forms on the UI thread.
Public Class StartTests

    Public Sub New()
        TheProgram.Start()
    End Sub

    <Fact>
    Public Sub LogInOnThePinKeypadReachesTheFloor()
        ' AddStaff returns the new staff member's PIN, which is typed on the keypad.
        TheProgram.LogIn(TheProgram.AddStaff())

        Assert.True(Ui.WaitFor(Function() TheProgram.Main.xPanel_Floor.Location.X < 5000), "the floor panel is not on screen")
        Assert.Equal(1, Common.Constants.isLoggedIn)
    End Sub

    <Fact>
    Public Sub AWrongPinShowsTheWrongPasswordLabel()
        ' Logging out first puts the PIN panel on screen for the PIN below.
        Ui.Run(Sub() TheProgram.Main.btnLogoutFromFloor.PerformClick())
        ' A value from TestSupport.Unique over staff.t_pass is typed as the PIN, and the test
        ' expects it to be rejected.
        TheProgram.LogIn(TestSupport.Unique("staff", "t_pass"))

        Assert.True(Ui.Run(Function() TheProgram.Main.lblWrongPass_Login_New.Visible))
    End Sub

    ' A staff card swiped on the PIN panel after an order screen: the reader types "~", the card's
    ' data (the PIN is its 2nd to 4th characters) and Enter as key strokes on the screen (xdotool),
    ' so the Enter reaches the focused button (btn_cat_1, which startNewOrder picks) first.
    <Fact>
    Public Sub AStaffCardSwipedOnThePinPanelLogsItsStaffMemberIn()
        ' The first PIN from 100 to 999 that no staff row has. Three digits fill the card's 2nd to
        ' 4th characters.
        Dim pin As Integer = Enumerable.Range(100, 900).First(Function(p) CInt(TestSupport.Sql("select count(*) from staff where t_pass = @p0", p)) = 0)
        Dim swipe As Action = Sub()
                                  ' The till is activated so xdotool's key strokes reach its
                                  ' window.
                                  Ui.Run(Sub() TheProgram.Main.Activate())

                                  ' The reader's "~" is followed by the card data "X" + PIN + "4".
                                  ' For PIN 123 the data is "X1234", and characters 2 to 4 give
                                  ' "123".
                                  Process.Start("xdotool", "type --delay 30 ~X" & pin & "4").WaitForExit()
                                  Process.Start("xdotool", "key Return").WaitForExit()
                              End Sub
        TheProgram.LogIn(TheProgram.AddStaff())
        CardSale.Press("btnGetTakeaway")
        CardSale.BackToPin()
        swipe()
        ' The first swipe comes before a staff row has that PIN, so the wrong PIN label must show.
        Assert.True(Ui.WaitFor(Function() TheProgram.Main.lblWrongPass_Login_New.Visible), "an unknown card did not show the wrong PIN label")

        ' The staff row is added with the card's PIN, and the same swipe is repeated.
        TestSupport.Sql("insert into staff (t_name, t_pass, t_admin, t_show) values (@p0, @p1, 1, 1)", "Card " & pin, pin)
        swipe()
        Assert.True(Ui.WaitFor(Function() TheProgram.Main.xPanel_Floor.Location.X < 5000), "the card did not log in")
        Assert.Equal("Card " & pin, frmMain.theStaffName)
    End Sub

    <Fact>
    Public Sub TheStartUpRoutinesConnectThroughServerIPAndLoadTheOptions()
        TestSupport.Sql("update options set t_printerName = @p0", "Kitchen Printer")
        Ui.Run(Sub()
                   ' The connection string is emptied so checkClientOrServer has to build it
                   ' again.
                   Common.Constants.dbConnectionString = ""
                   TheProgram.Main.checkClientOrServer()
                   TheProgram.Main.checkAllOK()
               End Sub)

        ' The expected string is built with the database port from TestSupport.Port.
        Assert.Equal("Data Source=127.0.0.1," & TestSupport.Port & "\SIMPLYTOUCH;Initial Catalog=simplyTouch;Persist Security Info=True;User ID=sa;Password=YOUR_PASSWORD", Common.Constants.dbConnectionString)
        ' checkAllOK loads options, and the printer name written above must come through.
        Assert.Equal("Kitchen Printer", Common.Constants.optionsDTO.T_printerNameProperty)
    End Sub

    <Fact>
    Public Sub AnExpiredTrialDisablesThePaymentButtons()
        ' A local date 15 days back makes the trial count as expired.
        TheProgram.WriteSettings(localDate:=Now.AddDays(-15))
        Ui.Answer(Of frmError)(Sub(f) f.btnOK.PerformClick())
        Ui.Answer(Of frmActivate)(Sub(f) f.btnCancel.PerformClick())
        Try
            ' The new frmMain is built on the UI thread, which WinForms controls must belong to.
            Dim till As frmMain = Ui.Run(Function() New frmMain())
            Ui.Run(Sub()
                       till.checkIfTrial()
                       till.checkAllOK()
                   End Sub)

            Assert.False(till.btnCash.Enabled)
            Assert.False(till.btnEftpos_2.Enabled)
            Assert.False(till.btnAccount.Enabled)
            Assert.Equal("wilpldc.dll", Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\POS Inc.").GetValue("exe_path"))
        Finally
            ' The expired flag and the settings are reset in Finally, so later tests start
            ' unexpired.
            Common.Constants.isExpired = 0
            TheProgram.WriteSettings()
        End Try
    End Sub

    <Fact>
    Public Sub FrmErrorAnswersTwoOnCancel()
        Ui.Answer(Of frmError)(Sub(f) f.btnCancel.PerformClick())
        Dim answer As Integer = Ui.Run(Function()
                                           Dim dialog = TheProgram.Forms.frmError
                                           ' returnClick is zeroed first, so a 2 can only come
                                           ' from the Cancel press.
                                           dialog.returnClick = 0
                                           dialog.btnCancel.Visible = True
                                           dialog.lblError.Text = "Are you really sure?"
                                           ' ShowDialog blocks until the registered answer presses
                                           ' Cancel.
                                           dialog.ShowDialog()
                                           Return dialog.returnClick
                                       End Function)

        Assert.Equal(2, answer)
    End Sub

End Class
