' Rearranges an order's cart into the row sequence printed for the kitchen, putting course header
' rows ahead of grouped items. formatKitchenPrinter first decides whether to format at all. Only a
' cart holding a categorised item and none of the known marker rows is changed; any other cart
' comes back as the same list. When it formats, it sorts the input by category and walks it once,
' building a new list of copied rows. During the walk it keeps a text flag for the last header
' written and a side buffer that holds category 2 rows until the next header or the end. Any
' exception returns the caller's list.
Imports System.Windows.Forms
Imports Tyro.Integ
Imports Microsoft.SqlServer.Management.Smo
Imports System.Drawing.Text
Imports System.Drawing.Printing

Imports System.Runtime.InteropServices
Imports System.Management
Imports jalraTix.DTO.Product

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns either a new list of copies with header rows inserted, or the very list object
    ''' passed in (unchanged cart or failure). Callers cannot rely on the result being separate from
    ''' the input. Each header row carries only its product text and a quantity of 0. Each copied
    ''' item carries the product text, quantity, category and P1 to P20 of its source row.
    ''' </summary>
    Public Function formatKitchenPrinter(ByVal orinigalCart As List(Of cartDTO)) As List(Of cartDTO)

        ' Starts empty. In the formatting path every output row is appended here; the other two
        ' paths replace this with the input list.
        Dim formattedcart As New List(Of cartDTO)
        Dim cancelleditems As New List(Of cartDTO)
        ' This assigns a reference, not a copy: cancelleditems and orinigalCart name one list. The
        ' in-place category sort further down therefore reorders it too, and the catch hands back
        ' that same, possibly reordered, list.
        cancelleditems = orinigalCart


        'KITCHEN PRINTING

        Dim cancel As Integer

        ' Any exception raised below falls through to the catch at the end, which abandons the
        ' partly built result. This includes a null row, an unreadable property, or a failure
        ' inside the sortCartItems comparer.
        Try
            cancel = 0
            ' First pass: one row with a category above 0 is enough to consider formatting. An
            ' empty cart, or one whose rows all have category 0 or less, leaves cancel at 0 and is
            ' returned as given.
            For i = 0 To orinigalCart.Count - 1
                ' Exit For stops at the first qualifying row, because only the presence of a
                ' category matters here, not how many.
                If orinigalCart(i).t_itemCategoryProperty > 0 Then
                    cancel = 1
                    Exit For
                End If
            Next

            ' The second pass runs only when formatting is still wanted. A single marker row
            ' vetoes it, so a cart that already has headers, or that holds one of these
            ' instruction rows, is printed in its own order with nothing inserted.
            If cancel = 1 Then
                For i = 0 To orinigalCart.Count - 1
                    ' Each comparison is against the whole product text, so a marker row must
                    ' match one of these strings exactly to stop formatting. The header texts
                    ' written below for ENTREE, MAIN, SIDES, LUNCH and DESSERTS are the same strings as
                    ' entries here; changing one without the other lets an already formatted cart
                    ' be formatted again.
                    If orinigalCart(i).t_productProperty = "************************" Or _
                       orinigalCart(i).t_productProperty = "******** ENTREE ********" Or _
                       orinigalCart(i).t_productProperty = "********* MAIN *********" Or _
                       orinigalCart(i).t_productProperty = "****** DESSERTS ******" Or _
                       orinigalCart(i).t_productProperty = "********* SHARE ********" Or _
                       orinigalCart(i).t_productProperty = "********* TA ********" Or _
                       orinigalCart(i).t_productProperty = "******* CONTINUE ******" Or _
                       orinigalCart(i).t_productProperty = "******* SIDES *******" Or _
                       orinigalCart(i).t_productProperty = "******* LUNCH *******" Or _
                       orinigalCart(i).t_productProperty = "******* MTF *******" Or _
                       orinigalCart(i).t_productProperty = "******* HOLD *******" Or _
                       orinigalCart(i).t_productProperty = "******* TBC *******" Or _
                       orinigalCart(i).t_productProperty = "**** TBC Coffees ***" Or _
                       orinigalCart(i).t_productProperty = "**** No Entrees ****" Or _
                       orinigalCart(i).t_productProperty = "****** Hold Kitchen ******" Or _
                       orinigalCart(i).t_productProperty = "**** Ignore Kitchen ****" Or _
                       orinigalCart(i).t_productProperty = "****** Hurry Please ******" Then

                        ' One exact match decides the outcome, so the rest of the cart is not
                        ' inspected.
                        cancel = 0
                        Exit For

                    End If


                Next

            End If



            If cancel = 0 Then
                ' The input list object itself becomes the result, so no copies or header rows are
                ' made and later changes to the result also change the caller's cart.
                formattedcart = orinigalCart
            Else

                'must be sorted correctly 
                '--------------------------------------------------- ENTREE ------------------------------------------------------------------
                '--------------------------------------------------- MAINS ------------------------------------------------------------------
                '--------------------------------------------------- SIDES ------------------------------------------------------------------
                '--------------------------------------------------- DESSERTS ------------------------------------------------------------------

                'Sorting Algorythm
                Dim singlecategoriesheader As String

                ' Used only by the final buffer flush after the main loop.
                Dim tempcartitem As cartDTO

                ' Sorts the caller's list in place with sortCartItems keyed on category. The walk
                ' below depends on rows of one category arriving together, because each header is
                ' written when a row's category differs from the flag and the flag holds only the
                ' last header. With interleaved categories, the MAIN, SIDES or DESSERTS header
                ' would be written again for each new run. An entree run after another header
                ' would get no ENTREE header at all.
                orinigalCart.Sort(New sortCartItems("t_itemCategoryProperty"))

                'ENTREE OR SIDE
                singlecategoriesheader = ""

                ' Holds category 2 rows from their MAIN header until a SIDES or DESSERTS header is
                ' about to be written, or the walk ends. At each of those points it is sorted by
                ' product text and appended to formattedcart, so mains print under their header in
                ' that order rather than in input order.
                Dim kitchenitemshighest0 As New List(Of cartDTO)
                Dim completeitem As cartDTO
                ' Worked example: rows Soup(1), Burger(2), Steak(2), Chips(3) produce the ENTREE
                ' header and Soup, then the MAIN header. Burger and Steak wait in the buffer until
                ' Chips arrives. They are then flushed, followed by the SIDES header and Chips.
                ' Rows whose category is not 0, 1, 2, 3 or 4 match no branch and are left out of
                ' the result.
                For i = 0 To orinigalCart.Count - 1

                    ' A fresh object for every row, so each output row is its own copy and the
                    ' input rows are not shared with the result.
                    completeitem = New cartDTO
                    ' Category 0 rows are copied across with no header and no buffering. They land
                    ' wherever the category sort placed them relative to the headed sections.
                    If orinigalCart(i).t_itemCategoryProperty = 0 Then

                        completeitem.t_productProperty = orinigalCart(i).t_productProperty
                        completeitem.t_qtyProperty = orinigalCart(i).t_qtyProperty
                        completeitem.t_itemCategoryProperty = orinigalCart(i).t_itemCategoryProperty
                        completeitem.P1_Property = orinigalCart(i).P1_Property
                        completeitem.P2_Property = orinigalCart(i).P2_Property
                        completeitem.P3_Property = orinigalCart(i).P3_Property
                        completeitem.P4_Property = orinigalCart(i).P4_Property
                        completeitem.P5_Property = orinigalCart(i).P5_Property
                        completeitem.P6_Property = orinigalCart(i).P6_Property
                        completeitem.P7_Property = orinigalCart(i).P7_Property
                        completeitem.P8_Property = orinigalCart(i).P8_Property
                        completeitem.P9_Property = orinigalCart(i).P9_Property
                        completeitem.P10_Property = orinigalCart(i).P10_Property
                        completeitem.P11_Property = orinigalCart(i).P11_Property
                        completeitem.P12_Property = orinigalCart(i).P12_Property
                        completeitem.P13_Property = orinigalCart(i).P13_Property
                        completeitem.P14_Property = orinigalCart(i).P14_Property
                        completeitem.P15_Property = orinigalCart(i).P15_Property
                        completeitem.P16_Property = orinigalCart(i).P16_Property
                        completeitem.P17_Property = orinigalCart(i).P17_Property
                        completeitem.P18_Property = orinigalCart(i).P18_Property
                        completeitem.P19_Property = orinigalCart(i).P19_Property
                        completeitem.P20_Property = orinigalCart(i).P20_Property
                        ' No flag change here, so a category 0 row never affects which header the
                        ' next categorised row gets.
                        formattedcart.Add(completeitem)


                    ElseIf orinigalCart(i).t_itemCategoryProperty = 1 Then

                        ' The ENTREE header is written only while no header has been written yet.
                        ' Once the flag holds any value, category 1 rows are copied plainly. With
                        ' grouped input this yields exactly one ENTREE header, before the first
                        ' entree.
                        If singlecategoriesheader = "" Then
                            'add new
                            completeitem.t_productProperty = "******** ENTREE ********"
                            ' Header rows get only this text and a quantity of 0. Their category
                            ' and P values are never assigned here.
                            completeitem.t_qtyProperty = 0

                            formattedcart.Add(completeitem)

                            ' A new object is required because formattedcart already holds a
                            ' reference to the header object. Writing the item's fields into
                            ' completeitem again would turn the header row into a copy of the
                            ' item.
                            completeitem = New cartDTO
                            completeitem.t_productProperty = orinigalCart(i).t_productProperty
                            completeitem.t_qtyProperty = orinigalCart(i).t_qtyProperty
                            completeitem.t_itemCategoryProperty = orinigalCart(i).t_itemCategoryProperty
                            completeitem.P1_Property = orinigalCart(i).P1_Property
                            completeitem.P2_Property = orinigalCart(i).P2_Property
                            completeitem.P3_Property = orinigalCart(i).P3_Property
                            completeitem.P4_Property = orinigalCart(i).P4_Property
                            completeitem.P5_Property = orinigalCart(i).P5_Property
                            completeitem.P6_Property = orinigalCart(i).P6_Property
                            completeitem.P7_Property = orinigalCart(i).P7_Property
                            completeitem.P8_Property = orinigalCart(i).P8_Property
                            completeitem.P9_Property = orinigalCart(i).P9_Property
                            completeitem.P10_Property = orinigalCart(i).P10_Property
                            completeitem.P11_Property = orinigalCart(i).P11_Property
                            completeitem.P12_Property = orinigalCart(i).P12_Property
                            completeitem.P13_Property = orinigalCart(i).P13_Property
                            completeitem.P14_Property = orinigalCart(i).P14_Property
                            completeitem.P15_Property = orinigalCart(i).P15_Property
                            completeitem.P16_Property = orinigalCart(i).P16_Property
                            completeitem.P17_Property = orinigalCart(i).P17_Property
                            completeitem.P18_Property = orinigalCart(i).P18_Property
                            completeitem.P19_Property = orinigalCart(i).P19_Property
                            completeitem.P20_Property = orinigalCart(i).P20_Property


                            formattedcart.Add(completeitem)

                            ' The entree check only tests for the empty string. The value stored
                            ' here matters only because it is non-empty and differs from MAIN, so
                            ' the first main still gets its own header.
                            singlecategoriesheader = "ENTREE"

                        Else

                            ' Later entrees are copied straight into formattedcart in the order
                            ' the category sort left them.
                            completeitem.t_productProperty = orinigalCart(i).t_productProperty
                            completeitem.t_qtyProperty = orinigalCart(i).t_qtyProperty
                            completeitem.t_itemCategoryProperty = orinigalCart(i).t_itemCategoryProperty
                            completeitem.P1_Property = orinigalCart(i).P1_Property
                            completeitem.P2_Property = orinigalCart(i).P2_Property
                            completeitem.P3_Property = orinigalCart(i).P3_Property
                            completeitem.P4_Property = orinigalCart(i).P4_Property
                            completeitem.P5_Property = orinigalCart(i).P5_Property
                            completeitem.P6_Property = orinigalCart(i).P6_Property
                            completeitem.P7_Property = orinigalCart(i).P7_Property
                            completeitem.P8_Property = orinigalCart(i).P8_Property
                            completeitem.P9_Property = orinigalCart(i).P9_Property
                            completeitem.P10_Property = orinigalCart(i).P10_Property
                            completeitem.P11_Property = orinigalCart(i).P11_Property
                            completeitem.P12_Property = orinigalCart(i).P12_Property
                            completeitem.P13_Property = orinigalCart(i).P13_Property
                            completeitem.P14_Property = orinigalCart(i).P14_Property
                            completeitem.P15_Property = orinigalCart(i).P15_Property
                            completeitem.P16_Property = orinigalCart(i).P16_Property
                            completeitem.P17_Property = orinigalCart(i).P17_Property
                            completeitem.P18_Property = orinigalCart(i).P18_Property
                            completeitem.P19_Property = orinigalCart(i).P19_Property
                            completeitem.P20_Property = orinigalCart(i).P20_Property
                            completeitem.P1_Property = orinigalCart(i).P1_Property
                            completeitem.P2_Property = orinigalCart(i).P2_Property
                            completeitem.P3_Property = orinigalCart(i).P3_Property
                            completeitem.P4_Property = orinigalCart(i).P4_Property
                            completeitem.P5_Property = orinigalCart(i).P5_Property
                            completeitem.P6_Property = orinigalCart(i).P6_Property
                            completeitem.P7_Property = orinigalCart(i).P7_Property
                            completeitem.P8_Property = orinigalCart(i).P8_Property
                            completeitem.P9_Property = orinigalCart(i).P9_Property
                            completeitem.P10_Property = orinigalCart(i).P10_Property
                            completeitem.P11_Property = orinigalCart(i).P11_Property
                            completeitem.P12_Property = orinigalCart(i).P12_Property
                            completeitem.P13_Property = orinigalCart(i).P13_Property
                            completeitem.P14_Property = orinigalCart(i).P14_Property
                            completeitem.P15_Property = orinigalCart(i).P15_Property
                            completeitem.P16_Property = orinigalCart(i).P16_Property
                            completeitem.P17_Property = orinigalCart(i).P17_Property
                            completeitem.P18_Property = orinigalCart(i).P18_Property
                            completeitem.P19_Property = orinigalCart(i).P19_Property
                            completeitem.P20_Property = orinigalCart(i).P20_Property
                            ' Entrees go directly to the output, unlike mains, so they keep sort
                            ' order rather than being re-sorted by product text.
                            formattedcart.Add(completeitem)


                        End If

                    ElseIf orinigalCart(i).t_itemCategoryProperty = 2 Then

                        ' Mains after the first go only into the buffer. Nothing is added to
                        ' formattedcart in this branch; the rows appear at the next flush.
                        If singlecategoriesheader = "MAIN" Then

                            completeitem.t_productProperty = orinigalCart(i).t_productProperty
                            completeitem.t_qtyProperty = orinigalCart(i).t_qtyProperty
                            completeitem.t_itemCategoryProperty = orinigalCart(i).t_itemCategoryProperty
                            completeitem.P1_Property = orinigalCart(i).P1_Property
                            completeitem.P2_Property = orinigalCart(i).P2_Property
                            completeitem.P3_Property = orinigalCart(i).P3_Property
                            completeitem.P4_Property = orinigalCart(i).P4_Property
                            completeitem.P5_Property = orinigalCart(i).P5_Property
                            completeitem.P6_Property = orinigalCart(i).P6_Property
                            completeitem.P7_Property = orinigalCart(i).P7_Property
                            completeitem.P8_Property = orinigalCart(i).P8_Property
                            completeitem.P9_Property = orinigalCart(i).P9_Property
                            completeitem.P10_Property = orinigalCart(i).P10_Property
                            completeitem.P11_Property = orinigalCart(i).P11_Property
                            completeitem.P12_Property = orinigalCart(i).P12_Property
                            completeitem.P13_Property = orinigalCart(i).P13_Property
                            completeitem.P14_Property = orinigalCart(i).P14_Property
                            completeitem.P15_Property = orinigalCart(i).P15_Property
                            completeitem.P16_Property = orinigalCart(i).P16_Property
                            completeitem.P17_Property = orinigalCart(i).P17_Property
                            completeitem.P18_Property = orinigalCart(i).P18_Property
                            completeitem.P19_Property = orinigalCart(i).P19_Property
                            completeitem.P20_Property = orinigalCart(i).P20_Property
                            ' The buffer keeps these copies until a flush copies them once more
                            ' into formattedcart.
                            kitchenitemshighest0.Add(completeitem)

                        Else


                            ' The MAIN header is appended to formattedcart at once, while the row
                            ' itself goes to the buffer. The header therefore takes its place now
                            ' and its mains join it later. Any category 0 or 1 row that the sort
                            ' places after this point would be appended between the header and the
                            ' buffered mains.
                            completeitem.t_productProperty = "********* MAIN *********"
                            completeitem.t_qtyProperty = 0

                            formattedcart.Add(completeitem)

                            ' As with the entree header, a new object keeps the appended MAIN
                            ' header row from being overwritten by the item's fields.
                            completeitem = New cartDTO
                            completeitem.t_productProperty = orinigalCart(i).t_productProperty
                            completeitem.t_qtyProperty = orinigalCart(i).t_qtyProperty
                            completeitem.t_itemCategoryProperty = orinigalCart(i).t_itemCategoryProperty
                            completeitem.P1_Property = orinigalCart(i).P1_Property
                            completeitem.P2_Property = orinigalCart(i).P2_Property
                            completeitem.P3_Property = orinigalCart(i).P3_Property
                            completeitem.P4_Property = orinigalCart(i).P4_Property
                            completeitem.P5_Property = orinigalCart(i).P5_Property
                            completeitem.P6_Property = orinigalCart(i).P6_Property
                            completeitem.P7_Property = orinigalCart(i).P7_Property
                            completeitem.P8_Property = orinigalCart(i).P8_Property
                            completeitem.P9_Property = orinigalCart(i).P9_Property
                            completeitem.P10_Property = orinigalCart(i).P10_Property
                            completeitem.P11_Property = orinigalCart(i).P11_Property
                            completeitem.P12_Property = orinigalCart(i).P12_Property
                            completeitem.P13_Property = orinigalCart(i).P13_Property
                            completeitem.P14_Property = orinigalCart(i).P14_Property
                            completeitem.P15_Property = orinigalCart(i).P15_Property
                            completeitem.P16_Property = orinigalCart(i).P16_Property
                            completeitem.P17_Property = orinigalCart(i).P17_Property
                            completeitem.P18_Property = orinigalCart(i).P18_Property
                            completeitem.P19_Property = orinigalCart(i).P19_Property
                            completeitem.P20_Property = orinigalCart(i).P20_Property
                            kitchenitemshighest0.Add(completeitem)

                            ' From here on, category 2 rows take the buffer-only branch above
                            ' until another header changes the flag.
                            singlecategoriesheader = "MAIN"

                        End If

                    ElseIf orinigalCart(i).t_itemCategoryProperty = 3 Then

                        ' Sides after the first are copied directly and are not buffered, so they
                        ' keep the order from the category sort.
                        If singlecategoriesheader = "SIDES" Then

                            completeitem.t_productProperty = orinigalCart(i).t_productProperty
                            completeitem.t_qtyProperty = orinigalCart(i).t_qtyProperty
                            completeitem.t_itemCategoryProperty = orinigalCart(i).t_itemCategoryProperty
                            completeitem.P1_Property = orinigalCart(i).P1_Property
                            completeitem.P2_Property = orinigalCart(i).P2_Property
                            completeitem.P3_Property = orinigalCart(i).P3_Property
                            completeitem.P4_Property = orinigalCart(i).P4_Property
                            completeitem.P5_Property = orinigalCart(i).P5_Property
                            completeitem.P6_Property = orinigalCart(i).P6_Property
                            completeitem.P7_Property = orinigalCart(i).P7_Property
                            completeitem.P8_Property = orinigalCart(i).P8_Property
                            completeitem.P9_Property = orinigalCart(i).P9_Property
                            completeitem.P10_Property = orinigalCart(i).P10_Property
                            completeitem.P11_Property = orinigalCart(i).P11_Property
                            completeitem.P12_Property = orinigalCart(i).P12_Property
                            completeitem.P13_Property = orinigalCart(i).P13_Property
                            completeitem.P14_Property = orinigalCart(i).P14_Property
                            completeitem.P15_Property = orinigalCart(i).P15_Property
                            completeitem.P16_Property = orinigalCart(i).P16_Property
                            completeitem.P17_Property = orinigalCart(i).P17_Property
                            completeitem.P18_Property = orinigalCart(i).P18_Property
                            completeitem.P19_Property = orinigalCart(i).P19_Property
                            completeitem.P20_Property = orinigalCart(i).P20_Property
                            formattedcart.Add(completeitem)

                        Else


                            ' Before the side header is written, the buffered mains are emptied
                            ' into formattedcart. This keeps them under the MAIN header and ahead
                            ' of the sides. With no mains in the cart the block is skipped.
                            If kitchenitemshighest0.Count > 0 Then

                                ' Only the buffered mains are reordered, by product text through
                                ' sortCartItems. Every other section keeps the order from the
                                ' category sort.
                                kitchenitemshighest0.Sort(New sortCartItems("t_productProperty"))
                                For i1 = 0 To kitchenitemshighest0.Count - 1

                                    completeitem = New cartDTO

                                    completeitem.t_productProperty = kitchenitemshighest0(i1).t_productProperty
                                    completeitem.t_qtyProperty = kitchenitemshighest0(i1).t_qtyProperty
                                    completeitem.t_itemCategoryProperty = kitchenitemshighest0(i1).t_itemCategoryProperty
                                    completeitem.P1_Property = kitchenitemshighest0(i1).P1_Property
                                    completeitem.P2_Property = kitchenitemshighest0(i1).P2_Property
                                    completeitem.P3_Property = kitchenitemshighest0(i1).P3_Property
                                    completeitem.P4_Property = kitchenitemshighest0(i1).P4_Property
                                    completeitem.P5_Property = kitchenitemshighest0(i1).P5_Property
                                    completeitem.P6_Property = kitchenitemshighest0(i1).P6_Property
                                    completeitem.P7_Property = kitchenitemshighest0(i1).P7_Property
                                    completeitem.P8_Property = kitchenitemshighest0(i1).P8_Property
                                    completeitem.P9_Property = kitchenitemshighest0(i1).P9_Property
                                    completeitem.P10_Property = kitchenitemshighest0(i1).P10_Property
                                    completeitem.P11_Property = kitchenitemshighest0(i1).P11_Property
                                    completeitem.P12_Property = kitchenitemshighest0(i1).P12_Property
                                    completeitem.P13_Property = kitchenitemshighest0(i1).P13_Property
                                    completeitem.P14_Property = kitchenitemshighest0(i1).P14_Property
                                    completeitem.P15_Property = kitchenitemshighest0(i1).P15_Property
                                    completeitem.P16_Property = kitchenitemshighest0(i1).P16_Property
                                    completeitem.P17_Property = kitchenitemshighest0(i1).P17_Property
                                    completeitem.P18_Property = kitchenitemshighest0(i1).P18_Property
                                    completeitem.P19_Property = kitchenitemshighest0(i1).P19_Property
                                    completeitem.P20_Property = kitchenitemshighest0(i1).P20_Property
                                    formattedcart.Add(completeitem)

                                Next

                                ' A new empty list replaces the buffer so the later flushes before
                                ' desserts and after the loop do not print these mains a second
                                ' time.
                                kitchenitemshighest0 = New List(Of cartDTO)

                                ' completeitem still points at the last main copied into
                                ' formattedcart. A new object is needed before the header text is
                                ' written, or that row would be overwritten.
                                completeitem = New cartDTO

                            End If


                            Try

                                ' The header reads LUNCH instead of SIDES when the business name
                                ' on Common.Constants.invoiceDTO, upper-cased, contains the phrase
                                ' tested here. Upper-casing makes the match ignore the name's
                                ' letter case.
                                If Common.Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("THE HOUSE OF") Then

                                    completeitem.t_productProperty = "******* LUNCH *******"

                                Else

                                    completeitem.t_productProperty = "******* SIDES *******"

                                End If

                            Catch ex As Exception

                                ' If the invoice object or its business name cannot be read, for
                                ' example a null reference, the header falls back to SIDES. The
                                ' whole format is not abandoned in that case.
                                completeitem.t_productProperty = "******* SIDES *******"

                            End Try

                            completeitem.t_qtyProperty = 0
                            ' The side header is appended after any flushed mains, which fixes the
                            ' order: MAIN header, mains, then the sides heading.
                            formattedcart.Add(completeitem)

                            ' A new object again keeps the header row just appended intact.
                            completeitem = New cartDTO
                            completeitem.t_productProperty = orinigalCart(i).t_productProperty
                            completeitem.t_qtyProperty = orinigalCart(i).t_qtyProperty
                            completeitem.t_itemCategoryProperty = orinigalCart(i).t_itemCategoryProperty
                            completeitem.P1_Property = orinigalCart(i).P1_Property
                            completeitem.P2_Property = orinigalCart(i).P2_Property
                            completeitem.P3_Property = orinigalCart(i).P3_Property
                            completeitem.P4_Property = orinigalCart(i).P4_Property
                            completeitem.P5_Property = orinigalCart(i).P5_Property
                            completeitem.P6_Property = orinigalCart(i).P6_Property
                            completeitem.P7_Property = orinigalCart(i).P7_Property
                            completeitem.P8_Property = orinigalCart(i).P8_Property
                            completeitem.P9_Property = orinigalCart(i).P9_Property
                            completeitem.P10_Property = orinigalCart(i).P10_Property
                            completeitem.P11_Property = orinigalCart(i).P11_Property
                            completeitem.P12_Property = orinigalCart(i).P12_Property
                            completeitem.P13_Property = orinigalCart(i).P13_Property
                            completeitem.P14_Property = orinigalCart(i).P14_Property
                            completeitem.P15_Property = orinigalCart(i).P15_Property
                            completeitem.P16_Property = orinigalCart(i).P16_Property
                            completeitem.P17_Property = orinigalCart(i).P17_Property
                            completeitem.P18_Property = orinigalCart(i).P18_Property
                            completeitem.P19_Property = orinigalCart(i).P19_Property
                            completeitem.P20_Property = orinigalCart(i).P20_Property
                            formattedcart.Add(completeitem)

                            ' The flag records SIDES even when LUNCH text was printed, so the test
                            ' at the top of this branch works for either heading.
                            singlecategoriesheader = "SIDES"
                        End If

                    ElseIf orinigalCart(i).t_itemCategoryProperty = 4 Then

                        ' Desserts after the first are copied directly, in sort order, like sides.
                        If singlecategoriesheader = "DESSERTS" Then

                            completeitem.t_productProperty = orinigalCart(i).t_productProperty
                            completeitem.t_qtyProperty = orinigalCart(i).t_qtyProperty
                            completeitem.t_itemCategoryProperty = orinigalCart(i).t_itemCategoryProperty
                            completeitem.P1_Property = orinigalCart(i).P1_Property
                            completeitem.P2_Property = orinigalCart(i).P2_Property
                            completeitem.P3_Property = orinigalCart(i).P3_Property
                            completeitem.P4_Property = orinigalCart(i).P4_Property
                            completeitem.P5_Property = orinigalCart(i).P5_Property
                            completeitem.P6_Property = orinigalCart(i).P6_Property
                            completeitem.P7_Property = orinigalCart(i).P7_Property
                            completeitem.P8_Property = orinigalCart(i).P8_Property
                            completeitem.P9_Property = orinigalCart(i).P9_Property
                            completeitem.P10_Property = orinigalCart(i).P10_Property
                            completeitem.P11_Property = orinigalCart(i).P11_Property
                            completeitem.P12_Property = orinigalCart(i).P12_Property
                            completeitem.P13_Property = orinigalCart(i).P13_Property
                            completeitem.P14_Property = orinigalCart(i).P14_Property
                            completeitem.P15_Property = orinigalCart(i).P15_Property
                            completeitem.P16_Property = orinigalCart(i).P16_Property
                            completeitem.P17_Property = orinigalCart(i).P17_Property
                            completeitem.P18_Property = orinigalCart(i).P18_Property
                            completeitem.P19_Property = orinigalCart(i).P19_Property
                            completeitem.P20_Property = orinigalCart(i).P20_Property
                            formattedcart.Add(completeitem)

                        Else


                            ' Mains are flushed here too, which covers a cart with mains and
                            ' desserts but no category 3 row. When a sides header already flushed
                            ' them, the buffer is empty and this block is skipped.
                            If kitchenitemshighest0.Count > 0 Then

                                kitchenitemshighest0.Sort(New sortCartItems("t_productProperty"))
                                For i1 = 0 To kitchenitemshighest0.Count - 1

                                    completeitem = New cartDTO

                                    completeitem.t_productProperty = kitchenitemshighest0(i1).t_productProperty
                                    completeitem.t_qtyProperty = kitchenitemshighest0(i1).t_qtyProperty
                                    completeitem.t_itemCategoryProperty = kitchenitemshighest0(i1).t_itemCategoryProperty
                                    completeitem.P1_Property = kitchenitemshighest0(i1).P1_Property
                                    completeitem.P2_Property = kitchenitemshighest0(i1).P2_Property
                                    completeitem.P3_Property = kitchenitemshighest0(i1).P3_Property
                                    completeitem.P4_Property = kitchenitemshighest0(i1).P4_Property
                                    completeitem.P5_Property = kitchenitemshighest0(i1).P5_Property
                                    completeitem.P6_Property = kitchenitemshighest0(i1).P6_Property
                                    completeitem.P7_Property = kitchenitemshighest0(i1).P7_Property
                                    completeitem.P8_Property = kitchenitemshighest0(i1).P8_Property
                                    completeitem.P9_Property = kitchenitemshighest0(i1).P9_Property
                                    completeitem.P10_Property = kitchenitemshighest0(i1).P10_Property
                                    completeitem.P11_Property = kitchenitemshighest0(i1).P11_Property
                                    completeitem.P12_Property = kitchenitemshighest0(i1).P12_Property
                                    completeitem.P13_Property = kitchenitemshighest0(i1).P13_Property
                                    completeitem.P14_Property = kitchenitemshighest0(i1).P14_Property
                                    completeitem.P15_Property = kitchenitemshighest0(i1).P15_Property
                                    completeitem.P16_Property = kitchenitemshighest0(i1).P16_Property
                                    completeitem.P17_Property = kitchenitemshighest0(i1).P17_Property
                                    completeitem.P18_Property = kitchenitemshighest0(i1).P18_Property
                                    completeitem.P19_Property = kitchenitemshighest0(i1).P19_Property
                                    completeitem.P20_Property = kitchenitemshighest0(i1).P20_Property
                                    formattedcart.Add(completeitem)

                                Next

                                ' Emptying the buffer keeps the end-of-walk flush from repeating
                                ' these rows.
                                kitchenitemshighest0 = New List(Of cartDTO)

                                ' Fresh object, because completeitem referenced the last flushed
                                ' main.
                                completeitem = New cartDTO

                            End If

                            ' The header text matches its marker entry exactly, including its
                            ' shorter run of asterisks.
                            completeitem.t_productProperty = "****** DESSERTS ******"

                            completeitem.t_qtyProperty = 0
                            formattedcart.Add(completeitem)

                            ' New object so the DESSERTS header row is not overwritten.
                            completeitem = New cartDTO
                            completeitem.t_productProperty = orinigalCart(i).t_productProperty
                            completeitem.t_qtyProperty = orinigalCart(i).t_qtyProperty
                            completeitem.t_itemCategoryProperty = orinigalCart(i).t_itemCategoryProperty
                            completeitem.P1_Property = orinigalCart(i).P1_Property
                            completeitem.P2_Property = orinigalCart(i).P2_Property
                            completeitem.P3_Property = orinigalCart(i).P3_Property
                            completeitem.P4_Property = orinigalCart(i).P4_Property
                            completeitem.P5_Property = orinigalCart(i).P5_Property
                            completeitem.P6_Property = orinigalCart(i).P6_Property
                            completeitem.P7_Property = orinigalCart(i).P7_Property
                            completeitem.P8_Property = orinigalCart(i).P8_Property
                            completeitem.P9_Property = orinigalCart(i).P9_Property
                            completeitem.P10_Property = orinigalCart(i).P10_Property
                            completeitem.P11_Property = orinigalCart(i).P11_Property
                            completeitem.P12_Property = orinigalCart(i).P12_Property
                            completeitem.P13_Property = orinigalCart(i).P13_Property
                            completeitem.P14_Property = orinigalCart(i).P14_Property
                            completeitem.P15_Property = orinigalCart(i).P15_Property
                            completeitem.P16_Property = orinigalCart(i).P16_Property
                            completeitem.P17_Property = orinigalCart(i).P17_Property
                            completeitem.P18_Property = orinigalCart(i).P18_Property
                            completeitem.P19_Property = orinigalCart(i).P19_Property
                            completeitem.P20_Property = orinigalCart(i).P20_Property
                            formattedcart.Add(completeitem)

                            ' Later category 4 rows now take the direct-copy branch, so the header
                            ' appears once.
                            singlecategoriesheader = "DESSERTS"
                        End If

                    End If

                Next

                ' Covers carts whose last headed category is mains. With no later SIDES or
                ' DESSERTS header to trigger a flush, the buffered rows would otherwise never
                ' reach the output. For example, Soup(1), Steak(2) gives ENTREE, Soup, MAIN, then
                ' Steak from this flush.
                If kitchenitemshighest0.Count > 0 Then

                    ' Same ordering rule as the other flushes, so mains read alike whichever point
                    ' empties the buffer.
                    kitchenitemshighest0.Sort(New sortCartItems("t_productProperty"))
                    For i1 = 0 To kitchenitemshighest0.Count - 1

                        tempcartitem = New cartDTO
                        tempcartitem = New cartDTO
                        tempcartitem.t_productProperty = kitchenitemshighest0(i1).t_productProperty
                        tempcartitem.t_qtyProperty = kitchenitemshighest0(i1).t_qtyProperty
                        tempcartitem.t_itemCategoryProperty = kitchenitemshighest0(i1).t_itemCategoryProperty
                        tempcartitem.P1_Property = kitchenitemshighest0(i1).P1_Property
                        tempcartitem.P2_Property = kitchenitemshighest0(i1).P2_Property
                        tempcartitem.P3_Property = kitchenitemshighest0(i1).P3_Property
                        tempcartitem.P4_Property = kitchenitemshighest0(i1).P4_Property
                        tempcartitem.P5_Property = kitchenitemshighest0(i1).P5_Property
                        tempcartitem.P6_Property = kitchenitemshighest0(i1).P6_Property
                        tempcartitem.P7_Property = kitchenitemshighest0(i1).P7_Property
                        tempcartitem.P8_Property = kitchenitemshighest0(i1).P8_Property
                        tempcartitem.P9_Property = kitchenitemshighest0(i1).P9_Property
                        tempcartitem.P10_Property = kitchenitemshighest0(i1).P10_Property
                        tempcartitem.P11_Property = kitchenitemshighest0(i1).P11_Property
                        tempcartitem.P12_Property = kitchenitemshighest0(i1).P12_Property
                        tempcartitem.P13_Property = kitchenitemshighest0(i1).P13_Property
                        tempcartitem.P14_Property = kitchenitemshighest0(i1).P14_Property
                        tempcartitem.P15_Property = kitchenitemshighest0(i1).P15_Property
                        tempcartitem.P16_Property = kitchenitemshighest0(i1).P16_Property
                        tempcartitem.P17_Property = kitchenitemshighest0(i1).P17_Property
                        tempcartitem.P18_Property = kitchenitemshighest0(i1).P18_Property
                        tempcartitem.P19_Property = kitchenitemshighest0(i1).P19_Property
                        tempcartitem.P20_Property = kitchenitemshighest0(i1).P20_Property
                        ' These rows are added last. Nothing follows them, since the walk has
                        ' finished.
                        formattedcart.Add(tempcartitem)

                    Next

                    ' Clears the buffer after its rows are copied, leaving it empty when the
                    ' method ends.
                    kitchenitemshighest0 = New List(Of cartDTO)

                End If

            End If


        Catch ex As Exception
            ' Returns the caller's list itself, which may already have been reordered by the
            ' category sort. Any partly built formattedcart is discarded, so a failure never
            ' yields a half-formatted cart.
            formattedcart = cancelleditems
        End Try


        ' In the formatting path this is the newly built list; in the unchanged and failure paths
        ' it is the input list object.
        Return formattedcart

    End Function

End Class
