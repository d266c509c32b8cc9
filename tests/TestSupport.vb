Imports System.Data.SqlClient
Imports System.Threading

' What the tests share: the SQL Server stand-in that .ci/run starts on 127.0.0.1,1433, and one
' thread that runs the program's forms with a message loop, as the program's own UI thread does.
Public Module TestSupport

    ' The stand-in's port: JALRATIX_SQL_PORT, else 1433.
    Public ReadOnly Port As String = If(Environment.GetEnvironmentVariable("JALRATIX_SQL_PORT"), "1433")
    Public ReadOnly ConnectionString As String = "Data Source=127.0.0.1," & Port & "\SIMPLYTOUCH;Initial Catalog=simplyTouch;Persist Security Info=True;User ID=sa;Password=x"

    Private ReadOnly random As New Random()

    Public Sub UseDatabase()
        Common.Constants.dbConnectionString = ConnectionString
    End Sub

    ' Runs one statement with @p0, @p1 ... and returns the first column of its first row.
    Public Function Sql(ByVal statement As String, ParamArray values() As Object) As Object
        Using connection As New SqlConnection(ConnectionString)
            Dim command As New SqlCommand(statement, connection)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            connection.Open()
            Return command.ExecuteScalar()
        End Using
    End Function

    ' A number no row of the table's column holds yet, so reruns on one database don't clash.
    Public Function Unique(ByVal table As String, ByVal column As String) As Integer
        Dim value As Integer
        Do
            value = random.Next(100000000, 999999999)
        Loop While CInt(Sql("select count(*) from " & table & " where " & column & " = @p0", value)) > 0
        Return value
    End Function

End Module

Public Module Ui

    Private uiThread As Thread
    Private host As Form
    Private ReadOnly answers As New List(Of Func(Of Form, Boolean))
    ' The modal dialogs no test answered, closed so the run goes on: "type: text".
    Public ReadOnly Unanswered As New List(Of String)

    ' Runs the action on the UI thread and waits for it.
    Public Sub Run(ByVal action As Action)
        If uiThread Is Nothing Then start()
        Dim failure As Exception = Nothing
        ' Without the test thread's execution context, so what the action sets on the UI thread
        ' (the culture frmMain_Load sets) stays, as it does in the program.
        Using ExecutionContext.SuppressFlow()
            host.Invoke(New Action(Sub()
                                   Try
                                       action()
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                               End Sub))
        End Using
        If failure IsNot Nothing Then Throw New Exception("On the UI thread: " & failure.Message, failure)
    End Sub

    Public Function Run(Of T)(ByVal read As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = read())
        Return result
    End Function

    ' The next time a dialog of type T is shown modally, respond is called with it (on the UI
    ' thread); respond closes it, e.g. by a button's PerformClick.
    Public Sub Answer(Of T As Form)(ByVal respond As Action(Of T))
        SyncLock answers
            answers.Add(Function(f As Form)
                            If TypeOf f Is T Then
                                respond(DirectCast(f, T))
                                Return True
                            End If
                            Return False
                        End Function)
        End SyncLock
    End Sub

    ' Waits (at most 10 s) until the answers the last test queued are used, so a dialog of its
    ' that shows late takes its own answer and not the next test's; then drops any left.
    Public Sub Settle()
        WaitFor(Function() answers.Count = 0, 10)
        SyncLock answers
            answers.Clear()
        End SyncLock
    End Sub

    ' Waits (pumping the UI thread) until the condition holds, at most the given seconds.
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        While DateTime.Now < deadline
            If Run(Function() condition()) Then Return True
            Thread.Sleep(100)
        End While
        Return False
    End Function

    Private Sub start()
        Dim ready As New ManualResetEvent(False)
        uiThread = New Thread(Sub()
                                  host = New Form With {.ShowInTaskbar = False}
                                  Dim handle = host.Handle
                                  Dim timer As New System.Windows.Forms.Timer With {.Interval = 150}
                                  AddHandler timer.Tick, AddressOf answerDialogs
                                  timer.Start()
                                  ready.Set()
                                  Application.Run()
                              End Sub)
        uiThread.IsBackground = True
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.Start()
        ready.WaitOne()
    End Sub

    Private ReadOnly seen As New Dictionary(Of Form, DateTime)
    Private ReadOnly answered As New Dictionary(Of Form, DateTime)

    ' A dialog shown again (a default instance loads at each ShowDialog) may be answered again.
    Private Sub forgetAnswered(ByVal sender As Object, ByVal e As EventArgs)
        answered.Remove(DirectCast(sender, Form))
        RemoveHandler DirectCast(sender, Form).Load, AddressOf forgetAnswered
    End Sub

    ' Looks at the innermost modal dialog: answers it when a test asked to, else closes it after 2 s.
    Private Sub answerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each gone In seen.Keys.Where(Function(f) Not (f.Visible AndAlso f.Modal)).ToList()
            seen.Remove(gone)
        Next
        Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.Modal)
        ' A dialog just answered may still be closing, and under Mono one its answer closed at times
        ' stays up: it is not answered again until it is shown again (Load), and is closed after 5 s.
        If dialog Is Nothing Then Exit Sub
        If answered.ContainsKey(dialog) Then
            If DateTime.Now - answered(dialog) > TimeSpan.FromSeconds(5) Then dialog.Close()
            Exit Sub
        End If
        answered(dialog) = DateTime.Now
        RemoveHandler dialog.Load, AddressOf forgetAnswered
        AddHandler dialog.Load, AddressOf forgetAnswered
        Dim answer As Func(Of Form, Boolean) = Nothing
        SyncLock answers
            answer = answers.FirstOrDefault(Function(a) a(dialog))
            If answer IsNot Nothing Then answers.Remove(answer)
        End SyncLock
        If answer IsNot Nothing Then
            seen.Remove(dialog)
            Exit Sub
        End If
        answered.Remove(dialog)
        RemoveHandler dialog.Load, AddressOf forgetAnswered
        If Not seen.ContainsKey(dialog) Then
            seen(dialog) = DateTime.Now
        ElseIf DateTime.Now - seen(dialog) > TimeSpan.FromSeconds(2) Then
            seen.Remove(dialog)
            Unanswered.Add(dialog.GetType().Name & ": " & String.Join(" ", dialog.Controls.Cast(Of Control)().Where(Function(c) TypeOf c Is Label).Select(Function(c) c.Text)))
            dialog.Close()
        End If
    End Sub

End Module

' The program started as My.Application starts it: frmStartup on the UI thread, with the settings
' key (in the run's own registry, MONO_REGISTRY_PATH) pointing at the stand-in.
Public Module TheProgram

    Private started As Boolean

    ' The program's default form instances (My.Forms), which its forms use among themselves.
    Friend ReadOnly Property Forms As Global.jalraTix.My.MyProject.MyForms
        Get
            Return Global.jalraTix.My.MyProject.Forms
        End Get
    End Property

    Public ReadOnly Property Main As frmMain
        Get
            Return Forms.frmMain
        End Get
    End Property

    ' The values the program's first run writes, with serverIP at the stand-in.
    Public Sub WriteSettings(Optional ByVal exePath As String = "wilplda.dll", Optional ByVal localDate As Object = Nothing)
        Dim key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\POS Inc.")
        For Each pair In {"cashDrawer=Main Till", "display=1", "interval=300", "isHoliday=0", "isHolidayBy=1", "isMobile=0", "isSQL=1",
                          "isStep1=1", "isStep2=1", "isStep3=1", "isStep4=1", "iSync=0", "onlineID=5000", "reIns=0", "report=54321",
                          "storeID=0", "tillFloat=0", "printer1=", "printer2=", "printer3=", "printerA=", "printerB=", "printerC=",
                          "printerD=", "printerE="}
            key.SetValue(pair.Split("="c)(0), pair.Split("="c)(1))
        Next
        key.SetValue("exe_path", exePath)
        key.SetValue("local_date", If(localDate, Now))
        key.SetValue("lastOrder", Format(Now, "dd MMM, yyyy"))
        key.SetValue("serverIP", "127.0.0.1," & TestSupport.Port)
        key.Close()
    End Sub

    ' Starts the program once and waits for the PIN panel; every test calls it first, so the
    ' unanswered dialogs it sees are its own.
    Public Sub Start()
        Ui.Settle()
        Ui.Unanswered.Clear()
        If started Then Return
        If Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH") Is Nothing Then
            Throw New InvalidOperationException("Set MONO_REGISTRY_PATH to a folder of the run's own (as .ci/run does).")
        End If
        WriteSettings()
        Ui.Run(Sub() Forms.frmStartup.Show())
        Assert.True(Ui.WaitFor(Function() Main.Visible AndAlso Main.xPanel_LoginFirst.Location.X < 5000 AndAlso Not Forms.frmStartup.Visible), "the PIN panel did not come up")
        started = True
    End Sub

    ' The floor's table button tblN, found by its field (the program renames a table's button once
    ' it has held an order). On the UI thread.
    Public Function Table(ByVal number As Integer) As Button
        Return DirectCast(GetType(frmMain).GetProperty("tbl" & number, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Main), Button)
    End Function

    ' Presses a button as a user does: it takes the focus first, which the handlers that find the
    ' pressed button through .Focused need. On the UI thread.
    Public Sub Press(ByVal button As Button)
        button.Focus()
        button.PerformClick()
    End Sub

    ' A staff member with a PIN no other holds; returns the PIN.
    Public Function AddStaff(Optional ByVal admin As Integer = 1) As Integer
        Dim pin As Integer = TestSupport.Unique("staff", "t_pass")
        TestSupport.Sql("insert into staff (t_name, t_pass, t_admin, t_show) values (@p0, @p1, @p2, 1)", "Staff " & pin, pin, admin)
        Return pin
    End Function

    ' Types the PIN on the keypad of the PIN panel and presses Login.
    Public Sub LogIn(ByVal pin As Integer)
        Ui.Run(Sub()
                   For Each digit As Char In pin.ToString()
                       DirectCast(Main.xPanel_LoginFirst.Controls.Find("btn_" & digit & "_Login_New", True)(0), Button).PerformClick()
                   Next
                   Main.btnLogin_Login_New.PerformClick()
               End Sub)
    End Sub

End Module
