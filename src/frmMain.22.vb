' Drives the touch-screen product picker of the main sales form: category buttons, a grid of 35
' product buttons, page navigation, and what happens when a product is tapped. The picker's state
' is held in three shared fields: catPage (the left-hand category page, 1 to 4), categoryClicked
' (1 to 6 within that page) and productPage. These combine into a global category index catVal, 6
' per page, so catPage 3 with category 2 gives 14. populateAllProducts and
' showFirstNextPageButtons read that state from the cache DAO to label, colour and show the
' buttons. A product tap then either opens a price, sub-product or option popup, weighs the item
' on a scale, or adds it straight to the cart. While barcodeFlag is 1, every click handler here
' defers to enterKeyPressed instead.
Imports Tyro.Integ
Imports System.ComponentModel
Imports System.Management
Imports System.Data.SqlClient
Imports System.Text
Imports System.Net.Sockets
Imports System.Math
Imports Tyro.Integ.Request
Imports Tyro.Integ.Request.AdditionalData
Imports Tyro.Integ.Response

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends one text command over an already-open FTP control stream and hands the server's reply
    ''' text back through the ByRef strMessage.
    ''' </summary>
    Private Function FTPCommands(ByVal ftpStream As NetworkStream, ByVal strCommand As String, ByRef strMessage As String) As Integer
        ' Any exception from the write or the read is caught and dropped, so on failure strMessage
        ' keeps whatever value the caller passed in.
        Try
            ' The command is encoded as ASCII and terminated with CR LF, the line ending the FTP
            ' control channel uses to mark the end of a command.
            Dim sCommand As Byte() = System.Text.Encoding.ASCII.GetBytes(strCommand + vbCrLf)
            ftpStream.Write(sCommand, 0, sCommand.Length)

            Dim response As Byte()

            ' New Byte(360000) gives 360001 elements; each read fills at most 360000 of them, and
            ' ReadReply reads until the reply's line ends.
            response = New Byte(360000) {}
            ' The reply is read only after the full command has been written, so the server's
            ' answer lines up with this command.
            strMessage = ftpCreate.ReadReply(ftpStream, response, 360000)

        Catch ex As Exception

        End Try
    End Function

#Region "Category Buttons"
    ''' <summary>
    ''' Left-hand page buttons pick which block of six categories the top category buttons
    ''' represent. Each one highlights itself, resets the other three to RGB 64,64,64, and then
    ''' behaves as if the first category of that page was tapped.
    ''' </summary>
    Private Sub btn_left_cat_1_Click(sender As System.Object, e As System.EventArgs) Handles btn_left_cat_1.Click

        ' barcodeFlag = 1 means a scanned barcode is being entered; every click handler in this
        ' file then just runs enterKeyPressed and skips its own work.
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            btn_left_cat_1.BackColor = System.Drawing.Color.DimGray
            btn_left_cat_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_left_cat_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_left_cat_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            ' catPage must be set before btn_cat_1_Click runs, because populateAllProducts and
            ' showFirstNextPageButtons derive catVal from it.
            catPage = 1
            categoryClicked = 1
            ' Delegating to btn_cat_1_Click resets productPage to 1, refills both button rows for
            ' the new page and highlights the first category button.
            btn_cat_1_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Same as the page 1 handler but selects catPage 2, so catVal becomes 6 + categoryClicked, for
    ''' example 7 for the first category.
    ''' </summary>
    Private Sub btn_left_cat_2_Click(sender As System.Object, e As System.EventArgs) Handles btn_left_cat_2.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            btn_left_cat_2.BackColor = System.Drawing.Color.DimGray
            btn_left_cat_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_left_cat_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_left_cat_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            catPage = 2
            categoryClicked = 1
            btn_cat_1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Selects catPage 3; with categoryClicked forced to 1, catVal becomes 1 + 2 * 6 = 13.
    ''' </summary>
    Private Sub btn_left_cat_3_Click(sender As System.Object, e As System.EventArgs) Handles btn_left_cat_3.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            btn_left_cat_3.BackColor = System.Drawing.Color.DimGray
            btn_left_cat_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_left_cat_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_left_cat_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            catPage = 3
            categoryClicked = 1
            btn_cat_1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Selects catPage 4; with categoryClicked forced to 1, catVal becomes 1 + 3 * 6 = 19.
    ''' </summary>
    Private Sub btn_left_cat_4_Click(sender As System.Object, e As System.EventArgs) Handles btn_left_cat_4.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            btn_left_cat_4.BackColor = System.Drawing.Color.DimGray
            btn_left_cat_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_left_cat_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_left_cat_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            catPage = 4
            categoryClicked = 1
            btn_cat_1_Click(sender, e)
        End If
    End Sub

#End Region

#Region "Products Buttons"

    ''' <summary>
    ''' Refills the six category buttons for catPage and the 35 product buttons for the current
    ''' category and productPage, both from the cache DAO. It is called after any change to catPage,
    ''' categoryClicked or productPage.
    ''' </summary>
    Public Sub populateAllProducts()
        Dim i As Integer
        Dim j As Integer
        Dim items As New List(Of jalraTix.DTO.Product.quickCategoriesDTO)
        Dim items2 As New List(Of jalraTix.DTO.Product.quickProductsDTO)
        Dim objDao As New jalraTix.DAO.Cache.cacheDAOImpl
        Dim objDao2 As New jalraTix.DAO.Product.ProductDAOImpl

        ' The cache returns the category entries for the current left-hand page, in button order:
        ' entry 0 goes on btn_cat_1, and so on.
        items = objDao.getQuickCategoriesCache(catPage)
        'Populating category buttons based on products..
        Dim btn As New Button
        ' Each loop index i is mapped to the fixed designer button btn_cat_i. An empty list leaves
        ' every category button as it was.
        For i = 1 To items.Count
            If i = 1 Then
                btn = btn_cat_1
            ElseIf i = 2 Then
                btn = btn_cat_2
            ElseIf i = 3 Then
                btn = btn_cat_3
            ElseIf i = 4 Then
                btn = btn_cat_4
            ElseIf i = 5 Then
                btn = btn_cat_5
            ElseIf i = 6 Then
                btn = btn_cat_6
            End If

            ' Text is written even for hidden buttons, so a button's label always reflects the
            ' latest entry from the cache for its slot.
            btn.Text = items(i - 1).categoryProperty
            ' Set Visibility property to 0 if there is no need to show a button or there is no item attached to it.
            If items(i - 1).t_showProperty = 1 Then
                btn.Visible = True
            Else
                btn.Visible = False
            End If
        Next

        ' catVal numbers categories across all pages, six per page. catPage 1 uses categoryClicked
        ' as is, page 3 adds 12 and page 4 adds 18. Any other catPage value, including 2, adds 6.
        ' Example: catPage 4, categoryClicked 5 gives 23.
        Dim catVal As Integer = 0
        If catPage = 1 Then
            catVal = categoryClicked
        ElseIf catPage = 3 Then
            catVal = categoryClicked + (2 * 6)
        ElseIf catPage = 4 Then
            catVal = categoryClicked + (3 * 6)
        Else
            catVal = (6 + categoryClicked)
        End If

        ' productPage selects which block of up to 35 products of category catVal is returned.
        items2 = objDao.getQuickProductsCache(productPage, catVal)

        ' Entry j goes to btn_pro_j. btn is reassigned to the designer button on every branch, so
        ' the New Button made here is never shown.
        For j = 1 To items2.Count
            btn = New Button()
            If j = 1 Then
                btn = btn_pro_1
            ElseIf j = 2 Then
                btn = btn_pro_2
            ElseIf j = 3 Then
                btn = btn_pro_3
            ElseIf j = 4 Then
                btn = btn_pro_4
            ElseIf j = 5 Then
                btn = btn_pro_5
            ElseIf j = 6 Then
                btn = btn_pro_6
            ElseIf j = 7 Then
                btn = btn_pro_7
            ElseIf j = 8 Then
                btn = btn_pro_8
            ElseIf j = 9 Then
                btn = btn_pro_9
            ElseIf j = 10 Then
                btn = btn_pro_10
            ElseIf j = 11 Then
                btn = btn_pro_11
            ElseIf j = 12 Then
                btn = btn_pro_12
            ElseIf j = 13 Then
                btn = btn_pro_13
            ElseIf j = 14 Then
                btn = btn_pro_14
            ElseIf j = 15 Then
                btn = btn_pro_15
            ElseIf j = 16 Then
                btn = btn_pro_16
            ElseIf j = 17 Then
                btn = btn_pro_17
            ElseIf j = 18 Then
                btn = btn_pro_18
            ElseIf j = 19 Then
                btn = btn_pro_19
            ElseIf j = 20 Then
                btn = btn_pro_20
            ElseIf j = 21 Then
                btn = btn_pro_21
            ElseIf j = 22 Then
                btn = btn_pro_22
            ElseIf j = 23 Then
                btn = btn_pro_23
            ElseIf j = 24 Then
                btn = btn_pro_24
            ElseIf j = 25 Then
                btn = btn_pro_25
            ElseIf j = 26 Then
                btn = btn_pro_26
            ElseIf j = 27 Then
                btn = btn_pro_27
            ElseIf j = 28 Then
                btn = btn_pro_28
            ElseIf j = 29 Then
                btn = btn_pro_29
            ElseIf j = 30 Then
                btn = btn_pro_30
            ElseIf j = 31 Then
                btn = btn_pro_31
            ElseIf j = 32 Then
                btn = btn_pro_32
            ElseIf j = 33 Then
                btn = btn_pro_33
            ElseIf j = 34 Then
                btn = btn_pro_34
            ElseIf j = 35 Then
                btn = btn_pro_35
            Else
                ' Only 35 product buttons exist, so a 36th entry ends the whole method rather than
                ' just the loop.
                Return
            End If
            btn.Text = items2(j - 1).descriptionProperty
            ' Both an empty string and "0" mean the product has no picture. In that case any image
            ' left from a previous page is cleared and the label is centred.
            If items2(j - 1).pictureProperty <> "" And items2(j - 1).pictureProperty <> "0" Then
                resizePictureMain(items2(j - 1).pictureProperty, btn)
                ' This dark background only lasts while the description is empty; the returnColor
                ' step below replaces it whenever the button has text.
                btn.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
                btn.TextAlign = ContentAlignment.BottomCenter
            Else
                btn.Image = Nothing
                btn.TextAlign = ContentAlignment.MiddleCenter
            End If
            ' Set Visibility property to 0 if there is no need to show a button or there is no item attached to it.
            If items2(j - 1).t_showProperty = 1 Then
                btn.Visible = True
            Else
                btn.Visible = False
            End If
            ' Set Back color only when there is text..
            If btn.Text <> "" Then
                ' The colour name stored with the product is turned into a Color by returnColor;
                ' unknown names come back as Gray.
                btn.BackColor = returnColor(items2(j - 1).colorProperty)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Despite its name, this handler steps back a single page. It then tells
    ''' showFirstNextPageButtons that the move was backwards, so Next stays visible without a cache
    ''' lookup.
    ''' </summary>
    Private Sub btnFirstPage_Click(sender As System.Object, e As System.EventArgs) Handles btnFirstPage.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            ' productPage is changed before both refresh calls because each of them reads it.
            ' Nothing here stops it from going below 1 if the button is pressed while visible on
            ' page 1.
            productPage = productPage - 1
            showFirstNextPageButtons(1)
            populateAllProducts()
        End If

    End Sub

    ''' <summary>
    ''' Moves forward one page. Passing 0 makes showFirstNextPageButtons ask the cache whether
    ''' products exist beyond the new page, so Next can hide itself on the last page.
    ''' </summary>
    Private Sub btnNextPage_Click(sender As System.Object, e As System.EventArgs) Handles btnNextPage.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            productPage = productPage + 1
            ' Send 0 to below function so that new button is checked for visibility condition
            showFirstNextPageButtons(0)
            populateAllProducts()
        End If

    End Sub

    ''' <summary>
    ''' Sets the visibility of the First and Next paging buttons for productPage. isBackClicked = 1
    ''' skips the cache check for further products.
    ''' </summary>
    Public Sub showFirstNextPageButtons(ByVal isBackClicked As Integer)
        Dim objDao As New jalraTix.DAO.Cache.cacheDAOImpl
        Dim availableProdsCount As Integer = 0
        ' availableProdsCount is the number of products covered up to and including the current
        ' page, 35 per page: 35, 70, 105. Any page other than 1 to 3 falls to the last branch,
        ' with Next hidden and the count set to 200.
        If productPage = 1 Then
            btnFirstPage.Visible = False
            btnNextPage.Visible = True
            availableProdsCount = 35
        ElseIf productPage = 2 Then
            btnFirstPage.Visible = True
            btnNextPage.Visible = True
            availableProdsCount = 70
        ElseIf productPage = 3 Then
            btnFirstPage.Visible = True
            btnNextPage.Visible = True
            availableProdsCount = 105
        Else
            btnFirstPage.Visible = True
            btnNextPage.Visible = False
            availableProdsCount = 200
        End If
        ' The check only runs when Next is showing, the move was not backwards and the page is one
        ' of the first three. Example: on page 2 it asks whether category catVal has any product
        ' beyond the first 70.
        If btnNextPage.Visible And isBackClicked = 0 And availableProdsCount < 200 Then
            Dim objDao1 As New jalraTix.DAO.Quick.quickDAOImpl
            Dim catVal As Integer = 0
            If catPage = 1 Then
                catVal = categoryClicked
            ElseIf catPage = 3 Then
                catVal = categoryClicked + (2 * 6)
            ElseIf catPage = 4 Then
                catVal = categoryClicked + (3 * 6)
            Else
                catVal = (6 + categoryClicked)
            End If
            ' A result of 0 from checkAnyMoreProductsCache means there is nothing beyond this
            ' page, so Next is hidden.
            If objDao.checkAnyMoreProductsCache(catVal, availableProdsCount) = 0 Then
                btnNextPage.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' All twelve cart-row delete buttons share one handler, which runs the same code as
    ''' double-clicking the cart grid.
    ''' </summary>
    Private Sub btn_delete_1_Click(sender As System.Object, e As System.EventArgs) Handles btn_delete_1.Click, btn_delete_2.Click, btn_delete_3.Click, btn_delete_4.Click, btn_delete_5.Click, btn_delete_6.Click, btn_delete_7.Click, btn_delete_8.Click, btn_delete_9.Click, btn_delete_10.Click, btn_delete_11.Click, btn_delete_12.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            dgCart_DoubleClick(sender, e)
        End If
    End Sub


    ''' <summary>
    ''' One handler serves all 35 product buttons. It finds the product behind the tapped slot and
    ''' then routes it to one of several paths: misc price entry, sub-product choice, option popup,
    ''' scale weighing, or a plain cart add (opening the cart line afterwards for pizza products).
    ''' </summary>
    Private Sub btn_pro_1_Click(sender As System.Object, e As System.EventArgs) Handles btn_pro_1.Click, btn_pro_2.Click, btn_pro_3.Click, btn_pro_4.Click, btn_pro_5.Click, btn_pro_6.Click, btn_pro_7.Click, btn_pro_8.Click, btn_pro_9.Click, btn_pro_10.Click, btn_pro_11.Click, btn_pro_12.Click, btn_pro_13.Click, btn_pro_14.Click, btn_pro_15.Click, btn_pro_16.Click, btn_pro_17.Click, btn_pro_18.Click, btn_pro_19.Click, btn_pro_20.Click, btn_pro_21.Click, btn_pro_22.Click, btn_pro_23.Click, btn_pro_24.Click, btn_pro_25.Click, btn_pro_26.Click, btn_pro_27.Click, btn_pro_28.Click, btn_pro_29.Click, btn_pro_30.Click, btn_pro_31.Click, btn_pro_32.Click, btn_pro_33.Click, btn_pro_34.Click, btn_pro_35.Click
        Dim p_product As String
        Dim p_category As String
        Dim objDao1 As jalraTix.DAO.Product.ProductDAOImpl

        Dim items As List(Of DTO.Cache.productsDTO)
        Dim p_productID As Integer
        Dim objDao2 As New jalraTix.DAO.simplyTouchForTakeaway.simplyTouchDAOImpl
        Dim itemWeight As jalraTix.DTO.Product.productWeightDTO

        ' Adding products is blocked while lblAlreadyPaid shows a value, meaning a payment is
        ' already recorded against the order.
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            ' If Already Partial/Full payment is done then do not allow any more products to be added.
            If lblAlreadyPaid.Text <> "" Then
                ' The message is placed on frmInformation before hideThenShow(1) is called, so the
                ' text is ready when that call runs.
                frmInformation.lblInformation.Text = "Once payment is added to the order, you can't " & vbNewLine & "add any more products." & vbNewLine & vbNewLine & "Tip: Click 'Clear Pay' to enable adding more products."
                hideThenShow(1)
            Else
                'Else allow to add product
                doNotShowPopupAgain = 0

                ' The tapped button is identified by which one has focus, relying on a clicked
                ' button taking focus. If none is focused, productClicked keeps its previous
                ' value.
                If btn_pro_1.Focused Then
                    productClicked = 1
                ElseIf btn_pro_2.Focused Then
                    productClicked = 2
                ElseIf btn_pro_3.Focused Then
                    productClicked = 3
                ElseIf btn_pro_4.Focused Then
                    productClicked = 4
                ElseIf btn_pro_5.Focused Then
                    productClicked = 5
                ElseIf btn_pro_6.Focused Then
                    productClicked = 6
                ElseIf btn_pro_7.Focused Then
                    productClicked = 7
                ElseIf btn_pro_8.Focused Then
                    productClicked = 8
                ElseIf btn_pro_9.Focused Then
                    productClicked = 9
                ElseIf btn_pro_10.Focused Then
                    productClicked = 10
                ElseIf btn_pro_11.Focused Then
                    productClicked = 11
                ElseIf btn_pro_12.Focused Then
                    productClicked = 12
                ElseIf btn_pro_13.Focused Then
                    productClicked = 13
                ElseIf btn_pro_14.Focused Then
                    productClicked = 14
                ElseIf btn_pro_15.Focused Then
                    productClicked = 15
                ElseIf btn_pro_16.Focused Then
                    productClicked = 16
                ElseIf btn_pro_17.Focused Then
                    productClicked = 17
                ElseIf btn_pro_18.Focused Then
                    productClicked = 18
                ElseIf btn_pro_19.Focused Then
                    productClicked = 19
                ElseIf btn_pro_20.Focused Then
                    productClicked = 20
                ElseIf btn_pro_21.Focused Then
                    productClicked = 21
                ElseIf btn_pro_22.Focused Then
                    productClicked = 22
                ElseIf btn_pro_23.Focused Then
                    productClicked = 23
                ElseIf btn_pro_24.Focused Then
                    productClicked = 24
                ElseIf btn_pro_25.Focused Then
                    productClicked = 25
                ElseIf btn_pro_26.Focused Then
                    productClicked = 26
                ElseIf btn_pro_27.Focused Then
                    productClicked = 27
                ElseIf btn_pro_28.Focused Then
                    productClicked = 28
                ElseIf btn_pro_29.Focused Then
                    productClicked = 29
                ElseIf btn_pro_30.Focused Then
                    productClicked = 30
                ElseIf btn_pro_31.Focused Then
                    productClicked = 31
                ElseIf btn_pro_32.Focused Then
                    productClicked = 32
                ElseIf btn_pro_33.Focused Then
                    productClicked = 33
                ElseIf btn_pro_34.Focused Then
                    productClicked = 34
                ElseIf btn_pro_35.Focused Then
                    productClicked = 35
                End If


                'Take Product from quick number
                p_category = ""
                p_product = ""
                objDao1 = New jalraTix.DAO.Product.ProductDAOImpl
                items = New List(Of DTO.Cache.productsDTO)
                ' Same six-per-page category numbering as in populateAllProducts. For example,
                ' catPage 2 with categoryClicked 3 gives 9.
                Dim catVal As Integer = 0
                If catPage = 1 Then
                    catVal = categoryClicked
                ElseIf catPage = 3 Then
                    catVal = categoryClicked + (2 * 6)
                ElseIf catPage = 4 Then
                    catVal = categoryClicked + (3 * 6)
                Else
                    catVal = (6 + categoryClicked)
                End If
                Dim objDao As New jalraTix.DAO.Cache.cacheDAOImpl
                p_productID = 0
                ' The cache maps the category index and returnID to a product ID. A result of 0 or
                ' less means no product sits there, and the handler ends without adding anything.
                p_productID = objDao.getProductByQuickCache(catVal, CInt(returnID))
                items = objDao.getProductCache(p_productID)

                ' p_product and p_category stay empty strings when the cache has no row for the
                ' ID. That keeps the UCase comparisons below from failing on Nothing.
                If items.Count > 0 Then
                    p_product = items(0).t_productProperty
                    p_category = items(0).t_categoryProperty
                End If

                ' If there is a valid product
                If p_productID > 0 Then

                    'If Misc then show Misc popup
                    If UCase(p_product.ToString) = "MISC." Then
                        ' miscPrice is zeroed before the modal dialog, so a dialog that leaves it
                        ' untouched counts as the "clear" case. The main panels are hidden only
                        ' while the dialog is open.
                        miscPrice = 0.0
                        xPanel_Main.Visible = False
                        pnlBottomRight.Visible = False
                        frmMisc.ShowDialog()
                        xPanel_Main.Visible = True
                        pnlBottomRight.Visible = True
                        ' After the dialog, miscPrice > 0 adds the item at that price and exactly
                        ' 0 adds nothing. A negative value, the cancel case, adds the item with
                        ' 0.0.
                        If miscPrice > 0.0 Then
                            updateCart(p_productID, "", miscPrice)
                        ElseIf miscPrice = 0.0 Then     'When clear is clicked 
                            'do nothing
                        Else
                            'When Cancel is clicked
                            updateCart(p_productID, "", 0.0)
                        End If
                        Exit Sub
                    End If

                    ' The GST-free misc product follows exactly the same dialog and price rules as
                    ' "MISC."; both names are matched in upper case.
                    If UCase(p_product.ToString) = "MISC. GST FREE" Then
                        miscPrice = 0.0
                        xPanel_Main.Visible = False
                        pnlBottomRight.Visible = False
                        frmMisc.ShowDialog()
                        xPanel_Main.Visible = True
                        pnlBottomRight.Visible = True
                        If miscPrice > 0.0 Then
                            updateCart(p_productID, "", miscPrice)
                        ElseIf miscPrice = 0.0 Then     'When clear is clicked 
                            'do nothing
                        Else
                            'When Cancel is clicked
                            updateCart(p_productID, "", 0.0)
                        End If
                        Exit Sub
                    End If


                    Dim isProductDistinct As Integer = 0
                    ' The cache reports how many distinct sub-products share this product name and
                    ' category. More than one sends the user to a picker instead of adding the
                    ' product directly.
                    isProductDistinct = objDao.isProductDistinctCache(p_product, p_category)

                    'If there are existing selections for SUB product clicked then redirect to SUB product
                    ' popup to select one of these distinct SUB products
                    If isProductDistinct > 1 Then

                        ' The picker form needs the product and category before hideThenShow(10)
                        ' is called, so it can list the matching sub-products.
                        frmSelectSubProduct.t_product = p_product
                        frmSelectSubProduct.t_cat = p_category

                        hideThenShow(10)


                        'If SUB Product is not distinct i.e. there is just one SUB product for this specific parent
                        'product then  pups up
                    Else
                        'Ask for popup
                        Dim db_popupID As Integer = 0
                        ' A popup ID above 0 means the product has an options popup. Otherwise the
                        ' product is added straight to the cart (or weighed first if it is a scale
                        ' product).
                        db_popupID = objDao.getProductpopupIDCache(p_productID)

                        If db_popupID > 0 Then      'If there is POPUP ID then show popup

                            ' Logic for special price
                            If jalraTix.Common.Constants.isHoliday = 1 Then
                                ' Holiday pricing takes precedence over happy hour. Either one
                                ' overwrites the standard tax-inclusive price in items(0), and
                                ' everything after this reads the price from that field.
                                items(0).t_IncTax_sProperty = items(0).t_IncTax_hProperty
                            ElseIf objDao2.isHappyHourNow = 1 Then
                                items(0).t_IncTax_sProperty = items(0).t_IncTax_hhProperty
                            End If
                            ' The working price, description, popup ID and product ID are set
                            ' before showPopup() runs, so they are in place when it does.
                            t_originalPrice = items(0).t_IncTax_sProperty


                            t_productDescription = p_product
                            popupID = db_popupID
                            t_productID = p_productID

                            ' The initial_ copies start equal to the working values just set. They
                            ' are written in the same step so both sets describe the same product
                            ' when the popup opens.
                            initial_t_originalPrice = items(0).t_IncTax_sProperty
                            initial_t_productDescription = p_product
                            initial_popupID = db_popupID
                            initial_t_productID = p_productID

                            showPopup()

                        Else          'If there is NO POPUP ID then just update cart.

                            ' isProductScale stays 0 unless a weight was actually captured. That
                            ' covers scale disabled, a non-scale product, or getWeight returning
                            ' an empty product name, and in each case the plain add below runs.
                            Dim isProductScale As Integer = 0
                            If jalraTix.Common.Constants.isScaleEnabled = 1 Then

                                ' Scale handling needs both the global isScaleEnabled switch and
                                ' the per-product scale flag.
                                If objDao1.isProductScale(p_productID) = 1 Then
                                    itemWeight = New jalraTix.DTO.Product.productWeightDTO
                                    ' Code for special prices
                                    If jalraTix.Common.Constants.isHoliday = 1 Then
                                        items(0).t_IncTax_sProperty = items(0).t_IncTax_hProperty
                                    ElseIf objDao2.isHappyHourNow = 1 Then
                                        items(0).t_IncTax_sProperty = items(0).t_IncTax_hhProperty
                                    End If
                                    ' The same holiday or happy-hour price is applied before
                                    ' weighing, so getWeight receives the price that is in force
                                    ' at this moment.
                                    itemWeight = jalraTix.Common.mainFunctions.getWeight(p_productID, p_product, items(0).t_IncTax_sProperty)

                                    If itemWeight.Product <> "" Then
                                        isProductScale = 1
                                        ' The weighed item is added with a tab-prefixed name from
                                        ' the scale result and its computed Total, rather than the
                                        ' catalogue price.
                                        p_product = vbTab & itemWeight.Product
                                        updateCart(p_productID, p_product, itemWeight.Total)
                                    End If
                                End If
                            End If

                            If isProductScale = 0 Then
                                updateCart(p_productID, "", 0.0)
                                ' Only when the cart has rows and the product is a pizza: row 0 is
                                ' deselected and the row at cartDTO.Count - 1 is selected.
                                ' Double-clicking then opens that cart line, which is the entry
                                ' just added if the grid rows follow cartDTO order.
                                If dgCart.RowCount > 0 Then
                                    If objDao.isProductPizzaCache(p_productID) > 0 Then
                                        dgCart.Rows(0).Selected = False
                                        dgCart.Rows(cartDTO.Count - 1).Selected = True
                                        dgCart_DoubleClick(sender, e)
                                    End If
                                End If
                            End If

                        End If
                    End If
                End If
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Category buttons set categoryClicked within the current catPage and always restart at
    ''' product page 1. After refilling the grid, the tapped button is marked DimGray and the other
    ''' five go back to RGB 64,64,64.
    ''' </summary>
    Private Sub btn_cat_1_Click(sender As System.Object, e As System.EventArgs) Handles btn_cat_1.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            categoryClicked = 1
            ' productPage is reset before populateAllProducts because a page number from the
            ' previous category may not exist in the new one.
            productPage = 1
            populateAllProducts()
            ' Runs after the products are loaded, with 0 so that Next is hidden when the category
            ' has no more than 35 products.
            showFirstNextPageButtons(0)
            btn_cat_1.BackColor = System.Drawing.Color.DimGray
            btn_cat_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        End If
    End Sub

    ''' <summary>
    ''' Second category of the current page; on catPage 1 this gives catVal 2, on catPage 3 it gives
    ''' 14.
    ''' </summary>
    Private Sub btn_cat_2_Click(sender As System.Object, e As System.EventArgs) Handles btn_cat_2.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            categoryClicked = 2
            productPage = 1
            populateAllProducts()
            showFirstNextPageButtons(0)
            btn_cat_2.BackColor = System.Drawing.Color.DimGray
            btn_cat_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        End If
    End Sub

    ''' <summary>
    ''' Third category of the current page; catVal is 3 plus 6 for each page after the first.
    ''' </summary>
    Private Sub btn_cat_3_Click(sender As System.Object, e As System.EventArgs) Handles btn_cat_3.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            categoryClicked = 3
            productPage = 1
            populateAllProducts()
            showFirstNextPageButtons(0)
            btn_cat_3.BackColor = System.Drawing.Color.DimGray
            btn_cat_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        End If

    End Sub

    ''' <summary>
    ''' Fourth category of the current page; for example, catPage 2 gives catVal 10.
    ''' </summary>
    Private Sub btn_cat_4_Click(sender As System.Object, e As System.EventArgs) Handles btn_cat_4.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            categoryClicked = 4
            productPage = 1
            populateAllProducts()
            showFirstNextPageButtons(0)
            btn_cat_4.BackColor = System.Drawing.Color.DimGray
            btn_cat_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        End If
    End Sub

    ''' <summary>
    ''' Fifth category of the current page; for example, catPage 4 gives catVal 23.
    ''' </summary>
    Private Sub btn_cat_5_Click(sender As System.Object, e As System.EventArgs) Handles btn_cat_5.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            categoryClicked = 5
            productPage = 1
            populateAllProducts()
            showFirstNextPageButtons(0)
            btn_cat_5.BackColor = System.Drawing.Color.DimGray
            btn_cat_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        End If
    End Sub

    ''' <summary>
    ''' Sixth and last category of the current page; catPage 4 gives the highest index, 24.
    ''' </summary>
    Private Sub btn_cat_6_Click(sender As System.Object, e As System.EventArgs) Handles btn_cat_6.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            categoryClicked = 6
            productPage = 1
            populateAllProducts()
            showFirstNextPageButtons(0)
            btn_cat_6.BackColor = System.Drawing.Color.DimGray
            btn_cat_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            btn_cat_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        End If
    End Sub

    ''' <summary>
    ''' Turns a product's stored colour name into a button colour. Some names map to fixed RGB
    ''' values and some to named system colours.
    ''' </summary>
    Public Function returnColor(ByVal color As String) As System.Drawing.Color
        Dim btnColor As System.Drawing.Color = Nothing
        ' Names are matched as exact strings, with no trimming.
        If color = "red" Then
            btnColor = System.Drawing.Color.FromArgb(243, 73, 74)
        ElseIf color = "gray" Then
            btnColor = System.Drawing.Color.Gray
        ElseIf color = "orange" Then
            btnColor = System.Drawing.Color.FromArgb(238, 178, 64)
        ElseIf color = "blue" Then
            btnColor = System.Drawing.Color.FromArgb(0, 173, 238)
        ElseIf color = "olive" Then
            btnColor = System.Drawing.Color.Olive
        ElseIf color = "green" Then
            btnColor = System.Drawing.Color.FromArgb(132, 196, 71)
        Else
            ' Any name not listed, including an empty string, gets the same Gray as "gray", so a
            ' product button always receives a real colour.
            btnColor = System.Drawing.Color.Gray
        End If
        Return btnColor
    End Function

End Class
