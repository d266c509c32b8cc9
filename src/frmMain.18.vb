' This partial form class resets the point-of-sale screen for a new order, runs startup checks,
' rounds totals to the nearest 5 cents, numbers takeaway orders, handles barcode input and loads a
' customer. showNumpad calls startNewOrder. That clears order and customer state, rebinds an empty
' cart grid and calls getNextTakeawayID, which calls setTableOrTakeaway to pick the payment
' buttons. checkAllOK sets the restaurant type from the registry and loads options and invoice
' details into Common.Constants, which startNewOrder and getNextTakeawayID read. Scanned input
' goes through enterKeyPressed to the search form or to populateCustomer, whose deliveryAdd1 later
' appears on Zebra labels from printToZebra.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Management
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends one Zebra label per cart line routed to the given printer, so a cart with three
    ''' matching lines makes three separate print calls, each with a one-element list.
    ''' </summary>
    Sub printToZebra(ByVal printerID As Integer)
        For k As Integer = 0 To cartDTO.Count - 1

            Dim theObject As New DAO.Product.ProductDAOImpl
            Dim getPrinterForProductList As New List(Of Integer)
            ' The product's printer list is indexed by printerID, so printerID must be a valid
            ' index into it or Item throws ArgumentOutOfRangeException.
            getPrinterForProductList = theObject.getPrinterForProduct(cartDTO(k).t_productIDProperty, cartDTO(k).t_productProperty)

            ' A value of 1 at the printer's index means the product prints there; any other value
            ' skips the line.
            If getPrinterForProductList.Item(printerID) = 1 Then
                Dim printOrderSmallDTO As New List(Of DTO.Printing.printOrderSmallDTO)
                Dim orderObject As New DTO.Printing.printOrderSmallDTO

                ' Walk-in orders have an empty deliveryAdd1 (populateCustomer and startNewOrder
                ' clear it), so the label falls back to the table or takeaway button text.
                If deliveryAdd1.Trim() = "" Then
                    orderObject.T_addressProperty = UCase(btnSelectTable.Text)
                Else
                    orderObject.T_addressProperty = UCase(deliveryAdd1)
                End If
                ' Builds the label line as quantity, "* " and product name, e.g. qty 2 of "Fish"
                ' gives "2* Fish". CRLF breaks in the name become LF only.
                orderObject.T_businessNameProperty = cartDTO(k).t_qtyProperty & "* " & cartDTO(k).t_productProperty.Replace(vbNewLine, vbLf)
                printOrderSmallDTO.Add(orderObject)
                Common.doPrint.printToZebraPrinter(printOrderSmallDTO, printerID)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Math.Truncate rounds toward zero, so 12.75 gives wholePart 12 and returns 0.75, and -3.4
    ''' gives wholePart -3 and returns -0.4.
    ''' </summary>
    Public Function SplitDecimal(ByVal number As Decimal, ByRef wholePart As Decimal) As Decimal
        wholePart = Math.Truncate(number)
        Return (number - wholePart)
    End Function

    ''' <summary>
    ''' Starts a new order first, then clears the staff fields so no one is signed in. It moves the
    ''' two login panels to their stored coordinates and pins btnEnd 105 pixels in from the right
    ''' edge of the primary screen.
    ''' </summary>
    Sub showNumpad()
        startNewOrder()
        theStaffID = 0
        theStaffName = 0
        Panel1_Login_New.Location = New Point(loginNewX, loginNewY)
        xPanel_LoginFirst.Location = New Point(loginFirstX, loginFirstY)
        btnEnd.Location = New Point(Screen.PrimaryScreen.Bounds.Width - 105, 5)

        ' Panels are hidden by parking them at (5000,5000), off any normal screen, rather than by
        ' Visible. Code that shows them again must move them back.
        x_Panel_popup.Location = New Point(5000, 5000)
        xPanel_Change.Location = New Point(5000, 5000)
        xPanel_covers.Location = New Point(5000, 5000)
        xPanel_Customer.Location = New Point(5000, 5000)
        xPanel_Customize.Location = New Point(5000, 5000)
        xPanel_Delivery.Location = New Point(5000, 5000)
        xPanel_Floor.Location = New Point(5000, 5000)
        xPanel_Login.Location = New Point(5000, 5000)
        xPanel_Options.Location = New Point(5000, 5000)
        xPanel_Pay.Location = New Point(5000, 5000)
        xPanel_PayTable.Location = New Point(5000, 5000)
        xPanel_Split.Location = New Point(5000, 5000)
        xPanel_TableOptions.Location = New Point(5000, 5000)
        xPanel_Tap.Location = New Point(5000, 5000)
        xPanel_Main.Visible = False
        lbl_select_table.Location = New Point(5000, 5000)

        btnPrinterLogs.Location = New Point(5000, 5000)
        xPanel_PrinterStatus.Location = New Point(5000, 5000)
        btnLogoutFromFloor.Location = New Point(5000, 5000)

        pnlBottomRight.Visible = False
        xPanel_Trial.Location = New Point(5000, 5000)


        Text = "Elrodex POS"
    End Sub

    ''' <summary>
    ''' Sets the restaurant type from the registry and greys out payment buttons when the licence
    ''' flag says expired. It resets customer defaults on the first call only, then reloads options
    ''' and invoice details from the database.
    ''' </summary>
    Sub checkAllOK()
        Dim theSimplyTouchTakeawayObject As New DAO.simplyTouchForTakeaway.simplyTouchDAOImpl
        If Common.Constants.isServer = 1 Then
            Me.Text = "Elrodex POS" & " (client)"
            lblDesc.Text = "Description"
        End If

        Dim locationObject As New Common.mainFunctions
        Try
            Dim isMobile As Integer = 0
            ' If the key is missing, OpenSubKey returns Nothing, the call throws, and the catch
            ' falls back to rest type 0. The key is opened read-only and closed after the read.
            Dim readKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.")
            ' The value is compared with "0", "1" and "2" as strings. A missing value is written
            ' back as "0", and any other value leaves isMobile at 0, so changeRestType(0) is
            ' called.
            Dim val As Object = readKey.GetValue("isMobile")
            readKey.Close()
            If val Is Nothing Then
                isMobile = 0 'no key, need to make it blank by default (constantly)
                Try
                    Dim regKey As Microsoft.Win32.RegistryKey
                    ' The second open is writable so SetValue can create the default. If that
                    ' fails, the empty catch keeps isMobile at 0 and startup carries on.
                    regKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\POS Inc.", True)
                    regKey.SetValue("isMobile", "0")
                    regKey.Close()
                Catch ex As Exception
                End Try
            ElseIf val = "0" Then
                isMobile = 0
            ElseIf val = "1" Then
                isMobile = 1
            ElseIf val = "2" Then
                isMobile = 2
            End If
            If isMobile = 1 Then
                locationObject.changeRestType(1)
            ElseIf isMobile = 2 Then
                locationObject.changeRestType(2)
            ElseIf isMobile = 3 Then
                locationObject.changeRestType(3)
            Else
                locationObject.changeRestType(0)
            End If
        Catch ex As Exception
            locationObject.changeRestType(0)
        End Try


        If Common.Constants.isExpired = 1 Then
            btnCash.Enabled = False
            btnEftpos.Enabled = False
            btnCash_2.Enabled = False
            btnAppendTakeaway.Enabled = False
            btnEftpos_2.Enabled = False
            btnAccount.Enabled = False
            btnAccount_2.Enabled = False
        End If

        ' firstLoad is incremented here, so later calls skip this block and keep whatever customer
        ' is already selected.
        If firstLoad = 0 Then
            btnMyCustomer.Text = "Select Customer"
            customerName = "Cash Sale"
            customerID = 1000
            lblCustomersTable.Text = ""
            btnSearchCustomersTable.Text = "Search Customers"
            deliveryAdd1 = ""
            deliveryAdd2 = ""
            deliveryAdd3 = ""
            postalAdd2 = ""
            postalAdd3 = ""
            firstLoad = firstLoad + 1
        End If



        ' startNewOrder reads optionsDTO.reLogoutProperty and getNextTakeawayID reads
        ' invoiceDTO.t_businessNameProperty, so both see whatever this call last loaded.
        Common.Constants.optionsDTO = theSimplyTouchTakeawayObject.getOptions
        Common.Constants.invoiceDTO = theSimplyTouchTakeawayObject.getInvoiceDetails


    End Sub

    'when pay and then displaying payment window where total ends in .99 or .04 etc, remove 1 decimal digit
    Public Function removeDecimalDigit(ByVal theNumberString As String, ByVal theNumber As Double) As String
        ' Rounds a currency amount to the nearest 5 cents using the last digit of its text. Last
        ' digits 1 and 2 go down to 0, 3 and 4 go up to 5, 6 and 7 go down to 5, and 8 and 9 go up
        ' to the next 10, while 0 and 5 return the input string unchanged. Negative amounts are
        ' mirrored, so the magnitude rounds the same way.
        Dim numberOfTimes As Integer = 0
        Dim theNewNumberString As String = ""
        ' The last character of the string is implicitly converted to an Integer. The string must
        ' therefore end in the cents digit of theNumber, and a non-digit last character makes the
        ' conversion throw.
        numberOfTimes = theNumberString.Substring(theNumberString.Length - 1)
        theNewNumberString = theNumberString

        If theNumber > 0 Then
            If numberOfTimes = 0 Then
            ElseIf numberOfTimes = 1 Then 'change 1 cent
                ' Example: "$12.41" with 12.41 becomes 12.40, then is reformatted with "c" in the
                ' default culture.
                theNewNumberString = (theNumber - 0.01).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))

            ElseIf numberOfTimes = 2 Then 'change 2 cents
                theNewNumberString = (theNumber - 0.02).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))

            ElseIf numberOfTimes = 3 Then 'change 3 cents
                theNewNumberString = (theNumber + 0.02).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))

            ElseIf numberOfTimes = 4 Then 'change 4 cents
                theNewNumberString = (theNumber + 0.01).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))

            ElseIf numberOfTimes = 5 Then 'dont change
            ElseIf numberOfTimes = 6 Then 'change 1 cent
                theNewNumberString = (theNumber - 0.01).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))

            ElseIf numberOfTimes = 7 Then 'change 2 cents
                theNewNumberString = (theNumber - 0.02).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))

            ElseIf numberOfTimes = 8 Then 'change 3 cents
                ' Example: 12.48 + 0.02 = 12.50, carrying into the dimes digit.
                theNewNumberString = (theNumber + 0.02).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))

            ElseIf numberOfTimes = 9 Then 'change 4 cents
                theNewNumberString = (theNumber + 0.01).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))
            End If
        ElseIf theNumber < 0 Then
            ' Example for negatives: -12.43 has last digit 3, and -12.43 - 0.02 gives -12.45, the
            ' same rounding as for the positive amount.
            If numberOfTimes = 0 Then
            ElseIf numberOfTimes = 1 Then 'change 1 cent
                theNewNumberString = (theNumber + 0.01).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))

            ElseIf numberOfTimes = 2 Then 'change 2 cents
                theNewNumberString = (theNumber + 0.02).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))

            ElseIf numberOfTimes = 3 Then 'change 3 cents
                theNewNumberString = (theNumber - 0.02).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))

            ElseIf numberOfTimes = 4 Then 'change 4 cents
                theNewNumberString = (theNumber - 0.01).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))

            ElseIf numberOfTimes = 5 Then 'dont change
            ElseIf numberOfTimes = 6 Then 'change 1 cent
                theNewNumberString = (theNumber + 0.01).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))

            ElseIf numberOfTimes = 7 Then 'change 2 cents
                theNewNumberString = (theNumber + 0.02).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))

            ElseIf numberOfTimes = 8 Then 'change 3 cents
                theNewNumberString = (theNumber - 0.02).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))

            ElseIf numberOfTimes = 9 Then 'change 4 cents
                theNewNumberString = (theNumber - 0.01).ToString("c", New Globalization.CultureInfo(Common.Constants.defaultCulture, False))
            End If
        End If
        ' A zero amount, or a last digit of 0 or 5, returns the caller's string as given, not a
        ' reformatted one.
        Return theNewNumberString
    End Function

    ''' <summary>
    ''' Resets everything for a fresh order. That covers login (when the relogout option is on),
    ''' customer defaults, payment entry, order totals and the cart grid. It then hides the payment
    ''' buttons and lets getNextTakeawayID and setTableOrTakeaway decide which come back.
    ''' </summary>
    Sub startNewOrder()
        'this is pressing the new order button - its called on app load 
        'just a quick fix. remove someone from till, and close the orders view
        If Common.Constants.optionsDTO.reLogoutProperty = 1 Then
            Common.Constants.isLoggedIn = 0
        End If

        EFTPOSDetails = ""

        isUsual = 0
        hideAllDeleteButtons()
        rd1_delivery.Checked = True

        'when new order is created, then reset the show again notification to 0
        doNotShowPopupAgain = 0
        TableTakeawaySelected = 0
        btnSelectTable.Text = "Select Table"
        lblAlreadyPaid.Text = ""
        customerDiscount = 0

        'We have a new customer object so let's put the default values in
        btnMyCustomer.Text = "Select Customer"
        customerName = "Cash Sale"
        lblCustomersTable.Text = ""
        btnSearchCustomersTable.Text = "Search Customers"
        customerID = 1000
        deliveryAdd1 = ""
        deliveryAdd2 = ""
        deliveryAdd3 = ""
        postalAdd2 = ""
        postalAdd3 = ""
        t_address1_delivery.Text = ""
        t_address2_delivery.Text = ""
        t_address3_delivery.Text = ""
        btnLoyalty.Enabled = False
        btnLoyalty.Text = "Account" & vbNewLine & String.Format("{0:C}", 0)
        btnLoyalty_2.Enabled = False
        btnLoyalty_2.Text = "Account" & vbNewLine & String.Format("{0:C}", 0)

        numberOfPeople = 0
        deliveryAdd1 = ""
        deliveryAdd2 = ""
        deliveryAdd3 = ""

        'to do with entering money on payment screen
        AmountEntered = 0#
        theLabel = ""
        DotEntered = 0


        txtDiscount.Text = "$0.00"
        txtTotal.Text = "$0.00"
        lblTotal.Text = txtTotal.Text
        lblTotal_2.Text = lblTotal.Text

        'make order values blank/zero 
        orderTotal = 0.0
        eftposDTO = New List(Of DTO.SimplyTouchTill.eftposDTO)
        orderDiscount = 0.0
        orderGST = 0.0
        orderTotalAfterDiscount = 0.0
        orderProfit = 0.0
        orderDiscountExtra = 0.0
        t_notes = ""

        ' cartDTO holds the order lines that printToZebra walks, so clearing it also stops any
        ' label printing for the old order.
        cartDTO.Clear()

        'make it keyboard input
        makeDouble()

        ' Binding a List(Of cartDTO) makes the grid build its columns from the DTO's public
        ' properties. The fixed indices below therefore depend on that property order and count,
        ' 43 columns at least.
        Dim newCart As New List(Of DTO.Product.cartDTO)
        dgCart.DataSource = newCart


        ' Only columns 1, 5 and 6 stay visible. Every other index from 0 to 42 is hidden below.
        dgCart.Columns(1).Width = "179"
        dgCart.Columns(5).Width = "29"

        dgCart.Columns(6).Width = "70"

        'hide unwanted columns
        dgCart.Columns(2).Visible = False
        dgCart.Columns(3).Visible = False
        dgCart.Columns(4).Visible = False
        dgCart.Columns(0).Visible = False

        dgCart.Columns(7).Visible = False
        dgCart.Columns(8).Visible = False
        dgCart.Columns(9).Visible = False
        dgCart.Columns(10).Visible = False
        dgCart.Columns(11).Visible = False
        dgCart.Columns(12).Visible = False
        dgCart.Columns(13).Visible = False
        dgCart.Columns(14).Visible = False
        dgCart.Columns(15).Visible = False
        dgCart.Columns(16).Visible = False
        dgCart.Columns(17).Visible = False
        dgCart.Columns(18).Visible = False
        dgCart.Columns(19).Visible = False
        dgCart.Columns(20).Visible = False
        dgCart.Columns(21).Visible = False
        dgCart.Columns(22).Visible = False
        dgCart.Columns(23).Visible = False
        dgCart.Columns(24).Visible = False
        dgCart.Columns(25).Visible = False
        dgCart.Columns(26).Visible = False
        dgCart.Columns(27).Visible = False
        dgCart.Columns(28).Visible = False
        dgCart.Columns(29).Visible = False
        dgCart.Columns(30).Visible = False
        dgCart.Columns(31).Visible = False
        dgCart.Columns(32).Visible = False
        dgCart.Columns(33).Visible = False
        dgCart.Columns(34).Visible = False
        dgCart.Columns(35).Visible = False
        dgCart.Columns(36).Visible = False
        dgCart.Columns(37).Visible = False
        dgCart.Columns(38).Visible = False
        dgCart.Columns(39).Visible = False
        dgCart.Columns(40).Visible = False
        dgCart.Columns(41).Visible = False
        dgCart.Columns(42).Visible = False
        btn_cat_1.Select()
        TableTakeawaySelected = 0

        ' This text is temporary: getNextTakeawayID(0) below replaces it with "TAKEAWAY".
        btnSelectTable.Text = "PLEASE SELECT"
        btn5Dollars.Visible = False
        btn10Dollars.Visible = False
        btn20Dollars.Visible = False
        btn50Dollars.Visible = False
        ' These buttons are hidden here, but setTableOrTakeaway, reached through
        ' getNextTakeawayID, makes some of them visible again depending on restType.
        btnCash.Visible = False
        btnEftpos.Visible = False
        btnCash_2.Visible = False
        btnAppendTakeaway.Visible = False
        btnEftpos_2.Visible = False
        btnMastercard.Visible = False
        btnVisa.Visible = False
        btnAmex.Visible = False
        btnLoyalty.Visible = False
        btnAccount.Visible = False
        btnAccount_2.Visible = False
        btnDelivery.Visible = False
        btn_cat_1.Select()
        ' With 0 no database lookup happens: the order becomes takeaway 51 and
        ' TableTakeawaySelected is set to 51, replacing the 0 set above.
        getNextTakeawayID(0)
        clearPay()

        populateCustomerDisplay()
        theDriver = 0


        btnVoucher.Text = "Gift Voucher"
        voucherToUse = New List(Of DTO.Customer.voucherToUseDTO)


        btn_show_pay.Enabled = True

    End Sub


    'set table or takeaway price levels if they exist
    'takeaway - see if takeaway prices and cash + eftpos
    'table - see if table prices and cash + eftpos
    Sub setTableOrTakeaway()

        ' Chooses payment buttons by restType: types 1 to 3 show only Append Takeaway and the
        ' Account buttons, and any other type shows cash, EFTPOS, card, loyalty and account
        ' buttons.
        btnDelivery.Visible = True

        If Common.Constants.restType = 1 Or Common.Constants.restType = 2 Or Common.Constants.restType = 3 Then
            'hide payment types select AUD for server
            btn5Dollars.Visible = False
            btn10Dollars.Visible = False
            btn20Dollars.Visible = False
            btn50Dollars.Visible = False
            btnCash.Visible = False
            btnEftpos.Visible = False
            btnCash_2.Visible = False
            btnAppendTakeaway.Visible = True
            btnEftpos_2.Visible = False
            btnMastercard.Visible = False
            btnVisa.Visible = False
            btnAmex.Visible = False
            btnLoyalty.Visible = False
            btnAccount.Visible = True
            btnAccount_2.Visible = True
        Else
            'Anyone in AUD can see five and ten dollar buttons
            If Common.Constants.defaultCulture = "en-AU" Then
                ' Only en-AU shows the $5, $10, $20 and $50 quick-cash buttons. Other cultures
                ' hide the _2 copies, and the first set keeps the visibility startNewOrder left it
                ' with, which is hidden.
                btn5Dollars.Visible = True
                btn10Dollars.Visible = True
                btn20Dollars.Visible = True
                btn50Dollars.Visible = True
            Else
                btn5Dollars_2.Visible = False
                btn10Dollars_2.Visible = False
                btn20Dollars_2.Visible = False
                btn50Dollars_2.Visible = False
            End If

            'show payment types select AUD for client - but if restType is set as something then don't set again
            btnCash.Visible = True
            btnEftpos.Visible = True
            btnCash_2.Visible = True
            btnAppendTakeaway.Visible = True
            btnEftpos_2.Visible = True

            btnMastercard.Visible = True
            btnVisa.Visible = True
            btnAmex.Visible = True
            btnLoyalty.Visible = True
            btnAccount.Visible = True
            btnAccount_2.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' With doGetID = 1 the next takeaway number comes from the database; with any other value the
    ''' order is labelled "TAKEAWAY" with ID 51 and no query runs.
    ''' </summary>
    Sub getNextTakeawayID(ByVal doGetID As Integer)
        'first get last takeaway ID from DB
        If doGetID = 1 Then
            Dim theOrderObject As New DAO.Order.orderDAOImpl
            Dim lastTakeawayID As String = ""
            lastTakeawayID = theOrderObject.getLastTakeawayID

            Dim nextAvailableNumber As Integer = 0
            'get next number
            Try
                If lastTakeawayID.Trim() <> "" Then
                    ' The number is read from everything after the first ten characters of the
                    ' last ID, e.g. a 12-character ID ending "57" gives 57. A shorter string or a
                    ' non-numeric tail throws and falls into the catch.
                    nextAvailableNumber = lastTakeawayID.Substring(10, lastTakeawayID.Length - 10)

                    'dont go over 100 else cabinet breaks
                    If nextAvailableNumber = 100 Then
                        nextAvailableNumber = 50
                    End If
                Else
                    ' An empty last ID, like any parse failure in the catch below, restarts
                    ' numbering at 50.
                    nextAvailableNumber = 50
                End If
            Catch ex As Exception
                nextAvailableNumber = 50
            End Try

            ' The DAO picks the ID to use from the candidate number, and -1 is treated as failure.
            nextAvailableID = theOrderObject.getNextAvailableTakeawayID(nextAvailableNumber)

            ' On failure the user sees a message, and End then stops the whole application at
            ' once.
            If (nextAvailableID = -1) Or (Common.Constants.invoiceDTO.t_businessNameProperty.ToString().ToUpper().Contains("DORNERIA")) Then
                MsgBox("Oops! Error getting an ID, please call support")
                End
            End If
            btnSelectTable.Text = "TAKEAWAY: " & nextAvailableID
        Else
            btnSelectTable.Text = "TAKEAWAY"
            nextAvailableID = 51
        End If

        ' TableTakeawaySelected holds the chosen takeaway number for the rest of the order;
        ' startNewOrder relies on this to set it to 51.
        TableTakeawaySelected = nextAvailableID

        ' The title greets the staff member in proper case when a name is set; otherwise it shows
        ' the generic title.
        If (StrConv(theStaffName, VbStrConv.ProperCase).Length > 0) Then
            Me.Text = btnSelectTable.Text & " | Elrodex POS" & " | Welcome, " & StrConv(theStaffName, VbStrConv.ProperCase) & "."
        Else
            Me.Text = "Elrodex POS by ELRODEX POS Systems"
        End If
        lblDesc.Text = btnSelectTable.Text
        ' Must run after btnSelectTable.Text is set, because setTableOrTakeaway is what reveals
        ' the payment buttons startNewOrder hid.
        setTableOrTakeaway()

        'set options buttona
        btn_show_pay.Enabled = True
        btnAccount_2.Text = "Pay Later"
        btnSendThenPay.Visible = False

    End Sub

    'when enter is pressed and an item in the barcode - not like this good enough because there are other methods to enter stuff
    Sub enterKeyPressed()
        ' Clears the scan-in-progress flag, then sorts the scanned text into one of three cases,
        ' tried in order: a docket, a product barcode, or a loyalty card.
        barcodeFlag = 0
        If Not barcodeData = "" Then

            'if is takeaway barcode 
            If (barcodeData.Contains("docket# ")) Then
                ' "docket# " is 8 characters long, so "docket# 1234" leaves "1234" as the search
                ' text for paying an existing order.
                frmSearch.t_search_customer.Text = barcodeData.Substring(8, barcodeData.Length - 8)
                frmSearch.isBarcode = 1
                frmSearch.isPayOrder = 1
                hideThenShow(4)

            Else
                Dim productObject As New DAO.Product.ProductDAOImpl()
                ' A positive count means the code matches a product, so the search form opens in
                ' add-to-cart mode.
                Dim barcodeCount As Integer = productObject.checkBarcode(barcodeData)

                If (barcodeCount > 0) Then
                    frmSearch.t_search_customer.Text = barcodeData
                    frmSearch.isProduct = 1
                    frmSearch.addCart = 1
                    frmSearch.isBarcode = 1
                    hideThenShow(4)

                Else
                    ' Otherwise the code is tried as a loyalty card number; no match leaves the
                    ' current customer as it was.
                    populateCustomer(barcodeData, 0)
                    ' The usuals popup is offered only on an empty cart. A second lookup by the
                    ' same card number must return exactly one customer. Its greeting replaces the
                    ' one populateCustomer just set.
                    If cartDTO.Count = 0 Then
                        Dim theCustomerObject As New DAO.Customer.CustomerDAOImpl
                        Dim returnedCustomer As New List(Of DTO.Customer.customerDTO)
                        returnedCustomer = theCustomerObject.getCustomer(barcodeData, "Loyalty Card Number", 0, 0)

                        If returnedCustomer.Count = 1 Then
                            'do usuals here and exit of course
                            If (Common.Constants.optionsDTO.customerDisplayProperty <> 0) Then
                                frmCustomerDisplay.lblHi.Text = "Hi, " & returnedCustomer.Item(0).t_customer_nameProperty & "!"
                            End If
                            popupUsuals(returnedCustomer.Item(0).t_customerIDProperty)
                        End If
                    End If
                End If
            End If
        End If


    End Sub


    ''' <summary>
    ''' Loads one customer by ID when theCustomerID &gt; 0, otherwise by loyalty card number. It
    ''' sets the customer, discount, delivery address and account balance buttons, then reruns
    ''' promotions. Zero matches, or more than one, change nothing.
    ''' </summary>
    Sub populateCustomer(ByVal barcodeData As String, ByVal theCustomerID As Integer)
        Dim theCustomer As New DAO.Customer.CustomerDAOImpl
        Dim returnedCustomer As New List(Of DTO.Customer.customerDTO)

        If theCustomerID > 0 Then
            returnedCustomer = theCustomer.getCustomer(theCustomerID, "customer ID", 0, 0)
        Else
            returnedCustomer = theCustomer.getCustomer(barcodeData, "Loyalty Card Number", 0, 0)
        End If

        If returnedCustomer.Count = 0 Then
            'nothing found so exit
        ElseIf returnedCustomer.Count = 1 Then
            If Common.Constants.optionsDTO.customerDisplayProperty <> 0 Then
                frmCustomerDisplay.lblHi.Text = "Hi, " & returnedCustomer.Item(0).t_nameProperty & "!"
            End If
            'return details to customerView - need another field for customer name in case they are pickup - or change to address one
            customerID = returnedCustomer.Item(0).t_customerIDProperty
            customerName = returnedCustomer.Item(0).t_customer_nameProperty
            btnMyCustomer.Text = customerName
            customerActualName = returnedCustomer.Item(0).t_customer_nameProperty

            customerDiscount = returnedCustomer.Item(0).t_loyaltyDiscountProperty

            ' The loyalty discount is applied only to non-table orders with 0 < discount < 100 and
            ' a positive total. Example: orderTotal 40 and discount 10 give (40 × 1.1 − 40) × −1 =
            ' −4 in orderDiscountExtra before the grid is redrawn.
            If btnSelectTable.Text.ToUpper().Contains("TABLE") = False Then
                'se if they are a discount customer
                If (customerDiscount > 0 And customerDiscount < 100) Then
                    'apply it - recalculate total scenario
                    If orderTotal > 0.0 Then
                        orderDiscountExtra = ((orderTotal * (1 + (customerDiscount / 100))) - orderTotal) * -1
                        populateDatagridBG()
                    End If
                End If
            End If

            ' IDs of 1001 or lower, including the 1000 Cash Sale default, are treated as walk-in:
            ' no customer label, no delivery address, no discount and a disabled account button.
            If customerID > 1001 Then
                lblCustomersTable.Text = "Customer: " & returnedCustomer.Item(0).t_customer_nameProperty
                btnSearchCustomersTable.Text = returnedCustomer.Item(0).t_customer_nameProperty
            Else
                lblCustomersTable.Text = ""
                btnSearchCustomersTable.Text = "Search Customers"
            End If

            ' Any exception while reading the mobile number falls back to showing the name alone.
            Try
                If returnedCustomer.Item(0).t_mobileProperty <> "" Then
                    t_address1_delivery.Text = returnedCustomer.Item(0).t_customer_nameProperty & "- " & returnedCustomer.Item(0).t_mobileProperty
                Else
                    t_address1_delivery.Text = returnedCustomer.Item(0).t_customer_nameProperty
                End If
            Catch ex As Exception
                t_address1_delivery.Text = returnedCustomer.Item(0).t_customer_nameProperty
            End Try

            ' Address parts are joined with single spaces, so empty parts leave extra spaces in
            ' the text boxes.
            t_address2_delivery.Text = returnedCustomer.Item(0).t_add1_1Property & " " & returnedCustomer.Item(0).t_add2_1Property & " " & returnedCustomer.Item(0).t_add3_1Property
            t_address3_delivery.Text = returnedCustomer.Item(0).t_city_1Property & " " & returnedCustomer.Item(0).t_postcode_1Property & " " & returnedCustomer.Item(0).t_region_1Property & " " & returnedCustomer.Item(0).t_country_1Property

            ' deliveryAdd1 set here is the address printToZebra puts on each label, after
            ' removeSpecialCharacters strips the text.
            If customerID > 1001 Then

                deliveryAdd1 = Common.mainFunctions.removeSpecialCharacters(t_address1_delivery.Text)
                deliveryAdd2 = Common.mainFunctions.removeSpecialCharacters(t_address2_delivery.Text)
                deliveryAdd3 = Common.mainFunctions.removeSpecialCharacters(t_address3_delivery.Text)
            Else
                customerDiscount = 0
                deliveryAdd1 = ""
                deliveryAdd2 = ""
                deliveryAdd3 = ""
            End If

            'set customer loyalty button
            If customerID > 1001 Then
                Dim loyaltyTotal As Double = 0
                loyaltyTotal = theCustomer.getTotalCreditRemaining(customerID)

                ' A negative balance is shown as "-" followed by its absolute value formatted as
                ' currency, e.g. −12.5 gives "-$12.50" in en-AU.
                If loyaltyTotal >= 0 Then
                    btnLoyalty.Enabled = True
                    btnLoyalty.Text = "Account" & vbNewLine & String.Format("{0:C}", loyaltyTotal)
                    btnLoyalty_2.Enabled = True
                    btnLoyalty_2.Text = "Account" & vbNewLine & String.Format("{0:C}", loyaltyTotal)
                Else
                    btnLoyalty.Enabled = True
                    btnLoyalty.Text = "Account " & vbNewLine & "-" & String.Format("{0:C}", (loyaltyTotal * -1))
                    btnLoyalty_2.Enabled = True
                    btnLoyalty_2.Text = "Account " & vbNewLine & "-" & String.Format("{0:C}", (loyaltyTotal * -1))
                End If
            Else
                btnLoyalty.Enabled = False
                btnLoyalty.Text = "Account" & vbNewLine & String.Format("{0:C}", 0)
                btnLoyalty_2.Enabled = False
                btnLoyalty_2.Text = "Account" & vbNewLine & String.Format("{0:C}", 0)
            End If
            ' Promotions are recalculated last, after the customer and discount are in place.
            doPromotion()

        End If
    End Sub

End Class
