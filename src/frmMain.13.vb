' Builds an on-screen preview of how the current cart would be split across up to four kitchen
' printers, without sending anything to them. DoKitchenPreview reads the form's cartDTO and asks
' the product-printer cache which of eight slots each product is flagged for. It makes one tagged
' copy of the item for each flagged slot. Copies tagged 0 to 3 whose printer option text is
' non-blank go into four per-printer lists; each list is passed through formatKitchenPrinter and
' rendered as text into one of four preview records. Those records are shown modally in
' frmPrinterLogsPreview, while every early exit and any exception is reported through
' frmInformation and hideThenShow(1).
Imports System.Data.SqlClient
Imports ADODB
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works only on form state: cartDTO supplies the items, and theStaffName,
    ''' TableTakeawaySelected and numberOfPeople supply the header. It takes no arguments and
    ''' returns nothing. Its only outputs are a frmInformation message on an early exit or failure,
    ''' or the modal preview form on success.
    ''' </summary>
    Sub DoKitchenPreview()

        ' Every step runs inside this Try, including the cache lookup, formatKitchenPrinter and
        ' returnPositions. Any exception therefore ends the preview, and its message is shown
        ' through the same frmInformation path that the early exits use.
        Try

            ' An empty cart stops before the cache is touched. Each exit in this method writes its
            ' message to frmInformation's label, then calls hideThenShow(1), then leaves without
            ' opening the preview.
            If cartDTO.Count = 0 Then
                frmInformation.lblInformation.Text = "Your cart is empty!"
                hideThenShow(1)
                Exit Sub
            End If

            ' Holds one copy of a cart item for each printer slot it is flagged for. Copies are
            ' kept in cart order and, within one cart item, by slot index ascending; the slot
            ' index travels in t_orderIDProperty.
            Dim theSortedCartDTO As New List(Of DTO.Order.orderItemsDTO)
            ' A single cache object serves every lookup in the loop below.
            Dim cache As New DAO.Cache.cacheDAOImpl

            ' Each cart line is handled on its own, so two cart lines for the same product produce
            ' separate copies and separate preview rows.
            For i As Integer = 0 To cartDTO.Count - 1

                Dim foundPrinters As New List(Of Integer)
                ' The list built on the line above is replaced by whatever flag list the cache
                ' returns for this product ID.
                foundPrinters = cache.getProductPrinterCache(cartDTO(i).t_productIDProperty)

                ' Only a list of exactly eight entries is used; a product whose list has any other
                ' length produces no copies and never reaches a printer or the preview. A flag
                ' counts only when it equals 1, so any other value means off for that slot.
                If foundPrinters.Count = 8 Then

                    ' Slot 0. Example: flags [1,0,1,0,0,0,0,0] yield two copies of this cart item,
                    ' tagged 0 and 2, which later land in printer1 and printer3 if those printers
                    ' have option text set.
                    If foundPrinters(0) = 1 Then
                        Dim orderItem As New DTO.Order.orderItemsDTO
                        orderItem.t_productIDProperty = cartDTO(i).t_productIDProperty
                        ' Real CRLFs get six spaces appended so continuation lines are indented
                        ' under the item. The second Replace runs after the first and turns the
                        ' literal four-character text \r\n into a real CRLF plus the same indent,
                        ' because VB does not treat backslash as an escape. Example: Steak\r\nNo
                        ' salt becomes Steak, a line break, then six spaces and No salt.
                        orderItem.t_dscaProperty = cartDTO(i).t_productProperty.Replace(vbCrLf, vbCrLf & "      ").Replace("\r\n", vbCrLf & "      ")
                        ' The cart quantity is copied unchanged; nothing here merges or splits
                        ' quantities.
                        orderItem.t_qanaProperty = cartDTO(i).t_qtyProperty

                        ' A positive t_itemCategoryOverProperty takes precedence over the item's
                        ' own category, while zero or a negative value falls back to
                        ' t_itemCategoryProperty.
                        If cartDTO(i).t_itemCategoryOverProperty > 0 Then
                            orderItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryOverProperty
                        Else
                            orderItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryProperty
                        End If


                        ' All twenty P fields are copied unchanged so that returnPositions can
                        ' later render them for this row.
                        orderItem.P1_Property = cartDTO(i).P1_Property
                        orderItem.P2_Property = cartDTO(i).P2_Property
                        orderItem.P3_Property = cartDTO(i).P3_Property
                        orderItem.P4_Property = cartDTO(i).P4_Property
                        orderItem.P5_Property = cartDTO(i).P5_Property
                        orderItem.P6_Property = cartDTO(i).P6_Property
                        orderItem.P7_Property = cartDTO(i).P7_Property
                        orderItem.P8_Property = cartDTO(i).P8_Property
                        orderItem.P9_Property = cartDTO(i).P9_Property
                        orderItem.P10_Property = cartDTO(i).P10_Property
                        orderItem.P11_Property = cartDTO(i).P11_Property
                        orderItem.P12_Property = cartDTO(i).P12_Property
                        orderItem.P13_Property = cartDTO(i).P13_Property
                        orderItem.P14_Property = cartDTO(i).P14_Property
                        orderItem.P15_Property = cartDTO(i).P15_Property
                        orderItem.P16_Property = cartDTO(i).P16_Property
                        orderItem.P17_Property = cartDTO(i).P17_Property
                        orderItem.P18_Property = cartDTO(i).P18_Property
                        orderItem.P19_Property = cartDTO(i).P19_Property
                        orderItem.P20_Property = cartDTO(i).P20_Property

                        ' t_orderIDProperty is reused here as the slot tag, not as an order ID.
                        ' The routing loop below reads it to choose a printer list.
                        orderItem.t_orderIDProperty = 0

                        theSortedCartDTO.Add(orderItem)

                    End If

                    ' Slot 1 builds the same copy as slot 0; only the tag differs.
                    If foundPrinters(1) = 1 Then
                        Dim orderItem As New DTO.Order.orderItemsDTO
                        orderItem.t_productIDProperty = cartDTO(i).t_productIDProperty
                        orderItem.t_dscaProperty = cartDTO(i).t_productProperty.Replace(vbCrLf, vbCrLf & "      ").Replace("\r\n", vbCrLf & "      ")
                        orderItem.t_qanaProperty = cartDTO(i).t_qtyProperty

                        If cartDTO(i).t_itemCategoryOverProperty > 0 Then
                            orderItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryOverProperty
                        Else
                            orderItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryProperty
                        End If


                        orderItem.P1_Property = cartDTO(i).P1_Property
                        orderItem.P2_Property = cartDTO(i).P2_Property
                        orderItem.P3_Property = cartDTO(i).P3_Property
                        orderItem.P4_Property = cartDTO(i).P4_Property
                        orderItem.P5_Property = cartDTO(i).P5_Property
                        orderItem.P6_Property = cartDTO(i).P6_Property
                        orderItem.P7_Property = cartDTO(i).P7_Property
                        orderItem.P8_Property = cartDTO(i).P8_Property
                        orderItem.P9_Property = cartDTO(i).P9_Property
                        orderItem.P10_Property = cartDTO(i).P10_Property
                        orderItem.P11_Property = cartDTO(i).P11_Property
                        orderItem.P12_Property = cartDTO(i).P12_Property
                        orderItem.P13_Property = cartDTO(i).P13_Property
                        orderItem.P14_Property = cartDTO(i).P14_Property
                        orderItem.P15_Property = cartDTO(i).P15_Property
                        orderItem.P16_Property = cartDTO(i).P16_Property
                        orderItem.P17_Property = cartDTO(i).P17_Property
                        orderItem.P18_Property = cartDTO(i).P18_Property
                        orderItem.P19_Property = cartDTO(i).P19_Property
                        orderItem.P20_Property = cartDTO(i).P20_Property

                        ' Tag 1 routes to printer2 if the bar printer option is set.
                        orderItem.t_orderIDProperty = 0 + 1

                        theSortedCartDTO.Add(orderItem)
                    End If

                    ' Slot 2 builds the same copy with tag 2.
                    If foundPrinters(2) = 1 Then
                        Dim orderItem As New DTO.Order.orderItemsDTO
                        orderItem.t_productIDProperty = cartDTO(i).t_productIDProperty
                        orderItem.t_dscaProperty = cartDTO(i).t_productProperty.Replace(vbCrLf, vbCrLf & "      ").Replace("\r\n", vbCrLf & "      ")
                        orderItem.t_qanaProperty = cartDTO(i).t_qtyProperty

                        If cartDTO(i).t_itemCategoryOverProperty > 0 Then
                            orderItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryOverProperty
                        Else
                            orderItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryProperty
                        End If


                        orderItem.P1_Property = cartDTO(i).P1_Property
                        orderItem.P2_Property = cartDTO(i).P2_Property
                        orderItem.P3_Property = cartDTO(i).P3_Property
                        orderItem.P4_Property = cartDTO(i).P4_Property
                        orderItem.P5_Property = cartDTO(i).P5_Property
                        orderItem.P6_Property = cartDTO(i).P6_Property
                        orderItem.P7_Property = cartDTO(i).P7_Property
                        orderItem.P8_Property = cartDTO(i).P8_Property
                        orderItem.P9_Property = cartDTO(i).P9_Property
                        orderItem.P10_Property = cartDTO(i).P10_Property
                        orderItem.P11_Property = cartDTO(i).P11_Property
                        orderItem.P12_Property = cartDTO(i).P12_Property
                        orderItem.P13_Property = cartDTO(i).P13_Property
                        orderItem.P14_Property = cartDTO(i).P14_Property
                        orderItem.P15_Property = cartDTO(i).P15_Property
                        orderItem.P16_Property = cartDTO(i).P16_Property
                        orderItem.P17_Property = cartDTO(i).P17_Property
                        orderItem.P18_Property = cartDTO(i).P18_Property
                        orderItem.P19_Property = cartDTO(i).P19_Property
                        orderItem.P20_Property = cartDTO(i).P20_Property

                        ' Tag 2 routes to printer3 if the pizza printer option is set.
                        orderItem.t_orderIDProperty = 0 + 2

                        theSortedCartDTO.Add(orderItem)
                    End If

                    ' Slot 3 builds the same copy with tag 3, the highest tag the routing loop has
                    ' a branch for.
                    If foundPrinters(3) = 1 Then
                        Dim orderItem As New DTO.Order.orderItemsDTO
                        orderItem.t_productIDProperty = cartDTO(i).t_productIDProperty
                        orderItem.t_dscaProperty = cartDTO(i).t_productProperty.Replace(vbCrLf, vbCrLf & "      ").Replace("\r\n", vbCrLf & "      ")
                        orderItem.t_qanaProperty = cartDTO(i).t_qtyProperty

                        If cartDTO(i).t_itemCategoryOverProperty > 0 Then
                            orderItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryOverProperty
                        Else
                            orderItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryProperty
                        End If


                        orderItem.P1_Property = cartDTO(i).P1_Property
                        orderItem.P2_Property = cartDTO(i).P2_Property
                        orderItem.P3_Property = cartDTO(i).P3_Property
                        orderItem.P4_Property = cartDTO(i).P4_Property
                        orderItem.P5_Property = cartDTO(i).P5_Property
                        orderItem.P6_Property = cartDTO(i).P6_Property
                        orderItem.P7_Property = cartDTO(i).P7_Property
                        orderItem.P8_Property = cartDTO(i).P8_Property
                        orderItem.P9_Property = cartDTO(i).P9_Property
                        orderItem.P10_Property = cartDTO(i).P10_Property
                        orderItem.P11_Property = cartDTO(i).P11_Property
                        orderItem.P12_Property = cartDTO(i).P12_Property
                        orderItem.P13_Property = cartDTO(i).P13_Property
                        orderItem.P14_Property = cartDTO(i).P14_Property
                        orderItem.P15_Property = cartDTO(i).P15_Property
                        orderItem.P16_Property = cartDTO(i).P16_Property
                        orderItem.P17_Property = cartDTO(i).P17_Property
                        orderItem.P18_Property = cartDTO(i).P18_Property
                        orderItem.P19_Property = cartDTO(i).P19_Property
                        orderItem.P20_Property = cartDTO(i).P20_Property

                        ' Tag 3 routes to printer4 if t_printerAProperty is set.
                        orderItem.t_orderIDProperty = 0 + 3

                        theSortedCartDTO.Add(orderItem)
                    End If

                    ' Copies for slots 4 to 7 are built and kept in theSortedCartDTO the same way.
                    ' The routing loop has no branch for tags 4 to 7, so these copies count toward
                    ' the emptiness check after this loop but never appear in the preview.
                    If foundPrinters(4) = 1 Then
                        Dim orderItem As New DTO.Order.orderItemsDTO
                        orderItem.t_productIDProperty = cartDTO(i).t_productIDProperty
                        orderItem.t_dscaProperty = cartDTO(i).t_productProperty.Replace(vbCrLf, vbCrLf & "      ").Replace("\r\n", vbCrLf & "      ")
                        orderItem.t_qanaProperty = cartDTO(i).t_qtyProperty

                        If cartDTO(i).t_itemCategoryOverProperty > 0 Then
                            orderItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryOverProperty
                        Else
                            orderItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryProperty
                        End If


                        orderItem.P1_Property = cartDTO(i).P1_Property
                        orderItem.P2_Property = cartDTO(i).P2_Property
                        orderItem.P3_Property = cartDTO(i).P3_Property
                        orderItem.P4_Property = cartDTO(i).P4_Property
                        orderItem.P5_Property = cartDTO(i).P5_Property
                        orderItem.P6_Property = cartDTO(i).P6_Property
                        orderItem.P7_Property = cartDTO(i).P7_Property
                        orderItem.P8_Property = cartDTO(i).P8_Property
                        orderItem.P9_Property = cartDTO(i).P9_Property
                        orderItem.P10_Property = cartDTO(i).P10_Property
                        orderItem.P11_Property = cartDTO(i).P11_Property
                        orderItem.P12_Property = cartDTO(i).P12_Property
                        orderItem.P13_Property = cartDTO(i).P13_Property
                        orderItem.P14_Property = cartDTO(i).P14_Property
                        orderItem.P15_Property = cartDTO(i).P15_Property
                        orderItem.P16_Property = cartDTO(i).P16_Property
                        orderItem.P17_Property = cartDTO(i).P17_Property
                        orderItem.P18_Property = cartDTO(i).P18_Property
                        orderItem.P19_Property = cartDTO(i).P19_Property
                        orderItem.P20_Property = cartDTO(i).P20_Property

                        ' Tag 4 matches no routing branch below.
                        orderItem.t_orderIDProperty = 0 + 4

                        theSortedCartDTO.Add(orderItem)
                    End If

                    ' Slot 5 repeats the block with tag 5.
                    If foundPrinters(5) = 1 Then
                        Dim orderItem As New DTO.Order.orderItemsDTO
                        orderItem.t_productIDProperty = cartDTO(i).t_productIDProperty
                        orderItem.t_dscaProperty = cartDTO(i).t_productProperty.Replace(vbCrLf, vbCrLf & "      ").Replace("\r\n", vbCrLf & "      ")
                        orderItem.t_qanaProperty = cartDTO(i).t_qtyProperty

                        If cartDTO(i).t_itemCategoryOverProperty > 0 Then
                            orderItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryOverProperty
                        Else
                            orderItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryProperty
                        End If


                        orderItem.P1_Property = cartDTO(i).P1_Property
                        orderItem.P2_Property = cartDTO(i).P2_Property
                        orderItem.P3_Property = cartDTO(i).P3_Property
                        orderItem.P4_Property = cartDTO(i).P4_Property
                        orderItem.P5_Property = cartDTO(i).P5_Property
                        orderItem.P6_Property = cartDTO(i).P6_Property
                        orderItem.P7_Property = cartDTO(i).P7_Property
                        orderItem.P8_Property = cartDTO(i).P8_Property
                        orderItem.P9_Property = cartDTO(i).P9_Property
                        orderItem.P10_Property = cartDTO(i).P10_Property
                        orderItem.P11_Property = cartDTO(i).P11_Property
                        orderItem.P12_Property = cartDTO(i).P12_Property
                        orderItem.P13_Property = cartDTO(i).P13_Property
                        orderItem.P14_Property = cartDTO(i).P14_Property
                        orderItem.P15_Property = cartDTO(i).P15_Property
                        orderItem.P16_Property = cartDTO(i).P16_Property
                        orderItem.P17_Property = cartDTO(i).P17_Property
                        orderItem.P18_Property = cartDTO(i).P18_Property
                        orderItem.P19_Property = cartDTO(i).P19_Property
                        orderItem.P20_Property = cartDTO(i).P20_Property

                        orderItem.t_orderIDProperty = 0 + 5

                        theSortedCartDTO.Add(orderItem)
                    End If

                    ' Slot 6 repeats the block with tag 6.
                    If foundPrinters(6) = 1 Then
                        Dim orderItem As New DTO.Order.orderItemsDTO
                        orderItem.t_productIDProperty = cartDTO(i).t_productIDProperty
                        orderItem.t_dscaProperty = cartDTO(i).t_productProperty.Replace(vbCrLf, vbCrLf & "      ").Replace("\r\n", vbCrLf & "      ")
                        orderItem.t_qanaProperty = cartDTO(i).t_qtyProperty

                        If cartDTO(i).t_itemCategoryOverProperty > 0 Then
                            orderItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryOverProperty
                        Else
                            orderItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryProperty
                        End If


                        orderItem.P1_Property = cartDTO(i).P1_Property
                        orderItem.P2_Property = cartDTO(i).P2_Property
                        orderItem.P3_Property = cartDTO(i).P3_Property
                        orderItem.P4_Property = cartDTO(i).P4_Property
                        orderItem.P5_Property = cartDTO(i).P5_Property
                        orderItem.P6_Property = cartDTO(i).P6_Property
                        orderItem.P7_Property = cartDTO(i).P7_Property
                        orderItem.P8_Property = cartDTO(i).P8_Property
                        orderItem.P9_Property = cartDTO(i).P9_Property
                        orderItem.P10_Property = cartDTO(i).P10_Property
                        orderItem.P11_Property = cartDTO(i).P11_Property
                        orderItem.P12_Property = cartDTO(i).P12_Property
                        orderItem.P13_Property = cartDTO(i).P13_Property
                        orderItem.P14_Property = cartDTO(i).P14_Property
                        orderItem.P15_Property = cartDTO(i).P15_Property
                        orderItem.P16_Property = cartDTO(i).P16_Property
                        orderItem.P17_Property = cartDTO(i).P17_Property
                        orderItem.P18_Property = cartDTO(i).P18_Property
                        orderItem.P19_Property = cartDTO(i).P19_Property
                        orderItem.P20_Property = cartDTO(i).P20_Property

                        orderItem.t_orderIDProperty = 0 + 6

                        theSortedCartDTO.Add(orderItem)
                    End If

                    ' Slot 7, the last of the eight entries, repeats the block with tag 7.
                    If foundPrinters(7) = 1 Then
                        Dim orderItem As New DTO.Order.orderItemsDTO
                        orderItem.t_productIDProperty = cartDTO(i).t_productIDProperty
                        orderItem.t_dscaProperty = cartDTO(i).t_productProperty.Replace(vbCrLf, vbCrLf & "      ").Replace("\r\n", vbCrLf & "      ")
                        orderItem.t_qanaProperty = cartDTO(i).t_qtyProperty

                        If cartDTO(i).t_itemCategoryOverProperty > 0 Then
                            orderItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryOverProperty
                        Else
                            orderItem.t_itemCategoryProperty = cartDTO(i).t_itemCategoryProperty
                        End If


                        orderItem.P1_Property = cartDTO(i).P1_Property
                        orderItem.P2_Property = cartDTO(i).P2_Property
                        orderItem.P3_Property = cartDTO(i).P3_Property
                        orderItem.P4_Property = cartDTO(i).P4_Property
                        orderItem.P5_Property = cartDTO(i).P5_Property
                        orderItem.P6_Property = cartDTO(i).P6_Property
                        orderItem.P7_Property = cartDTO(i).P7_Property
                        orderItem.P8_Property = cartDTO(i).P8_Property
                        orderItem.P9_Property = cartDTO(i).P9_Property
                        orderItem.P10_Property = cartDTO(i).P10_Property
                        orderItem.P11_Property = cartDTO(i).P11_Property
                        orderItem.P12_Property = cartDTO(i).P12_Property
                        orderItem.P13_Property = cartDTO(i).P13_Property
                        orderItem.P14_Property = cartDTO(i).P14_Property
                        orderItem.P15_Property = cartDTO(i).P15_Property
                        orderItem.P16_Property = cartDTO(i).P16_Property
                        orderItem.P17_Property = cartDTO(i).P17_Property
                        orderItem.P18_Property = cartDTO(i).P18_Property
                        orderItem.P19_Property = cartDTO(i).P19_Property
                        orderItem.P20_Property = cartDTO(i).P20_Property

                        ' Tag 7 matches no routing branch below.
                        orderItem.t_orderIDProperty = 0 + 7

                        theSortedCartDTO.Add(orderItem)
                    End If


                End If

            Next

            ' The list is empty when no cart product had an eight-entry flag list with any flag
            ' set to 1. Copies tagged 4 to 7 still make it non-empty, which is why a second check
            ' on viewPrinterLogOK follows the rendering.
            If theSortedCartDTO.Count = 0 Then
                frmInformation.lblInformation.Text = "There are no printers connected to these cart items!"
                hideThenShow(1)
                Exit Sub
            End If

            ' Always holds four preview records, one for each monitor index 0 to 3, created even
            ' for printers that end up with no rows. The position in this list matches the
            ' rendering below: printer1 writes record 0 and printer4 writes record 3.
            Dim kitchenDisplayDTO As New List(Of DTO.KitchenDisplay.kitchenDisplayPreviewDTO)

            For i As Integer = 0 To 3
                Dim kiosk As New DTO.KitchenDisplay.kitchenDisplayPreviewDTO
                ' dateNowProperty keeps the full DateTime, while dateSentProperty keeps a display
                ' string built from a separate call to Now.
                kiosk.dateNowProperty = Now
                ' The t format string gives the current culture's short time pattern, which is
                ' prefixed with @ and a space.
                kiosk.dateSentProperty = "@ " & Now.ToString("t")
                ' orderItemsProperty starts empty and is only appended to with +=, so each
                ' record's text is built entirely by the rendering loops below.
                kiosk.orderItemsProperty = ""
                ' The same staff name is written into all four records.
                kiosk.staffNameProperty = theStaffName
                ' t_monitorProperty equals the record's position in kitchenDisplayDTO.
                kiosk.t_monitorProperty = i

                ' Values 51 to 100 inclusive are shown as a takeaway number. Anything else is
                ' treated as a table and resolved through getTableName. Example: 75 gives
                ' TAKEAWAY: 75, while 50 and 101 both take the table branch.
                If TableTakeawaySelected > 50 And TableTakeawaySelected < 101 Then
                    kiosk.tableNameProperty = "TAKEAWAY: " & TableTakeawaySelected
                Else
                    ' The table label combines the name from getTableName with the covers count
                    ' from numberOfPeople, for example TABLE: name [ Covers: 4 ].
                    kiosk.tableNameProperty = "TABLE: " & getTableName(TableTakeawaySelected) & " [ Covers: " & numberOfPeople & " ]"
                End If


                kitchenDisplayDTO.Add(kiosk)
            Next

            ' One list per printer slot 0 to 3; each list becomes the text of the preview record
            ' with the same index.
            Dim printer1 As New List(Of DTO.Product.cartDTO)
            Dim printer2 As New List(Of DTO.Product.cartDTO)
            Dim printer3 As New List(Of DTO.Product.cartDTO)
            Dim printer4 As New List(Of DTO.Product.cartDTO)

            ' Walks the tagged copies in their built order, so each printer list keeps cart order
            ' before formatKitchenPrinter sees it.
            For i As Integer = 0 To theSortedCartDTO.Count - 1

                ' Converted back to cartDTO because formatKitchenPrinter takes and returns lists
                ' of that type. The product ID and the slot tag are not carried over, since the
                ' tag is only needed by the If chain below.
                Dim orderItem As New DTO.Product.cartDTO
                orderItem.t_itemCategoryProperty = theSortedCartDTO(i).t_itemCategoryProperty
                ' t_productProperty now holds the indented description built in the first loop,
                ' not the raw cart text.
                orderItem.t_productProperty = theSortedCartDTO(i).t_dscaProperty
                orderItem.t_qtyProperty = theSortedCartDTO(i).t_qanaProperty
                orderItem.P1_Property = theSortedCartDTO(i).P1_Property
                orderItem.P2_Property = theSortedCartDTO(i).P2_Property
                orderItem.P3_Property = theSortedCartDTO(i).P3_Property
                orderItem.P4_Property = theSortedCartDTO(i).P4_Property
                orderItem.P5_Property = theSortedCartDTO(i).P5_Property
                orderItem.P6_Property = theSortedCartDTO(i).P6_Property
                orderItem.P7_Property = theSortedCartDTO(i).P7_Property
                orderItem.P8_Property = theSortedCartDTO(i).P8_Property
                orderItem.P9_Property = theSortedCartDTO(i).P9_Property
                orderItem.P10_Property = theSortedCartDTO(i).P10_Property
                orderItem.P11_Property = theSortedCartDTO(i).P11_Property
                orderItem.P12_Property = theSortedCartDTO(i).P12_Property
                orderItem.P13_Property = theSortedCartDTO(i).P13_Property
                orderItem.P14_Property = theSortedCartDTO(i).P14_Property
                orderItem.P15_Property = theSortedCartDTO(i).P15_Property
                orderItem.P16_Property = theSortedCartDTO(i).P16_Property
                orderItem.P17_Property = theSortedCartDTO(i).P17_Property
                orderItem.P18_Property = theSortedCartDTO(i).P18_Property
                orderItem.P19_Property = theSortedCartDTO(i).P19_Property
                orderItem.P20_Property = theSortedCartDTO(i).P20_Property


                ' A copy is routed only when its tag matches and that printer's option text is
                ' non-blank after trimming; otherwise it is left out of the preview. VB's And
                ' evaluates both sides, so Trim is called on the option even when the tag does not
                ' match, and a Nothing option would throw into the Catch. Each copy has one tag,
                ' so it joins at most one list.
                If theSortedCartDTO(i).t_orderIDProperty = 0 And Common.Constants.optionsDTO.T_printerNameProperty.Trim.Length > 0 Then
                    printer1.Add(orderItem)
                ElseIf theSortedCartDTO(i).t_orderIDProperty = 1 And Common.Constants.optionsDTO.T_sentToPrinterBarProperty.Trim.Length > 0 Then
                    printer2.Add(orderItem)
                ElseIf theSortedCartDTO(i).t_orderIDProperty = 2 And Common.Constants.optionsDTO.T_sentToPrinterPizzaProperty.Trim.Length > 0 Then
                    printer3.Add(orderItem)
                ElseIf theSortedCartDTO(i).t_orderIDProperty = 3 And Common.Constants.optionsDTO.t_printerAProperty.Trim.Length > 0 Then
                    printer4.Add(orderItem)
                End If

            Next

            ' Counts every row appended to any preview record, headings included, across all four
            ' printers. It stays zero only if no printer list produced a row after formatting.
            Dim viewPrinterLogOK As Integer = 0

            ' An empty list is skipped, and record 0 keeps its empty orderItemsProperty.
            If printer1.Count > 0 Then
                ' The list is replaced by whatever formatKitchenPrinter returns, and the loop
                ' walks that result, so any rows it adds, removes or reorders are what the preview
                ' shows.
                printer1 = formatKitchenPrinter(printer1)

                For i As Integer = 0 To printer1.Count - 1

                    ' Rows whose text exactly equals one of these five banner strings are written
                    ' as headings, with no quantity or positions. The match is exact, so text that
                    ' differs in spacing or star count falls into the item branch.
                    If printer1(i).t_productProperty = "******** ENTREE ********" Or printer1(i).t_productProperty = "********* MAIN *********" _
                        Or printer1(i).t_productProperty = "******* LUNCH *******" Or printer1(i).t_productProperty = "******* SIDES *******" _
                        Or printer1(i).t_productProperty = "****** DESSERTS ******" Then

                        ' The \r\n here is the literal four-character text, not a real line break,
                        ' and the preview record stores it exactly as written. A heading is
                        ' followed by one such sequence.
                        kitchenDisplayDTO(0).orderItemsProperty += printer1(i).t_productProperty & "\r\n"
                    Else
                        ' An item row is the quantity, X, the description, then whatever
                        ' returnPositions builds from the twenty P fields, followed by two literal
                        ' \r\n sequences. Items are therefore separated by twice as many sequences
                        ' as headings. Example: quantity 2 and description Soup give 2X Soup, the
                        ' positions text, then \r\n\r\n.
                        kitchenDisplayDTO(0).orderItemsProperty += printer1(i).t_qtyProperty & "X " & printer1(i).t_productProperty _
                                                                   & returnPositions(printer1(i).P1_Property, printer1(i).P2_Property, printer1(i).P3_Property,
                                                                                        printer1(i).P4_Property, printer1(i).P5_Property, printer1(i).P6_Property,
                                                                                        printer1(i).P7_Property, printer1(i).P8_Property, printer1(i).P9_Property,
                                                                                        printer1(i).P10_Property, printer1(i).P11_Property, printer1(i).P12_Property,
                                                                                        printer1(i).P13_Property, printer1(i).P14_Property, printer1(i).P15_Property,
                                                                                        printer1(i).P16_Property, printer1(i).P17_Property, printer1(i).P18_Property,
                                                                                        printer1(i).P19_Property, printer1(i).P20_Property) & "\r\n\r\n"
                    End If

                    ' Incremented for headings and items alike.
                    viewPrinterLogOK += 1
                Next

            End If

            ' Printer slot 1 follows the same steps as printer1 but writes to preview record 1.
            If printer2.Count > 0 Then
                printer2 = formatKitchenPrinter(printer2)

                For i As Integer = 0 To printer2.Count - 1

                    If printer2(i).t_productProperty = "******** ENTREE ********" Or printer2(i).t_productProperty = "********* MAIN *********" _
                        Or printer2(i).t_productProperty = "******* LUNCH *******" Or printer2(i).t_productProperty = "******* SIDES *******" _
                        Or printer2(i).t_productProperty = "****** DESSERTS ******" Then
                        ' Record 1 receives printer2's headings, in the same format as record 0.
                        kitchenDisplayDTO(1).orderItemsProperty += printer2(i).t_productProperty & "\r\n"
                    Else
                        kitchenDisplayDTO(1).orderItemsProperty += printer2(i).t_qtyProperty & "X " & printer2(i).t_productProperty _
                                                              & returnPositions(printer2(i).P1_Property, printer2(i).P2_Property, printer2(i).P3_Property,
                                                                                   printer2(i).P4_Property, printer2(i).P5_Property, printer2(i).P6_Property,
                                                                                   printer2(i).P7_Property, printer2(i).P8_Property, printer2(i).P9_Property,
                                                                                   printer2(i).P10_Property, printer2(i).P11_Property, printer2(i).P12_Property,
                                                                                   printer2(i).P13_Property, printer2(i).P14_Property, printer2(i).P15_Property,
                                                                                   printer2(i).P16_Property, printer2(i).P17_Property, printer2(i).P18_Property,
                                                                                   printer2(i).P19_Property, printer2(i).P20_Property) & "\r\n\r\n"
                    End If

                    viewPrinterLogOK += 1
                Next
            End If

            ' Printer slot 2 follows the same steps and writes to preview record 2.
            If printer3.Count > 0 Then
                printer3 = formatKitchenPrinter(printer3)

                For i As Integer = 0 To printer3.Count - 1

                    If printer3(i).t_productProperty = "******** ENTREE ********" Or printer3(i).t_productProperty = "********* MAIN *********" _
                        Or printer3(i).t_productProperty = "******* LUNCH *******" Or printer3(i).t_productProperty = "******* SIDES *******" _
                        Or printer3(i).t_productProperty = "****** DESSERTS ******" Then
                        ' Record 2 receives printer3's headings.
                        kitchenDisplayDTO(2).orderItemsProperty += printer3(i).t_productProperty & "\r\n"
                    Else
                        kitchenDisplayDTO(2).orderItemsProperty += printer3(i).t_qtyProperty & "X " & printer3(i).t_productProperty _
                                                              & returnPositions(printer3(i).P1_Property, printer3(i).P2_Property, printer3(i).P3_Property,
                                                                                    printer3(i).P4_Property, printer3(i).P5_Property, printer3(i).P6_Property,
                                                                                    printer3(i).P7_Property, printer3(i).P8_Property, printer3(i).P9_Property,
                                                                                    printer3(i).P10_Property, printer3(i).P11_Property, printer3(i).P12_Property,
                                                                                    printer3(i).P13_Property, printer3(i).P14_Property, printer3(i).P15_Property,
                                                                                    printer3(i).P16_Property, printer3(i).P17_Property, printer3(i).P18_Property,
                                                                                    printer3(i).P19_Property, printer3(i).P20_Property) & "\r\n\r\n"
                    End If

                    viewPrinterLogOK += 1
                Next
            End If

            ' Printer slot 3 follows the same steps and writes to preview record 3, the last
            ' record.
            If printer4.Count > 0 Then
                printer4 = formatKitchenPrinter(printer4)

                For i As Integer = 0 To printer4.Count - 1

                    If printer4(i).t_productProperty = "******** ENTREE ********" Or printer4(i).t_productProperty = "********* MAIN *********" _
                       Or printer4(i).t_productProperty = "******* LUNCH *******" Or printer4(i).t_productProperty = "******* SIDES *******" _
                       Or printer4(i).t_productProperty = "****** DESSERTS ******" Then
                        ' Record 3 receives printer4's headings.
                        kitchenDisplayDTO(3).orderItemsProperty += printer4(i).t_productProperty & "\r\n"
                    Else
                        kitchenDisplayDTO(3).orderItemsProperty += printer4(i).t_qtyProperty & "X " & printer4(i).t_productProperty _
                                                             & returnPositions(printer4(i).P1_Property, printer4(i).P2_Property, printer4(i).P3_Property,
                                                                                   printer4(i).P4_Property, printer4(i).P5_Property, printer4(i).P6_Property,
                                                                                   printer4(i).P7_Property, printer4(i).P8_Property, printer4(i).P9_Property,
                                                                                   printer4(i).P10_Property, printer4(i).P11_Property, printer4(i).P12_Property,
                                                                                   printer4(i).P13_Property, printer4(i).P14_Property, printer4(i).P15_Property,
                                                                                   printer4(i).P16_Property, printer4(i).P17_Property, printer4(i).P18_Property,
                                                                                   printer4(i).P19_Property, printer4(i).P20_Property) & "\r\n\r\n"
                    End If

                    viewPrinterLogOK += 1
                Next
            End If


            ' Reached when the cart had flagged products but no rows were rendered. This happens,
            ' for example, when only tags 4 to 7 were set, or when each matching printer option
            ' was blank.
            If viewPrinterLogOK = 0 Then
                frmInformation.lblInformation.Text = "There are no printers linked to these cart items!"
                hideThenShow(1)
                Exit Sub
            End If


            frmPrinterLogsPreview.allDTO = New List(Of DTO.KitchenDisplay.kitchenDisplayPreviewDTO)
            ' The preview form receives this list itself, not a copy. It includes records whose
            ' orderItemsProperty stayed empty for printers with nothing to show.
            frmPrinterLogsPreview.allDTO = kitchenDisplayDTO

            ' ShowDialog is modal, so DoKitchenPreview does not return until the preview form is
            ' closed.
            frmPrinterLogsPreview.ShowDialog()


        Catch ex As Exception
            ' Only the exception message is shown. The partly built records are dropped, and the
            ' preview form is not opened.
            frmInformation.lblInformation.Text = ex.Message
            hideThenShow(1)
        End Try

    End Sub

End Class
