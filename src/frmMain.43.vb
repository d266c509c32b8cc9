' Handles two front-end jobs on the main form: switching the selected cart line's category
' override between main and dessert, and polling Windows printers through WMI to show their state.
' A background loop asks the UI thread every three seconds to refresh. Each pass hides the alert
' banner and raises it for the first monitored printer in a bad state. It then resets the eight
' per-printer slots to online through showHidePrinters and marks any slot with queued jobs as
' offline, with a page count. The eight slots line up by index across optionsDTO's printer
' settings, isPrinterDisplay (0 means the slot is checked) and printerNames, and the link handlers
' open a queue dialog only when a slot's text differs from "0 in queue".
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports tyro.integ
Imports AxCSDEFTLib
Imports System.Threading
Imports System.Management
Imports jalraTix.Common
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "******************************** Global And Form Related Functions *******************************"

    ''' <summary>
    ''' Recolours the main and dessert override buttons from the selected cart line,
    ''' cartDTO(theIndex). An empty cart leaves the buttons as they are, and an override value other
    ''' than 0, 2 or 4 also changes nothing.
    ''' </summary>
    Sub refreshMainsDessertsGenius()
        If (cartDTO.Count = 0) Then
        Else

            ' 0 means no override, 4 means dessert, 2 means main. The button that is grey marks
            ' the active choice.
            If (cartDTO(theIndex).t_itemCategoryOverProperty = 0) Then
                btn_main_genius.BackColor = Color.FromArgb(51, 51, 51)
                btn_desserts_genius.BackColor = Color.FromArgb(51, 51, 51)

            ElseIf (cartDTO(theIndex).t_itemCategoryOverProperty = 4) Then
                btn_desserts_genius.BackColor = Color.Gray
                btn_main_genius.BackColor = Color.FromArgb(51, 51, 51)
            ElseIf (cartDTO(theIndex).t_itemCategoryOverProperty = 2) Then
                btn_desserts_genius.BackColor = Color.FromArgb(51, 51, 51)
                btn_main_genius.BackColor = Color.Gray
            End If

        End If
    End Sub

    ''' <summary>
    ''' Toggles the selected cart line between the main override (2) and no override (0). While
    ''' barcodeFlag is 1 the click is treated as an Enter key press instead, so the pending input is
    ''' completed and the override is left alone. Assumes theIndex points at an existing cart line.
    ''' </summary>
    Private Sub btn_main_genius_Click(sender As System.Object, e As System.EventArgs) Handles btn_main_genius.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        ' Both buttons are reset first so that at most one ends up grey, even when the line was
        ' set to dessert before.
        btn_main_genius.BackColor = Color.FromArgb(51, 51, 51)
        btn_desserts_genius.BackColor = Color.FromArgb(51, 51, 51)

        ' Clicking while main is already active clears the override; from 0 or 4 it switches to
        ' main. Example: a value of 4 becomes 2, and only the main button turns grey.
        If (cartDTO(theIndex).t_itemCategoryOverProperty = 2) Then
            cartDTO(theIndex).t_itemCategoryOverProperty = 0
        Else

            cartDTO(theIndex).t_itemCategoryOverProperty = 2
            btn_main_genius.BackColor = Color.Gray
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the main handler for the dessert override (4), with the same barcode diversion and
    ''' the same toggle-off behaviour.
    ''' </summary>
    Private Sub btn_desserts_genius_Click(sender As System.Object, e As System.EventArgs) Handles btn_desserts_genius.Click
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        btn_main_genius.BackColor = Color.FromArgb(51, 51, 51)
        btn_desserts_genius.BackColor = Color.FromArgb(51, 51, 51)

        If (cartDTO(theIndex).t_itemCategoryOverProperty = 4) Then
            cartDTO(theIndex).t_itemCategoryOverProperty = 0
        Else
            cartDTO(theIndex).t_itemCategoryOverProperty = 4
            btn_desserts_genius.BackColor = Color.Gray
        End If
    End Sub


#End Region

#Region "****************************** Front End ********************************"

#Region " WMI Printer Code "
    ''' <summary>
    ''' Polling loop that never returns, so it has to run on its own thread rather than the UI
    ''' thread; every 3000 ms it asks the form to refresh printer state.
    ''' </summary>
    Public Sub checkStatus_Printing()
        While (1)
            Thread.Sleep("3000")
            Call openMeLogin_Printing()
        End While
    End Sub

    ''' <summary>
    ''' Marshals the refresh onto the UI thread. When called from the polling thread, Invoke
    ''' re-enters this same method on the form's thread, where InvokeRequired is False and
    ''' checkPrinterStatus can touch controls. Any exception, including one from WMI, is swallowed
    ''' so the polling loop keeps running.
    ''' </summary>
    Sub openMeLogin_Printing()
        Try
            If Me.InvokeRequired Then
                Dim threadDelegate As New delOpenMeLogin_Printing(AddressOf openMeLogin_Printing)
                Me.Invoke(threadDelegate)
            Else
                checkPrinterStatus()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds all printer indicators from WMI on each poll. The main banner is hidden at the
    ''' start, so it stays up only while some monitored printer is still in a bad state.
    ''' </summary>
    Public Sub checkPrinterStatus()
        printerStatus_Main.Visible = False
        printerName_Main.Visible = False
        printerLink_Main.Visible = False

        ' p holds the status text in the printer loop and the shortened job name in the job loop.
        Dim item As Object, collPrint As Object, oQueue As Object, p As String = String.Empty

        ' Queries every printer known to the local WMI service and compares names
        ' case-insensitively with the eight configured slots, skipping slots whose
        ' isPrinterDisplay entry is not 0.
        collPrint = GetObject("winmgmts://localhost").InstancesOf("win32_Printer")
        For Each item In collPrint
            If ((item.Name.ToString().ToUpper = optionsDTO.T_printerNameProperty.ToUpper() And isPrinterDisplay(0) = 0) Or (item.Name.ToString().ToUpper() = optionsDTO.T_sentToPrinterBarProperty.ToUpper() And isPrinterDisplay(1) = 0) Or (item.Name.ToString().ToUpper() = optionsDTO.T_sentToPrinterPizzaProperty.ToUpper() And isPrinterDisplay(2) = 0) Or (item.Name.ToString().ToUpper() = optionsDTO.t_printerAProperty.ToUpper() And isPrinterDisplay(3) = 0) Or (item.Name.ToString().ToUpper = optionsDTO.t_printerBProperty.ToUpper() And isPrinterDisplay(4) = 0) Or (item.Name.ToString().ToUpper = optionsDTO.t_printerCProperty.ToUpper() And isPrinterDisplay(5) = 0) Or (item.Name.ToString().ToUpper = optionsDTO.t_printerDProperty.ToUpper() And isPrinterDisplay(6) = 0) Or (item.Name.ToString().ToUpper = optionsDTO.t_printerEProperty.ToUpper() And isPrinterDisplay(7) = 0)) Then
                p = returnError(item.PrinterStatus)
                ' Idle, Printing and Warming Up count as healthy. Any other text raises the
                ' banner, including the empty string returnError gives for an unlisted code. Only
                ' the first unhealthy printer is shown because the loop exits.
                If (p <> "Idle" And p <> "Printing" And p <> "Warming Up") Then
                    printerStatus_Main.Visible = True
                    printerName_Main.Visible = True
                    printerLink_Main.Visible = True
                    printerName_Main.Text = item.Name.ToString().ToUpper
                    printerLink_Main.Text = "1+ in que."
                    Exit For
                End If
            End If
        Next
        ' Resets the eight slots to online and "0 in queue" before the job scan, so a slot falls
        ' back to online once its queue has emptied.
        Call showHidePrinters()

        ' Each Win32_PrintJob name is the printer name followed by a comma and the job id; only
        ' the part before the comma is compared with the configured names.
        oQueue = GetObject("winmgmts:").InstancesOf("Win32_PrintJob")
        For Each item In oQueue
            p = String.Empty
            p = item.Name.ToString.ToUpper

            If p.Trim.Length > 0 Then
                If p.Contains(",") Then
                    ' For example "KITCHEN, 12" becomes "KITCHEN", which then matches a configured
                    ' printer named "Kitchen".
                    p = p.Substring(0, p.IndexOf(","))
                End If
            End If

            ' A matching job switches the slot to the offline image and shows that job's
            ' TotalPages. When a printer has several jobs, each later job overwrites the text, so
            ' the count shown is the last job's. The text then no longer equals "0 in queue",
            ' which lets the slot's link open the dialog.
            If p = optionsDTO.T_printerNameProperty.ToUpper() And isPrinterDisplay(0) = 0 Then
                printerStatus1.Image = My.Resources.printerOffline
                printerStatusLink1.Text = item.TotalPages & "+ in que."
            End If
            If p = optionsDTO.T_sentToPrinterBarProperty.ToUpper() And isPrinterDisplay(1) = 0 Then
                printerStatus2.Image = My.Resources.printerOffline
                printerStatusLink2.Text = item.TotalPages & "+ in que."
            End If
            If p = optionsDTO.T_sentToPrinterPizzaProperty.ToUpper() And isPrinterDisplay(2) = 0 Then
                printerStatus3.Image = My.Resources.printerOffline
                printerStatusLink3.Text = item.TotalPages & "+ in que."
            End If
            If p = optionsDTO.t_printerAProperty.ToUpper() And isPrinterDisplay(3) = 0 Then
                printerStatus4.Image = My.Resources.printerOffline
                printerStatusLink4.Text = item.TotalPages & "+ in que."
            End If
            If p = optionsDTO.t_printerBProperty.ToUpper() And isPrinterDisplay(4) = 0 Then
                printerStatus5.Image = My.Resources.printerOffline
                printerStatusLink5.Text = item.TotalPages & "+ in que."
            End If
            If p = optionsDTO.t_printerCProperty.ToUpper() And isPrinterDisplay(5) = 0 Then
                printerStatus6.Image = My.Resources.printerOffline
                printerStatusLink6.Text = item.TotalPages & "+ in que."
            End If
            If p = optionsDTO.t_printerDProperty.ToUpper() And isPrinterDisplay(6) = 0 Then
                printerStatus7.Image = My.Resources.printerOffline
                printerStatusLink7.Text = item.TotalPages & "+ in que."
            End If
            If p = optionsDTO.t_printerEProperty.ToUpper() And isPrinterDisplay(7) = 0 Then
                printerStatus8.Image = My.Resources.printerOffline
                printerStatusLink8.Text = item.TotalPages & "+ in que."
            End If
        Next
    End Sub

    ''' <summary>
    ''' Translates a numeric printer status code, passed in its string form, into a label. Codes
    ''' outside 1 to 18 match no case and return the empty string. The function declares no return
    ''' type, so it returns Object.
    ''' </summary>
    Function returnError(ByVal errorID As String)
        Dim strError As String = String.Empty
        Select Case errorID
            Case "1"                           'Other
                strError = "Other"
            Case "2"                           'Unknown
                strError = "Unknown"
            Case "3"                           'Idle
                strError = "Idle"
            Case "4"                           'Printing
                strError = "Printing"
            Case "5"                           'Warming Up
                strError = "Warming Up"
            Case "6"                           'Stopped Printing
                strError = "Stopped Printing"
            Case "7"                           'Offline
                strError = "Offline"
            Case "8"                           'Paused
                strError = "Paused"
            Case "9"                           'Error
                strError = "Error"
            Case "10"                          'Busy
                strError = "Busy"
            Case "11"                          'Not Available
                strError = "Not Available"
            Case "12"                          'Waiting
                strError = "Waiting"
            Case "13"                          'Processing
                strError = "Processing"
            Case "14"                          'Initialization
                strError = "Initialization"
            Case "15"                          'Power Save
                strError = "Power Save"
            Case "16"                          'Pending Deletion
                strError = "Pending Deletion"
            Case "17"                          'I/O Active
                strError = "I/O Active"
            Case "18"                          'Manual Feed
                strError = "Manual Feed"
        End Select
        Return (strError)
    End Function

#End Region


    ''' <summary>
    ''' Hides the controls of all eight slots, then shows and resets each slot whose configured
    ''' printer name is not blank. Each slot's display name comes from printerNames at the same
    ''' index.
    ''' </summary>
    Public Sub showHidePrinters()
        ' If printerNames lacks an entry for a shown slot, the exception ends the method with that
        ' slot visible and later slots still hidden; the error is swallowed.
        Try
            printerStatus1.Visible = False : printerStatusName1.Visible = False : printerStatusLink1.Visible = False
            printerStatus2.Visible = False : printerStatusName2.Visible = False : printerStatusLink2.Visible = False
            printerStatus3.Visible = False : printerStatusName3.Visible = False : printerStatusLink3.Visible = False
            printerStatus4.Visible = False : printerStatusName4.Visible = False : printerStatusLink4.Visible = False
            printerStatus5.Visible = False : printerStatusName5.Visible = False : printerStatusLink5.Visible = False
            printerStatus6.Visible = False : printerStatusName6.Visible = False : printerStatusLink6.Visible = False
            printerStatus7.Visible = False : printerStatusName7.Visible = False : printerStatusLink7.Visible = False
            printerStatus8.Visible = False : printerStatusName8.Visible = False : printerStatusLink8.Visible = False

            ' Slot 1 is the main printer, slots 2 and 3 use the bar and pizza printer settings,
            ' and slots 4 to 8 use printers A to E, in the same order as checkPrinterStatus.
            If (optionsDTO.T_printerNameProperty.Trim.Length > 0) Then
                printerStatus1.Visible = True : printerStatusName1.Visible = True : printerStatusLink1.Visible = True
                printerStatusName1.Text = printerNames.Item(0).ToString()
                printerStatus1.Image = My.Resources.printerOnline
                ' "0 in queue" is the exact text the link handlers test for, so the two places
                ' must match.
                printerStatusLink1.Text = "0 in queue"
            End If
            If (optionsDTO.T_sentToPrinterBarProperty.Trim.Length > 0) Then
                printerStatus2.Visible = True : printerStatusName2.Visible = True : printerStatusLink2.Visible = True
                printerStatusName2.Text = printerNames.Item(1).ToString()
                printerStatus2.Image = My.Resources.printerOnline
                printerStatusLink2.Text = "0 in queue"
            End If
            If (optionsDTO.T_sentToPrinterPizzaProperty.Trim.Length > 0) Then
                printerStatus3.Visible = True : printerStatusName3.Visible = True : printerStatusLink3.Visible = True
                printerStatusName3.Text = printerNames.Item(2).ToString()
                printerStatus3.Image = My.Resources.printerOnline
                printerStatusLink3.Text = "0 in queue"
            End If
            If (optionsDTO.t_printerAProperty.Trim.Length > 0) Then
                printerStatus4.Visible = True : printerStatusName4.Visible = True : printerStatusLink4.Visible = True
                printerStatusName4.Text = printerNames.Item(3).ToString()
                printerStatus4.Image = My.Resources.printerOnline
                printerStatusLink4.Text = "0 in queue"
            End If
            If (optionsDTO.t_printerBProperty.Trim.Length > 0) Then
                printerStatus5.Visible = True : printerStatusName5.Visible = True : printerStatusLink5.Visible = True
                printerStatusName5.Text = printerNames.Item(4).ToString()
                printerStatus5.Image = My.Resources.printerOnline
                printerStatusLink5.Text = "0 in queue"
            End If
            If (optionsDTO.t_printerCProperty.Trim.Length > 0) Then
                printerStatus6.Visible = True : printerStatusName6.Visible = True : printerStatusLink6.Visible = True
                printerStatusName6.Text = printerNames.Item(5).ToString()
                printerStatus6.Image = My.Resources.printerOnline
                printerStatusLink6.Text = "0 in queue"
            End If
            If (optionsDTO.t_printerDProperty.Trim.Length > 0) Then
                printerStatus7.Visible = True : printerStatusName7.Visible = True : printerStatusLink7.Visible = True
                printerStatusName7.Text = printerNames.Item(6).ToString()
                printerStatus7.Image = My.Resources.printerOnline
                printerStatusLink7.Text = "0 in queue"
            End If
            If (optionsDTO.t_printerEProperty.Trim.Length > 0) Then
                printerStatus8.Visible = True : printerStatusName8.Visible = True : printerStatusLink8.Visible = True
                printerStatusName8.Text = printerNames.Item(7).ToString()
                printerStatus8.Image = My.Resources.printerOnline
                printerStatusLink8.Text = "0 in queue"
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the queue dialog for slot 1 only when checkPrinterStatus has replaced the "0 in queue"
    ''' text, that is, when jobs were found for that printer. Barcode mode sends the click to
    ''' enterKeyPressed, as in the other handlers.
    ''' </summary>
    Private Sub printerStatusLink1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles printerStatusLink1.LinkClicked
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        If (printerStatusLink1.Text <> "0 in queue") Then
            ' The floor panel and the controls around it are moved far off-screen while the modal
            ' dialog is open, then put back afterwards.
            xPanel_Floor.Location = New System.Drawing.Point(5000, 5000)
            lbl_select_table.Location = New System.Drawing.Point(5000, 5000)
            btnPrinterLogs.Location = New System.Drawing.Point(5000, 5000)
            xPanel_PrinterStatus.Location = New System.Drawing.Point(5000, 5000)
            btnLogoutFromFloor.Location = New System.Drawing.Point(5000, 5000)

            ' Slot 1's configured printer name is passed to the dialog before it is shown;
            ' ShowDialog blocks until the dialog closes, so the layout is restored only after
            ' that.
            frmPrinterStatus.printerName = optionsDTO.T_printerNameProperty
            frmPrinterStatus.ShowDialog()

            ' Restores the layout centred on screenSize, with a left edge of screenSize / 2 - 487.
            ' For a screenSize of 1366 that gives 196. The label then goes to 192, the logs button
            ' to 196, the status panel to 329 and the logout button to 196 + 974 - 132 = 1038.
            xPanel_Floor.Location = New System.Drawing.Point((screenSize / 2) - 487, 82)
            lbl_select_table.Location = New System.Drawing.Size((screenSize / 2) - 487 - 4, 42)
            btnPrinterLogs.Location = New System.Drawing.Size(((screenSize / 2) - 487), 584)
            xPanel_PrinterStatus.Location = New System.Drawing.Size(btnPrinterLogs.Location.X + 133, 584)
            btnLogoutFromFloor.Location = New System.Drawing.Point(btnPrinterLogs.Location.X + 974 - 132, 36)
        End If
    End Sub

    ''' <summary>
    ''' Same as the slot 1 handler but for slot 2, which passes the bar printer setting to the
    ''' dialog.
    ''' </summary>
    Private Sub printerStatusLink2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles printerStatusLink2.LinkClicked
        If (barcodeFlag = 1) Then
            enterKeyPressed()
            Exit Sub
        End If

        If (printerStatusLink2.Text <> "0 in queue") Then
            xPanel_Floor.Location = New System.Drawing.Point(5000, 5000)
            lbl_select_table.Location = New System.Drawing.Point(5000, 5000)
            btnPrinterLogs.Location = New System.Drawing.Point(5000, 5000)
            xPanel_PrinterStatus.Location = New System.Drawing.Point(5000, 5000)
            btnLogoutFromFloor.Location = New System.Drawing.Point(5000, 5000)

            frmPrinterStatus.printerName = optionsDTO.T_sentToPrinterBarProperty
            frmPrinterStatus.ShowDialog()

            xPanel_Floor.Location = New System.Drawing.Point((screenSize / 2) - 487, 82)
            lbl_select_table.Location = New System.Drawing.Size((screenSize / 2) - 487 - 4, 42)
            btnPrinterLogs.Location = New System.Drawing.Size(((screenSize / 2) - 487), 584)
            xPanel_PrinterStatus.Location = New System.Drawing.Size(btnPrinterLogs.Location.X + 133, 584)
            btnLogoutFromFloor.Location = New System.Drawing.Point(btnPrinterLogs.Location.X + 974 - 132, 36)
        End If
    End Sub

#End Region

End Class
