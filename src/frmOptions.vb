' Edits the point-of-sale printer and terminal settings from a touch screen. On load, the form
' reads an options record and a list of eight display flags through simplyTouchDAOImpl. It also
' reads eight printer labels from the shared Constants and the terminal type from the registry. OK
' writes these values back in roughly the same order, then replaces Constants.optionsDTO so the
' rest of the program sees the edits. Clicking a text box opens the modal frmKeyboard, and the
' focus handlers recolour whichever box is active; the form hides while any child dialog is open.
Imports jalraTix.DAO.simplyTouchForTakeaway
Imports jalraTix.Common
Imports jalraTix.DTO.SimplyTouchForTakeaway
Public Class frmOptions
    Dim optionDAO As New simplyTouchDAOImpl
    ''' <summary>
    ''' Filled by getOptions in frmOptions_Load and changed in place by btnOK_Click, so any field
    ''' the form does not show is saved back with the value getOptions returned.
    ''' </summary>
    Dim optionDTO As New optionsDTO
    ''' <summary>
    ''' Shared by the numeric keystroke filters below; updatePOSMobile creates its own local
    ''' instance instead of using this one.
    ''' </summary>
    Dim mainFunctions As New mainFunctions
    Dim beforeHoliday As Integer

    ''' <summary>
    ''' Escape closes the form; marking the key Handled stops it from being processed further as the
    ''' form shuts.
    ''' </summary>
    Public Sub me_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmMaintainClients_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If (e.KeyCode = System.Windows.Forms.Keys.F1) Then
        End If
    End Sub

    Private Sub frmMaintainClients_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Passes each keystroke to checkIfNumberIsDouble, which decides from sender and e whether the
    ''' character is accepted; the next four handlers use the same filter.
    ''' </summary>
    Private Sub t_baudRate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        mainFunctions.checkIfNumberIsDouble(sender, e)
    End Sub

    Private Sub t_dataBits_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        mainFunctions.checkIfNumberIsDouble(sender, e)
    End Sub

    Private Sub t_stopBits_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        mainFunctions.checkIfNumberIsDouble(sender, e)
    End Sub

    Private Sub t_readTimeout_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        mainFunctions.checkIfNumberIsDouble(sender, e)
    End Sub

    Private Sub t_writeTimeout_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        mainFunctions.checkIfNumberIsDouble(sender, e)
    End Sub

    Private Sub frmOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Unless the upper-cased business name contains one of two fixed markers, the combo entry
        ' at index 3 is removed, which leaves getRestType one fewer index to select.
        If (Not (jalraTix.Common.Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("VOLCANO") Or jalraTix.Common.Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("DISTILLERY WOODFIRE"))) Then
            cboPOS.Items.RemoveAt(3)
        End If
        ' The returned DTO replaces the one created at construction, and btnOK_Click later edits
        ' and saves this same object.
        optionDTO = optionDAO.getOptions

        t_networkPrinter.Text = optionDTO.T_printerNameProperty
        t_barPrinter.Text = optionDTO.T_sentToPrinterBarProperty
        t_pizzaPrinter.Text = optionDTO.T_sentToPrinterPizzaProperty
        t_cashDrawer.Text = optionDTO.T_cashDrawerProperty

        Dim indexList As New List(Of Integer)
        ' One entry per display checkbox, in order, where 1 means checked.
        indexList = optionDAO.getIsPrinterDisplay

        ' Only a list of exactly eight entries is used: entry i sets chkDisplay(i+1), and any
        ' value other than 1 (0, 2, -1) leaves the box unchecked.
        If indexList.Count = 8 Then
            If indexList(0) = 1 Then
                chkDisplay1.Checked = True
            Else
                chkDisplay1.Checked = False
            End If

            If indexList(1) = 1 Then
                chkDisplay2.Checked = True
            Else
                chkDisplay2.Checked = False
            End If

            If indexList(2) = 1 Then
                chkDisplay3.Checked = True
            Else
                chkDisplay3.Checked = False
            End If

            If indexList(3) = 1 Then
                chkDisplay4.Checked = True
            Else
                chkDisplay4.Checked = False
            End If

            If indexList(4) = 1 Then
                chkDisplay5.Checked = True
            Else
                chkDisplay5.Checked = False
            End If

            If indexList(5) = 1 Then
                chkDisplay6.Checked = True
            Else
                chkDisplay6.Checked = False
            End If

            If indexList(6) = 1 Then
                chkDisplay7.Checked = True
            Else
                chkDisplay7.Checked = False
            End If

            If indexList(7) = 1 Then
                chkDisplay8.Checked = True
            Else
                chkDisplay8.Checked = False
            End If
        Else
            ' Any other length, for example seven entries or an empty list, clears all eight boxes
            ' instead of mapping a partial list.
            chkDisplay1.Checked = False
            chkDisplay2.Checked = False
            chkDisplay3.Checked = False
            chkDisplay4.Checked = False
            chkDisplay5.Checked = False
            chkDisplay6.Checked = False
            chkDisplay7.Checked = False
            chkDisplay8.Checked = False
        End If

        ' Runs after the possible RemoveAt(3) above, so its SelectedIndex values refer to the
        ' shortened list when that entry was removed.
        getRestType()

        txtPrinterA.Text = optionDTO.t_printerAProperty
        txtPrinterB.Text = optionDTO.t_printerBProperty
        txtPrinterC.Text = optionDTO.t_printerCProperty
        txtPrinterD.Text = optionDTO.t_printerDProperty
        txtPrinterE.Text = optionDTO.t_printerEProperty

        ' Labels are copied only when the shared list holds exactly eight names; otherwise the
        ' boxes keep their designer text. If an entry is Nothing, ToString throws and the empty
        ' catch leaves the later boxes unset, e.g. a Nothing at index 2 fills only t_printer1 and
        ' t_printer2.
        If Common.Constants.printerNames.Count = 8 Then
            Try
                t_printer1.Text = Common.Constants.printerNames(0).ToString()
                t_printer2.Text = Common.Constants.printerNames(1).ToString()
                t_printer3.Text = Common.Constants.printerNames(2).ToString()
                t_printer4.Text = Common.Constants.printerNames(3).ToString()
                t_printer5.Text = Common.Constants.printerNames(4).ToString()
                t_printer6.Text = Common.Constants.printerNames(5).ToString()
                t_printer7.Text = Common.Constants.printerNames(6).ToString()
                t_printer8.Text = Common.Constants.printerNames(7).ToString()
            Catch ex As Exception

            End Try
        End If


    End Sub

    ''' <summary>
    ''' Every editable box follows this pair: gaining focus turns it blue and selects all its text,
    ''' and losing focus turns it back to grey.
    ''' </summary>
    Private Sub t_networkPrinter_GotFocus(sender As Object, e As EventArgs) Handles t_networkPrinter.GotFocus
        t_networkPrinter.BackColor = Color.FromArgb(0, 173, 238)
        t_networkPrinter.SelectAll()
    End Sub

    Private Sub t_networkPrinter_LostFocus(sender As Object, e As EventArgs) Handles t_networkPrinter.LostFocus
        t_networkPrinter.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub t_cashDrawer_GotFocus(sender As Object, e As EventArgs) Handles t_cashDrawer.GotFocus
        t_cashDrawer.BackColor = Color.FromArgb(0, 173, 238)
        t_cashDrawer.SelectAll()
    End Sub

    Private Sub t_cashDrawer_LostFocus(sender As Object, e As EventArgs) Handles t_cashDrawer.LostFocus
        t_cashDrawer.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub t_barPrinter_GotFocus(sender As Object, e As EventArgs) Handles t_barPrinter.GotFocus
        t_barPrinter.BackColor = Color.FromArgb(0, 173, 238)
        t_barPrinter.SelectAll()
    End Sub

    Private Sub t_barPrinter_LostFocus(sender As Object, e As EventArgs) Handles t_barPrinter.LostFocus
        t_barPrinter.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub t_pizzaPrinter_GotFocus(sender As Object, e As EventArgs) Handles t_pizzaPrinter.GotFocus
        t_pizzaPrinter.BackColor = Color.FromArgb(0, 173, 238)
        t_pizzaPrinter.SelectAll()
    End Sub

    Private Sub t_pizzaPrinter_LostFocus(sender As Object, e As EventArgs) Handles t_pizzaPrinter.LostFocus
        t_pizzaPrinter.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub txtPrinterA_GotFocus(sender As Object, e As EventArgs) Handles txtPrinterA.GotFocus
        txtPrinterA.BackColor = Color.FromArgb(0, 173, 238)
        txtPrinterA.SelectAll()
    End Sub

    Private Sub txtPrinterA_LostFocus(sender As Object, e As EventArgs) Handles txtPrinterA.LostFocus
        txtPrinterA.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub txtPrinterB_GotFocus(sender As Object, e As EventArgs) Handles txtPrinterB.GotFocus
        txtPrinterB.BackColor = Color.FromArgb(0, 173, 238)
        txtPrinterB.SelectAll()
    End Sub

    Private Sub txtPrinterB_LostFocus(sender As Object, e As EventArgs) Handles txtPrinterB.LostFocus
        txtPrinterB.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub txtPrinterC_GotFocus(sender As Object, e As EventArgs) Handles txtPrinterC.GotFocus
        txtPrinterC.BackColor = Color.FromArgb(0, 173, 238)
        txtPrinterC.SelectAll()
    End Sub

    Private Sub txtPrinterC_LostFocus(sender As Object, e As EventArgs) Handles txtPrinterC.LostFocus
        txtPrinterC.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub txtPrinterD_GotFocus(sender As Object, e As EventArgs) Handles txtPrinterD.GotFocus
        txtPrinterD.BackColor = Color.FromArgb(0, 173, 238)
        txtPrinterD.SelectAll()
    End Sub
    Private Sub txtPrinterD_LostFocus(sender As Object, e As EventArgs) Handles txtPrinterD.LostFocus
        txtPrinterD.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub txtPrinterE_GotFocus(sender As Object, e As EventArgs) Handles txtPrinterE.GotFocus
        txtPrinterE.BackColor = Color.FromArgb(0, 173, 238)
        txtPrinterE.SelectAll()
    End Sub


    Private Sub txtPrinterE_LostFocus(sender As Object, e As EventArgs) Handles txtPrinterE.LostFocus
        txtPrinterE.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub t_printer1_GotFocus(sender As Object, e As EventArgs) Handles t_printer1.GotFocus
        t_printer1.BackColor = Color.FromArgb(0, 173, 238)
        t_printer1.SelectAll()
    End Sub

    Private Sub t_printer1_LostFocus(sender As Object, e As EventArgs) Handles t_printer1.LostFocus
        t_printer1.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub t_printer2_GotFocus(sender As Object, e As EventArgs) Handles t_printer2.GotFocus
        t_printer2.BackColor = Color.FromArgb(0, 173, 238)
        t_printer2.SelectAll()
    End Sub

    Private Sub t_printer2_LostFocus(sender As Object, e As EventArgs) Handles t_printer2.LostFocus
        t_printer2.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub t_printer3_GotFocus(sender As Object, e As EventArgs) Handles t_printer3.GotFocus
        t_printer3.BackColor = Color.FromArgb(0, 173, 238)
        t_printer3.SelectAll()
    End Sub

    Private Sub t_printer3_LostFocus(sender As Object, e As EventArgs) Handles t_printer3.LostFocus
        t_printer3.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub t_printer4_GotFocus(sender As Object, e As EventArgs) Handles t_printer4.GotFocus
        t_printer4.BackColor = Color.FromArgb(0, 173, 238)
        t_printer4.SelectAll()
    End Sub

    Private Sub t_printer4_LostFocus(sender As Object, e As EventArgs) Handles t_printer4.LostFocus
        t_printer4.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub t_printer5_GotFocus(sender As Object, e As EventArgs) Handles t_printer5.GotFocus
        t_printer5.BackColor = Color.FromArgb(0, 173, 238)
        t_printer5.SelectAll()
    End Sub

    Private Sub t_printer5_LostFocus(sender As Object, e As EventArgs) Handles t_printer5.LostFocus
        t_printer5.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub t_printer6_GotFocus(sender As Object, e As EventArgs) Handles t_printer6.GotFocus
        t_printer6.BackColor = Color.FromArgb(0, 173, 238)
        t_printer6.SelectAll()
    End Sub

    Private Sub t_printer6_LostFocus(sender As Object, e As EventArgs) Handles t_printer6.LostFocus
        t_printer6.BackColor = Color.FromArgb(135, 135, 135)
    End Sub


    Private Sub t_printer7_GotFocus(sender As Object, e As EventArgs) Handles t_printer7.GotFocus
        t_printer7.BackColor = Color.FromArgb(0, 173, 238)
        t_printer7.SelectAll()
    End Sub

    Private Sub t_printer7_LostFocus(sender As Object, e As EventArgs) Handles t_printer7.LostFocus
        t_printer7.BackColor = Color.FromArgb(135, 135, 135)
    End Sub
    Private Sub t_printer8_GotFocus(sender As Object, e As EventArgs) Handles t_printer8.GotFocus
        t_printer8.BackColor = Color.FromArgb(0, 173, 238)
        t_printer8.SelectAll()
    End Sub
    Private Sub t_printer8_LostFocus(sender As Object, e As EventArgs) Handles t_printer8.LostFocus
        t_printer8.BackColor = Color.FromArgb(135, 135, 135)
    End Sub


    ''' <summary>
    ''' Saves in a fixed order: the options record first, then the terminal type, then the display
    ''' flags and labels when the connection guard allows, and finally the shared optionsDTO before
    ''' closing.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        ' Printer and drawer names are trimmed before saving, so stray spaces typed on the
        ' keyboard form are not stored.
        optionDTO.T_printerNameProperty = t_networkPrinter.Text.Trim
        optionDTO.T_sentToPrinterBarProperty = t_barPrinter.Text.Trim
        optionDTO.T_sentToPrinterPizzaProperty = t_pizzaPrinter.Text.Trim
        optionDTO.T_cashDrawerProperty = t_cashDrawer.Text.Trim
        optionDTO.t_printerAProperty = txtPrinterA.Text.Trim
        optionDTO.t_printerBProperty = txtPrinterB.Text.Trim
        optionDTO.t_printerCProperty = txtPrinterC.Text.Trim
        optionDTO.t_printerDProperty = txtPrinterD.Text.Trim
        optionDTO.t_printerEProperty = txtPrinterE.Text.Trim
        ' Runs before the terminal-type and display writes, so if this call throws, none of the
        ' later settings are saved and the form stays open.
        optionDAO.updateOptions(optionDTO)

        ' Writes the combo choice to the registry and to changeRestType even when the connection
        ' guard below skips the display and label writes.
        updatePOSMobile()


        ' The display flags and printer labels are saved only when the current connection string
        ' differs from one fixed string; when it matches, only the options record and terminal
        ' type are saved.
        If Not Common.Constants.dbConnectionString = "Data Source=203.0.113.10\SQLExpress,8888;Initial Catalog=demo_catalog;Persist Security Info=True;User ID=demo_user;Password=<password>" Then
            ' Built in chkDisplay1..8 order so the positions match what getIsPrinterDisplay
            ' returns and frmOptions_Load expects: always eight entries of 0 or 1.
            Dim displayList As New List(Of Integer)
            If chkDisplay1.Checked Then
                displayList.Add(1)
            Else
                displayList.Add(0)
            End If

            If chkDisplay2.Checked Then
                displayList.Add(1)
            Else
                displayList.Add(0)
            End If

            If chkDisplay3.Checked Then
                displayList.Add(1)
            Else
                displayList.Add(0)
            End If

            If chkDisplay4.Checked Then
                displayList.Add(1)
            Else
                displayList.Add(0)
            End If

            If chkDisplay5.Checked Then
                displayList.Add(1)
            Else
                displayList.Add(0)
            End If

            If chkDisplay6.Checked Then
                displayList.Add(1)
            Else
                displayList.Add(0)
            End If

            If chkDisplay7.Checked Then
                displayList.Add(1)
            Else
                displayList.Add(0)
            End If

            If chkDisplay8.Checked Then
                displayList.Add(1)
            Else
                displayList.Add(0)
            End If

            ' The shared constant and the saved list are the same List object.
            Common.Constants.isPrinterDisplay = displayList

            optionDAO.updateIsPrinterDisplay(displayList)

            ' Labels are saved untrimmed in t_printer1..8 order, the same order frmOptions_Load
            ' reads from printerNames; Constants.printerNames itself is not reassigned here.
            Dim tList As New List(Of String)

            tList.Add(t_printer1.Text)
            tList.Add(t_printer2.Text)
            tList.Add(t_printer3.Text)
            tList.Add(t_printer4.Text)
            tList.Add(t_printer5.Text)
            tList.Add(t_printer6.Text)
            tList.Add(t_printer7.Text)
            tList.Add(t_printer8.Text)

            optionDAO.updatePrinterLabelNames(tList)
        End If


        ' The edited DTO becomes the shared options object, so other forms read the new printer
        ' names without reloading them from the database.
        Common.Constants.optionsDTO = Nothing
        Common.Constants.optionsDTO = optionDTO

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the isMobile string value from the application's key under HKEY_LOCAL_MACHINE and
    ''' selects the matching combo entry. The registry values map as 1 to index 0, 2 to index 2, 3
    ''' to index 3, and 0 or anything else to index 1. This is the inverse of how updatePOSMobile
    ''' encodes the combo text.
    ''' </summary>
    Public Sub getRestType()
        Try
            Dim returnValue As Object
            Dim RestType As Integer = 0

            ' OpenSubKey returns Nothing when the key does not exist. GetValue then
            ' throws, and the outer catch shows "Pay & Order" without creating anything.
            Using readKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.")
                returnValue = readKey.GetValue("isMobile")
            End Using

            ' The key exists but has no value: a "0" is written so later reads find one. Opening
            ' HKLM for writing can fail without elevated rights, and that failure is swallowed,
            ' leaving the display at the default.
            If returnValue Is Nothing Then
                RestType = 0
                Try
                    Dim writeValue As Microsoft.Win32.RegistryKey
                    writeValue = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.", True)
                    writeValue.SetValue("isMobile", "0")
                    writeValue.Close()
                Catch ex As Exception
                End Try
            Else
                ' Compares the raw registry object with strings; an unrecognised value such as "5"
                ' keeps RestType at 0 and falls through to index 1.
                If returnValue = "0" Then
                    RestType = 0
                ElseIf returnValue = "1" Then
                    RestType = 1
                ElseIf returnValue = "2" Then
                    RestType = 2
                ElseIf returnValue = "3" Then
                    RestType = 3
                End If
            End If

            ' Registry value 1 selects index 0 and value 0 selects index 1, so the numbers are not
            ' the combo positions. For example, a stored "2" selects index 2, and a stored "0"
            ' selects index 1.
            If RestType = 1 Then
                cboPOS.SelectedIndex = 0
            ElseIf RestType = 2 Then
                cboPOS.SelectedIndex = 2
            ElseIf RestType = 3 Then
                cboPOS.SelectedIndex = 3
            Else
                cboPOS.SelectedIndex = 1
            End If
        Catch ex As Exception
            ' Also reached when the index is out of range. For example, a stored "3" after the
            ' entry at index 3 was removed makes SelectedIndex = 3 throw, and the form then shows
            ' index 1.
            cboPOS.SelectedIndex = 1
        End Try

    End Sub

    ''' <summary>
    ''' Encodes the combo's visible text as "0" to "3" and applies it twice: through changeRestType
    ''' for the running program and to the isMobile registry value that getRestType reads on the
    ''' next load.
    ''' </summary>
    Public Sub updatePOSMobile()
        Dim mainFunctions As New mainFunctions
        Dim order As String

        ' Matching is on the exact item text, so renaming a combo item sends it to the default "0"
        ' branch.
        If cboPOS.Text = "Order Only" Then
            order = "1"
            mainFunctions.changeRestType(1)
        ElseIf cboPOS.Text = "Mobile Version" Then
            order = "2"
            mainFunctions.changeRestType(2)
        ElseIf cboPOS.Text = "Lenovo Waiter POS" Then
            order = "3"
            mainFunctions.changeRestType(3)
        Else
            order = "0"
            mainFunctions.changeRestType(0)
        End If

        ' A failed registry write is swallowed after changeRestType has already run, so the
        ' running program and the stored value can differ until the next successful save.
        Try
            Dim writeValue As Microsoft.Win32.RegistryKey
            writeValue = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.", True)
            writeValue.SetValue("isMobile", order)
            writeValue.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' theIndex is set before ShowDialog so the help form opens at entry 20; this form hides while
    ''' help is modal and reappears when it closes.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        Me.Hide()
        frmHelp.theIndex = 20
        frmHelp.ShowDialog()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Every text box uses this click pattern. The form hides, frmKeyboard receives a caption and
    ''' the current text, and ShowDialog blocks until the keyboard closes. Whatever t_information
    ''' then holds replaces the box's text.
    ''' </summary>
    Private Sub t_networkPrinter_Click(sender As Object, e As EventArgs) Handles t_networkPrinter.Click
        Dim textLabel As String = "PRINTER 1:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = t_networkPrinter
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        ' The keyboard's text is copied back unconditionally, so the box ends up with whatever the
        ' keyboard form left in t_information.
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        ' Select triggers the GotFocus handler, which selects all the text; the Right arrow key
        ' then collapses that selection and puts the caret at the end of the text.
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()

    End Sub

    Private Sub t_barPrinter_Click(sender As Object, e As EventArgs) Handles t_barPrinter.Click
        ' The captions number the eight boxes in order: the network, bar and pizza printers are
        ' PRINTER 1 to 3, and txtPrinterA to E are PRINTER 4 to 8.
        Dim textLabel As String = "PRINTER 2:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = t_barPrinter
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    Private Sub t_pizzaPrinter_Click(sender As Object, e As EventArgs) Handles t_pizzaPrinter.Click
        Dim textLabel As String = "PRINTER 3:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = t_pizzaPrinter
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    Private Sub txtPrinterA_Click(sender As Object, e As EventArgs) Handles txtPrinterA.Click
        Dim textLabel As String = "PRINTER 4:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = txtPrinterA
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    Private Sub txtPrinterB_Click(sender As Object, e As EventArgs) Handles txtPrinterB.Click
        Dim textLabel As String = "PRINTER 5:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = txtPrinterB
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    Private Sub txtPrinterc_Click(sender As Object, e As EventArgs) Handles txtPrinterC.Click
        Dim textLabel As String = "PRINTER 6:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = txtPrinterC
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    Private Sub txtPrinterD_Click(sender As Object, e As EventArgs) Handles txtPrinterD.Click
        Dim textLabel As String = "PRINTER 7:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = txtPrinterD
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    Private Sub txtPrinterE_Click(sender As Object, e As EventArgs) Handles txtPrinterE.Click
        Dim textLabel As String = "PRINTER 8:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = txtPrinterE
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    ''' <summary>
    ''' The label boxes t_printer1..8 reuse captions PRINTER 1 to 8, so the keyboard caption alone
    ''' does not tell these apart from the printer-name boxes above.
    ''' </summary>
    Private Sub t_printer1_Click(sender As Object, e As EventArgs) Handles t_printer1.Click
        Dim textLabel As String = "PRINTER 1:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = t_printer1
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    Private Sub t_printer2_Click(sender As Object, e As EventArgs) Handles t_printer2.Click
        Dim textLabel As String = "PRINTER 2:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = t_printer2
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    Private Sub t_printer3_Click(sender As Object, e As EventArgs) Handles t_printer3.Click
        Dim textLabel As String = "PRINTER 3:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = t_printer3
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    Private Sub t_printer4_Click(sender As Object, e As EventArgs) Handles t_printer4.Click
        Dim textLabel As String = "PRINTER 4:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = t_printer4
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    Private Sub t_printer5_Click(sender As Object, e As EventArgs) Handles t_printer5.Click
        Dim textLabel As String = "PRINTER 5:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = t_printer5
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    Private Sub t_printer6_Click(sender As Object, e As EventArgs) Handles t_printer6.Click
        Dim textLabel As String = "PRINTER 6:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = t_printer6
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    Private Sub t_printer7_Click(sender As Object, e As EventArgs) Handles t_printer7.Click
        Dim textLabel As String = "PRINTER 7:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = t_printer7
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    Private Sub t_printer8_Click(sender As Object, e As EventArgs) Handles t_printer8.Click
        Dim textLabel As String = "PRINTER 8:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = t_printer8
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    ''' <summary>
    ''' Same keyboard pattern for the cash drawer box, with its own caption.
    ''' </summary>
    Private Sub t_cashDrawer_Click(sender As Object, e As EventArgs) Handles t_cashDrawer.Click
        Dim textLabel As String = "CASH DRAWER:"
        Dim theSender = New System.Windows.Forms.TextBox
        theSender = t_cashDrawer
        Me.Hide()
        frmKeyboard.theLabel = textLabel
        frmKeyboard.theText = theSender.Text
        frmKeyboard.ShowDialog()
        theSender.Text = frmKeyboard.t_information.Text
        theSender.Select()
        System.Windows.Forms.SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub
End Class
