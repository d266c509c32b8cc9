Imports jalraTix.Common
Imports jalraTix.DTO
Imports jalraTix.DAO
Imports System.Windows.Forms.PrintPreviewDialog
Imports System.Windows.Forms

''' <summary>
''' A single dialog that searches and acts on products, orders, unpaid orders, unprinted orders, the
''' orders or items of one table, customers, reservations and reprintable table invoices. The caller
''' picks the mode by setting one of the shared flags before showing the form. frmSearch_Load sets
''' the captions and the search options, doSearch fills dgSearchResults from the matching DAO, and
''' doSelect acts on the chosen row. Results often leave through other forms' shared members. A
''' barcode scanner can drive the same path through barcodeData and barcodeFlag.
''' </summary>
Public Class frmSearch

    ''' <summary>
    ''' Mode flag: any value above zero selects product mode. frmSearch_Load and doSearch test the
    ''' mode flags in one fixed order: product, order, pay order, unprinted, table, customer, order
    ''' items, customer reservation, reprint, reservation. If more than one flag is set, the first
    ''' one in that order wins. doSelect tests isReservation first and then the rest in its own
    ''' order.
    ''' </summary>
    Public Shared isProduct As Integer
    ''' <summary>
    ''' When 1, selecting a product in product mode passes its ID to frmMain.updateCart. With any
    ''' other value the selection only closes the form.
    ''' </summary>
    Public Shared addCart As Integer
    Public Shared isOrder As Integer
    Public Shared isPayOrder As Integer
    ''' <summary>
    ''' When 1, frmSearch_Load preselects "Barcode" for products and "Customer Name" for unpaid
    ''' orders instead of "Show All".
    ''' </summary>
    Public Shared isBarcode As Integer
    Public Shared isUnprintedOrders As Integer
    Public Shared isTable As Integer
    Public Shared isOrderItems As Integer
    Public Shared isCustomer As Integer
    ''' <summary>
    ''' Only when this is 1 does a customer picked in customer mode get written to
    ''' frmMain.selectCustomer. Otherwise the pick just closes the form.
    ''' </summary>
    Public Shared isCustomerMain As Integer
    Public Shared isCustomerReservation As Integer
    ''' <summary>
    ''' Mode flag for reprinting grouped table invoices. Its only search option is "Show All".
    ''' </summary>
    Public Shared reprintTable As Integer
    ''' <summary>
    ''' Characters collected from one scan, between the "~" start marker and the Enter that ends it.
    ''' </summary>
    Private barcodeData As String
    ''' <summary>
    ''' 1 while a scan is being collected. The search, select, cancel, delete, double-click and
    ''' option-change handlers all check it first. While it is set they finish the scan through
    ''' enterKeyPressed instead of doing their own action.
    ''' </summary>
    Private barcodeFlag = 0
    ''' <summary>
    ''' Must be 1 for the delete button to be shown in order or table mode. The closing handler does
    ''' not reset it, so it keeps its value between openings.
    ''' </summary>
    Public Shared doDelete As Integer
    Public Shared fromHomepage As Integer
    ''' <summary>
    ''' When 1, selecting a row in order mode moves that order to another table instead of printing
    ''' its receipt.
    ''' </summary>
    Public Shared doMerge As Integer
    ''' <summary>
    ''' When 1, an order picked in order mode is printed straight away. Otherwise it goes to the
    ''' printController preview form.
    ''' </summary>
    Public Shared printOrderNow As Integer
    Public Shared isReservation As Integer
    Public Shared newCustomerID As Integer

    ''' <summary>
    ''' Form-level key handling. Escape closes the form, and Enter in the search box runs a search.
    ''' A "~" starts a barcode capture, because the scanner types the marker, the code and then
    ''' Enter. For example, the keys "~", "1", "2", "3", Enter leave barcodeData as "123" and then
    ''' call enterKeyPressed.
    ''' </summary>
    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        ElseIf e.KeyChar = ChrW(Keys.Enter) Then
            ' If a scan is in progress while the search box has focus, btnSearch_Click finishes it
            ' through enterKeyPressed. That clears barcodeFlag, so the Enter check further down no
            ' longer matches this key.
            If t_search_customer.Focused Then
                btnSearch_Click(sender, e)
            End If
        End If

        'barcode stuff
        Try

            ' A new marker restarts the capture and drops any partial code collected so far.
            If (e.KeyChar.ToString = "~") Then
                barcodeData = ""
                barcodeFlag = 1
            ElseIf e.KeyChar = ChrW(Keys.Enter) And (barcodeFlag = 1) Then
                ' Enter ends the capture. A marker followed directly by Enter leaves barcodeData
                ' empty, so the scan ends without a search.
                barcodeFlag = 0
                e.Handled = True
                If (barcodeData <> "") Then
                    enterKeyPressed()
                End If
            End If

        Catch ex As Exception

        End Try

        ' While capturing, every key except the marker is appended and marked handled, so it is
        ' not processed as normal typing. The Enter that ended the scan is not appended, because
        ' the flag was already cleared above.
        If barcodeFlag = 1 Then
            If (Not e.KeyChar.ToString.Equals("~")) Then
                barcodeData += e.KeyChar.ToString
            End If

            e.Handled = True

        End If


    End Sub
    ''' <summary>
    ''' Clears the mode flags so the next opening does not inherit a mode. frmSearch_Load takes the
    ''' first flag above zero, so a leftover flag would override the one the next caller sets.
    ''' doDelete, fromHomepage, doMerge, printOrderNow, isCustomerMain and newCustomerID are not
    ''' touched here.
    ''' </summary>
    Private Sub frmMaintainClients_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        addCart = 0
        isProduct = 0
        isReservation = 0
        isOrder = 0
        isPayOrder = 0
        isBarcode = 0
        isUnprintedOrders = 0
        isTable = 0
        isOrderItems = 0
        isCustomer = 0
        isCustomerReservation = 0
        reprintTable = 0

        ' Dispose is posted with BeginInvoke, so it runs after this closing event has returned
        ' rather than while the form is still inside its own closing handler.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Dispose))

    End Sub

    ''' <summary>
    ''' Highlights the option box while it has focus. SelectAll makes the next typed text replace
    ''' the current choice.
    ''' </summary>
    Private Sub cboSearchOption_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSearchOption_customer.GotFocus
        cboSearchOption_customer.BackColor = Color.FromArgb(0, 173, 238)
        cboSearchOption_customer.SelectAll()
    End Sub

    ''' <summary>
    ''' Restores the unfocused colour set for both inputs.
    ''' </summary>
    Private Sub cboSearchOption_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSearchOption_customer.LostFocus
        cboSearchOption_customer.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    ''' <summary>
    ''' Same focus highlight for the search box. The select-all applied here is what the on-screen
    ''' keyboard path later collapses with a Right arrow.
    ''' </summary>
    Private Sub t_search_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_search_customer.GotFocus
        t_search_customer.BackColor = Color.FromArgb(0, 173, 238)
        t_search_customer.SelectAll()

    End Sub

    Private Sub t_search_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_search_customer.LostFocus
        t_search_customer.BackColor = Color.FromArgb(135, 135, 135)
    End Sub
    ''' <summary>
    ''' Configures the form for the active mode and may run the first search at once. It is also
    ''' re-run after a deletion to rebuild the list, which is why it starts by clearing the options.
    ''' </summary>
    Private Sub frmSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The voucher export button stays hidden in every mode.
        bt_export_excel.Visible = False

        Try
            ' Without this clear, re-running the load after a deletion would append a second copy
            ' of every option.
            cboSearchOption_customer.Items.Clear()

            ' Each mode branch sets the title, the five column captions, the search options and a
            ' default option. Setting SelectedIndex raises cboSearchOption_SelectedIndexChanged.
            ' So a default of "Show All" already runs a search and hides the search box before the
            ' end of this method.
            If isProduct > 0 Then

                Text = "Search Products | Elrodex POS"

                Label1_customer.Text = "Search Products:"
                lbl1_customer.Text = "Product ID"
                lbl2_customer.Text = "Description"
                lbl3_customer.Text = "Category (Line 1)"
                lbl4_customer.Text = "Selling"
                lbl5_customer.Text = "Stock"

                cboSearchOption_customer.Items.Add("Product Description")
                cboSearchOption_customer.Items.Add("Product ID")
                cboSearchOption_customer.Items.Add("Barcode")
                cboSearchOption_customer.Items.Add("Show All")
                cboSearchOption_customer.Items.Add("By Category")

                ' Index 2 is "Barcode" and index 3 is "Show All" in the list just built.
                If isBarcode = 1 Then
                    cboSearchOption_customer.SelectedIndex = 2
                Else
                    cboSearchOption_customer.SelectedIndex = 3
                End If


            ElseIf isOrder > 0 Then

                Text = "Search Orders | Elrodex POS"

                Label1_customer.Text = "Search Orders:"
                lbl1_customer.Text = "Order ID"
                lbl2_customer.Text = "Staff"
                lbl3_customer.Text = "Table # / Takeaway #"
                lbl4_customer.Text = "Date Processed"
                lbl5_customer.Text = "Order Total"

                cboSearchOption_customer.Items.Add("Customer Name")
                cboSearchOption_customer.Items.Add("Product Description")
                cboSearchOption_customer.Items.Add("Order ID")
                cboSearchOption_customer.Items.Add("Order Notes")
                cboSearchOption_customer.Items.Add("Show All")
                cboSearchOption_customer.SelectedIndex = 4

            ElseIf isPayOrder > 0 Then

                Text = "Search Unpaid Orders | Elrodex POS"

                Label1_customer.Text = "Search Orders:"
                lbl1_customer.Text = "Order ID"
                lbl2_customer.Text = "Customer"
                lbl3_customer.Text = "Date Processed"
                lbl4_customer.Text = "Order Total"
                lbl5_customer.Text = "Remaining"

                cboSearchOption_customer.Items.Add("Customer Name")

                cboSearchOption_customer.Items.Add("Order ID")
                cboSearchOption_customer.Items.Add("Order Notes")
                cboSearchOption_customer.Items.Add("Show All")

                ' For unpaid orders, index 0 is "Customer Name" and index 3 is "Show All".
                If isBarcode = 1 Then
                    cboSearchOption_customer.SelectedIndex = 0
                Else
                    cboSearchOption_customer.SelectedIndex = 3
                End If

            ElseIf isUnprintedOrders > 0 Then
                Text = "Search Unprinted Orders | Elrodex POS"

                Label1_customer.Text = "Search Orders:"
                lbl1_customer.Text = "Order ID"
                lbl2_customer.Text = "Staff"
                lbl3_customer.Text = "Date Processed"
                lbl4_customer.Text = "Order Total"
                lbl5_customer.Text = "Remaining"

                cboSearchOption_customer.Items.Add("Order ID")
                cboSearchOption_customer.Items.Add("Order Notes")
                cboSearchOption_customer.Items.Add("Show All")
                cboSearchOption_customer.SelectedIndex = 2

            ElseIf isTable > 0 Then
                'last home selection was a table (if we get here from something else, bad!)

                If floorPlanTables.FllorMapTableSelected > 50 Then
                    ' Floor plan numbers above 50 are treated as takeaway slots and shown as the
                    ' raw number. Numbers of 50 and below are turned into a table name by
                    ' frmMain.getTableName. doSearch uses the same split to build its query key.
                    Text = "Order(s) for Takeaway: " & floorPlanTables.FllorMapTableSelected & " | Elrodex POS"
                Else
                    Text = "Order(s) for Table: " & frmMain.getTableName(floorPlanTables.FllorMapTableSelected) & " | Elrodex POS"
                End If

                Label1_customer.Text = "Search Orders:"
                lbl1_customer.Text = "Order ID"
                lbl2_customer.Text = "Staff"
                lbl3_customer.Text = "Table #"
                lbl4_customer.Text = "Created"
                lbl5_customer.Text = "Order Total"

                ' Table mode offers only "Show All". doSearch ignores the text and lists the open
                ' orders for the selected table.
                cboSearchOption_customer.Items.Add("Show All")
                cboSearchOption_customer.SelectedIndex = 0

            ElseIf isCustomer > 0 Then

                Text = "Search Customers | Elrodex POS"

                Label1_customer.Text = "Search Customers:"
                lbl1_customer.Text = "Customer ID"
                lbl2_customer.Text = "Company"
                lbl3_customer.Text = "Name"
                lbl4_customer.Text = "Email"
                lbl5_customer.Text = "Mobile"


                ' Index 1, "Loyalty Card Number", is the option enterKeyPressed switches to when a
                ' card is scanned.
                cboSearchOption_customer.Items.Add("Name / Phone Number")
                cboSearchOption_customer.Items.Add("Loyalty Card Number")
                cboSearchOption_customer.Items.Add("Show All")


                cboSearchOption_customer.SelectedIndex = 0


            ElseIf isOrderItems > 0 Then
                'remove or update quantity

                If floorPlanTables.FllorMapTableSelected > 50 Then
                    ' Same takeaway-or-table split as in table mode. Only the caption uses it
                    ' here, because doSearch always looks up order items by table name.
                    Text = "Items for Takeaway: " & floorPlanTables.FllorMapTableSelected & " | Elrodex POS"
                Else
                    Text = "Items for Table: " & frmMain.getTableName(floorPlanTables.FllorMapTableSelected) & " | Elrodex POS"
                End If

                Label1_customer.Text = "Search Orders:"
                lbl1_customer.Text = "Order ID"
                lbl2_customer.Text = "Product ID"
                lbl3_customer.Text = "Description"
                lbl4_customer.Text = "Quantity"
                lbl5_customer.Text = "Order Total"

                cboSearchOption_customer.Items.Add("Show All")
                cboSearchOption_customer.SelectedIndex = 0

            ElseIf isCustomerReservation > 0 Then

                Text = "Search Customers | Elrodex POS"

                Label1_customer.Text = "Search Customers:"
                lbl1_customer.Text = "Customer ID"
                lbl2_customer.Text = "Company"
                lbl3_customer.Text = "Name"
                lbl4_customer.Text = "Email"
                lbl5_customer.Text = "Mobile"


                cboSearchOption_customer.Items.Add("Name / Phone Number")
                cboSearchOption_customer.Items.Add("Loyalty Card Number")
                cboSearchOption_customer.Items.Add("Show All")

                ' Starts on "Show All" so the full customer list loads. Further down in this
                ' method the option is switched to index 0 for typing.
                cboSearchOption_customer.SelectedIndex = 2

            ElseIf reprintTable > 0 Then

                Text = "Reprint Table Invoices | Elrodex POS"

                Label1_customer.Text = "Search Orders:"
                lbl1_customer.Text = "ID"
                lbl2_customer.Text = "Staff"
                lbl3_customer.Text = "Table"
                lbl4_customer.Text = "Date"
                lbl5_customer.Text = "Invoices"

                cboSearchOption_customer.Items.Add("Show All")
                cboSearchOption_customer.SelectedIndex = 0

            ElseIf isReservation > 0 Then

                Text = "Search Reservations | Elrodex POS"

                Label1_customer.Text = "Search Reservations:"
                lbl1_customer.Text = "Reservation ID"
                lbl2_customer.Text = "Table"
                lbl3_customer.Text = "Customer"
                lbl4_customer.Text = "Contact"
                lbl5_customer.Text = "Email"

                cboSearchOption_customer.Items.Add("Name or Contact")
                cboSearchOption_customer.Items.Add("Show All")
                ' Index 1 is "Show All" for reservations.
                cboSearchOption_customer.SelectedIndex = 1

            End If

            ' The grid and select button stay hidden until a search fills them. A search already
            ' fired by the option change above has its grid hidden again here. That is why the
            ' "Show All" check below searches a second time.
            lblPleaseSearch_customer.Visible = True
            dgSearchResults.Visible = False
            btnSelect.Visible = False

            t_search_customer.Select()

            ' If the search box already holds text when the form loads, the search runs at once. A
            ' single matching row is then selected automatically, which can close the form.
            If t_search_customer.Text <> "" Then
                btnSearch_Click(sender, e)

                If dgSearchResults.RowCount = 1 Then
                    btnSelect_Click(sender, e)
                End If
            End If

            ' Re-runs the listing for "Show All" modes, so the grid hidden above becomes visible
            ' with current data.
            If cboSearchOption_customer.Text = "Show All" Then
                btnSearch_Click(sender, e)
            End If


            ' After the full list is shown, products and reservation customers switch to their
            ' first option. That change fires SelectedIndexChanged, which shows the search box
            ' again without clearing the rows already in the grid.
            If isProduct > 0 Or isCustomerReservation > 0 Then

                cboSearchOption_customer.SelectedIndex = 0

            End If

        Catch ex As Exception
            ' Any failure during setup is reported, and the form stays open with whatever state
            ' was reached.
            MsgBox("An error occurred while loading the search: " & ex.Message)
        End Try

        t_search_customer.Select()

    End Sub

    ''' <summary>
    ''' Cleared before the deletion note dialog is shown. Whatever value it holds after that dialog
    ''' closes is passed to recordDeleteLog.
    ''' </summary>
    Public Shared deletedNote As String = String.Empty

    ''' <summary>
    ''' Opens the on-screen keyboard for the search box when it is clicked. The current text goes in
    ''' through frmKeyboard.theText, and the result is read back from frmKeyboard.t_information.
    ''' </summary>
    Private Sub t_search_customer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_search_customer.Click
        Dim prompt As String = "SEARCH:"
        Dim theText As New TextBox

        theText = t_search_customer

        ' This form is hidden while the keyboard dialog is modal, then shown again at the end.
        Me.Hide()
        frmKeyboard.theLabel = prompt
        frmKeyboard.theText = theText.Text
        frmKeyboard.ShowDialog()
        ' Assigning the returned text raises t_search_TextChanged, which runs doSearch when the
        ' text is not blank.
        theText.Text = frmKeyboard.t_information.Text

        theText.Select()
        ' Selecting the box triggers the select-all in the GotFocus handler. The Right arrow moves
        ' the caret to the end, so the next keystroke does not wipe the text.
        SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    ''' <summary>
    ''' If a scan is in progress, the search button completes it instead of searching with the
    ''' visible text.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch_customer.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            doSearch()
        End If
    End Sub

    ''' <summary>
    ''' Runs the query for the active mode and lays out the grid. It is called from the search
    ''' button, from each non-blank text change, from option changes, from scans and from the
    ''' refresh loop. It checks barcodeFlag itself as well, since it is public and can be reached
    ''' directly.
    ''' </summary>
    Public Sub doSearch()

        If barcodeFlag = 1 Then
            enterKeyPressed()

        Else

            lblPleaseSearch_customer.Text = "Please enter your search query, then click the search icon..."

            btnSelect.Visible = False

            ' Empty text with any option other than "Show All" only shows the prompt; no query
            ' runs.
            If t_search_customer.Text = "" And cboSearchOption_customer.Text <> "Show All" Then

                lblPleaseSearch_customer.Visible = True
                dgSearchResults.Visible = False

                t_search_customer.Focus()

            Else
                lblPleaseSearch_customer.Visible = False
                dgSearchResults.Visible = True

                Dim sOrderCaption As String = ""

                ' Names the option whose query must be numeric. In modes other than products and
                ' the three order searches it stays empty, and this check does not apply.
                If isProduct > 0 Then
                    sOrderCaption = "Product ID"
                ElseIf isOrder > 0 Or isPayOrder > 0 Or isUnprintedOrders > 0 Then
                    sOrderCaption = "Order ID"
                End If

                If cboSearchOption_customer.Text = sOrderCaption Then

                    Try
                        ' The conversion only validates; the value is thrown away. For example,
                        ' "12A" under "Order ID" fails here. Because every keystroke runs
                        ' doSearch, the error dialog appears as soon as a non-numeric character is
                        ' typed.
                        Dim iSearchQuery As Double = CDbl(t_search_customer.Text)

                    Catch ex As Exception

                        frmError.btnCancel.Visible = False
                        frmError.lblError.Text = "Please enter a number in the search box. Try again."
                        Me.Hide()
                        frmError.ShowDialog()
                        Me.Show()

                        lblPleaseSearch_customer.Visible = True
                        dgSearchResults.Visible = False

                        t_search_customer.Focus()

                        Exit Sub
                    End Try

                End If

                ' noResults becomes 1 when the query returns any row. dgVerticalScrollBar becomes
                ' 1 when more than 10 rows come back, which narrows the last visible column.
                Dim noResults As Integer = 0
                Dim dgVerticalScrollBar As Integer = 0

                If isProduct > 0 Then

                    Dim aProductsDAO As Product.ProductDAOImpl = New Product.ProductDAOImpl
                    Dim aProducts As New List(Of DTO.Cache.productsDTO)

                    If cboSearchOption_customer.Text = "Show All" Then

                        ' "Show All" sends an empty query together with the option name. Other
                        ' options send the typed text and the option caption as the search type.
                        aProducts = aProductsDAO.getProduct("", "Show All", 0, 0)
                    Else

                        aProducts = aProductsDAO.getProduct(t_search_customer.Text, cboSearchOption_customer.Text, 0, 0)
                    End If

                    Dim x As Integer

                    For x = 0 To aProducts.Count - 1

                        aProducts(x).SellingPriceStringProperty = String.Format("{0:C}", CDbl(aProducts(x).t_IncTax_sProperty))

                        If aProducts(x).t_line1Property <> "" Then
                            aProducts(x).t_categoryProperty = aProducts(x).t_categoryProperty & " (" & aProducts(x).t_line1Property & ")"
                        Else
                            aProducts(x).t_categoryProperty = aProducts(x).t_categoryProperty

                        End If


                    Next

                    ' With zero rows the DataSource is not replaced. The grid keeps the earlier
                    ' rows but is hidden by the no-results branch further down.
                    If aProducts.Count > 0 Then
                        noResults = 1
                        dgSearchResults.DataSource = aProducts
                    End If

                    If aProducts.Count > 10 Then
                        dgVerticalScrollBar = 1
                    End If

                ElseIf isOrder > 0 Then

                    Dim aOrdersDAO As Order.orderDAOImpl = New Order.orderDAOImpl
                    Dim aOrders As New List(Of DTO.Order.orderDTO)

                    If cboSearchOption_customer.Text = "Show All" Then


                        aOrders = aOrdersDAO.searchOrder("", "Show All")

                    Else

                        aOrders = aOrdersDAO.searchOrder(t_search_customer.Text, cboSearchOption_customer.Text)
                    End If

                    If aOrders.Count > 0 Then
                        noResults = 1
                        dgSearchResults.DataSource = aOrders
                    End If

                    If aOrders.Count > 10 Then
                        dgVerticalScrollBar = 1
                    End If

                ElseIf isPayOrder > 0 Then

                    Dim aOrdersDAO As Order.orderDAOImpl = New Order.orderDAOImpl
                    Dim aOrders As New List(Of DTO.Order.orderDTO)

                    If cboSearchOption_customer.Text = "Show All" Then
                        aOrders = aOrdersDAO.searchUnpaidOrders("", "Show All")
                    Else
                        aOrders = aOrdersDAO.searchUnpaidOrders(t_search_customer.Text, cboSearchOption_customer.Text)
                    End If


                    Dim z As Integer

                    ' A negative t_givenStringProperty is shown as zero currency. The comparison
                    ' converts the string to a number, so a non-numeric value throws out of
                    ' doSearch.
                    For z = 0 To aOrders.Count - 1

                        If aOrders(z).t_givenStringProperty < 0 Then
                            aOrders(z).t_givenStringProperty = String.Format("{0:C}", 0)
                        End If
                    Next

                    If aOrders.Count > 0 Then
                        noResults = 1
                        dgSearchResults.DataSource = aOrders
                    End If

                    If aOrders.Count > 10 Then
                        dgVerticalScrollBar = 1
                    End If

                ElseIf isUnprintedOrders > 0 Then
                    Dim aOrdersDAO As Order.orderDAOImpl = New Order.orderDAOImpl
                    Dim aOrders As New List(Of DTO.Order.orderDTO)

                    ' Unprinted orders use the same query shape as unpaid orders, with their own
                    ' DAO call.
                    If cboSearchOption_customer.Text = "Show All" Then
                        aOrders = aOrdersDAO.searchUnprintedOrders("", "Show All")
                    Else
                        aOrders = aOrdersDAO.searchUnprintedOrders(t_search_customer.Text, cboSearchOption_customer.Text)
                    End If


                    If aOrders.Count > 0 Then
                        noResults = 1
                        dgSearchResults.DataSource = aOrders
                    End If

                    If aOrders.Count > 10 Then
                        dgVerticalScrollBar = 1
                    End If

                ElseIf isTable > 0 Then

                    Dim aOrdersDAO As Order.orderDAOImpl = New Order.orderDAOImpl
                    Dim aOrders As New List(Of DTO.Order.orderDTO)

                    ' Table mode ignores the option and the text. The key is "TAKEAWAY: " plus the
                    ' number above 50, or "TABLE: " plus the table name. For example, selection 52
                    ' queries "TAKEAWAY: 52".
                    If floorPlanTables.FllorMapTableSelected > 50 Then
                        aOrders = aOrdersDAO.getOpenRestaurantOrdersForTable("TAKEAWAY: " & floorPlanTables.FllorMapTableSelected)
                    Else
                        aOrders = aOrdersDAO.getOpenRestaurantOrdersForTable("TABLE: " & frmMain.getTableName(floorPlanTables.FllorMapTableSelected))
                    End If


                    If aOrders.Count > 0 Then
                        noResults = 1
                        dgSearchResults.DataSource = aOrders
                    End If

                    If aOrders.Count > 10 Then
                        dgVerticalScrollBar = 1
                    End If

                ElseIf isCustomer > 0 Then

                    Dim aCustomersDAO As Customer.CustomerDAOImpl = New Customer.CustomerDAOImpl
                    Dim aCustomers As New List(Of DTO.Customer.customerDTO)

                    If cboSearchOption_customer.Text = "Show All" Then

                        aCustomers = aCustomersDAO.getCustomer("", "Show All", 0, 0)

                    Else
                        aCustomers = aCustomersDAO.getCustomer(t_search_customer.Text, cboSearchOption_customer.Text, 0, 0)

                    End If


                    If aCustomers.Count > 0 Then
                        noResults = 1
                        dgSearchResults.DataSource = aCustomers
                    End If

                    If aCustomers.Count > 10 Then
                        dgVerticalScrollBar = 1
                    End If

                ElseIf isOrderItems > 0 Then

                    Dim aOrderItemsDAO As Order.orderDAOImpl = New Order.orderDAOImpl
                    Dim aOrderItems As New List(Of DTO.Order.orderItemsDTO)

                    ' Order items are always looked up by frmMain.getTableName of the selected
                    ' floor plan number, with no takeaway branch.
                    aOrderItems = aOrderItemsDAO.getOrderItemsByTable(frmMain.getTableName(floorPlanTables.FllorMapTableSelected))

                    If aOrderItems.Count > 0 Then
                        noResults = 1
                        dgSearchResults.DataSource = aOrderItems
                    End If

                    If aOrderItems.Count > 10 Then
                        dgVerticalScrollBar = 1
                    End If

                ElseIf isCustomerReservation > 0 Then

                    Dim aCustomersDAO As Customer.CustomerDAOImpl = New Customer.CustomerDAOImpl
                    Dim aCustomers As New List(Of DTO.Customer.customerDTO)

                    ' Reservation customers use the same query as customer mode. They differ only
                    ' in the default option and in what doSelect does with the pick.
                    If cboSearchOption_customer.Text = "Show All" Then

                        aCustomers = aCustomersDAO.getCustomer("", "Show All", 0, 0)

                    Else
                        aCustomers = aCustomersDAO.getCustomer(t_search_customer.Text, cboSearchOption_customer.Text, 0, 0)

                    End If


                    If aCustomers.Count > 0 Then
                        noResults = 1
                        dgSearchResults.DataSource = aCustomers
                    End If

                    If aCustomers.Count > 10 Then
                        dgVerticalScrollBar = 1
                    End If



                ElseIf reprintTable > 0 Then

                    Dim aROrdersDAO As Order.orderDAOImpl = New Order.orderDAOImpl
                    Dim aROrders As New List(Of DTO.Order.rePrintDTO)


                    ' Only "Show All" loads reprint rows. Under any other option the list stays
                    ' empty, and the no-results message is shown.
                    If cboSearchOption_customer.Text = "Show All" Then


                        aROrders = aROrdersDAO.searchReprint()


                    End If

                    If aROrders.Count > 0 Then
                        noResults = 1
                        dgSearchResults.DataSource = aROrders
                    End If

                    If aROrders.Count > 10 Then
                        dgVerticalScrollBar = 1
                    End If

                ElseIf isReservation > 0 Then

                    Dim aReservationsDAO As Reservations.reservationDAOImpl = New Reservations.reservationDAOImpl
                    Dim aReservations As New List(Of DTO.Reservations.searchReservationDTO)

                    ' Reservations have one searchable option, so the typed text is passed on its
                    ' own. "Show All" passes an empty string.
                    If cboSearchOption_customer.Text = "Show All" Then
                        aReservations = aReservationsDAO.searchReservations("")
                    Else
                        aReservations = aReservationsDAO.searchReservations(t_search_customer.Text)
                    End If

                    If aReservations.Count > 0 Then
                        noResults = 1
                        dgSearchResults.DataSource = aReservations
                    End If

                    If aReservations.Count > 10 Then
                        dgVerticalScrollBar = 1
                    End If

                End If

                ' Column indices follow the columns generated from the bound DTO's properties, so
                ' changing property order or count in a DTO shifts these numbers. An index beyond
                ' the generated columns throws. Visible widths are 99+150+170+230+99 = 748, and 82
                ' instead of 99 gives 731, leaving 17 for the vertical scroll bar.
                If noResults = 1 Then

                    If isProduct > 0 Then
                        dgSearchResults.Columns(0).Width = "99"
                        dgSearchResults.Columns(1).Width = "150"
                        dgSearchResults.Columns(2).Width = "170"
                        dgSearchResults.Columns(3).Width = "230"

                        If dgVerticalScrollBar = 1 Then
                            dgSearchResults.Columns(4).Width = "82"
                        Else
                            dgSearchResults.Columns(4).Width = "99"
                        End If

                        ' Only the first five product columns stay visible, and the product DTO
                        ' must produce at least 40 columns for these lines.
                        dgSearchResults.Columns(5).Visible = False
                        dgSearchResults.Columns(6).Visible = False
                        dgSearchResults.Columns(7).Visible = False
                        dgSearchResults.Columns(8).Visible = False
                        dgSearchResults.Columns(9).Visible = False
                        dgSearchResults.Columns(10).Visible = False
                        dgSearchResults.Columns(11).Visible = False
                        dgSearchResults.Columns(12).Visible = False
                        dgSearchResults.Columns(13).Visible = False
                        dgSearchResults.Columns(14).Visible = False
                        dgSearchResults.Columns(15).Visible = False
                        dgSearchResults.Columns(16).Visible = False
                        dgSearchResults.Columns(17).Visible = False
                        dgSearchResults.Columns(18).Visible = False
                        dgSearchResults.Columns(19).Visible = False
                        dgSearchResults.Columns(20).Visible = False
                        dgSearchResults.Columns(21).Visible = False
                        dgSearchResults.Columns(22).Visible = False
                        dgSearchResults.Columns(23).Visible = False
                        dgSearchResults.Columns(24).Visible = False
                        dgSearchResults.Columns(25).Visible = False
                        dgSearchResults.Columns(26).Visible = False
                        dgSearchResults.Columns(27).Visible = False
                        dgSearchResults.Columns(28).Visible = False
                        dgSearchResults.Columns(29).Visible = False
                        dgSearchResults.Columns(30).Visible = False
                        dgSearchResults.Columns(31).Visible = False
                        dgSearchResults.Columns(32).Visible = False
                        dgSearchResults.Columns(33).Visible = False
                        dgSearchResults.Columns(34).Visible = False
                        dgSearchResults.Columns(35).Visible = False
                        dgSearchResults.Columns(36).Visible = False
                        dgSearchResults.Columns(37).Visible = False
                        dgSearchResults.Columns(38).Visible = False
                        dgSearchResults.Columns(39).Visible = False

                        ' The select button appears only in the modes that set it here. In pay
                        ' order, unprinted, table and order-item modes a row can be acted on only
                        ' by double-clicking it.
                        btnSelect.Visible = True

                    ElseIf isOrder > 0 Then
                        dgSearchResults.Columns(0).Width = "99"
                        dgSearchResults.Columns(1).Width = "150"
                        dgSearchResults.Columns(2).Width = "170"
                        dgSearchResults.Columns(3).Width = "230"

                        If dgVerticalScrollBar = 1 Then
                            dgSearchResults.Columns(4).Width = "82"
                        Else
                            dgSearchResults.Columns(4).Width = "99"
                        End If

                        dgSearchResults.Columns(5).Visible = False
                        dgSearchResults.Columns(6).Visible = False
                        dgSearchResults.Columns(7).Visible = False
                        dgSearchResults.Columns(8).Visible = False
                        dgSearchResults.Columns(9).Visible = False
                        dgSearchResults.Columns(10).Visible = False
                        dgSearchResults.Columns(11).Visible = False
                        dgSearchResults.Columns(12).Visible = False
                        dgSearchResults.Columns(13).Visible = False
                        dgSearchResults.Columns(14).Visible = False
                        dgSearchResults.Columns(15).Visible = False
                        dgSearchResults.Columns(16).Visible = False
                        dgSearchResults.Columns(17).Visible = False
                        dgSearchResults.Columns(18).Visible = False
                        dgSearchResults.Columns(19).Visible = False
                        dgSearchResults.Columns(20).Visible = False
                        dgSearchResults.Columns(21).Visible = False
                        dgSearchResults.Columns(22).Visible = False
                        dgSearchResults.Columns(23).Visible = False
                        dgSearchResults.Columns(24).Visible = False

                        btnSelect.Visible = True

                    ElseIf isPayOrder > 0 Then
                        ' Unpaid orders hide column 2 and show columns 0, 1, 3, 4 and 5. Those
                        ' columns match the values doSelect reads, with column 9 still bound but
                        ' hidden.
                        dgSearchResults.Columns(0).Width = "99"
                        dgSearchResults.Columns(1).Width = "150"
                        dgSearchResults.Columns(3).Width = "170"
                        dgSearchResults.Columns(4).Width = "230"

                        If dgVerticalScrollBar = 1 Then
                            dgSearchResults.Columns(5).Width = "82"
                        Else
                            dgSearchResults.Columns(5).Width = "99"
                        End If

                        dgSearchResults.Columns(2).Visible = False
                        dgSearchResults.Columns(6).Visible = False
                        dgSearchResults.Columns(7).Visible = False
                        dgSearchResults.Columns(8).Visible = False
                        dgSearchResults.Columns(9).Visible = False
                        dgSearchResults.Columns(10).Visible = False
                        dgSearchResults.Columns(11).Visible = False
                        dgSearchResults.Columns(12).Visible = False
                        dgSearchResults.Columns(13).Visible = False
                        dgSearchResults.Columns(14).Visible = False
                        dgSearchResults.Columns(15).Visible = False
                        dgSearchResults.Columns(16).Visible = False
                        dgSearchResults.Columns(17).Visible = False
                        dgSearchResults.Columns(18).Visible = False
                        dgSearchResults.Columns(19).Visible = False
                        dgSearchResults.Columns(20).Visible = False
                        dgSearchResults.Columns(21).Visible = False
                        dgSearchResults.Columns(22).Visible = False
                        dgSearchResults.Columns(23).Visible = False
                        dgSearchResults.Columns(24).Visible = False

                    ElseIf isUnprintedOrders > 0 Then
                        dgSearchResults.Columns(0).Width = "99"
                        dgSearchResults.Columns(1).Width = "150"
                        dgSearchResults.Columns(2).Width = "170"
                        dgSearchResults.Columns(3).Width = "230"

                        If dgVerticalScrollBar = 1 Then
                            dgSearchResults.Columns(4).Width = "82"
                        Else
                            dgSearchResults.Columns(4).Width = "99"
                        End If

                        dgSearchResults.Columns(5).Visible = False
                        dgSearchResults.Columns(6).Visible = False
                        dgSearchResults.Columns(7).Visible = False
                        dgSearchResults.Columns(8).Visible = False
                        dgSearchResults.Columns(9).Visible = False
                        dgSearchResults.Columns(10).Visible = False
                        dgSearchResults.Columns(11).Visible = False
                        dgSearchResults.Columns(12).Visible = False
                        dgSearchResults.Columns(13).Visible = False
                        dgSearchResults.Columns(14).Visible = False
                        dgSearchResults.Columns(15).Visible = False
                        dgSearchResults.Columns(16).Visible = False
                        dgSearchResults.Columns(17).Visible = False
                        dgSearchResults.Columns(18).Visible = False
                        dgSearchResults.Columns(19).Visible = False
                        dgSearchResults.Columns(20).Visible = False
                        dgSearchResults.Columns(21).Visible = False
                        dgSearchResults.Columns(22).Visible = False
                        dgSearchResults.Columns(23).Visible = False
                        dgSearchResults.Columns(24).Visible = False

                    ElseIf isTable > 0 Then
                        dgSearchResults.Columns(0).Width = "99"
                        dgSearchResults.Columns(1).Width = "150"
                        dgSearchResults.Columns(2).Width = "170"
                        dgSearchResults.Columns(3).Width = "230"

                        If dgVerticalScrollBar = 1 Then
                            dgSearchResults.Columns(4).Width = "82"
                        Else
                            dgSearchResults.Columns(4).Width = "99"
                        End If

                        dgSearchResults.Columns(5).Visible = False
                        dgSearchResults.Columns(6).Visible = False
                        dgSearchResults.Columns(7).Visible = False
                        dgSearchResults.Columns(8).Visible = False
                        dgSearchResults.Columns(9).Visible = False
                        dgSearchResults.Columns(10).Visible = False
                        dgSearchResults.Columns(11).Visible = False
                        dgSearchResults.Columns(12).Visible = False
                        dgSearchResults.Columns(13).Visible = False
                        dgSearchResults.Columns(14).Visible = False
                        dgSearchResults.Columns(15).Visible = False
                        dgSearchResults.Columns(16).Visible = False
                        dgSearchResults.Columns(17).Visible = False
                        dgSearchResults.Columns(18).Visible = False
                        dgSearchResults.Columns(19).Visible = False
                        dgSearchResults.Columns(20).Visible = False
                        dgSearchResults.Columns(21).Visible = False
                        dgSearchResults.Columns(22).Visible = False
                        dgSearchResults.Columns(23).Visible = False
                        dgSearchResults.Columns(24).Visible = False

                    ElseIf isCustomer > 0 Then
                        ' Customers show columns 0, 1, 2, 14 and 15. Everything from 3 to 13 and
                        ' from 16 to 23 is hidden.
                        dgSearchResults.Columns(0).Width = "99"
                        dgSearchResults.Columns(1).Width = "150"
                        dgSearchResults.Columns(2).Width = "170"

                        dgSearchResults.Columns(14).Width = "230"

                        If dgVerticalScrollBar = 1 Then
                            dgSearchResults.Columns(15).Width = "82"
                        Else
                            dgSearchResults.Columns(15).Width = "99"
                        End If

                        dgSearchResults.Columns(3).Visible = False
                        dgSearchResults.Columns(4).Visible = False

                        dgSearchResults.Columns(5).Visible = False
                        dgSearchResults.Columns(6).Visible = False
                        dgSearchResults.Columns(7).Visible = False
                        dgSearchResults.Columns(8).Visible = False
                        dgSearchResults.Columns(9).Visible = False
                        dgSearchResults.Columns(10).Visible = False
                        dgSearchResults.Columns(11).Visible = False
                        dgSearchResults.Columns(12).Visible = False
                        dgSearchResults.Columns(13).Visible = False
                        dgSearchResults.Columns(16).Visible = False
                        dgSearchResults.Columns(17).Visible = False
                        dgSearchResults.Columns(18).Visible = False
                        dgSearchResults.Columns(19).Visible = False
                        dgSearchResults.Columns(20).Visible = False
                        dgSearchResults.Columns(21).Visible = False
                        dgSearchResults.Columns(22).Visible = False
                        dgSearchResults.Columns(23).Visible = False
                        btnSelect.Visible = True

                    ElseIf isOrderItems > 0 Then

                        ' The delete button is hidden for item lists, and the visibility check at
                        ' the end of this method also hides it in this mode.
                        btnDeleteOrder.Visible = False

                        dgSearchResults.Columns(0).Width = "99"
                        dgSearchResults.Columns(1).Width = "150"
                        dgSearchResults.Columns(2).Width = "170"
                        dgSearchResults.Columns(3).Width = "230"

                        If dgVerticalScrollBar = 1 Then
                            dgSearchResults.Columns(4).Width = "82"
                        Else
                            dgSearchResults.Columns(4).Width = "99"
                        End If

                        dgSearchResults.Columns(5).Visible = False
                        dgSearchResults.Columns(6).Visible = False
                        dgSearchResults.Columns(7).Visible = False
                        dgSearchResults.Columns(8).Visible = False
                        dgSearchResults.Columns(9).Visible = False
                        dgSearchResults.Columns(10).Visible = False
                        dgSearchResults.Columns(11).Visible = False
                        dgSearchResults.Columns(12).Visible = False
                        dgSearchResults.Columns(13).Visible = False
                        dgSearchResults.Columns(14).Visible = False
                        dgSearchResults.Columns(15).Visible = False
                        dgSearchResults.Columns(16).Visible = False
                        dgSearchResults.Columns(17).Visible = False
                        dgSearchResults.Columns(18).Visible = False
                        dgSearchResults.Columns(19).Visible = False
                        dgSearchResults.Columns(20).Visible = False
                        dgSearchResults.Columns(21).Visible = False
                        dgSearchResults.Columns(22).Visible = False
                        dgSearchResults.Columns(23).Visible = False
                        dgSearchResults.Columns(24).Visible = False
                        dgSearchResults.Columns(25).Visible = False
                        dgSearchResults.Columns(26).Visible = False
                        dgSearchResults.Columns(27).Visible = False
                        dgSearchResults.Columns(28).Visible = False

                    ElseIf isCustomerReservation > 0 Then
                        ' Same layout as customer mode, because both bind the same customer DTO.
                        dgSearchResults.Columns(0).Width = "99"
                        dgSearchResults.Columns(1).Width = "150"
                        dgSearchResults.Columns(2).Width = "170"

                        dgSearchResults.Columns(14).Width = "230"

                        If dgVerticalScrollBar = 1 Then
                            dgSearchResults.Columns(15).Width = "82"
                        Else
                            dgSearchResults.Columns(15).Width = "99"
                        End If

                        dgSearchResults.Columns(3).Visible = False
                        dgSearchResults.Columns(4).Visible = False

                        dgSearchResults.Columns(5).Visible = False
                        dgSearchResults.Columns(6).Visible = False
                        dgSearchResults.Columns(7).Visible = False
                        dgSearchResults.Columns(8).Visible = False
                        dgSearchResults.Columns(9).Visible = False
                        dgSearchResults.Columns(10).Visible = False
                        dgSearchResults.Columns(11).Visible = False
                        dgSearchResults.Columns(12).Visible = False
                        dgSearchResults.Columns(13).Visible = False
                        dgSearchResults.Columns(16).Visible = False
                        dgSearchResults.Columns(17).Visible = False
                        dgSearchResults.Columns(18).Visible = False
                        dgSearchResults.Columns(19).Visible = False
                        dgSearchResults.Columns(20).Visible = False
                        dgSearchResults.Columns(21).Visible = False
                        dgSearchResults.Columns(22).Visible = False
                        dgSearchResults.Columns(23).Visible = False
                        btnSelect.Visible = True

                    ElseIf reprintTable > 0 Then
                        ' Reprint rows are only sized, with no columns hidden.
                        dgSearchResults.Columns(0).Width = "99"
                        dgSearchResults.Columns(1).Width = "150"
                        dgSearchResults.Columns(2).Width = "170"
                        dgSearchResults.Columns(3).Width = "230"

                        If dgVerticalScrollBar = 1 Then
                            dgSearchResults.Columns(4).Width = "82"
                        Else
                            dgSearchResults.Columns(4).Width = "99"
                        End If

                        btnSelect.Visible = True

                    ElseIf isReservation > 0 Then
                        dgSearchResults.Columns(0).Width = "99"
                        dgSearchResults.Columns(1).Width = "150"
                        dgSearchResults.Columns(2).Width = "170"
                        dgSearchResults.Columns(3).Width = "230"

                        If dgVerticalScrollBar = 1 Then
                            dgSearchResults.Columns(4).Width = "82"
                        Else
                            dgSearchResults.Columns(4).Width = "99"
                        End If

                        ' Columns 5, 6 and 7 are hidden but stay bound, and doSelect reads them as
                        ' the reservation's year, month and day.
                        dgSearchResults.Columns(5).Visible = False
                        dgSearchResults.Columns(6).Visible = False
                        dgSearchResults.Columns(7).Visible = False
                        btnSelect.Visible = True

                    End If

                Else

                    ' The no-results message replaces the prompt text. It stays until the next
                    ' doSearch resets the prompt wording.
                    lblPleaseSearch_customer.Text = "Your search did not return any results, please try again."
                    lblPleaseSearch_customer.Visible = True
                    dgSearchResults.Visible = False
                    btnSelect.Visible = False

                    t_search_customer.Focus()
                End If

                'unhide the delete button for certain instances only
                If ((isOrder > 0) Or (isTable > 0)) And (noResults = 1) And (doDelete = 1) Then
                    ' The delete button is shown only in order or table mode, when the search
                    ' returned rows and doDelete is 1. Every other case hides it.
                    btnDeleteOrder.Visible = True

                    If isOrder > 0 Then
                        If doDelete = 0 Then
                            btnDeleteOrder.Visible = False
                        Else
                            btnDeleteOrder.Visible = True
                        End If
                    End If
                Else
                    btnDeleteOrder.Visible = False
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Double-clicking a row acts like the select button, which is the only way to act in modes
    ''' that never show that button.
    ''' </summary>
    Private Sub dgSearchResults_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgSearchResults.CellMouseDoubleClick
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else

            btnSelect_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Applies a finished scan. It puts the code into the search box, picks the matching option,
    ''' searches, and selects automatically when exactly one row matches. Order, table and
    ''' reservation modes keep their current option and search with the raw code.
    ''' </summary>
    Public Sub enterKeyPressed()
        ' The flag is cleared first because setting Text and SelectedIndex below raises handlers
        ' that check it. With the flag still 1, they would call back into this method.
        barcodeFlag = 0

        If (barcodeData <> "") Then
            ' This assignment raises t_search_TextChanged, which searches under the option still
            ' selected. The explicit doSearch below runs again after the option has been set.
            t_search_customer.Text = barcodeData

            If isProduct > 0 Then
                ' Products switch to index 2, "Barcode".
                cboSearchOption_customer.SelectedIndex = 2

            ElseIf isCustomer > 0 Or isCustomerReservation > 0 Then
                cboSearchOption_customer.SelectedIndex = 1

                Try
                    ' Card codes are normalised to an integer, so "00123" becomes "123". Any
                    ' non-numeric code becomes "0" and is searched as card 0.
                    t_search_customer.Text = CInt(t_search_customer.Text)
                Catch ex As Exception
                    t_search_customer.Text = "0"
                End Try
            End If

            doSearch()

            t_search_customer.Select()

            ' Exactly one row means the scan identified one record. doSelect acts on it at once,
            ' for example adding the product to the cart and closing.
            If dgSearchResults.RowCount = 1 Then

                doSelect()

            End If

        End If
    End Sub


    ''' <summary>
    ''' Reacts to a new search option. "Show All" lists everything and hides the search inputs. Any
    ''' other option shows them again.
    ''' </summary>
    Private Sub cboSearchOption_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSearchOption_customer.SelectedIndexChanged
        If (barcodeFlag = 1) Then
            enterKeyPressed()
        Else
            If cboSearchOption_customer.Text = "Show All" Then

                ' Clearing the text does not search, because t_search_TextChanged ignores blank
                ' text. The explicit search below lists everything, and the inputs are then hidden
                ' since the text is not used.
                t_search_customer.Text = ""
                btnSearch_Click(sender, e)
                t_search_customer.Visible = False
                Label2_customer.Visible = False

                btnSearch_customer.Visible = False

            Else
                If cboSearchOption_customer.Text = "Order Notes" Then
                    ' Prefills the same "TABLE: " prefix that table mode uses for its query key.
                    ' Setting it raises t_search_TextChanged, so a search on that prefix runs at
                    ' once.
                    t_search_customer.Text = "TABLE: "
                End If
                t_search_customer.Visible = True
                Label2_customer.Visible = True
                btnSearch_customer.Visible = True

                'select the t_search box once customer selects a dropdown 
                'search option

                If cboSearchOption_customer.Text = "Product Description" Or _
                   cboSearchOption_customer.Text = "Customer Name" Or _
                     cboSearchOption_customer.Text = "Order Notes" Then
                    ' Only free-text options move focus to the box. ID and card options keep focus
                    ' on the option list.
                    t_search_customer.Select()
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Delegate used by openMeLogin to re-enter itself on the UI thread.
    ''' </summary>
    Public Delegate Sub delOpenMeLogin()
    ''' <summary>
    ''' Polls every 5000 ms by calling openMeLogin. The loop has no exit condition and blocks the
    ''' thread that calls it, so it can only run on a worker thread. It ends only when that thread
    ''' ends or an exception leaves the loop.
    ''' </summary>
    Public Sub doRefresh()
        Do

            openMeLogin()

            Dim intMSWait As Integer = 5000
            System.Threading.Thread.Sleep(intMSWait)
        Loop
    End Sub

    ''' <summary>
    ''' Called from the polling thread. Invoke re-runs this same method on the UI thread and waits
    ''' for it, and the original call then returns without touching any control.
    ''' </summary>
    Public Sub openMeLogin()
        If Me.InvokeRequired Then

            Me.Invoke(New delOpenMeLogin(AddressOf openMeLogin))
            Exit Sub
        End If

        ' Refreshes only while "Show All" is selected, compared without regard to case, so a typed
        ' query is never overwritten by the poll.
        If UCase(cboSearchOption_customer.Text) = "SHOW ALL" Then
            doSearch()
        End If
    End Sub

    ''' <summary>
    ''' During a scan, Cancel completes the scan instead of closing the form.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Button and double-click both go through doSelect, so a single row found by a scan uses the
    ''' same code.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        doSelect()
    End Sub

    ''' <summary>
    ''' Acts on the current row according to the mode. It either moves an order to another table, or
    ''' it prints, pays, picks, reprints or changes the quantity of an item. Most branches close the
    ''' form afterwards. Values are read by cell index from SelectedRows(0), so they depend on the
    ''' column order set up in doSearch.
    ''' </summary>
    Public Sub doSelect()
        If barcodeFlag = 1 Then
            enterKeyPressed()

        Else
            ' Merge mode only acts in order mode. In any other mode with doMerge set to 1,
            ' selecting does nothing.
            If doMerge = 1 Then
                If isOrder > 0 Then
                    If dgSearchResults.Rows.IndexOf(dgSearchResults.CurrentRow) > -1 Then
                        frmInformation.lblInformation.Text = "Please select the table you wish to merge this order to:"
                        Me.Hide()
                        frmInformation.ShowDialog()
                        Me.Show()
                        Me.Hide()
                        ' Reset before the floor plan opens, so closing it without a choice leaves
                        ' 0 and nothing is changed.
                        floorPlanTables.tableToMerge = 0
                        floorPlanTables.ShowDialog()
                        Me.Show()

                        If floorPlanTables.tableToMerge > 0 Then
                            Dim newOrderDAO As Order.orderDAOImpl = New Order.orderDAOImpl

                            ' Moves the order whose ID is in column 0 to the chosen table, then
                            ' closes. If no table was chosen, the form stays open.
                            newOrderDAO.updateTableNumber(dgSearchResults.SelectedRows(0).Cells(0).Value, _
                                            floorPlanTables.tableToMerge)

                            Me.Close()
                        End If
                    End If
                End If


            Else

                ' Every other branch needs a current row. With an empty grid nothing happens.
                If dgSearchResults.Rows.IndexOf(dgSearchResults.CurrentRow) > -1 Then

                    If isReservation > 0 Then

                        ' Column 0 is the booking ID and column 1 the table. Columns 5, 6 and 7
                        ' are the hidden date parts.
                        frmUpdateReservation.bookingID = dgSearchResults.SelectedRows(0).Cells(0).Value
                        frmUpdateReservation.tableName = dgSearchResults.SelectedRows(0).Cells(1).Value
                        frmUpdateReservation.theYear = dgSearchResults.SelectedRows(0).Cells(5).Value
                        frmUpdateReservation.theMonth = dgSearchResults.SelectedRows(0).Cells(6).Value
                        frmUpdateReservation.theDay = dgSearchResults.SelectedRows(0).Cells(7).Value
                        frmUpdateReservation.ShowDialog()

                        Me.Close()

                    ElseIf isProduct > 0 Then

                        If addCart = 1 Then

                            ' Column 0 is the product ID. The other two arguments are passed as an
                            ' empty string and zero.
                            frmMain.updateCart(dgSearchResults.SelectedRows(0).Cells(0).Value, "", 0)

                        End If

                        Me.Close()

                    ElseIf isOrder > 0 Then

                        Try

                            Dim aPrintReturnListDTO As New List(Of DTO.Printing.printOrderSmallDTO)

                            Dim pm As String
                            Dim orderDAO As Order.orderDAOImpl = New Order.orderDAOImpl

                            ' The payment method looked up for the order in column 0 is passed
                            ' into the receipt builder along with that order ID.
                            pm = orderDAO.getPaymentMethod(dgSearchResults.SelectedRows(0).Cells(0).Value, 1)
                            aPrintReturnListDTO = mainFunctions.printSmallReceipt(dgSearchResults.SelectedRows(0).Cells(0).Value, pm, "", 0)

                            ' printOrderNow = 1 prints straight away. Otherwise printController
                            ' shows the receipt with formNumber 1. Any failure is reported, and
                            ' the form stays open.
                            If printOrderNow = 1 Then
                                doPrint.printReceipt_DTO = aPrintReturnListDTO
                                doPrint.printReceipt()
                            Else

                                printController.receiptToPrint = aPrintReturnListDTO
                                printController.formNumber = 1
                                printController.ShowDialog()
                            End If

                        Catch ex As Exception
                            MsgBox("An error occurred while printing the receipt: " & ex.Message)
                        End Try

                    ElseIf isPayOrder > 0 Then

                        ' Only rows whose column 9 is above zero open the payment form. Otherwise
                        ' selecting does nothing.
                        If dgSearchResults.SelectedRows(0).Cells(9).Value > 0 Then
                            ' Column 4 multiplied by 1.03 is shown in lbl3Percent, formatted as
                            ' currency in Constants.defaultCulture. For example, 40.00 shows as
                            ' 41.20.
                            Dim aTip As Double = dgSearchResults.SelectedRows(0).Cells(4).Value * 1.03
                            frmPayOrder.lblOrderID.Text = dgSearchResults.SelectedRows(0).Cells(0).Value
                            frmPayOrder.lblOrderTotal.Text = dgSearchResults.SelectedRows(0).Cells(4).Value
                            frmPayOrder.lbl3Percent.Text = aTip.ToString("c", New System.Globalization.CultureInfo(Constants.defaultCulture, False))
                            frmPayOrder.lblRemaining.Text = dgSearchResults.SelectedRows(0).Cells(5).Value

                            ' Column 5 goes to orderRemaining and column 9 to orderTotal, while
                            ' the labels show columns 0, 4 and 5. This form closes once the
                            ' payment dialog returns.
                            frmPayOrder.orderRemaining = dgSearchResults.SelectedRows(0).Cells(5).Value
                            frmPayOrder.orderTotal = dgSearchResults.SelectedRows(0).Cells(9).Value
                            Me.Hide()
                            frmPayOrder.ShowDialog()
                            Me.Show()

                            Me.Close()
                        End If

                    ElseIf isCustomer > 0 Then

                        ' The customer ID in column 0 is handed to frmMain only when
                        ' isCustomerMain is 1. Either way the form closes.
                        If isCustomerMain = 1 Then
                            frmMain.selectCustomer = dgSearchResults.SelectedRows(0).Cells(0).Value
                            Me.Close()
                        End If

                        Me.Close()

                    ElseIf isTable > 0 Then
                        ' Table mode always uses the print preview form. Any failure is swallowed
                        ' without a message.
                        Try

                            Dim aPrintReturnListDTO As New List(Of DTO.Printing.printOrderSmallDTO)

                            Dim pm As String
                            Dim orderDAO As Order.orderDAOImpl = New Order.orderDAOImpl

                            pm = orderDAO.getPaymentMethod(dgSearchResults.SelectedRows(0).Cells(0).Value, 1)

                            aPrintReturnListDTO = mainFunctions.printSmallReceipt(dgSearchResults.SelectedRows(0).Cells(0).Value, pm, "", 0)

                            printController.receiptToPrint = aPrintReturnListDTO

                            printController.formNumber = 1
                            printController.ShowDialog()

                        Catch ex As Exception

                        End Try

                    ElseIf isCustomerReservation > 0 Then

                        ' The chosen customer ID goes to frmAddReservation.t_customer_search.
                        frmAddReservation.t_customer_search = dgSearchResults.SelectedRows(0).Cells(0).Value
                        Me.Close()

                    ElseIf reprintTable > 0 Then

                        ' Reprint rows need a positive ID in column 0. For other rows nothing
                        ' happens.
                        If dgSearchResults.SelectedRows(0).Cells(0).Value > 0 Then
                            ''this is for reprinting tables

                            Dim aRInvoiceList As List(Of Integer) = New List(Of Integer)
                            Dim aReprintDAO As Order.orderDAOImpl = New Order.orderDAOImpl
                            aRInvoiceList = aReprintDAO.getReprintByID(dgSearchResults.SelectedRows(0).Cells(0).Value)

                            Dim allOrders As String = ""

                            ' Builds the invoice label. For IDs {12, 15} it becomes "Inv#: 12 ,
                            ' Inv#: 15".
                            For i = 0 To aRInvoiceList.Count - 1
                                If i = 0 Then
                                    allOrders = "Inv#: " & aRInvoiceList(i)
                                Else
                                    allOrders = allOrders & " , Inv#: " & aRInvoiceList(i)
                                End If

                                ' When the business name contains one particular word, the label
                                ' is cut back to the first invoice on every pass. The full invoice
                                ' list is still sent to the printer.
                                If Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("CALLAVIA") Then
                                    allOrders = "Inv#: " & aRInvoiceList(0)
                                End If
                            Next

                            Dim aPrintReturnListDTO As New List(Of DTO.Printing.printOrderSmallDTO)
                            ' All invoices are printed as one receipt, straight to the printer
                            ' with no preview, and then the form closes.
                            aPrintReturnListDTO = mainFunctions.printMultiSmallReceipt(0, aRInvoiceList, "", 1, allOrders, 0)

                            doPrint.printReceipt_DTO = aPrintReturnListDTO
                            doPrint.printReceipt()

                            Me.Close()

                        End If
                    ElseIf isOrderItems > 0 Then

                        ' Changes the quantity of an order line or removes it with 0. After a
                        ' successful update it sends a cancellation notice to the printer linked
                        ' to the item type.
                        Try
                            Dim newQ As String = ""

                            ' The prompt defaults to the current quantity in column 3. Cancel
                            ' returns "", and nothing happens.
                            newQ = InputBox("Please enter new Quantity:" & vbCrLf & _
                                            "Tip: Enter 0 to delete item!", _
                                            "Adjust Quantity", dgSearchResults.SelectedRows(0).Cells(3).Value)

                            Dim iQ As Integer
                            Try
                                iQ = CInt(newQ)
                            Catch ex As Exception

                            End Try

                            If newQ <> "" Then
                                ' The string is compared as a number. Non-numeric input throws
                                ' here, and the outer handler reports that the quantity was not
                                ' updated.
                                If newQ >= 0 Then

                                    Dim iQty As Integer = 0
                                    Dim iQOrig As Integer = 0
                                    Dim dUnitPrice As Double = 0

                                    iQty = CInt(dgSearchResults.SelectedRows(0).Cells(3).Value)

                                    iQOrig = CInt(newQ)
                                    dUnitPrice = CDbl(dgSearchResults.SelectedRows(0).Cells(4).Value)

                                    ' Entering the same quantity changes nothing. Entering 0 on
                                    ' the only remaining row is refused, because an order cannot
                                    ' lose its last line here.
                                    If iQty = iQOrig Then
                                        Exit Sub
                                    ElseIf iQOrig = 0 Then
                                        If dgSearchResults.RowCount = 1 Then
                                            MsgBox("You can't delete this line, try deleting the order instead!")
                                            Exit Sub
                                        End If
                                    End If

                                    Dim dPrice1 As Double = dgSearchResults.SelectedRows(0).Cells(4).Value
                                    Dim dPriceOrig2 As Double = dgSearchResults.SelectedRows(0).Cells(5).Value
                                    Dim dPriceOrig As Double = dgSearchResults.SelectedRows(0).Cells(6).Value

                                    Dim disc1 As Double = 0

                                    ' Columns 4, 5 and 6 are split per unit and scaled to the new
                                    ' quantity. For example, with quantity 4 and column 4 at
                                    ' 40.00, changing to 1 gives a per-unit 10.00. disc1 becomes
                                    ' 10.00, and dPrice1 becomes 40.00 − 10.00 = 30.00, the amount
                                    ' taken off. Raising the quantity makes these differences
                                    ' negative.
                                    Dim price1each As Double = dPrice1 / iQty
                                    Dim price2each As Double = dPriceOrig2 / iQty
                                    Dim discEach As Double = dPriceOrig / iQty

                                    dPrice1 = price1each * iQOrig
                                    dPriceOrig2 = price2each * iQOrig
                                    dPriceOrig = discEach * iQOrig

                                    disc1 = dPrice1

                                    dPrice1 = dgSearchResults.SelectedRows(0).Cells(4).Value - dPrice1
                                    dPriceOrig2 = dgSearchResults.SelectedRows(0).Cells(5).Value - dPriceOrig2
                                    dPriceOrig = dgSearchResults.SelectedRows(0).Cells(6).Value - dPriceOrig

                                    Dim iCount As Integer = 0
                                    Dim aOrderDAO As New Order.orderDAOImpl

                                    ' Sends the order ID from column 0 and the item from column 2,
                                    ' along with the three reductions, the new quantity, the
                                    ' column 4 value as dUnitPrice and the new column 4 amount as
                                    ' disc1. The return value is the number of rows updated.
                                    iCount = aOrderDAO.updateItemFromOrder(dgSearchResults.SelectedRows(0).Cells(0).Value, _
                                                                dgSearchResults.SelectedRows(0).Cells(2).Value, _
                                                                dPrice1, _
                                                                dPriceOrig2, _
                                                                dPriceOrig, _
                                                                iQOrig, dUnitPrice, disc1)

                                    If iCount > 0 Then

                                        Dim pbSize As Integer = 0
                                        Dim pbType As Integer = 0
                                        Try
                                            ' The printer type comes from the first of columns 7
                                            ' to 14 whose value is 1, giving types 1 to 8 in that
                                            ' column order. If none is 1, the type stays 0.
                                            If dgSearchResults.SelectedRows(0).Cells(7).Value = 1 Then
                                                pbType = 1
                                            ElseIf dgSearchResults.SelectedRows(0).Cells(8).Value = 1 Then
                                                pbType = 2
                                            ElseIf dgSearchResults.SelectedRows(0).Cells(9).Value = 1 Then
                                                pbType = 3
                                            ElseIf dgSearchResults.SelectedRows(0).Cells(10).Value = 1 Then
                                                pbType = 4
                                            ElseIf dgSearchResults.SelectedRows(0).Cells(11).Value = 1 Then
                                                pbType = 5
                                            ElseIf dgSearchResults.SelectedRows(0).Cells(12).Value = 1 Then
                                                pbType = 6
                                            ElseIf dgSearchResults.SelectedRows(0).Cells(13).Value = 1 Then
                                                pbType = 7
                                            ElseIf dgSearchResults.SelectedRows(0).Cells(14).Value = 1 Then
                                                pbType = 8
                                            End If

                                            Try
                                                ' When the business name contains one particular
                                                ' word, pbSize becomes 1 and no cancellation notice
                                                ' is printed. If reading the name fails, pbSize
                                                ' stays 0.
                                                If Constants.invoiceDTO.t_businessNameProperty.ToString.ToUpper.Contains("DORNERIA") Then
                                                    pbSize = 1
                                                End If
                                            Catch ex As Exception

                                            End Try

                                            If pbSize = 0 Then
                                                Dim aPrintReturnListDTO As New List(Of DTO.Printing.printOrderSmallDTO)
                                                ' The printer index is the type minus one, and the
                                                ' same index selects the kitchen printer below: type
                                                ' 3 prints on printer 2. Type 0 gives index −1, and
                                                ' no printer is chosen.
                                                aPrintReturnListDTO = mainFunctions.printCancelationItemNotice(dgSearchResults.SelectedRows(0).Cells(0).Value, _
                                                            pbType - 1, dgSearchResults.SelectedRows(0).Cells(2).Value, _
                                                                                            iQty, iQOrig)

                                                doPrint.printReceipt_DTO = aPrintReturnListDTO
                                                Try
                                                    If pbType = 1 Then
                                                        doPrint.printReceipt_Kitchen(0)

                                                        Try
                                                            ' For type 1 with one particular business name, the
                                                            ' notice also goes to printer 1.
                                                            If Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("CALVARO") Then
                                                                doPrint.printReceipt_Kitchen(1)
                                                            End If
                                                        Catch ex As Exception

                                                        End Try

                                                    ElseIf pbType = 2 Then
                                                        doPrint.printReceipt_Kitchen(1)
                                                    ElseIf pbType = 3 Then
                                                        doPrint.printReceipt_Kitchen(2)
                                                    ElseIf pbType = 4 Then
                                                        doPrint.printReceipt_Kitchen(3)
                                                    ElseIf pbType = 5 Then
                                                        doPrint.printReceipt_Kitchen(4)
                                                    ElseIf pbType = 6 Then
                                                        doPrint.printReceipt_Kitchen(5)
                                                    ElseIf pbType = 7 Then
                                                        doPrint.printReceipt_Kitchen(6)
                                                    ElseIf pbType = 8 Then
                                                        doPrint.printReceipt_Kitchen(7)
                                                    End If

                                                Catch ex As Exception

                                                End Try
                                            End If

                                        Catch ex As Exception
                                            MsgBox("An error occurred while trying to print to Kitchen/Bar/Pizza printer(s)")
                                        End Try

                                        Me.Close()
                                    Else
                                        ' Zero updated rows shows an error message, and the form
                                        ' closes without printing.
                                        MsgBox("BUG - Item wasnt updated!!")
                                        Me.Close()
                                    End If

                                    If iCount > 0 Then
                                        Me.Close()
                                    End If

                                End If
                            End If

                        Catch ex As Exception
                            MsgBox("The quantity was not updated: " & ex.Message)
                        End Try


                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes the order in the current row after a confirmation, an admin password when needed and
    ''' a deletion note. It then sends cancellation notices to the affected kitchen printers,
    ''' deletes the order, logs it and reloads the list.
    ''' </summary>
    Private Sub btnDeleteOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteOrder.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else

            'this is a delete button - it is shown when floor plan is selected and orders displayed
            If isOrder > 0 Or isTable > 0 Then
                If dgSearchResults.Rows.IndexOf(dgSearchResults.CurrentRow) > -1 Then

                    ' frmError serves as the confirmation dialog. Its returnClick value is checked
                    ' only after the password step.
                    frmError.lblError.Text = "You are about to delete Order ID " & dgSearchResults.SelectedRows(0).Cells(0).Value & vbNewLine & _
                                                   "Are you sure?"
                    Me.Hide()
                    frmError.ShowDialog()
                    Me.Show()

                    ' Non-admin users must enter Constants.reportPassword. A wrong or empty entry
                    ' leaves without deleting and without a message.
                    If Constants.isAdmin = 0 Then
                        Dim apass As String = ""
                        Me.Hide()
                        frmAdminPass.ShowDialog()
                        Me.Show()
                        apass = frmAdminPass.thePass

                        If apass <> Constants.reportPassword Then
                            Exit Sub
                        End If

                    End If


                    If frmError.returnClick = 1 Then

                        ' Cleared so a note from an earlier deletion is not logged again.
                        deletedNote = ""
                        Me.Hide()
                        frmDeletedNote.ShowDialog()
                        Me.Show()

                        Dim orderDAO As Order.orderDAOImpl = New Order.orderDAOImpl

                        Dim doOldPrinting As Integer = 0

                        ' When the business name contains one particular word, no cancellation
                        ' notices are printed. If reading the name fails, notices are printed.
                        Try
                            If Constants.invoiceDTO.t_businessNameProperty.ToString.ToUpper.Contains("DORNERIA") Then
                                doOldPrinting = 1
                            End If
                        Catch ex As Exception
                            doOldPrinting = 0
                        End Try

                        If doOldPrinting = 0 Then
                            Try

                                ' Notices are sent only for active orders. Each position in
                                ' listOfPrintersAffected whose entry is 1 gets a notice, and only
                                ' positions 0 to 2 reach a printer. For example, {1, 0, 1} prints
                                ' on printers 0 and 2.
                                If orderDAO.isOrderActive(dgSearchResults.SelectedRows(0).Cells(0).Value) = 1 Then
                                    Dim aPrintersAffected As List(Of Integer) = New List(Of Integer)
                                    Dim aPrintersAffectedInt As Integer

                                    aPrintersAffected = orderDAO.listOfPrintersAffected(dgSearchResults.SelectedRows(0).Cells(0).Value)

                                    For x = 0 To aPrintersAffected.Count - 1

                                        aPrintersAffectedInt = aPrintersAffected(x)

                                        If aPrintersAffectedInt.ToString = 1 Then

                                            Dim aPrintReturnListDTO As New List(Of DTO.Printing.printOrderSmallDTO)

                                            aPrintReturnListDTO = mainFunctions.printCancelationOrderNotice(dgSearchResults.SelectedRows(0).Cells(0).Value, x)
                                            printController.receiptToPrintNetwork = aPrintReturnListDTO

                                            Try
                                                If x = 0 Then
                                                    doPrint.printReceipt_DTO = aPrintReturnListDTO
                                                    doPrint.printReceipt_Kitchen(0)
                                                ElseIf x = 1 Then
                                                    doPrint.printReceipt_DTO = aPrintReturnListDTO
                                                    doPrint.printReceipt_Kitchen(1)
                                                ElseIf x = 2 Then
                                                    doPrint.printReceipt_DTO = aPrintReturnListDTO
                                                    doPrint.printReceipt_Kitchen(2)
                                                End If
                                            Catch ex As Exception

                                            End Try

                                        End If

                                    Next

                                End If

                            Catch ex As Exception
                                MsgBox("An error occurred while trying to print to Kitchen/Bar printer(s)")
                            End Try
                        End If

                        ' The delete and its log entry run even if printing failed above.
                        orderDAO.deleteOrder(dgSearchResults.SelectedRows(0).Cells(0).Value)

                        orderDAO.recordDeleteLog(dgSearchResults.SelectedRows(0).Cells(0).Value, deletedNote)

                        ' Clearing the text and re-running the load rebuilds the options and
                        ' refreshes the list without the deleted order.
                        t_search_customer.Text = ""
                        frmSearch_Load(sender, e)

                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Searches live on every change of non-blank text, so typing, keyboard input and scans all
    ''' refresh results. Whitespace-only or empty text does not search, and errors are ignored.
    ''' </summary>
    Private Sub t_search_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_search_customer.TextChanged
        Try
            If t_search_customer.Text.Trim.Length > 0 Then
                doSearch()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the dgSales grid with the voucher export data and passes it to clsExcelReport.
    ''' Failures in that step are reported, while a failure in exportVouchers itself is not caught
    ''' here.
    ''' </summary>
    Private Sub bt_export_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_export_excel.Click
        Dim theData As New List(Of DTO.Customer.voucherExportDTO)
        Dim theDAO As New Customer.CustomerDAOImpl

        theData = theDAO.exportVouchers

        Dim report As New clsExcelReport
        Try
            dgSales.DataSource = theData
            report.openExcelReport(dgSales, False, True)
        Catch ex As Exception
            MsgBox("The Excel export could not be completed: " & ex.Message)
        End Try

    End Sub
End Class
