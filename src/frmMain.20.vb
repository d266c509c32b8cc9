' Edits an existing cart line from the dgCart grid. A double-click on a row does one of four
' things: it deletes a marker row, deletes a modifier row, opens the general customize panel for
' ordinary products, or shows the pizza dialog and rebuilds the line from x_returnedCartDTO.
' addFromUpdateCart builds a replacement line from the selected row with a new description,
' quantity and price, and warns about stock. Both paths use the selected row's cell 8 as a 1-based
' index into cartDTO and copy P1 to P20 from that entry before removing it. They then append the
' new entry at the end and rebuild the grid with populateDatagridBG.
Imports jalraTix.Common
Imports jalraTix.DAO.Cache
Imports jalraTix.DAO.Invoice
Imports System.Drawing.Printing
Imports jalraTix.DTO
Imports jalraTix.DTO.Product
Imports jalraTix.DAO.Product
Imports System.Data.SqlClient
Imports jalraTix.DAO
Imports jalraTix.Common.Constants
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid cells read here are: 1 description, 2 and 3 line1 and line2, 4 selling price, 5
    ''' quantity, 7 tax, 8 cart position, 9 category, 10 product ID, 14 barcode, 15 picture, 16
    ''' ignore-stock flag.
    ''' </summary>
    Private Sub dgCart_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgCart.DoubleClick
        ' While barcodeFlag is 1, a double-click is handled as an Enter key press and no cart line
        ' is edited.
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        ' Any exception ends the handler with a message, and cart changes made before it remain.
        Try
            hideAllDeleteButtons()

            If barcodeFlag = 1 Then
                enterKeyPressed()
                Exit Sub
            End If

            If dgCart.Rows.IndexOf(dgCart.CurrentRow) > -1 Then
                ' Marker rows are matched by exact text, so a description that differs in spacing
                ' or case is not treated as a marker and falls through to the checks below.
                If dgCart.SelectedRows(0).Cells(1).Value = "************************" Or dgCart.SelectedRows(0).Cells(1).Value = "******** ENTREE ********" Or dgCart.SelectedRows(0).Cells(1).Value = "********* MAIN *********" Or dgCart.SelectedRows(0).Cells(1).Value = "****** DESSERTS ******" Or dgCart.SelectedRows(0).Cells(1).Value = "********* SHARE ********" Or dgCart.SelectedRows(0).Cells(1).Value = "********* TA ********" Or dgCart.SelectedRows(0).Cells(1).Value = "******* CONTINUE ******" Or dgCart.SelectedRows(0).Cells(1).Value = "******* SIDES *******" Or dgCart.SelectedRows(0).Cells(1).Value = "******* MTF *******" Or dgCart.SelectedRows(0).Cells(1).Value = "******* HOLD *******" Or dgCart.SelectedRows(0).Cells(1).Value = "******* TBC *******" Or dgCart.SelectedRows(0).Cells(1).Value = "**** TBC Coffees ***" Or dgCart.SelectedRows(0).Cells(1).Value = "**** No Entrees ****" Or dgCart.SelectedRows(0).Cells(1).Value = "**** Hold Beverages ****" Or dgCart.SelectedRows(0).Cells(1).Value = "****** Hold Kitchen ******" Or dgCart.SelectedRows(0).Cells(1).Value = "*** Ignore Beverages ***" Or dgCart.SelectedRows(0).Cells(1).Value = "**** Ignore Kitchen ****" Or dgCart.SelectedRows(0).Cells(1).Value = "****** Hurry Please ******" Then
                    ' Cell 8 holds the line's 1-based position in cartDTO, so a row showing 3
                    ' removes cartDTO(2).
                    cartDTO.RemoveAt(dgCart.SelectedRows(0).Cells(8).Value - 1)
                    populateDatagridBG()
                    Exit Sub
                ElseIf dgCart.SelectedRows(0).Cells(1).Value.ToString.Contains("(+) ") Or dgCart.SelectedRows(0).Cells(1).Value.ToString.Contains("(-) ") Or dgCart.SelectedRows(0).Cells(1).Value.ToString.Contains("(Half/Half)") Or dgCart.SelectedRows(0).Cells(1).Value.ToString.Contains("** ") Then
                    cartDTO.RemoveAt(dgCart.SelectedRows(0).Cells(8).Value - 1)
                    Call updateCart(dgCart.SelectedRows(0).Cells(10).Value, "", 0)

                    ' After the removal the last row is selected, at index cartDTO.Count - 1. This
                    ' branch does not exit, so the checks below run against that newly selected
                    ' row.
                    If dgCart.RowCount > 0 Then
                        dgCart.Rows(0).Selected = False
                        dgCart.Rows(cartDTO.Count - 1).Selected = True
                    End If

                End If

                ' Promotion lines end the handler here without opening an editor.
                If dgCart.SelectedRows(0).Cells(1).Value.ToString.Contains("(Promotion: 1 Free!)") Then
                    Exit Sub
                End If

            End If
            If dgCart.Rows.IndexOf(dgCart.CurrentRow) > -1 Then
                Dim cacheDAO As New cacheDAOImpl()
                ' A result of 0 opens the general customize panel, and any other value opens the
                ' pizza dialog.
                Dim isProductPizza As Integer = cacheDAO.isProductPizzaCache(dgCart.SelectedRows(0).Cells(10).Value)
                If isProductPizza = 0 Then

                    ' These fields carry the row into the customize panel that
                    ' showCustomizeProduct displays.
                    customize_t_productID = dgCart.SelectedRows(0).Cells(10).Value
                    t_old_description.Text = dgCart.SelectedRows(0).Cells(1).Value
                    customize_t_product.Text = ""
                    customize_t_sellingPrice.Text = dgCart.SelectedRows(0).Cells(4).Value
                    t_qty.Text = dgCart.SelectedRows(0).Cells(5).Value
                    customize_t_barcode = dgCart.SelectedRows(0).Cells(14).Value
                    customize_t_line1 = dgCart.SelectedRows(0).Cells(2).Value

                    ' The cost label is filled only when the business name contains both "SPROUT"
                    ' and "GROCE", in any case. A lookup error is swallowed and leaves the label
                    ' empty.
                    Try
                        lblCost.Text = ""
                        If invoiceDTO.t_businessNameProperty.ToUpper.Contains("SPROUT") Then
                            If invoiceDTO.t_businessNameProperty.ToUpper.Contains("GROCE") Then
                                Dim costDAO As New cacheDAOImpl()
                                Dim productCost As Double = costDAO.getProductCostCache(dgCart.SelectedRows(0).Cells(10).Value)
                                lblCost.Text = "Cost: " & String.Format("{0:C}", productCost)
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                    showCustomizeProduct()
                Else
                    frmCustomizePizza.t_productID = dgCart.SelectedRows(0).Cells(10).Value
                    frmCustomizePizza.t_product.Text = dgCart.SelectedRows(0).Cells(1).Value
                    frmCustomizePizza.t_qty = dgCart.SelectedRows(0).Cells(5).Value
                    frmCustomizePizza.picture = dgCart.SelectedRows(0).Cells(15).Value
                    frmCustomizePizza.t_sellingPrice = String.Format("{0:C}", dgCart.SelectedRows(0).Cells(4).Value)
                    xPanel_Main.Visible = False
                    pnlBottomRight.Visible = False
                    ' ShowDialog blocks until the pizza form closes, and the main panels stay
                    ' hidden until then.
                    frmCustomizePizza.ShowDialog()
                    xPanel_Main.Visible = True
                    pnlBottomRight.Visible = True

                    ' The dialog's result decides the outcome: a product ID above 0 rebuilds the
                    ' line, -1 deletes it, and any other value, such as 0, leaves the cart
                    ' untouched.
                    If x_returnedCartDTO.t_productIDProperty > 0 Then
                        Dim x_cartDTO As New cartDTO()
                        x_cartDTO.t_qtyProperty = x_returnedCartDTO.t_qtyProperty
                        ' The total is price times quantity, so 12.50 × 2 gives 25.
                        x_cartDTO.t_totalProperty = x_returnedCartDTO.t_sellingPriceProperty * x_returnedCartDTO.t_qtyProperty
                        x_cartDTO.t_sellingPriceProperty = x_returnedCartDTO.t_sellingPriceProperty

                        ' Size "REGULAR" with base "STANDARD", after trimming and upper-casing,
                        ' keeps the row's current description. Any other pair appends a line such
                        ' as "** Large | Thin". In both cases the starting text is cell 1 as
                        ' shown, including any lines it already holds.
                        If x_returnedCartDTO.t_pizza_sizeProperty.ToString.Trim.ToUpper = "REGULAR" And x_returnedCartDTO.t_pizza_BaseProperty.ToString.Trim.ToUpper = "STANDARD" Then
                            x_cartDTO.t_productProperty = dgCart.SelectedRows(0).Cells(1).Value
                        Else
                            x_cartDTO.t_productProperty = dgCart.SelectedRows(0).Cells(1).Value & vbCrLf & "** " & x_returnedCartDTO.t_pizza_sizeProperty & " | " & x_returnedCartDTO.t_pizza_BaseProperty
                        End If

                        ' Removed toppings get "(-) ", and extra toppings and condiments get "(+)
                        ' ". These are the prefixes the modifier branch above looks for, so a
                        ' later double-click on a line built with any of them takes that branch.
                        For i = 0 To x_returnedCartDTO.t_pizza_toppingsProperty.Count - 1
                            x_cartDTO.t_productProperty += vbCrLf & "(-) " & x_returnedCartDTO.t_pizza_toppingsProperty(i).ToString
                        Next

                        For i = 0 To x_returnedCartDTO.t_pizza_additional_toppingsProperty.Count - 1
                            x_cartDTO.t_productProperty += vbCrLf & "(+) " & x_returnedCartDTO.t_pizza_additional_toppingsProperty(i).ToString
                        Next

                        For i = 0 To x_returnedCartDTO.t_pizza_condimentsProperty.Count - 1
                            x_cartDTO.t_productProperty += vbCrLf & "(+) " & x_returnedCartDTO.t_pizza_condimentsProperty(i).ToString
                        Next

                        If x_returnedCartDTO.t_pizza_notesProperty <> "" Then
                            x_cartDTO.t_productProperty += vbCrLf & "Notes: " & x_returnedCartDTO.t_pizza_notesProperty
                        End If


                        x_cartDTO.t_productIDProperty = dgCart.SelectedRows(0).Cells(10).Value
                        x_cartDTO.t_categoryProperty = dgCart.SelectedRows(0).Cells(9).Value
                        x_cartDTO.t_line1Property = dgCart.SelectedRows(0).Cells(2).Value
                        x_cartDTO.t_line2Property = dgCart.SelectedRows(0).Cells(3).Value
                        x_cartDTO.t_barcodeProperty = dgCart.SelectedRows(0).Cells(14).Value
                        x_cartDTO.t_pictureProperty = dgCart.SelectedRows(0).Cells(15).Value
                        x_cartDTO.t_ignoreStockProperty = dgCart.SelectedRows(0).Cells(16).Value
                        x_cartDTO.t_taxProperty = dgCart.SelectedRows(0).Cells(7).Value

                        ' P1 to P20 must be copied from the existing entry before it is removed
                        ' below, because RemoveAt shifts the indexes that cell 8 points at.
                        x_cartDTO.P1_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P1_Property
                        x_cartDTO.P2_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P2_Property
                        x_cartDTO.P3_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P3_Property
                        x_cartDTO.P4_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P4_Property
                        x_cartDTO.P5_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P5_Property
                        x_cartDTO.P6_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P6_Property
                        x_cartDTO.P7_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P7_Property
                        x_cartDTO.P8_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P8_Property
                        x_cartDTO.P9_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P9_Property
                        x_cartDTO.P10_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P10_Property
                        x_cartDTO.P11_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P11_Property
                        x_cartDTO.P12_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P12_Property
                        x_cartDTO.P13_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P13_Property
                        x_cartDTO.P14_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P14_Property
                        x_cartDTO.P15_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P15_Property
                        x_cartDTO.P16_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P16_Property
                        x_cartDTO.P17_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P17_Property
                        x_cartDTO.P18_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P18_Property
                        x_cartDTO.P19_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P19_Property
                        x_cartDTO.P20_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P20_Property

                        ' Add appends the rebuilt entry, so an edited line moves to the end of the
                        ' cart when the grid is rebuilt.
                        Call cartDTO.RemoveAt(dgCart.SelectedRows(0).Cells(8).Value - 1)
                        cartDTO.Add(x_cartDTO)
                        Call populateDatagridBG()

                    ElseIf x_returnedCartDTO.t_productIDProperty = -1 Then
                        ' A dialog result of -1 deletes the line outright.
                        cartDTO.RemoveAt(dgCart.SelectedRows(0).Cells(8).Value - 1)
                        Call populateDatagridBG()
                    End If
                End If

            End If

        Catch ex As Exception
            ' Any error ends the handler with this warning, and cart changes made before the error
            ' remain.
            MessageBox.Show("The cart line could not be updated: " & ex.Message, "Cart", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the cart entry behind the selected grid row with a new description, quantity and
    ''' price. Barcode, tax, category, lines and P1 to P20 carry over from that row and entry. The
    ''' caller must leave a row selected.
    ''' </summary>
    Public Sub addFromUpdateCart(ByVal product As String, ByVal theQty As Integer, ByVal sellingPrice As String, ByVal t_itemCategoryOverProperty As Integer)
        Dim x_cartDTO As New cartDTO()
        ' This is one pass of non-overlapping replacement: "A" & vbCrLf & vbCrLf & "B" becomes "A"
        ' & vbCrLf & "B", but three CRLFs in a row still leave two.
        x_cartDTO.t_productProperty = product.Replace(vbCrLf & vbCrLf, vbCrLf)
        x_cartDTO.t_qtyProperty = theQty
        x_cartDTO.t_sellingPriceProperty = sellingPrice
        x_cartDTO.t_productIDProperty = dgCart.SelectedRows(0).Cells(10).Value
        ' The string price is converted implicitly by multiplication, so "4.50" × 3 gives 13.5.
        x_cartDTO.t_totalProperty = sellingPrice * theQty
        x_cartDTO.t_line1Property = dgCart.SelectedRows(0).Cells(2).Value
        x_cartDTO.t_line2Property = dgCart.SelectedRows(0).Cells(3).Value
        x_cartDTO.t_barcodeProperty = dgCart.SelectedRows(0).Cells(14).Value
        x_cartDTO.t_pictureProperty = dgCart.SelectedRows(0).Cells(15).Value
        x_cartDTO.t_ignoreStockProperty = dgCart.SelectedRows(0).Cells(16).Value
        x_cartDTO.t_taxProperty = dgCart.SelectedRows(0).Cells(7).Value
        x_cartDTO.t_categoryProperty = dgCart.SelectedRows(0).Cells(9).Value
        x_cartDTO.t_itemCategoryOverProperty = t_itemCategoryOverProperty

        ' These are copied from the old entry before it is removed at the end of this method.
        x_cartDTO.P1_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P1_Property
        x_cartDTO.P2_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P2_Property
        x_cartDTO.P3_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P3_Property
        x_cartDTO.P4_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P4_Property
        x_cartDTO.P5_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P5_Property
        x_cartDTO.P6_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P6_Property
        x_cartDTO.P7_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P7_Property
        x_cartDTO.P8_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P8_Property
        x_cartDTO.P9_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P9_Property
        x_cartDTO.P10_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P10_Property
        x_cartDTO.P11_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P11_Property
        x_cartDTO.P12_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P12_Property
        x_cartDTO.P13_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P13_Property
        x_cartDTO.P14_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P14_Property
        x_cartDTO.P15_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P15_Property
        x_cartDTO.P16_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P16_Property
        x_cartDTO.P17_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P17_Property
        x_cartDTO.P18_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P18_Property
        x_cartDTO.P19_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P19_Property
        x_cartDTO.P20_Property = cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P20_Property

        'Check if the product been reduced is not ignore
        If x_cartDTO.t_ignoreStockProperty = 0 Then
            Dim cacheDAO As New jalraTix.DAO.Cache.cacheDAOImpl()
            Dim productDAO As New jalraTix.DAO.Product.ProductDAOImpl()
            Dim checkProductList As New List(Of DTO.Cache.productsDTO)()

            ' Only element 0 is read, and there is no handler here, so an empty result throws out
            ' to the caller.
            checkProductList = cacheDAO.getProductCache(x_cartDTO.t_productIDProperty)

            'CHECK STOCK
            Dim tempQty As Double = theQty

            ' The full new quantity is compared, not the change from the old one. With 3 in stock
            ' and a quantity of 5, the out-of-stock warning is set when that option is 1.
            If checkProductList(0).t_stockProperty < tempQty Then
                If optionsDTO.outOfStockReminderProperty = 1 Then
                    frmInformation.lblInformation.Text = "You are about to add: " & tempQty & " (" & x_cartDTO.t_productProperty & ")." & vbCrLf & " We only have " & checkProductList(0).t_stockProperty & " in Stock!"
                    hideThenShow(1)
                End If
            End If

            'STOCK REMINDER            
            If checkProductList(0).t_stockProperty - tempQty <= checkProductList(0).t_notifyProperty Then
                ' The reminder fires when stock minus quantity is at or below the notify level:
                ' with 10 in stock, a notify level of 8 and a quantity of 2, 8 ≤ 8 triggers it.
                ' Both messages can fire in one call, with this text set after the first
                ' hideThenShow.
                If tempQty > 0 Then
                    If optionsDTO.stockReminderProperty = 1 Then
                        frmInformation.lblInformation.Text = "REMINDER: You are running out of stock for" & vbCrLf & "Product: '" & x_cartDTO.t_productProperty & "'."
                        hideThenShow(1)
                    End If
                End If
            End If

        End If

        ' The old entry is removed only after the stock checks and then re-added at the end, so
        ' the cart keeps one entry for the line.
        Call cartDTO.RemoveAt(dgCart.SelectedRows(0).Cells(8).Value - 1)
        cartDTO.Add(x_cartDTO)
        Call populateDatagridBG()
    End Sub
End Class
