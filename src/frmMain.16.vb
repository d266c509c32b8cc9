' Turns the current cart into per-ingredient stock log records and saves them, and switches the
' sale-entry controls off and back on around an EFTPOS payment. createIngredientLog reads the
' shared cartDTO list and the ingredient cache, then passes the records and a caller-supplied
' stock SQL string to the ingredient DAO in a single saveLog call. disableAfterEftpos and
' enableAfterEftpos act on the same set of category buttons, product buttons, cart grid and option
' controls. disableAfterEftpos also zeroes customerDiscount. enableAfterEftpos does not restore
' it.
Imports jalraTix.DAO.Product
Imports jalraTix.frmNumberPad
Imports jalraTix.clsScalesInterface
Imports os = Microsoft.VisualBasic.Strings

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the same list that was given to saveLog, so callers see exactly what was logged.
    ''' </summary>
    Public Function createIngredientLog(ByVal orderID As Integer, ByVal updateStockSQL As String) As List(Of DTO.Ingredients.ingredientLogDTO)

        ' Filled with one record per ingredient of each cart line, in cart order and then in cache
        ' order.
        Dim ingredientLogList As New List(Of DTO.Ingredients.ingredientLogDTO)

        Dim ingredientCache As New DAO.Cache.cacheDAOImpl

        Try
            ' Walks every cart line by index, so cartDTO must be filled before this is called.
            For i = 0 To cartDTO.Count - 1

                ' Lines with a zero or negative quantity produce no records.
                If cartDTO(i).t_qtyProperty > 0 Then

                    Dim ingredientUsuageList As New List(Of DTO.Ingredients.ingredientUsuageDTO)

                    'Try grabbing the ingredients from cache
                    ingredientUsuageList = ingredientCache.getIngredientForProductCache(CInt(cartDTO(i).t_productIDProperty))

                    ' A product with no cached ingredients is skipped without any error.
                    If ingredientUsuageList.Count > 0 Then

                        For j = 0 To ingredientUsuageList.Count - 1

                            Dim ingredientLogItemDTO As New DTO.Ingredients.ingredientLogDTO

                            ' The order ID, product ID and quantity are repeated on every
                            ' ingredient record of the same cart line.
                            ingredientLogItemDTO.t_orderIDProperty = orderID
                            ingredientLogItemDTO.t_productIDProperty = CInt(cartDTO(i).t_productIDProperty)
                            ingredientLogItemDTO.t_quantityProperty = CInt(cartDTO(i).t_qtyProperty)

                            ingredientLogItemDTO.t_ingIDProperty = ingredientUsuageList(j).IDProperty
                            ' The starting stock comes from the cache, not from a fresh read, so
                            ' "was" is whatever the cache held when it was filled.
                            ingredientLogItemDTO.t_wasProperty = ingredientUsuageList(j).t_stockProperty
                            ' Usage and cost scale with the cart quantity. Example: quantity 3,
                            ' usage 2, cached stock 10 and price 2 give used 6, now 4 and cost 6.
                            ingredientLogItemDTO.t_usedProperty = cartDTO(i).t_qtyProperty * ingredientUsuageList(j).t_usageProperty
                            ' The remaining stock is worked out in memory from the cached value.
                            ' The stock row itself is changed only through the SQL passed to
                            ' saveLog.
                            ingredientLogItemDTO.t_nowProperty = ingredientLogItemDTO.t_wasProperty - ingredientLogItemDTO.t_usedProperty
                            ingredientLogItemDTO.t_costProperty = cartDTO(i).t_qtyProperty * ingredientUsuageList(j).t_priceProperty

                            ingredientLogList.Add(ingredientLogItemDTO)

                        Next

                    End If

                End If

            Next

        Catch ex As Exception

            'handle error..
            ingredientLogList = New List(Of DTO.Ingredients.ingredientLogDTO)

        End Try


        ' This sits outside the Try, so saveLog runs even after an error. In that case it receives
        ' an empty list, because the catch throws away any records already built, but it still
        ' gets the update SQL.
        Dim ingredientDAO As New DAO.Ingredients.ingredientDAOImpl
        ingredientDAO.saveLog(ingredientLogList, updateStockSQL)

        Return ingredientLogList

    End Function

    ''' <summary>
    ''' Stops the user from changing the sale while an EFTPOS payment is in progress, and clears any
    ''' customer discount.
    ''' </summary>
    Public Sub disableAfterEftpos()

        btn_cat_1.Enabled = False
        btn_cat_2.Enabled = False
        btn_cat_3.Enabled = False
        btn_cat_4.Enabled = False
        btn_cat_5.Enabled = False
        btn_cat_6.Enabled = False

        ' Each index from 1 to 35 matches exactly one branch, so every product button btn_pro_1 to
        ' btn_pro_35 is disabled once. A product button added beyond 35 would need a new branch
        ' here and in enableAfterEftpos.
        For xxI = 1 To 35

            Dim xxP As New Button

            If xxI = 1 Then
                xxP = btn_pro_1
            ElseIf xxI = 2 Then
                xxP = btn_pro_2
            ElseIf xxI = 3 Then
                xxP = btn_pro_3
            ElseIf xxI = 4 Then
                xxP = btn_pro_4
            ElseIf xxI = 5 Then
                xxP = btn_pro_5
            ElseIf xxI = 6 Then
                xxP = btn_pro_6
            ElseIf xxI = 7 Then
                xxP = btn_pro_7
            ElseIf xxI = 8 Then
                xxP = btn_pro_8
            ElseIf xxI = 9 Then
                xxP = btn_pro_9
            ElseIf xxI = 10 Then
                xxP = btn_pro_10
            ElseIf xxI = 11 Then
                xxP = btn_pro_11
            ElseIf xxI = 12 Then
                xxP = btn_pro_12
            ElseIf xxI = 13 Then
                xxP = btn_pro_13
            ElseIf xxI = 14 Then
                xxP = btn_pro_14
            ElseIf xxI = 15 Then
                xxP = btn_pro_15
            ElseIf xxI = 16 Then
                xxP = btn_pro_16
            ElseIf xxI = 17 Then
                xxP = btn_pro_17
            ElseIf xxI = 18 Then
                xxP = btn_pro_18
            ElseIf xxI = 19 Then
                xxP = btn_pro_19
            ElseIf xxI = 20 Then
                xxP = btn_pro_20
            ElseIf xxI = 21 Then
                xxP = btn_pro_21
            ElseIf xxI = 22 Then
                xxP = btn_pro_22
            ElseIf xxI = 23 Then
                xxP = btn_pro_23
            ElseIf xxI = 24 Then
                xxP = btn_pro_24
            ElseIf xxI = 25 Then
                xxP = btn_pro_25
            ElseIf xxI = 26 Then
                xxP = btn_pro_26
            ElseIf xxI = 27 Then
                xxP = btn_pro_27
            ElseIf xxI = 28 Then
                xxP = btn_pro_28
            ElseIf xxI = 29 Then
                xxP = btn_pro_29
            ElseIf xxI = 30 Then
                xxP = btn_pro_30
            ElseIf xxI = 31 Then
                xxP = btn_pro_31
            ElseIf xxI = 32 Then
                xxP = btn_pro_32
            ElseIf xxI = 33 Then
                xxP = btn_pro_33
            ElseIf xxI = 34 Then
                xxP = btn_pro_34
            ElseIf xxI = 35 Then
                xxP = btn_pro_35
            End If

            xxP.Enabled = False

        Next

        btnMyCustomer.Enabled = False
        ' The discount is set to zero here and is not put back by enableAfterEftpos, so a discount
        ' applied before the payment has to be applied again.
        customerDiscount = 0
        btnDelivery.Enabled = False
        dgCart.Enabled = False
        btnFirstPage.Enabled = False
        btnNextPage.Enabled = False
        btnClearSale.Enabled = False
        btnAddDiscount.Enabled = False
        ' Disabling the panel also blocks every control inside it.
        xPanel_Options.Enabled = False

    End Sub

    ''' <summary>
    ''' Re-enables the same controls that disableAfterEftpos turns off, leaving customerDiscount as
    ''' it is.
    ''' </summary>
    Public Sub enableAfterEftpos()

        btn_cat_1.Enabled = True
        btn_cat_2.Enabled = True
        btn_cat_3.Enabled = True
        btn_cat_4.Enabled = True
        btn_cat_5.Enabled = True
        btn_cat_6.Enabled = True

        ' Uses the same 1 to 35 index-to-button mapping as disableAfterEftpos, so the two lists
        ' must be kept in step.
        For xxI = 1 To 35

            Dim xxP As New Button

            If xxI = 1 Then
                xxP = btn_pro_1
            ElseIf xxI = 2 Then
                xxP = btn_pro_2
            ElseIf xxI = 3 Then
                xxP = btn_pro_3
            ElseIf xxI = 4 Then
                xxP = btn_pro_4
            ElseIf xxI = 5 Then
                xxP = btn_pro_5
            ElseIf xxI = 6 Then
                xxP = btn_pro_6
            ElseIf xxI = 7 Then
                xxP = btn_pro_7
            ElseIf xxI = 8 Then
                xxP = btn_pro_8
            ElseIf xxI = 9 Then
                xxP = btn_pro_9
            ElseIf xxI = 10 Then
                xxP = btn_pro_10
            ElseIf xxI = 11 Then
                xxP = btn_pro_11
            ElseIf xxI = 12 Then
                xxP = btn_pro_12
            ElseIf xxI = 13 Then
                xxP = btn_pro_13
            ElseIf xxI = 14 Then
                xxP = btn_pro_14
            ElseIf xxI = 15 Then
                xxP = btn_pro_15
            ElseIf xxI = 16 Then
                xxP = btn_pro_16
            ElseIf xxI = 17 Then
                xxP = btn_pro_17
            ElseIf xxI = 18 Then
                xxP = btn_pro_18
            ElseIf xxI = 19 Then
                xxP = btn_pro_19
            ElseIf xxI = 20 Then
                xxP = btn_pro_20
            ElseIf xxI = 21 Then
                xxP = btn_pro_21
            ElseIf xxI = 22 Then
                xxP = btn_pro_22
            ElseIf xxI = 23 Then
                xxP = btn_pro_23
            ElseIf xxI = 24 Then
                xxP = btn_pro_24
            ElseIf xxI = 25 Then
                xxP = btn_pro_25
            ElseIf xxI = 26 Then
                xxP = btn_pro_26
            ElseIf xxI = 27 Then
                xxP = btn_pro_27
            ElseIf xxI = 28 Then
                xxP = btn_pro_28
            ElseIf xxI = 29 Then
                xxP = btn_pro_29
            ElseIf xxI = 30 Then
                xxP = btn_pro_30
            ElseIf xxI = 31 Then
                xxP = btn_pro_31
            ElseIf xxI = 32 Then
                xxP = btn_pro_32
            ElseIf xxI = 33 Then
                xxP = btn_pro_33
            ElseIf xxI = 34 Then
                xxP = btn_pro_34
            ElseIf xxI = 35 Then
                xxP = btn_pro_35
            End If

            xxP.Enabled = True

        Next

        btnMyCustomer.Enabled = True
        btnDelivery.Enabled = True
        dgCart.Enabled = True

        btnFirstPage.Enabled = True
        btnNextPage.Enabled = True
        btnClearSale.Enabled = True
        btnAddDiscount.Enabled = True

        xPanel_Options.Enabled = True

    End Sub

    ''' <summary>
    ''' Only calls openMeLogin. It reads no print state here.
    ''' </summary>
    Public Sub checkPrintStatus()

again:

        openMeLogin()

    End Sub

End Class
