' Handles the main form's table-option buttons: sending course "away" messages to kitchen
' printers, listing the away log, printing a table's bill, opening the cash drawer and switching
' views. Each click handler first checks barcodeFlag, and when it is 1 the click is passed to
' enterKeyPressed and nothing else runs. The three away handlers follow the same order: require
' login, clear sendLogs, prime frmAwayLogs, show view 8, and continue only if sendLogs is 1
' afterwards. They then check the table number, build the message, write an away log, print, hide
' the options panel and show the floor map. Bill printing goes through doPrintNow, which reads the
' selected table's orders and hands one receipt to Common.doPrint.
Imports System.IO
Imports System.Threading
Imports ADODB
Imports jalraTix.Common
Imports jalraTix.DTO.Printing
Imports jalraTix.DAO.Printing
Imports jalraTix.DAO.Order
Imports jalraTix.DTO.Order
Imports jalraTix.BL
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Management

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub lnkUnprintedOrders_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUnprintedOrders.LinkClicked
        ' While barcodeFlag is 1, a click acts like the Enter key so a pending barcode entry is
        ' finished instead. Every handler below starts with this same check.
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            ' The search form reads this flag, so it is set before view 4 is shown.
            frmSearch.isUnprintedOrders = 1
            hideThenShow(4)
        End If
    End Sub

    Private Sub btnNoSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoSale.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            ' View 7 is shown first, then the drawer is opened, and then the options are shown
            ' again.
            hideThenShow(7)
            Common.mainFunctions.opendrawer()
            showOptions()
        End If
    End Sub

    Private Sub btnAwayEntree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAwayEntree.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            ' Without a login, the handler stores a value (4 here, 5 for mains, 6 for dessert, 7
            ' for logs) in goBackAfterLogin and shows the login screen. Nothing is sent or printed
            ' in that case.
            If Constants.isLoggedIn = 0 Then
                goBackAfterLogin = 4
                showLogin()
            Else
                ' sendLogs is cleared before view 8 is shown and is read only afterwards. Printing
                ' therefore happens only if something during that step sets it to 1, and a stale 1
                ' from an earlier send cannot carry over.
                sendLogs = 0
                frmAwayLogs.TableTakeawaySelected = TableTakeawaySelected
                frmAwayLogs.theMessage = "Send Entree Away!"
                hideThenShow(8)
                If sendLogs = 1 Then
                    ' The accepted table numbers are 1 to 50 and anything above 100. For example,
                    ' 30 and 120 pass, while 0 and 75 get the "no tables" message.
                    If (TableTakeawaySelected > 0 And TableTakeawaySelected <= 50) Or (TableTakeawaySelected > 100) Then
                        Dim myListPrintOrder As New List(Of printOrderSmallDTO)
                        ' With no main printer name configured, nothing is printed or logged. The
                        ' panel is still hidden and the floor map shown.
                        If Constants.optionsDTO.T_printerNameProperty.Trim.Length > 0 Then
                            ' Code 1 asks printAwayMessage for the entree message; mains uses 2
                            ' and dessert uses 3. The table label has the same "TABLE: " form that
                            ' the log entry stores.
                            myListPrintOrder = Common.mainFunctions.printAwayMessage(1, "TABLE: " & getTableName(TableTakeawaySelected))
                            printController.receiptToPrintNetwork = myListPrintOrder
                            ' The log insert sits in its own Try with an empty Catch, so a failed
                            ' insert does not stop the kitchen print that follows.
                            Try
                                Dim logsObject As New awayLogsDTO
                                Dim logsDAO As New DAO.Order.orderDAOImpl
                                logsObject.t_staffProperty = frmMain.theStaffName
                                logsObject.t_messageProperty = "**** Entree Away ****"
                                logsObject.t_tableProperty = "TABLE: " & getTableName(TableTakeawaySelected)

                                logsDAO.addAwayLog(logsObject)


                            Catch ex As Exception
                            End Try
                            ' printReceipt_DTO must be set before each printReceipt_Kitchen call,
                            ' because that call prints whatever list is currently assigned. Index
                            ' 0 is the main kitchen printer.
                            Common.doPrint.printReceipt_DTO = myListPrintOrder
                            Common.doPrint.printReceipt_Kitchen(0)
                        End If
                    Else
                        frmInformation.lblInformation.Text = "No tables were selected! Contact Elrodex POS Systems"
                        frmInformation.ShowDialog()
                    End If

                    ' Moving the panel far outside the form takes it off the visible area. The
                    ' floor map is then shown in its place.
                    xPanel_TableOptions.Location = New System.Drawing.Point(5000, 5000)
                    showFloorMap()

                End If

            End If
        End If

    End Sub

    Private Sub btnAwayMains_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAwayMains.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If Constants.isLoggedIn = 0 Then
                goBackAfterLogin = 5
                showLogin()
            Else
                sendLogs = 0
                frmAwayLogs.TableTakeawaySelected = TableTakeawaySelected
                frmAwayLogs.theMessage = "Send Mains Away!"
                hideThenShow(8)
                If sendLogs = 1 Then
                    If (TableTakeawaySelected > 0 And TableTakeawaySelected <= 50) Or (TableTakeawaySelected > 100) Then
                        Dim myListPrintOrder As New List(Of printOrderSmallDTO)
                        If Constants.optionsDTO.T_printerNameProperty.Trim.Length > 0 Then
                            myListPrintOrder = Common.mainFunctions.printAwayMessage(2, "TABLE: " & getTableName(TableTakeawaySelected))
                            ' The network receipt list is loaded here, so any printController
                            ' dialog opened later in this handler prints these lines.
                            printController.receiptToPrintNetwork = myListPrintOrder
                            Try
                                Dim logsObject As New awayLogsDTO
                                Dim logsDAO As New DAO.Order.orderDAOImpl
                                logsObject.t_staffProperty = frmMain.theStaffName
                                logsObject.t_messageProperty = "**** Mains Away ****"
                                logsObject.t_tableProperty = "TABLE: " & getTableName(TableTakeawaySelected)

                                logsDAO.addAwayLog(logsObject)


                            Catch ex As Exception
                            End Try
                            Common.doPrint.printReceipt_DTO = myListPrintOrder
                            Common.doPrint.printReceipt_Kitchen(0)

                            Try

                                ' Only for one specific business name, the same message is sent
                                ' again through printController on away printer 1 (form 9).
                                ' printerIDForAway is set back to 0 afterwards so later prints do
                                ' not use it.
                                If Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("TROVATA") Then
                                    printController.printerIDForAway = 1
                                    printController.formNumber = 9
                                    printController.ShowDialog()
                                    printController.printerIDForAway = 0

                                End If
                            Catch ex As Exception
                            End Try

                            Try

                                ' The same extra print goes to away printer 2 when the business
                                ' name matches a different value. Each check has its own Try, so a
                                ' failure in the first does not skip the second.
                                If Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("DISTILLERY WOODFIRE") Then
                                    printController.printerIDForAway = 2
                                    printController.formNumber = 9
                                    printController.ShowDialog()
                                    printController.printerIDForAway = 0

                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    Else
                        frmInformation.lblInformation.Text = "No tables were selected! Contact Elrodex POS Systems"
                        frmInformation.ShowDialog()
                    End If

                    xPanel_TableOptions.Location = New System.Drawing.Point(5000, 5000)
                    showFloorMap()

                End If
            End If
        End If

    End Sub

    Private Sub btnAwayDessert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAwayDessert.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If Constants.isLoggedIn = 0 Then
                goBackAfterLogin = 6
                showLogin()
            Else
                sendLogs = 0
                frmAwayLogs.TableTakeawaySelected = TableTakeawaySelected
                frmAwayLogs.theMessage = "Send Dessert Away!"
                hideThenShow(8)
                If sendLogs = 1 Then
                    If (TableTakeawaySelected > 0 And TableTakeawaySelected <= 50) Or (TableTakeawaySelected > 100) Then
                        Dim myListPrintOrder As New List(Of printOrderSmallDTO)
                        If Constants.optionsDTO.T_printerNameProperty.Trim.Length > 0 Then
                            myListPrintOrder = Common.mainFunctions.printAwayMessage(3, "TABLE: " & getTableName(TableTakeawaySelected))
                            printController.receiptToPrintNetwork = myListPrintOrder
                            Try
                                Dim logsObject As New awayLogsDTO
                                Dim logsDAO As New DAO.Order.orderDAOImpl
                                logsObject.t_staffProperty = frmMain.theStaffName
                                logsObject.t_messageProperty = "**** Dessert Away ****"
                                logsObject.t_tableProperty = "TABLE: " & getTableName(TableTakeawaySelected)

                                logsDAO.addAwayLog(logsObject)


                            Catch ex As Exception
                            End Try

                            Try
                                ' The dessert message goes to every extra printer whose routing
                                ' option contains DESSERT, using indices 1 to 7 in a fixed order.
                                ' After that it always goes to printer 0, so one docket can print
                                ' on several printers.
                                If Constants.optionsDTO.T_sentToPrinterBarProperty.ToUpper.Contains("DESSERT") Then
                                    Common.doPrint.printReceipt_DTO = myListPrintOrder
                                    Common.doPrint.printReceipt_Kitchen(1)
                                End If

                                If Constants.optionsDTO.T_sentToPrinterPizzaProperty.ToUpper.Contains("DESSERT") Then
                                    Common.doPrint.printReceipt_DTO = myListPrintOrder
                                    Common.doPrint.printReceipt_Kitchen(2)
                                End If

                                If Constants.optionsDTO.t_printerAProperty.ToUpper.Contains("DESSERT") Then
                                    Common.doPrint.printReceipt_DTO = myListPrintOrder
                                    Common.doPrint.printReceipt_Kitchen(3)
                                End If
                                If Constants.optionsDTO.t_printerBProperty.ToUpper.Contains("DESSERT") Then
                                    Common.doPrint.printReceipt_DTO = myListPrintOrder
                                    Common.doPrint.printReceipt_Kitchen(4)
                                End If
                                If Constants.optionsDTO.t_printerCProperty.ToUpper.Contains("DESSERT") Then
                                    Common.doPrint.printReceipt_DTO = myListPrintOrder
                                    Common.doPrint.printReceipt_Kitchen(5)
                                End If
                                If Constants.optionsDTO.t_printerDProperty.ToUpper.Contains("DESSERT") Then
                                    Common.doPrint.printReceipt_DTO = myListPrintOrder
                                    Common.doPrint.printReceipt_Kitchen(6)
                                End If
                                If Constants.optionsDTO.t_printerEProperty.ToUpper.Contains("DESSERT") Then
                                    Common.doPrint.printReceipt_DTO = myListPrintOrder
                                    Common.doPrint.printReceipt_Kitchen(7)
                                End If
                                Common.doPrint.printReceipt_DTO = myListPrintOrder
                                Common.doPrint.printReceipt_Kitchen(0)
                                Try
                                    If Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("TROVATA") Then
                                        printController.printerIDForAway = 1
                                        printController.formNumber = 9
                                        printController.ShowDialog()
                                        printController.printerIDForAway = 0

                                    End If
                                Catch ex As Exception
                                End Try
                                ' A second marker in any of the seven routing options turns on an
                                ' extra docket. It is printed only when the table's items include
                                ' one of the listed banquet names.
                                If Constants.optionsDTO.T_sentToPrinterBarProperty.ToUpper.Contains("ARGILI") _
                                    Or Constants.optionsDTO.T_sentToPrinterPizzaProperty.ToUpper.Contains("ARGILI") _
                                    Or Constants.optionsDTO.t_printerAProperty.ToUpper.Contains("ARGILI") _
                                    Or Constants.optionsDTO.t_printerBProperty.ToUpper.Contains("ARGILI") _
                                    Or Constants.optionsDTO.t_printerCProperty.ToUpper.Contains("ARGILI") _
                                    Or Constants.optionsDTO.t_printerDProperty.ToUpper.Contains("ARGILI") _
                                    Or Constants.optionsDTO.t_printerEProperty.ToUpper.Contains("ARGILI") Then

                                    Dim orderList As New List(Of orderItemsDTO)
                                    Dim orderDao As New DAO.Order.orderDAOImpl
                                    Dim isArgili As Integer = 0
                                    ' The table's current items are loaded, and the loop stops at
                                    ' the first item whose description contains any of the five
                                    ' banquet phrases.
                                    orderList = orderDao.getOrderItemsByTable(getTableName(TableTakeawaySelected))
                                    For x = 0 To orderList.Count - 1
                                        If orderList(x).t_dscaProperty.ToUpper.Contains("DOWNTOWN BANQUET") _
                                            Or orderList(x).t_dscaProperty.ToUpper.Contains("DOWNTOWN SEAFOOD BANQUET") _
                                            Or orderList(x).t_dscaProperty.ToUpper.Contains("DOWNTOWN MIXED GRILL BANQUET") _
                                            Or orderList(x).t_dscaProperty.ToUpper.Contains("DOWNTOWN STANDARD BANQUET") _
                                            Or orderList(x).t_dscaProperty.ToUpper.Contains("DOWNTOWN MEZZA BANQUET") Then
                                            isArgili = 1
                                            Exit For
                                        End If
                                    Next
                                    If isArgili = 1 Then
                                        Dim emptyOrderList As New List(Of printOrderSmallDTO)


                                        ' The shared list is emptied first and then replaced with
                                        ' the freshly built message.
                                        printController.receiptToPrintNetwork = emptyOrderList


                                        myListPrintOrder = Common.mainFunctions.printAwayMessage(3, "TABLE: " & getTableName(TableTakeawaySelected))
                                        ' The first line of the away message is overwritten with a
                                        ' coffee line that carries the covers count. For example,
                                        ' 6 covers gives "Lebanese Coffee, Covers: 6". This needs
                                        ' printAwayMessage to return at least one line; an empty
                                        ' list throws and ends in the Catch below.
                                        myListPrintOrder(0).TheLineProperty = "Lebanese Coffee, Covers: " & CStr(orderDao.getCoversByTable("TABLE: " & getTableName(TableTakeawaySelected)))
                                        printController.receiptToPrintNetwork = myListPrintOrder

                                        ' Whichever routing option holds the marker, printerID
                                        ' ends up as 4. The seven checks differ only in which
                                        ' option they test.
                                        If Constants.optionsDTO.T_sentToPrinterBarProperty.ToUpper.Contains("ARGILI") Then
                                            printController.printerID = 4
                                        End If
                                        If Constants.optionsDTO.T_sentToPrinterPizzaProperty.ToUpper.Contains("ARGILI") Then
                                            printController.printerID = 4
                                        End If
                                        If Constants.optionsDTO.t_printerAProperty.ToUpper.Contains("ARGILI") Then
                                            printController.printerID = 4
                                        End If
                                        If Constants.optionsDTO.t_printerBProperty.ToUpper.Contains("ARGILI") Then
                                            printController.printerID = 4
                                        End If
                                        If Constants.optionsDTO.t_printerCProperty.ToUpper.Contains("ARGILI") Then
                                            printController.printerID = 4
                                        End If
                                        If Constants.optionsDTO.t_printerDProperty.ToUpper.Contains("ARGILI") Then
                                            printController.printerID = 4
                                        End If
                                        If Constants.optionsDTO.t_printerEProperty.ToUpper.Contains("ARGILI") Then
                                            printController.printerID = 4
                                        End If
                                        ' Form 14 is the coffee docket layout; printerID and
                                        ' receiptToPrintNetwork must be set before ShowDialog.
                                        printController.formNumber = 14
                                        printController.ShowDialog()
                                    End If
                                End If

                            Catch ex As Exception
                                ' Any exception inside this dessert block, including the print
                                ' calls, shows the report-runtime message and opens the download
                                ' location in the default browser.
                                MsgBox("It seems that Crystal Report isn't installed." & vbCrLf & "Click OK to download/intall Crystal Report and fix this problem." & vbCrLf & vbCrLf & " (A new browser will open location 'http://www.elrodex.example/downloads/files/CRRedist2008_x86.msi' and download file: 'CRRedist2008_x86.msi')")
                                Process.Start("http://www.elrodex.example/downloads/files/CRRedist2008_x86.msi")
                            End Try
                        End If
                    Else
                        ' The same message appears in all three away handlers when the table
                        ' number is outside the accepted ranges.
                        frmInformation.lblInformation.Text = "No tables were selected! Contact Elrodex POS Systems"
                        frmInformation.ShowDialog()
                    End If

                    xPanel_TableOptions.Location = New System.Drawing.Point(5000, 5000)
                    showFloorMap()

                End If
            End If
        End If


    End Sub

    Private Sub btnAwayLogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAwayLogs.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If Constants.isLoggedIn = 0 Then
                goBackAfterLogin = 7
                showLogin()
            Else
                Dim logsDAO As New DAO.Order.orderDAOImpl
                Dim logsList As New List(Of awayLogsDTO)
                ' Logs are requested for the table label from getFirstOrder of the selected table
                ' onward. The DAO decides which rows that covers.
                logsList = logsDAO.printAwayLogs("TABLE: " & getTableName(TableTakeawaySelected), logsDAO.getFirstOrder(TableTakeawaySelected))
                ' With no rows, the information view shows "No logs yet!" instead of an empty
                ' text.
                If logsList.Count = 0 Then
                    frmInformation.lblInformation.Text = "No logs yet!"
                    hideThenShow(1)
                Else
                    Dim myFinalString As String = ""
                    For x = 0 To logsList.Count - 1
                        ' Each log becomes one line of the form "staff: message at: time", with
                        ' the time in short format. Lines are joined with vbCrLf into a single
                        ' label text.
                        myFinalString = myFinalString & logsList(x).t_staffProperty & ": " & logsList(x).t_messageProperty & " at: " & FormatDateTime(logsList(x).t_dateProperty, DateFormat.ShortTime) & vbCrLf
                    Next
                    frmInformation.lblInformation.Text = myFinalString
                    hideThenShow(1)
                End If
            End If
        End If
    End Sub

    Private Sub btnShowFloor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowFloor.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            ' The people count is reset before the floor map is shown, so the next table selection
            ' starts from zero.
            numberOfPeople = 0
            showFloorMap()
        End If
    End Sub

    Private Sub btnPrintBill_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintBill.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            Dim orderDao As New DAO.Order.orderDAOImpl
            ' The print is recorded against the table label text before the receipt is built, even
            ' if printing later fails.
            orderDao.addToPrintLog(lblTableNumber.Text)
            ' For a fixed set of business names, printTip is 1, which is passed on to the receipt
            ' builders. Every other business prints with printTip 0. Both paths pass payOrView 1.
            If Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("BRIO PYRMONT") Or Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("ZIMZALA") Or Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("SAGRA") Or Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("BELGRAVE") Or Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("BAHBQ") Then
                doPrintNow(1, 1)
            Else
                doPrintNow(1, 0)
            End If

            ' The tables are repopulated after printing so the floor view reflects the new print
            ' log.
            populateTables()
        End If

    End Sub

    ''' <summary>
    ''' Builds and prints one bill for every order that getRestaurantTotalOrder returns for the
    ''' selected table. payOrView is used only when there are several orders. printTip is passed to
    ''' both receipt builders. When there are no orders, nothing is printed and myListPrint stays
    ''' Nothing.
    ''' </summary>
    Sub doPrintNow(ByVal payOrView As Integer, ByVal printTip As Integer)
        Dim orderDAOImpl As New orderDAOImpl
        Dim distinctOrderList As New List(Of paymentRestaurantDTO)
        distinctOrderList = orderDAOImpl.getRestaurantTotalOrder("TABLE: " & getTableName(TableTakeawaySelected), 0)
        Dim orderID_Paid As String = ""
        Dim myListPrint As List(Of printOrderSmallDTO) = Nothing
        ' With a single order, its partial-payment text and ID go straight to printSmallReceipt.
        If distinctOrderList.Count = 1 Then

            orderID_Paid = orderDAOImpl.returnPartialPayment(CInt(distinctOrderList(0).OrderIDProperty))
            myListPrint = mainFunctions.printSmallReceipt(CInt(distinctOrderList(0).OrderIDProperty), orderID_Paid, "", printTip)
        ElseIf distinctOrderList.Count > 1 Then
            Dim myOrderListInt As New List(Of Integer)
            Dim myInvoiceNumbers As String = ""

            For x = 0 To distinctOrderList.Count - 1
                Dim partialPayment As String = String.Empty

                ' The first order's payment text is taken as is, even if it is empty. Later orders
                ' append their text with ", " only when it is not empty. For example, orders with
                ' "", "P1" and "P2" give "P1" and then "P1, P2".
                If orderID_Paid = "" Then
                    orderID_Paid = orderDAOImpl.returnPartialPayment(CInt(distinctOrderList(x).OrderIDProperty))
                Else
                    partialPayment = orderDAOImpl.returnPartialPayment(CInt(distinctOrderList(x).OrderIDProperty))
                    If partialPayment <> "" Then
                        orderID_Paid = orderID_Paid & ", " & partialPayment
                    End If
                End If

                myOrderListInt.Add(CInt(distinctOrderList(x).OrderIDProperty))
                ' Invoice labels are joined with " , ", so orders 11 and 12 give "Inv#: 11 , Inv#:
                ' 12".
                If x = 0 Then
                    myInvoiceNumbers = "Inv#: " & distinctOrderList(x).OrderIDProperty
                Else
                    myInvoiceNumbers = myInvoiceNumbers & " , Inv#: " & distinctOrderList(x).OrderIDProperty
                End If
                ' For one business name, the label is reset to the first order on every pass, so
                ' only "Inv#: " and the first ID remain.
                If Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("ZIMZALA") Then
                    myInvoiceNumbers = "Inv#: " & distinctOrderList(0).OrderIDProperty
                End If
            Next
            ' All order IDs, the joined payment text and the invoice labels go to
            ' printMultiSmallReceipt, which returns the lines to print.
            myListPrint = mainFunctions.printMultiSmallReceipt(0, myOrderListInt, orderID_Paid, payOrView, myInvoiceNumbers, printTip)
        End If

        ' This check keeps the Nothing list from reaching the printer when the table had no
        ' orders.
        If distinctOrderList.Count > 0 Then
            Try
                Common.doPrint.printReceipt_DTO = myListPrint
                Common.doPrint.printReceipt()
            Catch ex As Exception
                ' If printing fails, the error view (view 0) is shown with its Cancel button
                ' hidden.
                frmError.btnCancel.Visible = False
                frmError.lblError.Text = "An error has occurred while trying to print your receipt!"
                hideThenShow(0)
            End Try
        End If

    End Sub


End Class
