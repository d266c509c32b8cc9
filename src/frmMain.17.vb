' Finishes a paid order on the main form. It runs on the UI thread, checks whether any payment was
' to an account, and if not prints the customer receipt and opens the cash drawer. It then sends
' the order to each configured printer slot, either as a network ticket with a kitchen-display log
' entry or through printToZebra. After printing it may offer the customer's usual orders, ask for
' a note on a negative discount, and show the change dialog. Finally it resets for a new order and
' either closes the form, stays on the order screen for takeaways, or shows the floor map and can
' reopen the same table to take its payment.
Imports System.Drawing.Printing
Imports jalraTix.Common
Imports jalraTix.Common.doPrint
Imports jalraTix.Common.mainFunctions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports Tyro.Integ.Message
Imports Tyro.Integ
Imports jalraTix.DAO.Order

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole after-payment sequence. It reads form-level state (eftposDTO, theNewOrderID,
    ''' givenProperty, optionsDTO, cartDTO, TableTakeawaySelected and others), so these must be
    ''' filled before it is called. Everything sits inside one outer Try with an empty Catch, so any
    ''' exception that escapes the inner blocks silently skips every later step, including
    ''' startNewOrder.
    ''' </summary>
    Public Sub openMeLogin()
        Try
            ' When called from a worker thread, the call is marshalled to the form's thread
            ' through the delOpenMeLogin delegate, which re-enters this same method. Invoke blocks
            ' until that UI-thread run has finished.
            If Me.InvokeRequired = True Then
                Me.Invoke(New delOpenMeLogin(AddressOf openMeLogin))
            Else
                ' Set to 1 when any payment line has the type "Account". That single flag decides
                ' whether the receipt, drawer and change dialog happen at all.
                Dim isAccount As Integer = 0
                Dim eftposTotalPayed As Double = 0.0
                ' Goes through every EFTPOS payment entry, adding its amount to eftposTotalPayed
                ' and marking an account payment when the type matches "Account" exactly, with
                ' case significant. An empty eftposDTO leaves isAccount at 0, so the order is
                ' treated as a normal sale.
                For i = 0 To eftposDTO.Count - 1 Step 1
                    eftposTotalPayed += eftposDTO(i).paymentTotalProperty
                    If eftposDTO(i).paymentTypeProperty = "Account" Then isAccount = 1
                Next


                ' Reused and overwritten by each printer slot below, so each block acts on the
                ' list built for its own slot.
                Dim printReceipt_DTO As New List(Of printOrderSmallDTO)

                ' Account orders get no customer receipt and no drawer opening; only the kitchen
                ' and bar routing below still happens for them.
                If isAccount = 0 Then
                    'PrintReceipt

                    Dim daoX As New orderDAOImpl
                    Dim printReceiptSmall_DTO As New List(Of printOrderSmallDTO)
                    Dim anEFTPacket As String
                    ' The receipt's payment text starts as what the order DAO returns for this
                    ' order, and EFTPOS details are appended to it.
                    anEFTPacket = daoX.getPaymentMethod(theNewOrderID, 1)
                    ' Terminal details are added under a fixed heading, then the shared
                    ' EFTPOSDetails is cleared, so the same terminal text is not printed on a
                    ' later order's receipt.
                    If Not EFTPOSDetails = "" Then
                        anEFTPacket = anEFTPacket & vbNewLine & vbNewLine & vbNewLine & "EFTPOS TRANS. DETAILS" & vbNewLine & "********************************" & vbNewLine & EFTPOSDetails & vbNewLine & vbNewLine
                        EFTPOSDetails = ""
                    End If
                    ' Builds the small receipt lines for this order from the payment text. The
                    ' list is placed in doPrint.printReceipt_DTO before printing because
                    ' printReceipt takes no arguments.
                    printReceiptSmall_DTO = printSmallReceipt(theNewOrderID, anEFTPacket, "", 0)
                    doPrint.printReceipt_DTO = printReceiptSmall_DTO

                    Try
                        ' The drawer opens in both branches; alwaysPrintProperty = 1 only adds the
                        ' paper receipt. A failure in the drawer or the printer is swallowed here,
                        ' so the printer routing below still runs.
                        If optionsDTO.alwaysPrintProperty = 1 Then
                            opendrawer()
                            doPrint.printReceipt()
                        Else
                            opendrawer()
                        End If
                    Catch ex As Exception

                    End Try


                End If


                '    'PrintReceipt
                Try

                    ' Each printer setting has a fixed slot: 0 kitchen, 1 bar, 2 pizza, 3 A, 4 B,
                    ' 5 C, 6 D, 7 E. The same slot number must go to printSmallReceiptNetwork,
                    ' printReceipt_Kitchen, addLog and printToZebra in each block. An empty
                    ' setting skips its slot entirely.
                    If optionsDTO.T_printerNameProperty.Trim.Length > 0 Then
                        ' Upper-casing makes the test case-insensitive, so "zebra label" and
                        ' "ZEBRA" both go to printToZebra. Any other non-empty name gets a network
                        ' kitchen ticket.
                        If (UCase(optionsDTO.T_printerNameProperty).ToString.Trim().Contains("ZEBRA") Or UCase(optionsDTO.T_printerNameProperty).ToString.Trim().Contains("ZEBRA1")) = False Then
                            ' givenProperty is a Double, so CDbl cannot throw here. The printer
                            ' calls catch their own errors, so a failed printer skips no other slot.
                            printReceipt_DTO = printSmallReceiptNetwork(0, theNewOrderID, "Customer Paid: " & String.Format("{0:C}", CDbl(givenProperty)), "", appendOrderItemsLastID, appendOrderItemsLastID_2)
                            ' The shared doPrint list is replaced for every slot, so the list left
                            ' in it after this method belongs to the last slot that printed.
                            doPrint.printReceipt_DTO = printReceipt_DTO
                            ' Only the kitchen and bar slots check isPrinterDisplay. A non-zero
                            ' value skips the paper ticket but still writes the display log below;
                            ' slots 2 to 7 always print paper.
                            If isPrinterDisplay(0) = 0 Then doPrint.printReceipt_Kitchen(0)

                            Try
                                ' Reading element 0 of an empty list throws; the inner Catch
                                ' absorbs that, so the log is skipped and later slots still run. A
                                ' blank TheLineProperty means nothing was routed to this slot, so
                                ' no display entry is written.
                                If printReceipt_DTO(0).TheLineProperty.Trim <> "" Then
                                    Dim dao As New DAO.KitchenDisplay.kitchenDisplayDAOImpl
                                    Dim newDTO As New DTO.KitchenDisplay.kitchenDisplayDTO

                                    ' The display entry is built from the first receipt line: its
                                    ' date, its notes as the table name, its item text, plus the
                                    ' order ID and staff name.
                                    newDTO.dateSentProperty = printReceipt_DTO(0).T_dateProperty

                                    newDTO.tableNameProperty = printReceipt_DTO(0).T_notesProperty
                                    newDTO.orderItemsProperty = printReceipt_DTO(0).TheLineProperty
                                    newDTO.orderIDProperty = theNewOrderID
                                    newDTO.staffNameProperty = theStaffName

                                    ' The second argument must be the same slot number used for
                                    ' printSmallReceiptNetwork and printReceipt_Kitchen in this
                                    ' block.
                                    dao.addLog(newDTO, 0)
                                End If
                            Catch ex As Exception

                            End Try
                        Else
                            ' Zebra printers take the slot's output through printToZebra, and no
                            ' kitchen-display log entry is written on this branch.
                            Call printToZebra(0)
                        End If
                    End If
                    If optionsDTO.T_sentToPrinterBarProperty.Trim.Length > 0 Then
                        If (UCase(optionsDTO.T_sentToPrinterBarProperty).ToString.Trim().Contains("ZEBRA") Or UCase(optionsDTO.T_sentToPrinterBarProperty).ToString.Trim().Contains("ZEBRA1")) = False Then
                            ' Same sequence as the kitchen slot, with slot 1 passed to every call.
                            printReceipt_DTO = printSmallReceiptNetwork(1, theNewOrderID, "Customer Paid: " & String.Format("{0:C}", CDbl(givenProperty)), "", appendOrderItemsLastID, appendOrderItemsLastID_2)
                            doPrint.printReceipt_DTO = printReceipt_DTO
                            If isPrinterDisplay(1) = 0 Then doPrint.printReceipt_Kitchen(1)


                            Try
                                If printReceipt_DTO(0).TheLineProperty.Trim <> "" Then
                                    Dim dao As New DAO.KitchenDisplay.kitchenDisplayDAOImpl
                                    Dim newDTO As New DTO.KitchenDisplay.kitchenDisplayDTO

                                    newDTO.dateSentProperty = printReceipt_DTO(0).T_dateProperty

                                    newDTO.tableNameProperty = printReceipt_DTO(0).T_notesProperty
                                    newDTO.orderItemsProperty = printReceipt_DTO(0).TheLineProperty
                                    newDTO.orderIDProperty = theNewOrderID
                                    newDTO.staffNameProperty = theStaffName

                                    dao.addLog(newDTO, 1)
                                End If
                            Catch ex As Exception

                            End Try
                        Else
                            Call printToZebra(1)
                        End If
                    End If
                    If optionsDTO.T_sentToPrinterPizzaProperty.Trim.Length > 0 Then
                        ' The pizza slot has no isPrinterDisplay check, so a paper ticket is
                        ' always sent to it.
                        If (UCase(optionsDTO.T_sentToPrinterPizzaProperty).ToString.Trim().Contains("ZEBRA") Or UCase(optionsDTO.T_sentToPrinterPizzaProperty).ToString.Trim().Contains("ZEBRA1")) = False Then
                            printReceipt_DTO = printSmallReceiptNetwork(2, theNewOrderID, "Customer Paid: " & String.Format("{0:C}", CDbl(givenProperty)), "", appendOrderItemsLastID, appendOrderItemsLastID_2)
                            doPrint.printReceipt_DTO = printReceipt_DTO
                            ' Always printed, whatever the kitchen-display setting for this slot.
                            doPrint.printReceipt_Kitchen(2)

                            Try
                                If printReceipt_DTO(0).TheLineProperty.Trim <> "" Then
                                    Dim dao As New DAO.KitchenDisplay.kitchenDisplayDAOImpl
                                    Dim newDTO As New DTO.KitchenDisplay.kitchenDisplayDTO

                                    newDTO.dateSentProperty = printReceipt_DTO(0).T_dateProperty

                                    newDTO.tableNameProperty = printReceipt_DTO(0).T_notesProperty
                                    newDTO.orderItemsProperty = printReceipt_DTO(0).TheLineProperty
                                    newDTO.orderIDProperty = theNewOrderID
                                    newDTO.staffNameProperty = theStaffName

                                    dao.addLog(newDTO, 2)
                                End If
                            Catch ex As Exception

                            End Try
                        Else
                            Call printToZebra(2)
                        End If
                    End If
                    If optionsDTO.t_printerAProperty.Trim.Length > 0 Then
                        ' Printer A uses the same two-substring test as the first three slots.
                        If (UCase(optionsDTO.t_printerAProperty).ToString.Trim().Contains("ZEBRA") Or UCase(optionsDTO.t_printerAProperty).ToString.Trim().Contains("ZEBRA1")) = False Then
                            printReceipt_DTO = printSmallReceiptNetwork(3, theNewOrderID, "Customer Paid: " & String.Format("{0:C}", CDbl(givenProperty)), "", appendOrderItemsLastID, appendOrderItemsLastID_2)
                            doPrint.printReceipt_DTO = printReceipt_DTO
                            doPrint.printReceipt_Kitchen(3)

                            Try
                                If printReceipt_DTO(0).TheLineProperty.Trim <> "" Then
                                    Dim dao As New DAO.KitchenDisplay.kitchenDisplayDAOImpl
                                    Dim newDTO As New DTO.KitchenDisplay.kitchenDisplayDTO

                                    newDTO.dateSentProperty = printReceipt_DTO(0).T_dateProperty

                                    newDTO.tableNameProperty = printReceipt_DTO(0).T_notesProperty
                                    newDTO.orderItemsProperty = printReceipt_DTO(0).TheLineProperty
                                    newDTO.orderIDProperty = theNewOrderID
                                    newDTO.staffNameProperty = theStaffName

                                    dao.addLog(newDTO, 3)
                                End If
                            Catch ex As Exception

                            End Try
                        Else
                            Call printToZebra(3)
                        End If
                    End If
                    'do printer b
                    If optionsDTO.t_printerBProperty.Trim.Length > 0 Then
                        ' Only "ZEBRA" is tested here. Any name containing "ZEBRA1" also contains
                        ' "ZEBRA", so the outcome is the same as the two-part test above.
                        If UCase(optionsDTO.t_printerBProperty).ToString.Trim().Contains("ZEBRA") = False Then
                            printReceipt_DTO = printSmallReceiptNetwork(4, theNewOrderID, "Customer Paid: " & String.Format("{0:C}", CDbl(givenProperty)), "", appendOrderItemsLastID, appendOrderItemsLastID_2)
                            doPrint.printReceipt_DTO = printReceipt_DTO
                            doPrint.printReceipt_Kitchen(4)


                            Try
                                If printReceipt_DTO(0).TheLineProperty.Trim <> "" Then
                                    Dim dao As New DAO.KitchenDisplay.kitchenDisplayDAOImpl
                                    Dim newDTO As New DTO.KitchenDisplay.kitchenDisplayDTO

                                    newDTO.dateSentProperty = printReceipt_DTO(0).T_dateProperty

                                    newDTO.tableNameProperty = printReceipt_DTO(0).T_notesProperty
                                    newDTO.orderItemsProperty = printReceipt_DTO(0).TheLineProperty
                                    newDTO.orderIDProperty = theNewOrderID
                                    newDTO.staffNameProperty = theStaffName

                                    dao.addLog(newDTO, 4)
                                End If
                            Catch ex As Exception

                            End Try
                        Else
                            Call printToZebra(4)
                        End If
                    End If
                    If optionsDTO.t_printerCProperty.Trim.Length > 0 Then
                        If UCase(optionsDTO.t_printerCProperty).ToString.Trim().Contains("ZEBRA") = False Then

                            ' Slot 5 is printer C; the number must match the addLog and
                            ' printToZebra calls in this block.
                            printReceipt_DTO = printSmallReceiptNetwork(5, theNewOrderID, "Customer Paid: " & String.Format("{0:C}", CDbl(givenProperty)), "", appendOrderItemsLastID, appendOrderItemsLastID_2)
                            doPrint.printReceipt_DTO = printReceipt_DTO
                            doPrint.printReceipt_Kitchen(5)

                            Try
                                If printReceipt_DTO(0).TheLineProperty.Trim <> "" Then
                                    Dim dao As New DAO.KitchenDisplay.kitchenDisplayDAOImpl
                                    Dim newDTO As New DTO.KitchenDisplay.kitchenDisplayDTO

                                    newDTO.dateSentProperty = printReceipt_DTO(0).T_dateProperty

                                    newDTO.tableNameProperty = printReceipt_DTO(0).T_notesProperty
                                    newDTO.orderItemsProperty = printReceipt_DTO(0).TheLineProperty
                                    newDTO.orderIDProperty = theNewOrderID
                                    newDTO.staffNameProperty = theStaffName

                                    dao.addLog(newDTO, 5)
                                End If
                            Catch ex As Exception

                            End Try
                        Else
                            Call printToZebra(5)
                        End If
                    End If
                    If optionsDTO.t_printerDProperty.Trim.Length > 0 Then
                        If UCase(optionsDTO.t_printerDProperty).ToString.Trim().Contains("ZEBRA") = False Then

                            ' Slot 6 is printer D.
                            printReceipt_DTO = printSmallReceiptNetwork(6, theNewOrderID, "Customer Paid: " & String.Format("{0:C}", CDbl(givenProperty)), "", appendOrderItemsLastID, appendOrderItemsLastID_2)
                            doPrint.printReceipt_DTO = printReceipt_DTO
                            doPrint.printReceipt_Kitchen(6)

                            Try
                                If printReceipt_DTO(0).TheLineProperty.Trim <> "" Then
                                    Dim dao As New DAO.KitchenDisplay.kitchenDisplayDAOImpl
                                    Dim newDTO As New DTO.KitchenDisplay.kitchenDisplayDTO

                                    newDTO.dateSentProperty = printReceipt_DTO(0).T_dateProperty

                                    newDTO.tableNameProperty = printReceipt_DTO(0).T_notesProperty
                                    newDTO.orderItemsProperty = printReceipt_DTO(0).TheLineProperty
                                    newDTO.orderIDProperty = theNewOrderID
                                    newDTO.staffNameProperty = theStaffName

                                    dao.addLog(newDTO, 6)
                                End If
                            Catch ex As Exception

                            End Try
                        Else
                            Call printToZebra(6)
                        End If
                    End If
                    If optionsDTO.t_printerEProperty.Trim.Length > 0 Then
                        If UCase(optionsDTO.t_printerEProperty).ToString.Trim().Contains("ZEBRA") = False Then

                            ' Slot 7 is printer E, the last slot; once it finishes, control moves
                            ' on to the customer and discount steps.
                            printReceipt_DTO = printSmallReceiptNetwork(7, theNewOrderID, "Customer Paid: " & String.Format("{0:C}", CDbl(givenProperty)), "", appendOrderItemsLastID, appendOrderItemsLastID_2)
                            doPrint.printReceipt_DTO = printReceipt_DTO
                            doPrint.printReceipt_Kitchen(7)

                            Try
                                If printReceipt_DTO(0).TheLineProperty.Trim <> "" Then
                                    Dim dao As New DAO.KitchenDisplay.kitchenDisplayDAOImpl
                                    Dim newDTO As New DTO.KitchenDisplay.kitchenDisplayDTO

                                    newDTO.dateSentProperty = printReceipt_DTO(0).T_dateProperty

                                    newDTO.tableNameProperty = printReceipt_DTO(0).T_notesProperty
                                    newDTO.orderItemsProperty = printReceipt_DTO(0).TheLineProperty
                                    newDTO.orderIDProperty = theNewOrderID
                                    newDTO.staffNameProperty = theStaffName

                                    dao.addLog(newDTO, 7)
                                End If
                            Catch ex As Exception

                            End Try
                        Else
                            Call printToZebra(7)
                        End If
                    End If

                Catch ex As Exception

                End Try
                '    'PrintReceipt


                If Constants.isServer = 0 Then
                    ' The usual-orders screen is considered only on a non-server terminal, for a
                    ' customer ID above 1001 whose order was not itself placed as a usual. For
                    ' example, customer 1002 with isUsual 0 qualifies, while 1001 does not.
                    If customerID > 1001 And isUsual = 0 Then
                        Dim cusDao As New DAO.Customer.CustomerDAOImpl
                        ' The screen opens only when the customer DAO reports at least one usual
                        ' order. The frmUsual fields are set before hideThenShow(2) so the screen
                        ' sees this customer and order.
                        If cusDao.anyUsuals > 0 Then
                            frmUsual.customerName = btnMyCustomer.Text
                            frmUsual.customerID = customerID
                            frmUsual.orderID = theNewOrderID
                            hideThenShow(2)
                        Else
                            'no usual ordering as yet
                        End If
                    End If
                End If


                If optionsDTO.staffDiscountNoteProperty = 1 Then
                    ' A negative value in txtDiscount triggers the note. A non-numeric value makes
                    ' CDbl throw, which ends up in the outer Catch and skips the change dialog and
                    ' order reset.
                    If CDbl(txtDiscount.Text) < 0 Then
                        Dim patFound = 0
                        ' The search stops at the first cart line whose product text contains "
                        ' per/Kg.". If any such line is found, no discount note is asked for. For
                        ' example, a cart holding "Ham per/Kg." skips the prompt even with a
                        ' negative discount.
                        For i = 0 To cartDTO.Count - 1 Step 1
                            If cartDTO(i).t_productProperty.Contains(" per/Kg.") Then
                                patFound = 1
                                Exit For
                            End If
                        Next
                        If patFound = 0 Then
                            ' discountNote is cleared before hideThenShow(3), so anything left in
                            ' it afterwards came from that screen. If it is still empty, the
                            ' placeholder "** no note **" is stored, so every qualifying order
                            ' gets some note.
                            discountNote = ""
                            hideThenShow(3)

                            If discountNote = "" Then discountNote = "** no note **"
                            Dim orderDao As New orderDAOImpl
                            orderDao.addDiscountNotesToOrder(theNewOrderID, discountNote)
                        End If
                    End If
                End If

                Try

                    ' appendOrderItemsLastID is reset only after every printer slot has used it,
                    ' so moving this reset earlier would change what the slot tickets contain.
                    lblLastOrderTotal.Text = String.Format("{0:C}", givenProperty)
                    appendOrderItemsLastID = 0

                Catch ex As Exception

                End Try
                ' The change dialog is tied to the same non-account condition as the receipt.
                If isAccount = 0 Then
                    frmChangeSimple.orderID = theNewOrderID
                    'determine whether to print a change folder OR NOT
                    If optionsDTO.alwaysPrintProperty = 1 Then
                        ' With alwaysPrint on, the dialog appears only when the change is not
                        ' zero; for example, "0.00" gives 0 and no dialog. With alwaysPrint off,
                        ' it appears every time, even for zero change.
                        If CDbl(txtChange.Text) <> 0 Then
                            'PRINT A CHANGE FOLDER
                            lblChange.Text = txtChange.Text
                            frmChangeSimple.lblChange.Text = String.Format("{0:C}", lblChange.Text)
                            ' ShowDialog is modal, so the reset and navigation below wait until
                            ' the change dialog is closed.
                            frmChangeSimple.ShowDialog()
                        End If
                    Else

                        'PRINT A CHANGE FOLDER
                        lblChange.Text = txtChange.Text
                        frmChangeSimple.lblChange.Text = String.Format("{0:C}", lblChange.Text)
                        frmChangeSimple.ShowDialog()
                    End If
                End If


                ' Numbers 51 to 100 are takeaways. After the reset, the form closes when
                ' reLogoutProperty is 1 and otherwise stays ready for the next order; the floor
                ' map is never shown.
                If TableTakeawaySelected > 50 And TableTakeawaySelected < 101 Then
                    'TAKEAWAY - so don't show the furniture (floormap) screen
                    If optionsDTO.reLogoutProperty = 1 Then
                        startNewOrder()
                        Close()
                    Else

                        startNewOrder()

                    End If
                Else
                    ' The paid table's number is kept before startNewOrder and showFloorMap run,
                    ' because the button lookup below depends on it.
                    Dim currTable As Integer = TableTakeawaySelected
                    startNewOrder()
                    showFloorMap()


                    ' The flag is cleared before the clicks below, so the reopen-and-pay step
                    ' happens once for this order.
                    If sendOrderThenPay = 1 Then
                        sendOrderThenPay = 0
                        Dim btnXX As New Button
                        ' Tables 1 to 50 and 101 to 150 map to the buttons tblN; for example, 105
                        ' selects tbl105. Any other number leaves btnXX as the new Button created
                        ' above, which is not on the form. The If chain checks every line, but at
                        ' most one condition matches.
                        If currTable = 1 Then btnXX = tbl1
                        If currTable = 2 Then btnXX = tbl2
                        If currTable = 3 Then btnXX = tbl3
                        If currTable = 4 Then btnXX = tbl4
                        If currTable = 5 Then btnXX = tbl5
                        If currTable = 6 Then btnXX = tbl6
                        If currTable = 7 Then btnXX = tbl7
                        If currTable = 8 Then btnXX = tbl8
                        If currTable = 9 Then btnXX = tbl9
                        If currTable = 10 Then btnXX = tbl10
                        If currTable = 11 Then btnXX = tbl11
                        If currTable = 12 Then btnXX = tbl12
                        If currTable = 13 Then btnXX = tbl13
                        If currTable = 14 Then btnXX = tbl14
                        If currTable = 15 Then btnXX = tbl15
                        If currTable = 16 Then btnXX = tbl16
                        If currTable = 17 Then btnXX = tbl17
                        If currTable = 18 Then btnXX = tbl18
                        If currTable = 19 Then btnXX = tbl19
                        If currTable = 20 Then btnXX = tbl20
                        If currTable = 21 Then btnXX = tbl21
                        If currTable = 22 Then btnXX = tbl22
                        If currTable = 23 Then btnXX = tbl23
                        If currTable = 24 Then btnXX = tbl24
                        If currTable = 25 Then btnXX = tbl25
                        If currTable = 26 Then btnXX = tbl26
                        If currTable = 27 Then btnXX = tbl27
                        If currTable = 28 Then btnXX = tbl28
                        If currTable = 29 Then btnXX = tbl29
                        If currTable = 30 Then btnXX = tbl30
                        If currTable = 31 Then btnXX = tbl31
                        If currTable = 32 Then btnXX = tbl32
                        If currTable = 33 Then btnXX = tbl33
                        If currTable = 34 Then btnXX = tbl34
                        If currTable = 35 Then btnXX = tbl35
                        If currTable = 36 Then btnXX = tbl36
                        If currTable = 37 Then btnXX = tbl37
                        If currTable = 38 Then btnXX = tbl38
                        If currTable = 39 Then btnXX = tbl39
                        If currTable = 40 Then btnXX = tbl40

                        If currTable = 41 Then btnXX = tbl41
                        If currTable = 42 Then btnXX = tbl42
                        If currTable = 43 Then btnXX = tbl43
                        If currTable = 44 Then btnXX = tbl44
                        If currTable = 45 Then btnXX = tbl45
                        If currTable = 46 Then btnXX = tbl46
                        If currTable = 47 Then btnXX = tbl47
                        If currTable = 48 Then btnXX = tbl48
                        If currTable = 49 Then btnXX = tbl49
                        If currTable = 50 Then btnXX = tbl50

                        If currTable = 101 Then btnXX = tbl101
                        If currTable = 102 Then btnXX = tbl102
                        If currTable = 103 Then btnXX = tbl103
                        If currTable = 104 Then btnXX = tbl104
                        If currTable = 105 Then btnXX = tbl105
                        If currTable = 106 Then btnXX = tbl106
                        If currTable = 107 Then btnXX = tbl107
                        If currTable = 108 Then btnXX = tbl108
                        If currTable = 109 Then btnXX = tbl109
                        If currTable = 110 Then btnXX = tbl110
                        If currTable = 111 Then btnXX = tbl111
                        If currTable = 112 Then btnXX = tbl112
                        If currTable = 113 Then btnXX = tbl113
                        If currTable = 114 Then btnXX = tbl114
                        If currTable = 115 Then btnXX = tbl115
                        If currTable = 116 Then btnXX = tbl116
                        If currTable = 117 Then btnXX = tbl117
                        If currTable = 118 Then btnXX = tbl118
                        If currTable = 119 Then btnXX = tbl119
                        If currTable = 120 Then btnXX = tbl120
                        If currTable = 121 Then btnXX = tbl121
                        If currTable = 122 Then btnXX = tbl122
                        If currTable = 123 Then btnXX = tbl123
                        If currTable = 124 Then btnXX = tbl124
                        If currTable = 125 Then btnXX = tbl125
                        If currTable = 126 Then btnXX = tbl126
                        If currTable = 127 Then btnXX = tbl127
                        If currTable = 128 Then btnXX = tbl128
                        If currTable = 129 Then btnXX = tbl129
                        If currTable = 130 Then btnXX = tbl130
                        If currTable = 131 Then btnXX = tbl131
                        If currTable = 132 Then btnXX = tbl132
                        If currTable = 133 Then btnXX = tbl133
                        If currTable = 134 Then btnXX = tbl134
                        If currTable = 135 Then btnXX = tbl135
                        If currTable = 136 Then btnXX = tbl136
                        If currTable = 137 Then btnXX = tbl137
                        If currTable = 138 Then btnXX = tbl138
                        If currTable = 139 Then btnXX = tbl139
                        If currTable = 140 Then btnXX = tbl140
                        If currTable = 141 Then btnXX = tbl141
                        If currTable = 142 Then btnXX = tbl142
                        If currTable = 143 Then btnXX = tbl143
                        If currTable = 144 Then btnXX = tbl144
                        If currTable = 145 Then btnXX = tbl145
                        If currTable = 146 Then btnXX = tbl146
                        If currTable = 147 Then btnXX = tbl147
                        If currTable = 148 Then btnXX = tbl148
                        If currTable = 149 Then btnXX = tbl149
                        If currTable = 150 Then btnXX = tbl150

                        ' Clicking the table button reopens that table's order on the form. The
                        ' pay button is then clicked with dontAskForLoginAgain set to 1, and the
                        ' flag is put back to 0 right after that click returns.
                        btnXX.Focus()
                        btnXX.PerformClick()
                        dontAskForLoginAgain = 1
                        btnPayTableOrder.PerformClick()
                        dontAskForLoginAgain = 0
                    End If

                End If
            End If


        Catch ex As Exception
        End Try
    End Sub


End Class
