' Handles clicks on the main form's printer-status links, floor-map link and trial-panel buttons,
' and holds a nested class that logs in to an FTP server over a plain TCP socket. Every handler
' first checks barcodeFlag; when it is 1, the click goes to enterKeyPressed instead of its own
' action. The printer links move the floor controls to 5000,5000, point frmPrinterStatus at one
' configured printer and show it modally, then rebuild the layout from screenSize. ftpLogin sends
' USER and then PASS on one stream, reading each reply through ReadReply, and records the
' command-plus-reply text in two public strings.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Net.Sockets
Imports jalraTix.Common

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parameterless Sub signatures; any method with no arguments and no return value can be bound
    ''' to them.
    ''' </summary>
    Public Delegate Sub delOpenMeLogin()
    Public Delegate Sub delkeepLooping()
    Public Delegate Sub delOpenMeLogin_Login_New()
    Public Delegate Sub delOpenMeLogin_Printing()

    ''' <summary>
    ''' One instance keeps the stream opened by its last ftpLogin call, and callers read the result
    ''' strings after that call returns.
    ''' </summary>
    Public Class ftpCreate

        Private ftpTcpClient As TcpClient
        ''' <summary>
        ''' ftpLogin does not close this stream, so the connection stays open and reachable through
        ''' this field after login.
        ''' </summary>
        Public ResponseStream As NetworkStream
        ''' <summary>
        ''' Set to the USER command text (including its CRLF), then the server reply, then "/ ".
        ''' </summary>
        Public ReturnNameMessage As String
        ''' <summary>
        ''' Set to the PASS command text, reply, "/ " and a trailing CRLF on success; on a socket or
        ''' IO error it holds only the exception message.
        ''' </summary>
        Public ReturnPwdMessage As String

        ''' <summary>
        ''' Port 21 is fixed. USER must be written and its reply read before PASS is sent, because
        ''' ReadReply consumes replies in arrival order. Exceptions other than SocketException and
        ''' IOException are not caught here and reach the caller.
        ''' </summary>
        Public Sub ftpLogin(ByVal strName As String, ByVal strPWD As String, ByVal hostname As String)

            Dim bytVar() As Byte
            Dim bytDataIn() As Byte
            Dim intLen As Int32
            Dim strMessage As String
            Try

                'Connect to FTP server
                Dim ftpTcpClient As TcpClient = New TcpClient(hostname, 21)
                ' Both commands are written to this one stream, and both replies are read from it.
                ResponseStream = ftpTcpClient.GetStream()

                'Send Username
                strMessage = "USER " & strName & vbCrLf
                ' ASCII encoding turns any character outside 7-bit ASCII in the name into '?', so
                ' such names reach the server altered.
                bytVar = System.Text.Encoding.ASCII.GetBytes(strMessage)
                ResponseStream.Write(bytVar, 0, bytVar.Length)

                'Get server response
                intLen = ftpTcpClient.ReceiveBufferSize
                ' ReDim sets the upper bound, so the buffer has intLen + 1 bytes. Only the
                ' bytes that each Read fills are decoded.
                ReDim bytDataIn(intLen)
                ' ReadReply keeps reading until the reply ends with a line feed or the server
                ' closes, so a reply split across packets is captured whole.
                Dim strReply As String = ReadReply(ResponseStream, bytDataIn, intLen)
                ' Example: a name of "admin" and a reply of "331 need password" + CRLF give
                ' ReturnNameMessage = "USER admin" + CRLF + "331 need password" + CRLF + "/ ".
                Dim bytDataTmp As String = strReply & "/ "
                ReturnNameMessage = strMessage & bytDataTmp


                'Send Password
                strMessage = "PASS " & strPWD & vbCrLf
                ' This zeroes the USER bytes in the old array before bytVar is pointed at a new
                ' array for PASS.
                Array.Clear(bytVar, 0, bytVar.Length)
                bytVar = System.Text.Encoding.ASCII.GetBytes(strMessage)
                ResponseStream.Write(bytVar, 0, bytVar.Length)

                'Get server response
                intLen = ftpTcpClient.ReceiveBufferSize
                ' The receive size is read again and a fresh buffer allocated, so the PASS reply
                ' is not decoded together with leftover USER bytes.
                ReDim bytDataIn(intLen)
                strReply = ReadReply(ResponseStream, bytDataIn, intLen)

                bytDataTmp = strReply & "/ "
                ' Unlike ReturnNameMessage, this string gets an extra CRLF at its end.
                ReturnPwdMessage = strMessage & bytDataTmp & vbCrLf

            Catch err As SocketException
                ' A connect failure (for example, an unreachable host) lands here before
                ' ReturnNameMessage is assigned, so that field keeps whatever value it had before.
                ReturnPwdMessage = err.Message()
            Catch err As System.IO.IOException
                ReturnPwdMessage = err.Message()
            End Try
        End Sub

        ''' <summary>
        ''' Reads a server reply through bytDataIn until it ends with a line feed or the server
        ''' closes, and decodes only the bytes each read filled.
        ''' </summary>
        Friend Shared Function ReadReply(ByVal stream As NetworkStream, ByVal bytDataIn() As Byte, ByVal intLen As Int32) As String
            ' Text is appended read by read, so a reply split across packets is rebuilt in order.
            Dim strReply As String = ""
            Dim intRead As Int32
            Do
                ' Read blocks until at least one byte arrives or the server closes; it returns 0
                ' only on close, which ends the loop even without a line feed.
                intRead = stream.Read(bytDataIn, 0, intLen)
                strReply &= System.Text.Encoding.ASCII.GetString(bytDataIn, 0, intRead)
            Loop While intRead > 0 AndAlso Not strReply.EndsWith(vbLf)
            Return strReply
        End Function


    End Class

    ''' <summary>
    ''' Does nothing while the link still reads "0 in queue"; otherwise it opens the status dialog
    ''' for the pizza printer.
    ''' </summary>
    Private Sub printerStatusLink3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles printerStatusLink3.LinkClicked
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If printerStatusLink3.Text <> "0 in queue" Then

                'Hide all other panels 
                'Other panels
                xPanel_Floor.Location = New Point(5000, 5000)
                lbl_select_table.Location = New Point(5000, 5000)
                btnPrinterLogs.Location = New Point(5000, 5000)
                xPanel_PrinterStatus.Location = New Point(5000, 5000)
                btnLogoutFromFloor.Location = New Point(5000, 5000)
                'enable printer object to POS pizza printer
                frmPrinterStatus.printerName = optionsDTO.T_sentToPrinterPizzaProperty
                ' ShowDialog is modal, so the re-layout below runs only after the status dialog
                ' closes.
                frmPrinterStatus.ShowDialog()

                'Re-align the screan
                xPanel_Floor.Location = New Point(screenSize / 2 - 487, 82)
                lbl_select_table.Location = New Size(screenSize / 2 - 487 - 4, 42)
                btnPrinterLogs.Location = New Size(screenSize / 2 - 487, 584)
                xPanel_PrinterStatus.Location = New Size(btnPrinterLogs.Location.X + 133, 584)
                ' This uses btnPrinterLogs.X, which must already be restored above; moving this
                ' line earlier would place the button from X = 5000.
                btnLogoutFromFloor.Location = New Point(btnPrinterLogs.Location.X + 974 - 132, 36)


            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as printerStatusLink3, but for printer A.
    ''' </summary>
    Private Sub printerStatusLink4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles printerStatusLink4.LinkClicked
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If printerStatusLink4.Text <> "0 in queue" Then

                'Hide all other panels 
                'Other panels
                xPanel_Floor.Location = New Point(5000, 5000)
                lbl_select_table.Location = New Point(5000, 5000)
                btnPrinterLogs.Location = New Point(5000, 5000)
                xPanel_PrinterStatus.Location = New Point(5000, 5000)
                btnLogoutFromFloor.Location = New Point(5000, 5000)
                'enable printer object to POS printer A
                frmPrinterStatus.printerName = optionsDTO.t_printerAProperty
                frmPrinterStatus.ShowDialog()

                'Re-align the screan
                xPanel_Floor.Location = New Point(screenSize / 2 - 487, 82)
                lbl_select_table.Location = New Size(screenSize / 2 - 487 - 4, 42)
                btnPrinterLogs.Location = New Size(screenSize / 2 - 487, 584)
                xPanel_PrinterStatus.Location = New Size(btnPrinterLogs.Location.X + 133, 584)
                btnLogoutFromFloor.Location = New Point(btnPrinterLogs.Location.X + 974 - 132, 36)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as printerStatusLink3, but for printer B.
    ''' </summary>
    Private Sub printerStatusLink5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles printerStatusLink5.LinkClicked
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If printerStatusLink5.Text <> "0 in queue" Then


                'Hide all other panels 
                'Other panels
                xPanel_Floor.Location = New Point(5000, 5000)
                lbl_select_table.Location = New Point(5000, 5000)
                btnPrinterLogs.Location = New Point(5000, 5000)
                xPanel_PrinterStatus.Location = New Point(5000, 5000)
                btnLogoutFromFloor.Location = New Point(5000, 5000)
                'enable printer object to POS printer B
                frmPrinterStatus.printerName = optionsDTO.t_printerBProperty
                frmPrinterStatus.ShowDialog()

                'Re-align the screen
                xPanel_Floor.Location = New Point(screenSize / 2 - 487, 82)
                lbl_select_table.Location = New Size(screenSize / 2 - 487 - 4, 42)
                btnPrinterLogs.Location = New Size(screenSize / 2 - 487, 584)
                xPanel_PrinterStatus.Location = New Size(btnPrinterLogs.Location.X + 133, 584)
                btnLogoutFromFloor.Location = New Point(btnPrinterLogs.Location.X + 974 - 132, 36)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as printerStatusLink3, but for printer C.
    ''' </summary>
    Private Sub printerStatusLink6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles printerStatusLink6.LinkClicked
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If printerStatusLink6.Text <> "0 in queue" Then


                'Hide all other panels 
                'Other panels
                xPanel_Floor.Location = New Point(5000, 5000)
                lbl_select_table.Location = New Point(5000, 5000)
                btnPrinterLogs.Location = New Point(5000, 5000)
                xPanel_PrinterStatus.Location = New Point(5000, 5000)
                btnLogoutFromFloor.Location = New Point(5000, 5000)
                'enable printer object to POS printer C
                frmPrinterStatus.printerName = optionsDTO.t_printerCProperty
                frmPrinterStatus.ShowDialog()

                'Re-align the screen
                xPanel_Floor.Location = New Point(screenSize / 2 - 487, 82)
                lbl_select_table.Location = New Size(screenSize / 2 - 487 - 4, 42)
                btnPrinterLogs.Location = New Size(screenSize / 2 - 487, 584)
                xPanel_PrinterStatus.Location = New Size(btnPrinterLogs.Location.X + 133, 584)
                btnLogoutFromFloor.Location = New Point(btnPrinterLogs.Location.X + 974 - 132, 36)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as printerStatusLink3, but for printer D.
    ''' </summary>
    Private Sub printerStatusLink7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles printerStatusLink7.LinkClicked
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If printerStatusLink7.Text <> "0 in queue" Then


                'Hide all other panels 
                'Other panels
                xPanel_Floor.Location = New Point(5000, 5000)
                lbl_select_table.Location = New Point(5000, 5000)
                btnPrinterLogs.Location = New Point(5000, 5000)
                xPanel_PrinterStatus.Location = New Point(5000, 5000)
                btnLogoutFromFloor.Location = New Point(5000, 5000)
                'enable printer object to POS printer D
                frmPrinterStatus.printerName = optionsDTO.t_printerDProperty
                frmPrinterStatus.ShowDialog()

                'Re-align the screen
                xPanel_Floor.Location = New Point(screenSize / 2 - 487, 82)
                lbl_select_table.Location = New Size(screenSize / 2 - 487 - 4, 42)
                btnPrinterLogs.Location = New Size(screenSize / 2 - 487, 584)
                xPanel_PrinterStatus.Location = New Size(btnPrinterLogs.Location.X + 133, 584)
                btnLogoutFromFloor.Location = New Point(btnPrinterLogs.Location.X + 974 - 132, 36)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as printerStatusLink3, but for printer E.
    ''' </summary>
    Private Sub printerStatusLink8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles printerStatusLink8.LinkClicked
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If printerStatusLink8.Text <> "0 in queue" Then


                'Hide all other pPanels 
                'Other panels
                xPanel_Floor.Location = New Point(5000, 5000)
                lbl_select_table.Location = New Point(5000, 5000)
                btnPrinterLogs.Location = New Point(5000, 5000)
                xPanel_PrinterStatus.Location = New Point(5000, 5000)
                btnLogoutFromFloor.Location = New Point(5000, 5000)
                'enable printer object to POS printer E
                frmPrinterStatus.printerName = optionsDTO.t_printerEProperty
                frmPrinterStatus.ShowDialog()

                'Re-align the screen
                xPanel_Floor.Location = New Point(screenSize / 2 - 487, 82)
                lbl_select_table.Location = New Size(screenSize / 2 - 487 - 4, 42)
                btnPrinterLogs.Location = New Size(screenSize / 2 - 487, 584)
                xPanel_PrinterStatus.Location = New Size(btnPrinterLogs.Location.X + 133, 584)
                btnLogoutFromFloor.Location = New Point(btnPrinterLogs.Location.X + 974 - 132, 36)
            End If
        End If
    End Sub

    Private Sub printerLink_Main_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles printerLink_Main.LinkClicked
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            ' The party size is cleared before the floor map is redrawn, so the map starts without
            ' a guest count.
            numberOfPeople = 0
            showFloorMap()
        End If
    End Sub

    Private Sub lnkBuyNow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBuyNow.LinkClicked
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            ' Process.Start with a web address opens it in the system's default handler, normally
            ' the browser.
            System.Diagnostics.Process.Start("http://www.possoftware.example/free-trial/")
        End If

    End Sub

    Private Sub btnCancel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            ' The trial panel is moved off-screen before mainLoad runs, so the normal start-up
            ' continues without it in view.
            xPanel_Trial.Location = New Point(5000, 5000)
            mainLoad()
        End If

    End Sub

    Private Sub btnInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInformation.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            showInformation()
        End If

    End Sub

    Private Sub btnBackoffice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackoffice.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            showBackoffice()
        End If

    End Sub
    ''' <summary>
    ''' Works as one of a pair of tabs with showBackoffice: the selected button turns red
    ''' (243,73,74) and the other turns blue (0,173,238).
    ''' </summary>
    Sub showInformation()


        btnInformation.BackColor = Color.FromArgb(243, 73, 74)
        btnBackoffice.BackColor = Color.FromArgb(0, 173, 238)


        ' The second trial panel and the buy link are shown only in this view; showBackoffice
        ' hides them again.
        panel_trial_2.Visible = True
        lnkBuyNow.Visible = True
        panel_trial_1.Text = "Please note that this ""free"" version uses an online database. It is much slower than the live/activated version."

    End Sub
    ''' <summary>
    ''' The mirror of showInformation: this swaps the button colours, hides the buy link and second
    ''' panel, and replaces the panel text.
    ''' </summary>
    Sub showBackoffice()


        btnBackoffice.BackColor = Color.FromArgb(243, 73, 74)
        btnInformation.BackColor = Color.FromArgb(0, 173, 238)



        panel_trial_2.Visible = False
        lnkBuyNow.Visible = False
        panel_trial_1.Text = "Elrodex BackOffice is not included in this ""free"" version. Once activated, you will have access to BackOffice (Administrator) section of the software where you can add products, retrieve reports, end of day etc.."


    End Sub

End Class
