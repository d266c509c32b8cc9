' Adds promotion, picture, table-name and cart-button logic to the main sales form, all working on
' the form's shared cart list cartDTO. doPromotion reads the latest promotion and the customer's
' earlier purchases, then may mark one cart row as free. The three button handlers change the cart
' or the order discount and then call populateDatagridBG to redraw. While barcodeFlag is 1, each
' handler passes the click to enterKeyPressed and does nothing else.
Imports jalraTix.Common.Constants
Imports jalraTix.Utilities
Imports System.Data.SqlClient
Imports jalraTix.DTO.Category
Imports jalraTix.DTO.Product
Imports jalraTix.DAO.Product
Imports jalraTix.DAO.SimplyTouchForTakeaway
Imports jalraTix.DTO.SimplyTouchForTakeaway
Imports jalraTix.DAO.Shift
Imports jalraTix.DAO.Tax
Imports jalraTix.DTO.Tax
Imports jalraTix.DAO.Customer
Imports jalraTix.DTO.Customer
Imports System.Math
Imports jalraTix.BOL.Printing
Imports jalraTix.DAO.SalesDAO
Imports jalraTix.DTO.Sales
Imports jalraTix.DAO.POSSetting
Imports jalraTix.DTO.POSSetting
Imports jalraTix.DTO.SaleType
Imports jalraTix.DAO.SaleType
Imports jalraTix.DAO.Forms
Imports jalraTix.DAO.SCVM
Imports jalraTix.DTO.StockType
Imports jalraTix.DAO.StockType
Imports jalraTix.DAO.Sms
Imports jalraTix.DAO.CardSale
Imports jalraTix.DAO.CashFloat
Imports System.Management


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub doPromotion()
        Dim promotionDAO As New ProductDAOImpl
        Dim promotion As New promotionDTO
        promotion = promotionDAO.getLastPromotion

        ' A zero in either the show flag or the every count turns the promotion off, so nothing is
        ' checked.
        If promotion.t_showProperty = 0 Or promotion.t_everyProperty = 0 Then
            Exit Sub
        End If

        'we have promo set for current customer. check to see if it's applicable
        Dim promoEvery As Integer = promotion.t_everyProperty
        Dim promoCategory As String = promotion.t_categoryProperty
        Dim promoID As Integer = promotion.IDProperty
        Dim promoDate As Date = promotion.t_dateProperty
        'check if the customer currently ordered the category in promotion
        Dim selectedItemFound As Integer = 0
        ' Category names are matched with whitespace trimmed and case ignored, here and in the
        ' later loops.
        For index = 0 To cartDTO.Count - 1
            If UCase(cartDTO.Item(index).t_categoryProperty.Trim) = UCase(promoCategory.Trim) Then
                selectedItemFound = 1
                Exit For
            End If
        Next
        If selectedItemFound = 0 Then
            Exit Sub
        End If

        'check if there was already a free item from the promotion given in the order
        Dim promoAlreadyGiven As Integer = 0

        ' The marker text searched for is the same text appended below when a free item is
        ' granted, so one order gets at most one free item.
        For index = 0 To cartDTO.Count - 1
            If cartDTO.Item(index).t_productProperty.Contains("Promotion: 1 Free!") Then
                promoAlreadyGiven = 1
                Exit For
            End If
        Next
        If promoAlreadyGiven = 1 Then
            Exit Sub
        End If

        'we haven't given the free promo item to customer yet and also order contains an item
        'which is subject to a promotion

        Dim simplyTouchDao As New simplyTouchDAOImpl
        Dim cultureSpecific As Integer = 0
        ' The result of this fixed test date decides the order of day and month in the date
        ' strings built next: 1 gives month first, anything else gives day first.
        cultureSpecific = simplyTouchDao.getSQLDate("DECLARE @dt DATETIME SET @dt = '1/31/2011' SELECT @dt as test")

        'get the items the customer has already purchased since promo
        Dim mySQLSQLDate As String = ""
        Dim theDate As Date
        theDate = promoDate
        If cultureSpecific = 1 Then
            mySQLSQLDate = theDate.Month & "/" & theDate.Day & "/" & Year(theDate) & " " & theDate.Hour & ":" & theDate.Minute & ":" & theDate.Second & ".000"
        Else
            mySQLSQLDate = theDate.Day & "/" & theDate.Month & "/" & Year(theDate) & " " & theDate.Hour & ":" & theDate.Minute & ":" & theDate.Second & ".000"
        End If
        ' A returned year of 1900 is treated as no earlier free item for this customer, so
        ' counting starts from the promotion's own date.
        Dim todaysPromo As Date = promotionDAO.getLastPromotionForCustomer(customerID, promoID, mySQLSQLDate)
        If todaysPromo.Year = 1900 Then
            todaysPromo = promoDate
        End If

        Dim items As Integer = 0
        Dim todaysPromoSQL As String = ""
        If cultureSpecific = 1 Then
            todaysPromoSQL = todaysPromo.Month & "/" & todaysPromo.Day & "/" & Year(todaysPromo) & " " & todaysPromo.Hour & ":" & todaysPromo.Minute & ":" & todaysPromo.Second & ".000"
        Else
            todaysPromoSQL = todaysPromo.Day & "/" & todaysPromo.Month & "/" & Year(todaysPromo) & " " & todaysPromo.Hour & ":" & todaysPromo.Minute & ":" & todaysPromo.Second & ".000"
        End If
        ' items counts the customer's earlier purchases in the promotion category since that start
        ' date.
        items = promotionDAO.getCustomerItemsForPromo(customerID, todaysPromoSQL, promoCategory)

        Dim alreadyInCart As Integer = 0
        ' Cart quantities are added up over every matching row, not just the first.
        For index = 0 To cartDTO.Count - 1
            If UCase(cartDTO.Item(index).t_categoryProperty.Trim) = UCase(promoCategory.Trim) Then
                alreadyInCart += cartDTO.Item(index).t_qtyProperty
            End If
        Next

        Dim giveFree As Integer = 0
        ' Example with promoEvery 5 and 3 earlier items: 3 in the cart makes 6, which is more than
        ' 5, so one is free. Exactly 2 in the cart makes 5, which only shows the "Nearly there"
        ' message.
        If alreadyInCart + items > promoEvery Then
            frmFree.lblInformation.Text = "Yahoo!" & vbNewLine & "Free " & promoCategory.Trim & " for " & customerName & "."
            hideThenShow(6)
            giveFree = 1
        ElseIf alreadyInCart + items = promoEvery Then
            frmInformation.lblInformation.Text = "Nearly there!" & vbNewLine & "Next " & promoCategory.Trim _
            & " is on us for " & customerName & "."
            hideThenShow(1)
        End If

        If giveFree = 1 Then
            'modify the category in the cart to reflect that it now has promotion item
            For index = 0 To cartDTO.Count - 1
                If UCase(cartDTO.Item(index).t_categoryProperty.Trim) = UCase(promoCategory.Trim) Then
                    cartDTO.Item(index).t_productProperty = cartDTO.Item(index).t_productProperty & vbNewLine & " (" & "Promotion: 1 Free!" & ")"
                    cartDTO.Item(index).t_totalProperty = cartDTO.Item(index).t_sellingPriceProperty * (cartDTO.Item(index).t_qtyProperty - 1)
                    Exit For
                End If
            Next
            populateDatagridBG()
        End If

    End Sub

    Public Sub resizePictureMain(ByVal picturePath As String, ByVal theButton As Button)
        Dim i As Integer = 0
        ' 55 is the largest width or height, in pixels, that a button picture is scaled to.
        i = 55
        ' When isServer is 1, the sample picture is always used and ImageAlign is left unchanged.
        If isServer = 1 Then
            theButton.Image = My.Resources.sampleProduct
        Else
            Try

                ' "sampleProduct" is a sentinel path that selects the built-in resource instead of
                ' a file.
                If picturePath = "sampleProduct" Then
                    theButton.Image = My.Resources.sampleProduct
                    Exit Sub
                End If

                If Trim(picturePath) = "" Then
                    theButton.Image = My.Resources.noPicture
                    Exit Sub
                End If

                Dim newImage As Bitmap
                Dim OriginalImg As Bitmap
                Dim gr As Graphics

                OriginalImg = New Bitmap(picturePath)

                Dim percent As Single = 0.0
                Dim percentW As Single = 0.0
                Dim percentH As Single = 0.0
                Dim FinalHeight As Integer = 0
                Dim FinalWidth As Integer = 0

                ' The longer side is scaled down to 55 and the aspect ratio is kept. For example,
                ' 220x88 gives percent 0.25 and a 55x22 image. Square images take the height
                ' branch. Sides shorter than 55 are kept as they are.
                If OriginalImg.Width > OriginalImg.Height Then
                    If OriginalImg.Width < i Then
                        FinalHeight = OriginalImg.Height
                        FinalWidth = OriginalImg.Width
                    Else
                        percentW = i / OriginalImg.Width
                        percent = percentW
                        FinalHeight = OriginalImg.Height * percent
                        FinalWidth = OriginalImg.Width * percent
                    End If
                Else
                    If OriginalImg.Height < i Then
                        FinalHeight = OriginalImg.Height
                        FinalWidth = OriginalImg.Width
                    Else
                        percentH = i / OriginalImg.Height
                        percent = percentH
                        FinalHeight = OriginalImg.Height * percent
                        FinalWidth = OriginalImg.Width * percent
                    End If
                End If

                newImage = New Bitmap(FinalWidth, FinalHeight)
                gr = Graphics.FromImage(newImage)
                gr.DrawImage(OriginalImg, 0, 0, newImage.Width + 1, newImage.Height + 1)

                theButton.Image = CType(newImage, Image)
            Catch ex As Exception
                ' Any failure, such as a missing or unreadable file, shows the noPicture resource
                ' instead.
                theButton.Image = My.Resources.noPicture
            End Try
            theButton.ImageAlign = ContentAlignment.TopCenter
        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this returns the loaded image at its original size. A blank path returns
    ''' Nothing, and a load failure returns the empty 30x30 bitmap created first.
    ''' </summary>
    Public Function resizePicture(ByVal picturePath As String) As Bitmap
        Dim newImage As Bitmap = New Bitmap(30, 30)
        Try
            If Trim(picturePath) = "" Then
                Return Nothing
            End If

            If picturePath = "sampleProduct" Then
                newImage = My.Resources.sampleProduct
                Return newImage
            End If

            Dim oldImage As Bitmap
            oldImage = New Bitmap(picturePath)

            newImage = oldImage
        Catch ex As Exception

        End Try
        Return newImage
    End Function

    Public Shared Function getTableName(ByVal tableID As Integer) As String
        ' IDs above 100 are returned as the number itself, converted to a string, with no lookup.
        If tableID > 100 Then
            Return tableID
        Else
            Try
                Dim tableName As New tableNamesDTO
                ' tableNames is indexed from 1, so table 3 reads tableNames(2). An ID of 0 or any
                ' index outside the list throws, and the catch returns the number as text.
                tableName = tableNames(tableID - 1)
                Return tableName.tableNameProperty
            Catch ex As Exception
                Return tableID
            End Try
        End If
    End Function

    Private Sub btnAddDiscount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDiscount.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' A non-empty paid label means a payment exists, and discounts are blocked until it is
        ' cleared.
        If Not lblAlreadyPaid.Text = "" Then
            frmInformation.lblInformation.Text = "Once payment is added to the order, you can't " & vbNewLine & "add any more discounts." _
            & vbNewLine & vbNewLine & "Tip: Click 'Clear Pay' to enable adding discount."
            hideThenShow(1)
            Exit Sub
        End If

        frmDiscount.orderTotal = orderTotal
        ' The main panels are hidden while the modal discount dialog is open and restored once it
        ' closes.
        xPanel_Main.Visible = False
        pnlBottomRight.Visible = False
        frmDiscount.ShowDialog()
        xPanel_Main.Visible = True
        pnlBottomRight.Visible = True

        If Not frmDiscount.theAmount = 0 Then
            ' Rounds the amount down to a multiple of 0.05. For example, 3.47 becomes 347 \ 5 =
            ' 69, and 69 / 20 = 3.45.
            frmDiscount.theAmount = (Math.Round(frmDiscount.theAmount * 100) \ 5) / 20
            ' A discount equal to or larger than the order total is rejected, and nothing is
            ' added.
            If frmDiscount.theAmount >= orderTotal Then
                frmInformation.lblInformation.Text = "Discount given is greater than the actual order total." & vbNewLine & _
                "Please apply a discount less than: " & String.Format("{0:C}", orderTotal)
                hideThenShow(1)
                Exit Sub
            End If
            ' Discounts are stored as negative amounts and add up across repeated clicks.
            orderDiscountExtra = orderDiscountExtra + (frmDiscount.theAmount * -1)
            populateDatagridBG()
            ' The customer-facing display copies the main total label after the grid is redrawn.
            frmCustomerDisplay.lblTotal.Text = lblTotal.Text
        End If
    End Sub

    Private Sub btnClearSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSale.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' When a table is selected, the floor view is also shown after the order is reset.
        If btnSelectTable.Text.ToUpper.Contains("TABLE: ") Then
            startNewOrder()
            btnShowFloor_Click(sender, e)
        Else
            startNewOrder()
        End If
    End Sub

    Private Sub btnDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteItem.Click

        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' An index of -1 means no current row, so nothing is deleted.
        If dgCart.Rows.IndexOf(dgCart.CurrentRow) > -1 Then
            ' Column 8 holds the item's 1-based position in cartDTO. A value of 3 removes
            ' cartDTO(2).
            cartDTO.RemoveAt(dgCart.SelectedRows(0).Cells(8).Value - 1)
            populateDatagridBG()
            hideAllDeleteButtons()
        End If
    End Sub

End Class
