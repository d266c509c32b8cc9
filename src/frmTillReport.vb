' Runs the till session screen. On load it reads the till float from the local machine registry
' and shows it, enables the detailed sales export only for admins, and shows a link when tables or
' takeaways are unpaid. The float held in theFloat feeds the printed till reports and the count
' summary form. Closing a session asks for confirmation past any unpaid orders, records the latest
' order and payment IDs as a till record, then asks for a new float and writes it back to the same
' registry value that getFloat reads. Other dialogs are shown modally, with this form hidden
' around them.
Imports jalraTix.Common

Imports System.Drawing.Printing
Imports jalraTix.DAO.Order
Imports jalraTix.DAO.simplyTouchForTakeaway
Imports jalraTix.DAO.Printing
Imports jalraTix.DTO.SimplyTouchTill
Imports jalraTix.DTO.Order
Imports jalraTix.DTO.Printing
Imports Microsoft.Win32
Imports jalraTix.Common.Constants


Public Class frmTillReport
    ''' <summary>
    ''' Till float read by getFloat at load. It stays 0 when the registry value is missing, empty or
    ''' not numeric, and it is passed to the report printer and the summary form.
    ''' </summary>
    Dim theFloat As Double

    Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then  'ESC
            e.Handled = True
            ' Puts the main menu panel back 408 pixels left of the middle of screenSize, at a top
            ' of 63, before this form closes.
            frmMain.xPanel_Menu.Location = New Size(screenSize / 2 - 408, 63)
            Me.Close()
        End If
    End Sub

#Region "CLIENT CONTROL"
    Private Sub frmMaintainClients_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.F1 Then

        End If


    End Sub

    Private Sub frmMaintainClients_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub
#End Region

    Private Sub frmTillReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' getFloat must run before the label is set, because theFloat stays 0 until it does. The
        ' value is shown in the current culture's currency format.
        getFloat()
        lblFloat.Text = "Till Float: " + String.Format("{0:C}", theFloat)

        'If the current user is NOT an admin = then disable the total sales report button
        If isAdmin = 0 Then
            btnDetailed.Enabled = False
        Else
            btnDetailed.Enabled = True
        End If


        ' The link that lists open orders appears only when either count is above zero.
        Dim orderDAO As New orderDAOImpl()
        If (orderDAO.getOpenTableCount > 0) _
            Or _
           (orderDAO.getOpenTakeawayCount > 0) Then
            lnkOpenTables.Visible = True
        Else
            lnkOpenTables.Visible = False
        End If

        btnPrintReport.Select()
    End Sub

    Sub getFloat()
        'Purpose: Gets the Till Float from the registry
        Try
            Dim registrykey As RegistryKey
            Dim theFloat_str As String
            theFloat_str = "0"

            ' Opened read-only. If the key is absent this returns Nothing, GetValue below throws,
            ' and the inner catch falls back to "0".
            registrykey = Registry.LocalMachine.OpenSubKey("Software\POS Inc.", False)

            Try
                theFloat_str = registrykey.GetValue("tillFloat")

            Catch ex As Exception
                theFloat_str = "0"
            End Try


            ' A missing value arrives as Nothing, which VB compares equal to an empty string, so
            ' it also lands here. For example, "12.5" parses to 12.5, while a non-numeric string
            ' makes CDbl throw and gives 0.
            If theFloat_str = "" Or theFloat_str = "0" Then
                theFloat = 0
            Else
                Try
                    theFloat = CDbl(theFloat_str)
                Catch ex As Exception
                    theFloat = 0
                End Try

            End If

            ' When the key was absent this Close throws. The outer catch swallows it, and theFloat
            ' is already 0.
            registrykey.Close()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintReport.Click


        Dim strArray As List(Of String)
        strArray = New List(Of String)


        '#1 LOOK At WHATS BEEN SOLD AND GET DATA
        Dim advanced As Integer = 0
        If chkAdvanced.Checked = True Then advanced = 1
        ' The same report is built and printed twice, with mode 1 and then mode 2, opening the
        ' drawer before each print. advanced is 1 only when the checkbox is ticked.
        strArray = mainFunctions.printTillReport(advanced, theFloat, 1)

        mainFunctions.opendrawer()

        printController.receiptToPrintTill = strArray
        printController.formNumber = 8
        printController.ShowDialog()

        strArray = mainFunctions.printTillReport(advanced, theFloat, 2)

        mainFunctions.opendrawer()

        printController.receiptToPrintTill = strArray
        printController.formNumber = 8
        printController.ShowDialog()

    End Sub

    Sub printOnReceipt_Discount(ByVal theDTO As List(Of printStaffDiscountDTO))


        Try
            Dim strArray As List(Of String)

            strArray = New List(Of String)

            strArray.Add("")
            strArray.Add("")


            strArray.Add(invoiceDTO.t_businessNameProperty)
            ' Reads the first row before the loop, so an empty list throws here and the catch
            ' shows the error form instead of printing.
            strArray.Add(theDTO(0).CreatedByProperty)

            strArray.Add("Staff Discount Report")
            strArray.Add("================")


            Dim theData As String

            theData = ""

            For theCount = 0 To theDTO.Count - 1
                ' A single row carrying this exact name is treated as the no-data marker and
                ' replaced by a friendlier message. Otherwise each row is appended.
                If theDTO.Count = 1 And theDTO(theCount).t_nameProperty = "No data within timeframe!" Then

                    theData = "No records found. Try changing your timeframe?"

                Else

                    theData = theData + "Staff: " + theDTO(theCount).t_nameProperty + ", Inv #: " + theDTO(theCount).t_invProperty + ", Discount: " + theDTO(theCount).t_discountProperty + "\r\nDiscount Note: " + theDTO(theCount).t_noteProperty + "\r\n\r\n"
                End If
            Next theCount

            ' The total is read from the first row only, and no rows are summed here.
            theData = theData + "\r\n\r\n" + "TOTAL DISCOUNT: " + theDTO(0).t_discount_totalProperty + "\r\n\r\n"

            theData = theData + "Report Run: " + Format(Now, "dddd, dd MMM yyyy") + " at " + Now.ToString("HH:mm")

            strArray.Add("")
            strArray.Add(theData)


            printController.receiptToPrintTill = strArray
            printController.formNumber = 8
            printController.ShowDialog()

        Catch ex As Exception
            frmError.lblError.Text = "An error has occured?" + vbCrLf + vbCrLf + "Probably date/time settings."
            Me.Hide()
            frmError.ShowDialog()
            Me.Show()
            Exit Sub

        End Try


    End Sub


    Private Sub btnCloseSession_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseSession.Click

        Dim orderDAO1 As New orderDAOImpl()

        ' Each unpaid check shows a warning. A returnClick of 2 from the error form aborts the
        ' close, and any other value carries on.
        If orderDAO1.getOpenTakeawayCount > 0 Then
            frmError.lblError.Text = "There are some unpaid takeaway orders in the system." + vbCrLf + "Are you sure you wish to continue?"
            Me.Hide()
            frmError.ShowDialog()
            Me.Show()
            If frmError.returnClick = 2 Then Exit Sub
        End If

        If orderDAO1.getOpenTableCount() > 0 Then
            frmError.lblError.Text = "There are some unpaid tables in the system." + vbCrLf + "Are you sure you wish to continue?"
            Me.Hide()
            frmError.ShowDialog()
            Me.Show()
            If frmError.returnClick = 2 Then Exit Sub
        End If


        Me.Hide()
        ' Preset to 2 so that, unless the dialog changes it, the session stays open.
        frmQuestion.returnClick = 2
        frmQuestion.lblQuestion.Text = "You are about to close the Till Session! " & vbCrLf & vbCrLf & "Are you sure you wish to continue?"
        frmQuestion.ShowDialog()

        If frmQuestion.returnClick = 2 Then
            Me.Show()
            Exit Sub
        End If

        Dim sDAO As New DAO.simplyTouchForTakeaway.simplyTouchDAOImpl

        Dim lastOrder As Integer
        Dim lastPayment As Integer

        Dim myList As List(Of orderDTO)
        myList = New List(Of orderDTO)


        lastOrder = 0

        ' lastOrder takes only the first entry of the latest orders, because the loop exits on its
        ' first pass. It stays 0 when the list is empty.
        myList = orderDAO1.getLatestOrders()
        For i = 0 To myList.Count - 1
            lastOrder = myList(0).t_orderIDProperty
            Exit For
        Next

        lastPayment = orderDAO1.getLastPaymentID
        ' The till record is written before the new float is asked for, so the session is recorded
        ' as closed whatever happens in the float dialog.
        sDAO.insertTill(lastOrder, lastPayment)


        ' Reset to 0 so an earlier value is not reused. The registry is written unless the dialog
        ' leaves a negative value.
        frmTillFloat.tillFloat = 0 'assign the value
        frmTillFloat.ShowDialog()

        Me.Show()
        If frmTillFloat.tillFloat >= 0 Then
            'update the registry
            Dim registrykey As RegistryKey = Nothing
            Try
                registrykey = Registry.LocalMachine.OpenSubKey("Software\POS Inc.", True)
                registrykey.SetValue("tillFloat", frmTillFloat.tillFloat)
            Catch ex As Exception
                Me.Hide()
                frmInformation.lblInformation.Text = "The till float could not be saved."
                frmInformation.ShowDialog()
                Me.Show()
            Finally
                ' Closes the writable key in Finally so it is released even when SetValue fails.
                If registrykey IsNot Nothing Then registrykey.Close()
            End Try

        End If

        frmMain.showNumpad()


        Me.Close()


    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Me.Hide()
        frmHelp.theIndex = 12
        frmHelp.ShowDialog()
        Me.Show()
    End Sub

    Private Sub lnkOpenTables_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOpenTables.LinkClicked
        Dim OrderDAO As New DAO.simplyTouchForTakeaway.simplyTouchDAOImpl()
        ' Shows the open orders text returned by returnAllOpenOrders in an OK-only message box.
        MsgBox(OrderDAO.returnAllOpenOrders(), MsgBoxStyle.OkOnly)

    End Sub

    Private Sub btnHelpCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelpCount.Click

        ' The count summary is refused under the ja-JP culture. Other cultures have the current
        ' float passed on.
        If (Common.Constants.defaultCulture = "ja-JP") Then
            Me.Hide()
            frmInformation.lblInformation.Text = "This option is only available to Australian Customers!"
            frmInformation.ShowDialog()

            Me.Show()
            Exit Sub
        End If

        frmTillSummary.theFloat = theFloat
        frmTillSummary.ShowDialog()
    End Sub

    Private Sub btnDetailed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetailed.Click
        Dim osDAO As New DAO.simplyTouchForTakeaway.simplyTouchDAOImpl()
        Dim theTill As New tillDTO
        ' The export starts from the date stored with the last till record and runs to a fixed
        ' far-future end date.
        theTill = osDAO.getLastTill()

        Dim txtStartSearch As String
        Dim txtEndSearch As String

        'SET TIMEFRAME
        Dim osDAO1 As New DAO.simplyTouchForTakeaway.simplyTouchDAOImpl()
        ' getSQLDate runs a query that assigns a date literal. A result of 1 builds the start date
        ' month-first, and anything else builds it day-first.
        Dim mIndex = osDAO1.getSQLDate("DECLARE @dt DATETIME SET @dt = '1/31/2011' SELECT @dt as test")

        txtStartSearch = ""
        txtEndSearch = ""


        Dim theLast As Date
        theLast = theTill.t_dateProperty

        If mIndex = 1 Then
            txtStartSearch = Month(theLast) & "/" & theLast.Day & "/" & Year(theLast)
            txtEndSearch = "1/1/2100"


        Else
            txtStartSearch = theLast.Day & "/" & Month(theLast) & "/" & Year(theLast)
            txtEndSearch = "1/1/2100"


        End If

        Dim theTimeStart As String
        ' Times are appended so the range covers the start day from just after midnight through
        ' the end day's last second.
        theTimeStart = " 00:00:01 AM"

        Dim theTimeEnd As String
        theTimeEnd = " 11:59:59 PM"


        Dim pDAO As New printDAOImpl
        Dim myList As List(Of allTransactionsExcelDTO)
        myList = New List(Of allTransactionsExcelDTO)

        myList = pDAO.printAllTransactions(txtStartSearch + " " + theTimeStart, txtEndSearch + " " + theTimeEnd)

        Dim excelreport As New clsExcelReport

        ' Binding to the grid and opening the Excel report are both inside the Try, so any failure
        ' is ignored and no report appears.
        Try
            dgSales.DataSource = myList

            excelreport.openExcelReport(dgSales, False, True)

        Catch ex As Exception
            'no report to display
        End Try


    End Sub



End Class
