' Handles three main-screen actions: editing the quantity of a cart line, setting the number of
' covers for a table, and walking a product through its popup of option categories before it is
' added to the cart. A quantity edit checks login and permission, recomputes the line's totals,
' sends them to the order DAO, then prints a notice and updates the kitchen display. The popup
' flow shares state across the form: allpopups holds the categories, allClicks holds one entry per
' category answered, and t_product* holds the product being configured. loadPopup fills this
' state, doEngine and doNext step through it, and doEnd turns the answers into a cart line and
' clears everything through hidePopup.
Imports jalraTix.Common
Imports jalraTix.DTO.Order
Imports System.Drawing.Printing
Imports System.Threading

Partial Public Class frmMain
    Inherits Form

    ''' <summary>
    ''' The per-line cell layout this method relies on is: 1 quantity, 3 and 4 the keys passed to
    ''' the order DAO, 5 to 7 line total, VAT and service, and 8 to 15 flags that select one of
    ''' eight kitchen printers. While a barcode is being entered, a double-click only completes that
    ''' entry. When nobody is logged in, goBackAfterLogin = 13 records which action to resume after
    ''' login.
    ''' </summary>
    Private Sub dgTableCart_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgTableCart.DoubleClick
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Return
        End If
        If Constants.isLoggedIn = 0 Then
            goBackAfterLogin = 13
            showLogin()
        Else
            ' A line whose quantity is already 0 cannot be edited.
            If dgTableCart.SelectedRows(0).Cells(1).Value = 0 Then
                Exit Sub
            End If
            ' For businesses whose name contains this marker, admin levels 0, 2 and 3 are refused
            ' outright. For every other business, any level except 1 must enter the report
            ' password.
            If Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("EMBERPIT") Then
                If Constants.isAdmin = 0 Or Constants.isAdmin = 2 Or Constants.isAdmin = 3 Then
                    frmInformation.lblInformation.Text = "Only managers can adjust quantity!"
                    hideThenShow(1)
                    Exit Sub
                End If
            Else
                If Not Constants.isAdmin = 1 Then

                    Try
                        Dim enteredPass As String
                        enteredPass = ""
                        Me.Hide()
                        frmAdminPass.ShowDialog()
                        Me.Show()
                        enteredPass = frmAdminPass.thePass
                        If Not enteredPass = Constants.reportPassword Then
                            Exit Sub
                        End If
                    Catch ex As Exception

                    End Try
                End If
            End If
            Try
                ' The dialog opened by hideThenShow(16) receives the current quantity and writes
                ' the new one back into modifyQuantity. A negative result skips the whole edit,
                ' and 0 means the line is being removed.
                modifyQuantity = 0
                frmModifyLine.currentQty = dgTableCart.SelectedRows(0).Cells(1).Value
                hideThenShow(16)
                If modifyQuantity >= 0 Then
                    Dim newQty As Integer = 0
                    Dim oldQty As Integer = 0
                    ' The names are reversed here: newQty holds the quantity currently in the grid
                    ' and oldQty holds the value just entered.
                    newQty = dgTableCart.SelectedRows(0).Cells(1).Value
                    oldQty = modifyQuantity
                    Dim basePrice As Double = dgTableCart.SelectedRows(0).Cells(5).Value
                    If newQty = oldQty Then
                        Exit Sub
                    End If
                    ' Removing the only line in the cart is refused, because deleting the whole
                    ' order is the way to empty it.
                    If oldQty = 0 Then
                        If dgTableCart.RowCount = 1 Then
                            MsgBox("You can't delete this line, try deleting the order instead!")
                            Exit Sub
                        End If
                    End If
                    Dim Total As Double = dgTableCart.SelectedRows(0).Cells(5).Value
                    Dim VAT As Double = dgTableCart.SelectedRows(0).Cells(6).Value
                    Dim Service As Double = dgTableCart.SelectedRows(0).Cells(7).Value
                    Dim saveTotal As Double = 0
                    Dim vatBasePrice As Double = (Total / newQty)
                    Dim vatBaseVAT As Double = (VAT / newQty)
                    Dim vatBaseSERVICE As Double = (Service / newQty)
                    Total = vatBasePrice * oldQty
                    VAT = vatBaseVAT * oldQty
                    Service = vatBaseSERVICE * oldQty
                    saveTotal = Total
                    Total = dgTableCart.SelectedRows(0).Cells(5).Value - Total
                    VAT = dgTableCart.SelectedRows(0).Cells(6).Value - VAT
                    Service = dgTableCart.SelectedRows(0).Cells(7).Value - Service
                    Dim theAffected As Integer = 0
                    Dim orderDAOImpl As New DAO.Order.orderDAOImpl
                    ' theAffected is the DAO's result. Printing and the kitchen update happen only
                    ' when it is greater than 0.
                    theAffected = orderDAOImpl.updateItemFromOrder(dgTableCart.SelectedRows(0).Cells(3).Value, dgTableCart.SelectedRows(0).Cells(4).Value, Total, VAT, Service, oldQty, basePrice, saveTotal)
                    If theAffected > 0 Then
                        'SUCCESS DO PRINTING

                        Try
                            Dim isKitchenAlert As Integer = 0
                            Dim printID As Integer = 0
                            If dgTableCart.SelectedRows(0).Cells(8).Value = 1 Then
                                printID = 1
                            ElseIf dgTableCart.SelectedRows(0).Cells(9).Value = 1 Then
                                printID = 2
                            ElseIf dgTableCart.SelectedRows(0).Cells(10).Value = 1 Then
                                printID = 3
                            ElseIf dgTableCart.SelectedRows(0).Cells(11).Value = 1 Then
                                printID = 4
                            ElseIf dgTableCart.SelectedRows(0).Cells(12).Value = 1 Then
                                printID = 5
                            ElseIf dgTableCart.SelectedRows(0).Cells(13).Value = 1 Then
                                printID = 6
                            ElseIf dgTableCart.SelectedRows(0).Cells(14).Value = 1 Then
                                printID = 7
                            ElseIf dgTableCart.SelectedRows(0).Cells(15).Value = 1 Then
                                printID = 8
                            End If

                            Try
                                If Constants.invoiceDTO.t_businessNameProperty.ToString().ToUpper().Contains("EMBERPIT") Then
                                    isKitchenAlert = 1
                                End If
                            Catch ex As Exception

                            End Try

                            If isKitchenAlert = 0 Then
                                Dim orderDTO1_small As New List(Of DTO.Printing.printOrderSmallDTO)
                                ' Builds the cancellation notice for the item, showing the change
                                ' from the grid quantity to the entered one, and stores it in
                                ' doPrint so the printReceipt_Kitchen calls below can send it.
                                orderDTO1_small = mainFunctions.printCancelationItemNotice(dgTableCart.SelectedRows(0).Cells(3).Value, printID - 1, dgTableCart.SelectedRows(0).Cells(4).Value, newQty, oldQty)
                                Common.doPrint.printReceipt_DTO = orderDTO1_small
                                'DO UPDATE ON KITCHENDISPLAY
                                Try
                                    Dim kitchenDAO As New DAO.KitchenDisplay.kitchenDisplayDAOImpl
                                    ' Adds a note to the kitchen display giving the staff name in
                                    ' upper case, the item text with line breaks flattened to
                                    ' spaces, the old and new quantities, and the short time. A
                                    ' failure here is ignored so that printing still goes ahead.
                                    kitchenDAO.updateKitchenDisplay(dgTableCart.SelectedRows(0).Cells(3).Value, "" + "\r\n ** UPDATE BY " & UCase(theStaffName) + " **" + " " + "\r\n" & dgTableCart.SelectedRows(0).Cells(4).Value.Replace("\r\n", " ").Replace(vbNewLine, " ") & ".\r\n" + "From " & newQty & " to " & oldQty & ".\r\n** END OF UPDATE @ " & Now.ToString("t") & " **" + "\r\n")
                                Catch ex As Exception

                                End Try

                                Try
                                    If printID = 1 Then
                                        ' Printer 1 maps to kitchen index 0. For businesses with
                                        ' this name marker, the notice is also sent to index 1.
                                        Common.doPrint.printReceipt_Kitchen(0)
                                        Try
                                            If Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("CORNERTABLE") Then
                                                Common.doPrint.printReceipt_Kitchen(1)
                                            End If
                                        Catch ex As Exception

                                        End Try
                                    ElseIf printID = 2 Then
                                        Common.doPrint.printReceipt_Kitchen(1)
                                    ElseIf printID = 3 Then
                                        Common.doPrint.printReceipt_Kitchen(2)
                                    ElseIf printID = 4 Then
                                        Common.doPrint.printReceipt_Kitchen(3)
                                    ElseIf printID = 5 Then
                                        Common.doPrint.printReceipt_Kitchen(4)
                                    ElseIf printID = 6 Then
                                        Common.doPrint.printReceipt_Kitchen(5)
                                    ElseIf printID = 7 Then
                                        Common.doPrint.printReceipt_Kitchen(6)
                                    ElseIf printID = 8 Then
                                        Common.doPrint.printReceipt_Kitchen(7)
                                    End If
                                Catch ex As Exception
                                    Throw
                                End Try
                            End If
                        Catch ex As Exception
                            frmError.lblError.Text = "An error occurred while trying to print to printer(s).."
                            hideThenShow(0)
                        End Try
                        populateTableOptions()
                    Else
                        frmError.lblError.Text = "UG - Item wasnt updated!!"
                        hideThenShow(0)
                        populateTableOptions()
                    End If
                    If theAffected > 0 Then
                        populateTableOptions()
                    End If
                End If
            Catch ex As Exception
                frmError.lblError.Text = "An error occurred while updating the item."
                hideThenShow(0)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sets the table's cover count. When nobody is logged in, the value 11 in goBackAfterLogin
    ''' resumes this action after login.
    ''' </summary>
    Private Sub btnCovers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCovers.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Return
        End If

        If Constants.isLoggedIn = 0 Then
            goBackAfterLogin = 11
            showLogin()
        Else
            ' The dialog shown here is expected to set numberOfPeople. A value of 0 or less leaves
            ' the stored covers and the button text unchanged.
            hideThenShow(17)
            If numberOfPeople > 0 Then
                Dim orderDAOImpl As New DAO.Order.orderDAOImpl
                ' The table is identified by the text of lblTableNumber.
                orderDAOImpl.updateCoversByTable(lblTableNumber.Text, numberOfPeople)
                btnCovers.Text = "Covers: " & numberOfPeople
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the option popup for the current product and turns off the pay and option panels. The
    ''' popup panel is placed 465 pixels left of the screen centre at a height of 55. For example, a
    ''' screenSize of 1366 gives x = 683 - 465 = 218.
    ''' </summary>
    Sub showPopup()
        loadPopup()
        isPopupVisible = 1
        showPayPanel = 0
        showOptionPanel = 0
        x_Panel_popup.Location = New Size((Constants.screenSize / 2) - 465, 55)
        xPanel_Main.Visible = False
        pnlBottomRight.Visible = False
    End Sub

    ''' <summary>
    ''' Loads the category list for popupID, shows the product name and its base price as currency,
    ''' then starts the first step through doEngine. popupID, t_productDescription and
    ''' t_originalPrice must be set before this is called.
    ''' </summary>
    Sub loadPopup()
        Dim cacheDAOImpl As New DAO.Cache.cacheDAOImpl
        allpopups = cacheDAOImpl.getpopupCategoriesCache(popupID)
        lblProduct.Text = t_productDescription
        lblOriginal.Text = String.Format("{0:C}", t_originalPrice)
        doEngine()
    End Sub

    ''' <summary>
    ''' Closes the popup and clears all product and option state, so the next product starts from
    ''' empty lists. The panel is moved off-screen to 5000,5000 rather than hidden, and the main
    ''' panels are shown again.
    ''' </summary>
    Sub hidePopup()
        Dim popupDTO As New DTO.Popups.popupDTO
        popupDTO.t_extraProperty = 0
        popupDTO.t_nameProperty = ""
        allClicks.Add(popupDTO)
        t_productDescription = ""
        t_originalPrice = 0
        popupID = 0
        t_productID = 0
        allpopups = New List(Of jalraTix.DTO.Popups.popupDTO)
        allClicks = New List(Of jalraTix.DTO.Popups.popupDTO)
        x_returnedCartDTO = New DTO.Product.cartDTO
        pnlBottomRight.Visible = True
        xPanel_Main.Visible = True
        x_Panel_popup.Location = New Point(5000, 5000)
        isPopupVisible = 0
    End Sub

    ''' <summary>
    ''' Starts the same product again from scratch, using the initial_* copies saved when it was
    ''' first opened and throwing away any choices made so far.
    ''' </summary>
    Sub doRestartPopup()
        allpopups = New List(Of jalraTix.DTO.Popups.popupDTO)
        allClicks = New List(Of jalraTix.DTO.Popups.popupDTO)
        x_returnedCartDTO = New DTO.Product.cartDTO
        t_productDescription = initial_t_productDescription
        t_originalPrice = initial_t_originalPrice
        popupID = initial_popupID
        t_productID = initial_t_productID
        showPopup()
    End Sub

    ''' <summary>
    ''' allClicks.Count is the index of the category now being asked. Once every category has an
    ''' entry, the product is finished in doEnd. Otherwise the running extras are shown and the next
    ''' category's options are loaded.
    ''' </summary>
    Sub doEngine()
        If allClicks.Count = allpopups.Count Then
            doEnd()
            Exit Sub
        End If
        Dim start As Integer = 0
        Dim sumExtra As Double
        Dim totalExtras As String = ""
        For i As Integer = start To allClicks.Count - 1
            ' Blank entries are placeholders for categories that had no options, so they add
            ' nothing to the sum or the list. Example: "Cheese" at 1.00 and "No onion" at -0.50
            ' give a sum of 0.50 and the lines " -Cheese (1.00)" and " -No onion (-0.50)", each
            ' amount written in the culture's currency format.
            If Not allClicks(i).t_nameProperty.Trim = "" Then
                sumExtra = sumExtra + allClicks(i).t_extraProperty
                If allClicks(i).t_extraProperty > 0.0 Then
                    totalExtras = totalExtras + " -" + allClicks(i).t_nameProperty + " (" + String.Format("{0:C}", allClicks(i).t_extraProperty) + ")" + vbNewLine
                ElseIf allClicks(i).t_extraProperty < 0.0 Then
                    totalExtras = totalExtras + " -" + allClicks(i).t_nameProperty + " (" + "-" + String.Format("{0:C}", (allClicks(i).t_extraProperty) * -1) + ")" + vbNewLine
                Else
                    totalExtras = totalExtras + " -" + allClicks(i).t_nameProperty + vbNewLine
                End If
            End If
        Next
        lblExtras.Text = totalExtras
        lblExtraCharges.Text = String.Format("{0:C}", sumExtra)
        ' The base price is read back from the currency text that loadPopup wrote into
        ' lblOriginal, and the extras are added to it.
        lblInnerTotal.Text = String.Format("{0:C}", CDbl(lblOriginal.Text) + sumExtra)
        lblSelect.Text = allpopups.Item(allClicks.Count).t_nameProperty
        doNext(allpopups.Item(allClicks.Count).IDProperty)
    End Sub

    ''' <summary>
    ''' Fills the fixed option buttons x_btn_pro_1 to x_btn_pro_35 in order from the sub-options of
    ''' the given category, then calls resetButtons with the number filled.
    ''' </summary>
    Sub doNext(ByVal t_popupCategory As String)
        Dim start As Integer = 0
        Dim cacheDAOImpl As New DAO.Cache.cacheDAOImpl
        Dim allPopupsStrip As New List(Of DTO.Popups.popupDTO)
        allPopupsStrip = cacheDAOImpl.getpopupSubCategoriesCache(t_popupCategory)
        If allPopupsStrip.Count > 0 Then
            For i As Integer = 0 To allPopupsStrip.Count - 1
                Dim btn As New Button
                If i = 0 Then
                    btn = x_btn_pro_1
                ElseIf i = 1 Then
                    btn = x_btn_pro_2
                ElseIf i = 2 Then
                    btn = x_btn_pro_3
                ElseIf i = 3 Then
                    btn = x_btn_pro_4
                ElseIf i = 4 Then
                    btn = x_btn_pro_5
                ElseIf i = 5 Then
                    btn = x_btn_pro_6
                ElseIf i = 6 Then
                    btn = x_btn_pro_7
                ElseIf i = 7 Then
                    btn = x_btn_pro_8
                ElseIf i = 8 Then
                    btn = x_btn_pro_9
                ElseIf i = 9 Then
                    btn = x_btn_pro_10
                ElseIf i = 10 Then
                    btn = x_btn_pro_11
                ElseIf i = 11 Then
                    btn = x_btn_pro_12
                ElseIf i = 12 Then
                    btn = x_btn_pro_13
                ElseIf i = 13 Then
                    btn = x_btn_pro_14
                ElseIf i = 14 Then
                    btn = x_btn_pro_15
                ElseIf i = 15 Then
                    btn = x_btn_pro_16
                ElseIf i = 16 Then
                    btn = x_btn_pro_17
                ElseIf i = 17 Then
                    btn = x_btn_pro_18
                ElseIf i = 18 Then
                    btn = x_btn_pro_19
                ElseIf i = 19 Then
                    btn = x_btn_pro_20
                ElseIf i = 20 Then
                    btn = x_btn_pro_21
                ElseIf i = 21 Then
                    btn = x_btn_pro_22
                ElseIf i = 22 Then
                    btn = x_btn_pro_23
                ElseIf i = 23 Then
                    btn = x_btn_pro_24
                ElseIf i = 24 Then
                    btn = x_btn_pro_25
                ElseIf i = 25 Then
                    btn = x_btn_pro_26
                ElseIf i = 26 Then
                    btn = x_btn_pro_27
                ElseIf i = 27 Then
                    btn = x_btn_pro_28
                ElseIf i = 28 Then
                    btn = x_btn_pro_29
                ElseIf i = 29 Then
                    btn = x_btn_pro_30
                ElseIf i = 30 Then
                    btn = x_btn_pro_31
                ElseIf i = 31 Then
                    btn = x_btn_pro_32
                ElseIf i = 32 Then
                    btn = x_btn_pro_33
                ElseIf i = 33 Then
                    btn = x_btn_pro_34
                ElseIf i = 34 Then
                    btn = x_btn_pro_35
                End If
                btn.Visible = True
                btn.Text = allPopupsStrip(i).t_nameProperty

                If allPopupsStrip(i).t_extraProperty > 0.0 Then
                    btn.Text = allPopupsStrip(i).t_nameProperty
                Else
                    btn.Text = allPopupsStrip(i).t_nameProperty
                End If
                ' The button's Name is reused to carry the option's extra price as text.
                btn.Name = allPopupsStrip(i).t_extraProperty
                ' Colour codes 1 to 5 pick fixed colours. Any other value gives gray.
                If allPopupsStrip(i).t_colorProperty = 1 Then
                    btn.BackColor = Color.FromArgb(243, 73, 74)
                ElseIf allPopupsStrip(i).t_colorProperty = 2 Then
                    btn.BackColor = Color.FromArgb(0, 173, 238)
                ElseIf allPopupsStrip(i).t_colorProperty = 3 Then
                    btn.BackColor = Color.FromArgb(132, 196, 71)
                ElseIf allPopupsStrip(i).t_colorProperty = 4 Then
                    btn.BackColor = Color.FromArgb(238, 178, 64)
                ElseIf allPopupsStrip(i).t_colorProperty = 5 Then
                    btn.BackColor = Color.Olive
                Else
                    btn.BackColor = Color.Gray
                End If
            Next
            resetButtons(allPopupsStrip.Count)
        Else
            ' A category with no options is answered automatically with a blank placeholder, and
            ' the engine moves on. Each pass adds one entry, so the recursion ends once allClicks
            ' catches up with allpopups.
            Dim popupDTO As New DTO.Popups.popupDTO
            popupDTO.t_extraProperty = 0
            popupDTO.t_nameProperty = ""
            allClicks.Add(popupDTO)
            doEngine()
        End If
    End Sub

    ''' <summary>
    ''' Builds the final option text and extra charge from allClicks and adds the product to the
    ''' cart once, either with weighed values or with the summed extras, then closes the popup.
    ''' </summary>
    Sub doEnd()
        Dim sumExtra As Double
        Dim totalExtras As String = ""
        For i As Integer = 0 To allClicks.Count - 1
            If Not allClicks(i).t_nameProperty.Trim = "" Then
                sumExtra = sumExtra + allClicks(i).t_extraProperty
                ' A name containing "__ " loses its first three characters and goes on its own
                ' bulleted line. For example, "__ Extra shot" becomes "• Extra shot".
                If allClicks(i).t_nameProperty.Contains("__ ") Then
                    totalExtras = totalExtras + vbNewLine + ChrW(8226) + " " + allClicks(i).t_nameProperty.Substring(3, allClicks(i).t_nameProperty.Length - 3)
                Else
                    ' The first answer normally goes in brackets on the product's own line, for
                    ' example " (Large)". Businesses whose name contains one of the three markers
                    ' get a bullet line instead, and the bracket form is also used if reading the
                    ' business name fails. Every later answer gets its own bullet line.
                    If i = 0 Then
                        Try
                            If Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("SUGARLEAF") Or Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("MAPLEHALL") Or Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("COCOAHOUSE") Then
                                totalExtras = totalExtras + vbNewLine + ChrW(8226) + " " + allClicks(i).t_nameProperty
                            Else
                                totalExtras = totalExtras + " (" + allClicks(i).t_nameProperty + ")"
                            End If
                        Catch ex As Exception
                            totalExtras = totalExtras + " (" + allClicks(i).t_nameProperty + ")"
                        End Try
                    Else
                        totalExtras = totalExtras + vbNewLine + ChrW(8226) + " " + allClicks(i).t_nameProperty
                    End If
                End If
            End If
        Next
        Dim hasWeightAdded As Integer = 0
        If Constants.isScaleEnabled = 1 Then
            Dim productDAOImpl As New DAO.Product.ProductDAOImpl
            If productDAOImpl.isProductScale(t_productID) = 1 Then
                Me.Hide()
                Dim p As New DTO.Product.productWeightDTO
                p = mainFunctions.getWeight(t_productID, t_productDescription, t_originalPrice)
                If Not p.Product = "" Then
                    hasWeightAdded = 1
                    ' The weight text is joined after a tab, and the charge is replaced by the
                    ' weighed total rather than added to the option extras.
                    totalExtras = totalExtras + vbTab + p.Product
                    sumExtra = p.Total
                    updateCart(t_productID, totalExtras, sumExtra)
                End If
            End If
        End If
        If hasWeightAdded = 0 Then
            updateCart(t_productID, totalExtras, sumExtra)
        End If

        hidePopup()

    End Sub

End Class
