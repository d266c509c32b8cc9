' Rebuilds the till's cart grid and running totals from the shared cartDTO collection, mirrors the
' cart onto the customer-facing display, and checks a cart before handing off to createOrder_2.
' populateDatagridBG recomputes the form-level orderTotal, orderDiscount, orderGST and
' orderDiscountExtra from scratch on every call, binds a display copy of each line to dgCart, and
' calls populateCustomerDisplay at its end. createOrder relies on orderTotal and eftposDTO already
' matching the current cart and payments. It stops early with a dialog on an odd Half/Half count,
' on a cart of only separator lines, or, for one business, on insufficient loyalty credit. Dialog
' text is set on frmError or frmInformation before hideThenShow is called.
Imports System.Globalization
Imports jalraTix.DTO.Coupons
Imports jalraTix.DTO.MemberScan
Imports System.IO
Imports System.Xml.XPath
Imports jalraTix.Common
Imports jalraTix.DTO.Printing
Imports jalraTix.DTO.Product
Imports jalraTix.DTO.SimplyTouchTill
Imports jalraTix.DAO.SimplyTouchTill
Imports System.Drawing.Drawing2D
Imports System.Resources
Imports jalraTix.DAO.Staff
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports jalraTix.DAO.Product
Imports jalraTix.DAO.User
Imports jalraTix.DAO.Cache
Imports jalraTix.DAO.Settings
Imports jalraTix.DTO.Sales
Imports jalraTix.DTO.Settings
Imports jalraTix.DAO.simplyTouchForTakeaway
Imports jalraTix.DTO.TableNames
Imports jalraTix.DTO.Customer
Imports jalraTix.DTO.Products
Imports jalraTix.DAO.SelectPrintFromFile
Imports jalraTix.DTO.SelectPritfFromFile
Imports jalraTix.DAO.Transactions
Imports System.Globalization.CultureInfo
Imports System.Management
Imports System.Threading.Thread
Imports System.Xml.Serialization
Imports jalraTix.DTO.MemberScan.memberScanDTO
Imports jalraTix.DTO.Details
Imports System.Deployment.Application
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports jalraTix.DAO.Products
Imports jalraTix.DAO.Customer
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the cart view. For each cartDTO line it builds a display copy with a BMP image,
    ''' currency strings and a 1-based index, and adds to the totals. It then applies the customer
    ''' discount, binds and styles the grid, and positions the delete buttons and pnlGenius. The
    ''' four order totals are zeroed first so repeated calls never double count.
    ''' </summary>
    Public Sub populateDatagridBG()

        ' cartList holds new display copies that are bound to dgCart; the source cartDTO entries
        ' are only read.
        Dim cartList As List(Of cartDTO) = New List(Of cartDTO)

        Dim p_dao As ProductDAOImpl = New ProductDAOImpl()
        Dim cache_dao As cacheDAOImpl = New cacheDAOImpl()

        orderDiscount = 0
        orderTotal = 0
        orderGST = 0
        orderTotalAfterDiscount = 0

        Dim i As Integer = 0

        For i = 0 To cartDTO.Count - 1

            ' Lines with a positive product ID get their own picture and cached price. If an
            ' exception occurs, it is shown in a message box, that line is left out of the grid
            ' and totals, and the loop continues. Other lines take the Else branch.
            If cartDTO(i).t_productIDProperty > 0 Then
                Try
                    Dim cartItem As cartDTO = New cartDTO
                    Dim bitmap As Bitmap
                    Dim productPriceCache As Double

                    If cartDTO(i).t_pictureProperty <> "" Then
                        bitmap = resizePicture(cartDTO(i).t_pictureProperty)
                    Else
                        If cartDTO(i).t_pictureProperty = "sampleProduct" Then
                            bitmap = My.Resources.sampleProduct
                        Else
                            bitmap = My.Resources.noPicture
                        End If
                    End If

                    ' The image is encoded as BMP bytes into BarcodeByteProperty, and the Bitmap
                    ' is disposed once its bytes are in the stream.
                    Dim myStream As New MemoryStream
                    bitmap.Save(myStream, System.Drawing.Imaging.ImageFormat.Bmp)
                    bitmap.Dispose()

                    Dim myImage As Byte() = myStream.ToArray()

                    cartItem.BarcodeByteProperty = myImage

                    ' The cached product price is the baseline for this line's share of
                    ' orderDiscount below.
                    productPriceCache = cache_dao.getProductPriceCache(cartDTO(i).t_productIDProperty)

                    ' The index is i+1, so it is 1-based and follows cart order; it is the sort
                    ' key used before binding.
                    cartItem.t_indexProperty = i + 1
                    cartItem.t_barcodeProperty = cartDTO(i).t_barcodeProperty
                    cartItem.t_line1Property = cartDTO(i).t_line1Property
                    cartItem.t_categoryProperty = cartDTO(i).t_categoryProperty
                    cartItem.t_line2Property = cartDTO(i).t_line2Property
                    cartItem.t_productIDProperty = cartDTO(i).t_productIDProperty
                    cartItem.t_productProperty = cartDTO(i).t_productProperty
                    cartItem.t_pictureProperty = cartDTO(i).t_pictureProperty
                    cartItem.t_qtyStringProperty = cartDTO(i).t_qtyProperty
                    cartItem.t_sellingPriceStringProperty = String.Format("{0:C}", CDbl(cartDTO(i).t_sellingPriceProperty))
                    cartItem.t_taxProperty = CDbl(cartDTO(i).t_taxProperty) & " %"
                    cartItem.t_totalStringProperty = String.Format("{0:C}", CDbl(cartDTO(i).t_totalProperty))
                    cartItem.t_ignoreStockProperty = cartDTO(i).t_ignoreStockProperty
                    cartItem.t_taxProperty = cartDTO(i).t_taxProperty
                    cartItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryProperty

                    cartList.Add(cartItem)

                    ' The running total is rounded to 2 decimal places after each addition;
                    ' orderTotalAfterDiscount keeps the total before any customer discount is
                    ' applied.
                    orderTotal = orderTotal + cartDTO(i).t_totalProperty
                    orderTotal = Math.Round(orderTotal, 2)
                    orderTotalAfterDiscount = orderTotal

                    ' orderDiscount adds (selling price - cached price) × qty for every category
                    ' except RESERVEDSYSPOSID; e.g. sold at 8, cached at 10, qty 2 gives -4.
                    If cartItem.t_categoryProperty <> "RESERVEDSYSPOSID" Then
                        orderDiscount = orderDiscount + ((cartDTO(i).t_sellingPriceProperty - productPriceCache) * cartDTO(i).t_qtyProperty)
                    End If

                    ' Prices are treated as tax-inclusive, so the tax part is price -
                    ' price/(1+rate/100); e.g. 11.00 at 10% gives 11 - 10 = 1.00, and qty 3 adds
                    ' 3.00 to orderGST.
                    Dim orderGST_Working As Double = cartDTO(i).t_sellingPriceProperty - (cartDTO(i).t_sellingPriceProperty / (1 + (cartDTO(i).t_taxProperty / 100)))

                    orderGST = orderGST + orderGST_Working * cartDTO(i).t_qtyProperty
                Catch ex As Exception
                    MsgBox("An error while adding to cart" & vbNewLine & "Message: " & ex.Message)
                End Try
            Else
                ' Same steps as the positive-ID branch, but outside a Try, so an exception here is
                ' not caught in this method.
                Dim cartItem As cartDTO = New cartDTO
                Dim bitmap As Bitmap
                Dim productPriceCache As Double

                bitmap = My.Resources.noPicture
                Dim myStream As New MemoryStream
                bitmap.Save(myStream, System.Drawing.Imaging.ImageFormat.Bmp)
                bitmap.Dispose()

                Dim myImage As Byte() = myStream.ToArray()

                cartItem.BarcodeByteProperty = myImage
                ' With a cached price of 0, the whole selling price × qty goes into orderDiscount
                ' for these lines unless their category is RESERVEDSYSPOSID.
                productPriceCache = 0

                cartItem.t_indexProperty = i + 1
                cartItem.t_barcodeProperty = cartDTO(i).t_barcodeProperty
                cartItem.t_line1Property = cartDTO(i).t_line1Property
                cartItem.t_categoryProperty = cartDTO(i).t_categoryProperty
                cartItem.t_line2Property = cartDTO(i).t_line2Property
                cartItem.t_productIDProperty = cartDTO(i).t_productIDProperty
                cartItem.t_productProperty = cartDTO(i).t_productProperty
                cartItem.t_pictureProperty = cartDTO(i).t_pictureProperty
                cartItem.t_qtyStringProperty = cartDTO(i).t_qtyProperty
                cartItem.t_sellingPriceStringProperty = String.Format("{0:C}", CDbl(cartDTO(i).t_sellingPriceProperty))
                cartItem.t_taxProperty = CDbl(cartDTO(i).t_taxProperty) & " %"
                cartItem.t_totalStringProperty = String.Format("{0:C}", CDbl(cartDTO(i).t_totalProperty))
                cartItem.t_ignoreStockProperty = cartDTO(i).t_ignoreStockProperty
                cartItem.t_taxProperty = cartDTO(i).t_taxProperty
                cartItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryProperty

                cartList.Add(cartItem)

                orderTotal = orderTotal + cartDTO(i).t_totalProperty
                orderTotal = Math.Round(orderTotal, 2)
                orderTotalAfterDiscount = orderTotal

                If cartItem.t_categoryProperty <> "RESERVEDSYSPOSID" Then
                    orderDiscount = orderDiscount + ((cartDTO(i).t_sellingPriceProperty - productPriceCache) * cartDTO(i).t_qtyProperty)
                End If

                Dim orderGST_Working As Double = cartDTO(i).t_sellingPriceProperty - (cartDTO(i).t_sellingPriceProperty / (1 + (cartDTO(i).t_taxProperty / 100)))

                orderGST = orderGST + orderGST_Working * cartDTO(i).t_qtyProperty
            End If

        Next

        'get order discount
        Dim correctOrderDiscount As Double
        ' Uses orderDiscountExtra as it stands on entry, before the customer-discount
        ' recalculation below. It removes the tax share of that discount at a fixed 10% rate: an
        ' extra of -5.50 gives 5.50 - 5.00 = 0.50 off orderGST.
        correctOrderDiscount = orderDiscountExtra * -1
        orderGST = orderGST - (correctOrderDiscount - (correctOrderDiscount / 1.1))

        ' A zero total clears the extra discount, so an emptied cart does not keep a discount from
        ' before.
        If orderTotal = 0 Then
            orderDiscountExtra = 0
        End If

        ' A customer percentage discount applies only when btnSelectTable's text lacks "TABLE" and
        ' 0 < customerDiscount < 100; otherwise the existing extra is kept. E.g. total 50 at 10%
        ' gives (55 - 50) × -1 = -5.
        If btnSelectTable.Text.ToUpper.Contains("TABLE") = False Then
            If customerDiscount > 0 And customerDiscount < 100 Then
                If orderTotal > 0 Then
                    orderDiscountExtra = ((orderTotal * (1 + customerDiscount / 100)) - orderTotal) * -1
                Else
                    orderDiscountExtra = 0
                End If
            End If
        End If

        ' The extra discount is negative, so adding it lowers the total: 50 + (-5) = 45.
        If orderDiscountExtra <> 0 Then
            orderTotal = orderTotal + orderDiscountExtra
            orderTotal = Math.Round(orderTotal, 2)
        End If

        ' Formatted with Constants.defaultCulture and user overrides turned off, so the currency
        ' format follows that culture rather than the machine's settings.
        txtDiscount.Text = orderDiscountExtra.ToString("c", New CultureInfo(Constants.defaultCulture, False))

        lblTotal.Text = txtTotal.Text
        lblTotal_2.Text = lblTotal.Text

        makeDouble()

        'order cart
        cartList.Sort(New sortCartItems("t_indexProperty"))

        Dim cartCounter As Integer = 0
        Dim moreThan12 As Integer = 0

        ' An empty cart binds a fresh empty list so the grid's old rows are cleared.
        If cartDTO.Count > 0 Then
            cartCounter = 1
            dgCart.DataSource = cartList
        Else
            Dim listEmpty As New List(Of cartDTO)
            dgCart.DataSource = listEmpty
        End If

        If cartDTO.Count > 12 Then
            moreThan12 = 1
        End If

        dgCart.Columns(1).DefaultCellStyle.WrapMode = DataGridViewTriState.True

        ' Column positions follow the order of cartDTO's bound properties; after this block only
        ' columns 1, 5 and 6 stay visible.
        If cartCounter = 1 Then

            dgCart.Columns(1).Width = 179
            dgCart.Columns(5).Width = 29

            ' Column 6 is made narrower once the cart holds more than 12 lines.
            If moreThan12 = 1 Then
                dgCart.Columns(6).Width = 53
            Else
                dgCart.Columns(6).Width = 70
            End If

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

            lblCartEmpty.Visible = False
        Else
            lblCartEmpty.Text = "Cart is Empty!"
            lblCartEmpty.Visible = True
        End If

        Dim countRows As Integer = 0
        Dim LastColor As Integer

        ' Rows alternate between white and Gainsboro. LastColor starts at 0, so the first row is
        ' white, and it is flipped after every row.
        If dgCart.ColumnCount <> 0 Then
            For Each dgrow As DataGridViewRow In dgCart.Rows
                If LastColor = 0 Then
                    For Each dgCell As DataGridViewCell In dgrow.Cells
                        dgCell.Style.BackColor = ColorTranslator.FromHtml("#ffffff") 'White
                        LastColor = 0
                    Next
                Else
                    For Each dgCell As DataGridViewCell In dgrow.Cells
                        dgCell.Style.BackColor = Color.Gainsboro
                        LastColor = 1
                    Next
                End If
                If LastColor = 0 Then
                    LastColor = 1
                Else
                    LastColor = 0
                End If
                countRows = countRows + 1
            Next
        End If

        ' Scrolls to and selects the last line and shows the delete button. Any exception in this
        ' block is swallowed so that populateCustomerDisplay still runs.
        Try
            If cartDTO.Count > 0 Then
                dgCart.FirstDisplayedScrollingRowIndex = cartDTO.Count - 1
                dgCart.ClearSelection()
                dgCart.Rows(cartDTO.Count - 1).Selected = True
                btnDeleteItem.Visible = True

                ' For carts of up to 12 lines, the matching btn_delete_N is shown and pnlGenius is
                ' placed 75 px left of the grid at an offset set per count; e.g. 3 lines puts it
                ' at the grid's Y + 121. Larger carts skip both.
                If cartDTO.Count <= 12 Then
                    If cartDTO.Count = 1 Then
                        btn_delete_1.Visible = True
                        pnlGenius.Location = New Size(dgCart.Location.X - 75, dgCart.Location.Y + 40 + 1)
                    ElseIf cartDTO.Count = 2 Then
                        btn_delete_2.Visible = True
                        pnlGenius.Location = New Size(dgCart.Location.X - 75, dgCart.Location.Y + 80 + 1)
                    ElseIf cartDTO.Count = 3 Then
                        btn_delete_3.Visible = True
                        pnlGenius.Location = New Size(dgCart.Location.X - 75, dgCart.Location.Y + 120 + 1)
                    ElseIf cartDTO.Count = 4 Then
                        btn_delete_4.Visible = True
                        pnlGenius.Location = New Size(dgCart.Location.X - 75, dgCart.Location.Y + 160 + 1)
                    ElseIf cartDTO.Count = 5 Then
                        btn_delete_5.Visible = True
                        pnlGenius.Location = New Size(dgCart.Location.X - 75, dgCart.Location.Y + 200 + 1)
                    ElseIf cartDTO.Count = 6 Then
                        btn_delete_6.Visible = True
                        pnlGenius.Location = New Size(dgCart.Location.X - 75, dgCart.Location.Y + 240 + 1)
                    ElseIf cartDTO.Count = 7 Then
                        btn_delete_7.Visible = True
                        pnlGenius.Location = New Size(dgCart.Location.X - 75, dgCart.Location.Y + 280 + 1)
                    ElseIf cartDTO.Count = 8 Then
                        btn_delete_8.Visible = True
                        pnlGenius.Location = New Size(dgCart.Location.X - 75, dgCart.Location.Y + 320 + 1)
                    ElseIf cartDTO.Count = 9 Then
                        btn_delete_9.Visible = True
                        pnlGenius.Location = New Size(dgCart.Location.X - 75, dgCart.Location.Y + 115 + 1)
                    ElseIf cartDTO.Count = 10 Then
                        btn_delete_10.Visible = True
                        pnlGenius.Location = New Size(dgCart.Location.X - 75, dgCart.Location.Y + 155 + 1)
                    ElseIf cartDTO.Count = 11 Then
                        btn_delete_11.Visible = True
                        pnlGenius.Location = New Size(dgCart.Location.X - 75, dgCart.Location.Y + 195 + 1)
                    ElseIf cartDTO.Count = 12 Then
                        btn_delete_12.Visible = True
                        pnlGenius.Location = New Size(dgCart.Location.X - 75, dgCart.Location.Y + 235 + 1)
                    End If

                    ' The panel is shown and doLoadGenius is called only when
                    ' Constants.showGeniusPanel is 1.
                    If Constants.showGeniusPanel = 1 Then
                        pnlGenius.Visible = True

                        doLoadGenius()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

        ' The customer display is refreshed after every grid rebuild.
        populateCustomerDisplay()

    End Sub

    ''' <summary>
    ''' Mirrors the cart onto frmCustomerDisplay when that option is on. Its total is the plain sum
    ''' of line totals, so it does not include orderDiscountExtra.
    ''' </summary>
    Public Sub populateCustomerDisplay()

        If Constants.optionsDTO.customerDisplayProperty = False Then
            Exit Sub
        End If

        frmCustomerDisplay.lblTotal.ForeColor = Color.White
        frmCustomerDisplay.lblTotalOrChange.Text = "Total:"

        ' An empty cart resets the display to a $0.00 total and a "--" product placeholder.
        If cartDTO.Count = 0 Then
            frmCustomerDisplay.lblHi.Text = ""
            frmCustomerDisplay.lblTotal.Text = "$0.00"
            frmCustomerDisplay.lblProduct.Text = "--"
            Exit Sub
        End If


        Dim i As Integer
        Dim theTotal As Double
        Dim theProductList As String

        theProductList = ""
        For i = 0 To cartDTO.Count - 1
            theTotal = theTotal + cartDTO(i).t_totalProperty
            ' Each product is listed with a leading dash and followed by a blank line.
            theProductList = theProductList + "-" + cartDTO(i).t_productProperty + vbNewLine + vbNewLine
        Next
        frmCustomerDisplay.lblTotal.Text = String.Format("{0:C}", theTotal)

        ' Each & is doubled so the label shows it literally rather than as a mnemonic prefix, and
        ' triple line breaks are collapsed to double.
        frmCustomerDisplay.lblProduct.Text = theProductList.Replace("&", "&&").Replace(vbNewLine + vbNewLine + vbNewLine, vbNewLine + vbNewLine)

    End Sub

    ''' <summary>
    ''' Checks the cart and payments, then calls createOrder_2. Each failed check shows a dialog and
    ''' returns without creating an order, so orderTotal must already be current from
    ''' populateDatagridBG.
    ''' </summary>
    Public Sub createOrder()

        Dim isZero As Integer

        'if orderTotal <=0 then disable other eftpos (except account)
        If orderTotal <= 0 Then
            isZero = 1

            For i As Integer = 0 To eftposDTO.Count - 1

                If eftposDTO(i).paymentTypeProperty <> "Account" Then
                    isZero = 0
                    Exit For
                End If

            Next

        End If

        enableAfterEftpos()

        doNotShowPopupAgain = 0

        Try

            ' TableTakeawaySelected values 51 to 100 are takeaway numbers, e.g. 57 gives
            ' "TAKEAWAY: 57"; any other value is turned into a table name by getTableName.
            If TableTakeawaySelected > 50 And TableTakeawaySelected < 101 Then
                t_notes = "TAKEAWAY: " & TableTakeawaySelected
            Else
                t_notes = "TABLE: " + getTableName(TableTakeawaySelected)
            End If


            Dim noItemExtra As Integer
            noItemExtra = 0

            ' noItemExtra becomes 1 at the first line that is not a separator; an empty cart
            ' leaves it at 0.
            For i As Integer = 0 To cartDTO.Count - 1
                ' The order only proceeds if at least one line is not one of these separator strings.
                If Not (cartDTO(i).t_productProperty = "************************" Or _
                cartDTO(i).t_productProperty = "******** ENTREE ********" Or _
                cartDTO(i).t_productProperty = "********* MAIN *********" Or _
                cartDTO(i).t_productProperty = "****** DESSERTS ******" Or _
                cartDTO(i).t_productProperty = "********* SHARE ********" Or _
                cartDTO(i).t_productProperty = "********* TA ********" Or _
                cartDTO(i).t_productProperty = "******* CONTINUE ******" Or _
                cartDTO(i).t_productProperty = "******* SIDES *******" Or _
                cartDTO(i).t_productProperty = "******* MTF *******" Or _
                cartDTO(i).t_productProperty = "******* HOLD *******" Or _
                cartDTO(i).t_productProperty = "******* TBC *******" Or _
                cartDTO(i).t_productProperty = "**** TBC Coffees ***" Or _
                cartDTO(i).t_productProperty = "**** No Entrees ****" Or _
                cartDTO(i).t_productProperty = "**** Hold Beverages ****" Or _
                cartDTO(i).t_productProperty = "****** Hold Kitchen ******" Or _
                cartDTO(i).t_productProperty = "*** Ignore Beverages ***" Or _
                cartDTO(i).t_productProperty = "**** Ignore Kitchen ****" Or _
                cartDTO(i).t_productProperty = "****** Hurry Please ******") Then

                    noItemExtra = 1
                    Exit For

                End If
            Next

            Dim numHalfHalf As Integer
            numHalfHalf = 0

            ' Counts lines whose name contains "Half/Half"; blank names are skipped before
            ' Contains is called.
            For i As Integer = 0 To cartDTO.Count - 1
                If cartDTO(i).t_productProperty <> "" Then
                    If cartDTO(i).t_productProperty.Contains("Half/Half") Then
                        numHalfHalf = numHalfHalf + 1
                    End If
                End If
            Next

            ' Half/Half lines must come in pairs. An odd count, e.g. 3, blocks the order, and this
            ' check runs before the empty-cart check.
            If numHalfHalf Mod 2 = 0 Then
            Else
                'Display error - please complete order
                frmError.btnCancel.Visible = False
                frmError.lblError.Text = "Please complete your Half & Half Pizzas before processing!"
                ' In this code, hideThenShow is called with 0 after setting frmError and with 1
                ' after setting frmInformation.
                hideThenShow(0)

                ' Clears the amount-entry state and rewrites the total labels from orderTotal, so
                ' the screen matches the cart after the abort.
                theLabel = ""
                AmountEntered = 0
                DotEntered = 0

                makeDouble()

                txtTotal.Text = CDbl(orderTotal).ToString("c", New CultureInfo(Constants.defaultCulture, False))
                lblTotal.Text = txtTotal.Text
                lblTotal_2.Text = lblTotal.Text
                lblAlreadyPaid.Text = ""
                Exit Sub
            End If

            If noItemExtra = 0 Then
                frmInformation.lblInformation.Text = "Please make sure that you have added at least" + vbNewLine + " 1 item to your Cart"
                hideThenShow(1)
                Exit Sub
            End If

            'CHECK IF ENOUGH CREDIT'
            Dim totalChargedToLoyalty As Double
            ' Sums every payment line of type "Loyalty", since a customer may have more than one.
            totalChargedToLoyalty = 0

            For i As Integer = 0 To eftposDTO.Count - 1
                If eftposDTO(i).paymentTypeProperty = "Loyalty" Then
                    totalChargedToLoyalty = totalChargedToLoyalty + eftposDTO(i).paymentTotalProperty
                End If
            Next

            ' Credit is checked only for customer IDs above 1001 that have some amount charged to
            ' Loyalty.
            If customerID > 1001 And totalChargedToLoyalty > 0 Then

                Dim customer_dao As CustomerDAOImpl = New CustomerDAOImpl
                Dim currentLoyaltyCredit As Double

                currentLoyaltyCredit = customer_dao.getTotalCreditRemaining(customerID)

                If totalChargedToLoyalty > currentLoyaltyCredit Then
                    ' For one business name in Constants.invoiceDTO the order is refused; for any
                    ' other, the warning is shown and processing continues to createOrder_2.
                    If Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("PELDENOR'S") Then
                        frmInformation.lblInformation.Text = "Not enough Loyalty Credit!" + vbNewLine + "Account: " + String.Format("{0:C}", currentLoyaltyCredit * -1) + ", choose another payment method."
                        hideThenShow(1)
                        Exit Sub
                    Else
                        frmInformation.lblInformation.Text = "Not enough Loyalty Credit! (Current: -" + String.Format("{0:C}", currentLoyaltyCredit * -1) + ")" + vbNewLine + "Elrodex POS will continue anyway."
                        hideThenShow(1)
                    End If
                End If
            End If

            ' Reached only after all the checks above have passed or only warned.
            createOrder_2()

        Catch ex As Exception
            ' Any exception from the checks or from createOrder_2 shows an error, is logged
            ' through insertError with the "XXY:: " prefix, and leaves the form enabled again.
            frmError.lblError.Text = "A critical error has occurred while trying " + vbNewLine + "to create your order!"
            hideThenShow(0)

            Dim elrodex_dao As simplyTouchDAOImpl = New simplyTouchDAOImpl()
            elrodex_dao.insertError("XXY:: " + ex.Message)
            Me.Enabled = True
        End Try

    End Sub

End Class
