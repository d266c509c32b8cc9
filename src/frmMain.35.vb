' Drives the split-table view, where the items of one table order are moved between a main list,
' theMainDG, and four split bills, theMainDG1 to theMainDG4, before each bill is paid. Clicking a
' row in dgSplitMain moves that item into the bill chosen by splitLevelSelected, and clicking a
' row in dgSplitSmall moves it back. The bill buttons set splitLevelSelected and redraw
' dgSplitSmall through populateSplitSmall. Each move depends on an item's t_indexProperty
' equalling its position in its list, so every list that changes is renumbered afterwards. A bill
' whose button text reads "PAID" blocks moves into it, and any PAID bill blocks moves back to the
' main list. The split payment buttons are enabled by the main-grid handler once theMainDG is
' empty, are disabled again whenever an item moves back, and each one passes a method name to
' doSplitPay.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    'FOR THE SPLIT TABLE VIEW    
    Public Sub populateSplitSmall(ByVal theIndex As Integer)
        ' Shows one split bill in dgSplitSmall and its total in lblSplitSelectedBill. A theIndex
        ' of 1, 2 or 3 picks theMainDG1 to theMainDG3, and any other value picks theMainDG4. It
        ' runs after every move and every bill-button click, so the grid and total always reflect
        ' the list as it stands.
        Dim theTotal As Double = 0.0
        ' The new list is replaced by reference just below, so selectedDG ends up as the split
        ' list itself, not a copy.
        Dim selectedDG As New List(Of DTO.Product.splitTableCartDTO)
        If theIndex = 1 Then
            selectedDG = theMainDG1
        ElseIf theIndex = 2 Then
            selectedDG = theMainDG2
        ElseIf theIndex = 3 Then
            selectedDG = theMainDG3
        Else
            selectedDG = theMainDG4
        End If

        If selectedDG.Count > 0 Then
            ' The total is the sum of t_amtaIncGSTProperty; for example, items of 12.50 and 7.00
            ' show as 19.50 in the current culture's currency format.
            For i = 0 To selectedDG.Count - 1
                theTotal += selectedDG.Item(i).t_amtaIncGSTProperty
            Next
            lblSplitSelectedBill.Text = (String.Format("{0:C}", theTotal))
        Else
            ' An empty bill shows zero in the same currency format.
            lblSplitSelectedBill.Text = (String.Format("{0:C}", 0))
        End If

        Dim rowCount As Integer = 0
        Dim hasGreaterThanFive As Integer = 0

        Dim splitDetailListDto As New List(Of DTO.Product.splitTableCartDTO)
        ' Binding an empty list of the same type first still gives the grid its columns, so the
        ' column settings below work for an empty bill. Because the next line may bind the same
        ' list object as before, switching to a different object first also makes the grid re-read
        ' the list after items were added or removed.
        dgSplitSmall.DataSource = splitDetailListDto
        If selectedDG.Count > 0 Then
            rowCount = 1
            dgSplitSmall.DataSource = selectedDG
        End If

        ' Five or more items set hasGreaterThanFive, which narrows column 3 from 70 to 53 pixels.
        If selectedDG.Count > 4 Then
            hasGreaterThanFive = 1
        End If

        ' Columns are addressed by position. Column 1 wraps its text onto several lines within its
        ' 179-pixel width.
        dgSplitSmall.Columns(1).DefaultCellStyle.WrapMode = DataGridViewTriState.True

        ' Column 0 holds the value that dgSplitSmall_CellMouseClick compares with t_indexProperty;
        ' it is hidden here together with column 4.
        dgSplitSmall.Columns(0).Visible = False
        dgSplitSmall.Columns(1).Width = "179"
        dgSplitSmall.Columns(2).Width = "29"
        If hasGreaterThanFive = 1 Then
            dgSplitSmall.Columns(3).Width = "53"
        Else
            dgSplitSmall.Columns(3).Width = "70"
        End If

        dgSplitSmall.Columns(4).Visible = False

        ' rowColor starts at 0, so the first row is white and the rows then alternate with
        ' Gainsboro: row 0 white, row 1 Gainsboro, row 2 white, and so on.
        Dim rowColor As Integer
        Dim counter As Integer = 0


        ' Colouring is skipped when the grid has no columns at all.
        If Not (dgSplitSmall.ColumnCount = 0) Then

            For Each row As DataGridViewRow In dgSplitSmall.Rows

                If (rowColor = 0) Then
                    For Each cell As DataGridViewCell In row.Cells
                        cell.Style.BackColor = ColorTranslator.FromHtml("#ffffff")
                        rowColor = 0
                    Next
                Else
                    For Each cell As DataGridViewCell In row.Cells
                        cell.Style.BackColor = Color.Gainsboro
                        rowColor = 1
                    Next
                End If

                ' Flip after each row so that the next row takes the other colour.
                If rowColor = 0 Then
                    rowColor = 1
                Else
                    rowColor = 0
                End If
                counter += 1
            Next
        End If

        ' Clear the selection the grid gives its first row after binding, so no item looks picked
        ' after a redraw.
        If selectedDG.Count > 0 Then
            dgSplitSmall.Rows(0).Selected = False
        End If
        ' Scroll so the last item, which is where an appended item lands, is in view. Any
        ' exception from setting the scroll position is ignored, so the refresh still finishes.
        Try
            If selectedDG.Count > 0 Then
                dgSplitSmall.FirstDisplayedScrollingRowIndex = selectedDG.Count - 1
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Moves the clicked item from the main order, theMainDG, into the split bill chosen by
    ''' splitLevelSelected, then refreshes both grids. Afterwards the partial-pay controls are
    ''' always shown.
    ''' </summary>
    Private Sub dgSplitMain_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgSplitMain.CellMouseClick
        ' While barcodeFlag is 1, a click is routed to enterKeyPressed and does nothing else;
        ' every handler in this class starts with this check.
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        ' Ignore clicks on the header (RowIndex below 0) and clicks made when the grid has no
        ' current row.
        If e.RowIndex < 0 OrElse Not dgSplitMain.Rows.IndexOf(dgSplitMain.CurrentRow) > -1 Then
            Exit Sub
        End If

        ' No item may be added to a bill whose button already reads PAID.
        If splitLevelSelected = 1 And btnBill_1.Text = "PAID" Then
            Exit Sub
        End If
        If splitLevelSelected = 2 And btnBill_2.Text = "PAID" Then
            Exit Sub
        End If
        If splitLevelSelected = 3 And btnBill_3.Text = "PAID" Then
            Exit Sub
        End If
        If splitLevelSelected = 4 And btnBill_4.Text = "PAID" Then
            Exit Sub
        End If

        ' Cell 0 of the selected row holds the item's t_indexProperty, which is kept equal to its
        ' position in theMainDG.
        Dim index1 As Integer = dgSplitMain.SelectedRows(0).Cells(0).Value
        ' deleteFlag is a fresh DTO that carries the copied fields. Its t_indexProperty doubles as
        ' a found flag: it stays 0 until a match is seen and is then set to 1.
        Dim deleteFlag As New DTO.Product.splitTableCartDTO
        deleteFlag.t_indexProperty = 0
        ' The loop keeps going after a match. Because indexes are renumbered to be unique, at most
        ' one item matches.
        For i = 0 To theMainDG.Count - 1
            If theMainDG.Item(i).t_indexProperty = index1 Then
                deleteFlag.t_indexProperty = 1

                deleteFlag.t_amtaIncGSTProperty = theMainDG.Item(i).t_amtaIncGSTProperty
                deleteFlag.t_productProperty = theMainDG.Item(i).t_productProperty
                deleteFlag.t_qanaProperty = theMainDG.Item(i).t_qanaProperty
                deleteFlag.t_orderItemIDProperty = theMainDG.Item(i).t_orderItemIDProperty

            End If
        Next


        ' Removing by index1 works only because t_indexProperty matches list position. For
        ' example, with items numbered 0, 1 and 2, a click on the row holding 1 removes item 1,
        ' appends its copy to the selected bill, and the remaining main items are renumbered 0 and
        ' 1.
        If deleteFlag.t_indexProperty = 1 Then


            theMainDG.RemoveAt(index1)
            ' The copy is appended, then the bill grid is redrawn and the bill renumbered, so the
            ' new item's flag value of 1 becomes its real position.
            If splitLevelSelected = 1 Then
                theMainDG1.Add(deleteFlag)
                populateSplitSmall(1)
                For i = 0 To theMainDG1.Count - 1
                    theMainDG1.Item(i).t_indexProperty = i
                Next
            ElseIf splitLevelSelected = 2 Then
                theMainDG2.Add(deleteFlag)
                populateSplitSmall(2)
                For i = 0 To theMainDG2.Count - 1
                    theMainDG2.Item(i).t_indexProperty = i
                Next
            ElseIf splitLevelSelected = 3 Then
                theMainDG3.Add(deleteFlag)
                populateSplitSmall(3)
                For i = 0 To theMainDG3.Count - 1
                    theMainDG3.Item(i).t_indexProperty = i
                Next
            ElseIf splitLevelSelected = 4 Then
                theMainDG4.Add(deleteFlag)
                populateSplitSmall(4)
                For i = 0 To theMainDG4.Count - 1
                    theMainDG4.Item(i).t_indexProperty = i
                Next
            End If

            ' Renumber theMainDG after the removal so that the next click's index again equals a
            ' list position.
            populateTableDGForSplit() ' repopulate theMainDG/ bottom table view
            For i = 0 To theMainDG.Count - 1
                theMainDG.Item(i).t_indexProperty = i
            Next

        End If

        'IF THE BIG ORDER IS EMPTY MEANING EVERYTHING HAS BEEN TRANSFERRED TO A SPLIT BILL THEN 
        'CONTINUE.. ELSE - DON'T SPLIT AND ALLOW PAY IN THE BIGGEST BILL STILL EXISTING..
        If theMainDG.Count = 0 Then
            ' With every item now in a split bill, any bill left empty has its button hidden, the
            ' split payment buttons are unlocked and lblLocked is hidden.
            If theMainDG1.Count = 0 Then
                btnBill_1.Visible = False
            End If
            If theMainDG2.Count = 0 Then
                btnBill_2.Visible = False
            End If
            If theMainDG3.Count = 0 Then
                btnBill_3.Visible = False
            End If
            If theMainDG4.Count = 0 Then
                btnBill_4.Visible = False
            End If
            btnVisa_Split.Enabled = True
            btnMasterCard_Split.Enabled = True
            btnAMEX_Split.Enabled = True
            btnEFTPOS_Split.Enabled = True
            btnCASH_Split.Enabled = True
            lblLocked.Visible = False

        End If

        ' The partial-pay controls are shown after every click here, whichever path was taken
        ' above.
        btnPartialPay.Visible = True
        btnPartialPayVisa.Visible = True
        btnPartialPayMastercard.Visible = True
        btnPartialPayAmex.Visible = True
        btnPartialPayEftpos.Visible = True
        Label71.Visible = True
    End Sub

    ''' <summary>
    ''' Reverse of the main-grid click: moves the clicked item out of the selected split bill and
    ''' back into theMainDG, locks split payment again, and shows the partial-pay controls only if
    ''' the selected bill still has items.
    ''' </summary>
    Private Sub dgSplitSmall_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgSplitSmall.CellMouseClick
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        ' A move is attempted only when the grid has a current row; the partial-pay visibility
        ' below is updated either way.
        If dgSplitSmall.Rows.IndexOf(dgSplitSmall.CurrentRow) > -1 Then

            '**initially assign theMainDG1 etc based on show'n  
            Dim assignMainDg As New List(Of DTO.Product.splitTableCartDTO)
            ' assignMainDg is set to the selected split list itself, so RemoveAt below changes
            ' that list. If splitLevelSelected is not 1 to 4, assignMainDg stays an empty list and
            ' no item is found.
            If splitLevelSelected = 1 Then
                If btnBill_1.Text = "PAID" Then
                    Exit Sub
                Else
                    assignMainDg = theMainDG1
                End If
            ElseIf splitLevelSelected = 2 Then
                If btnBill_2.Text = "PAID" Then
                    Exit Sub
                Else
                    assignMainDg = theMainDG2
                End If
            ElseIf splitLevelSelected = 3 Then
                If btnBill_3.Text = "PAID" Then
                    Exit Sub
                Else
                    assignMainDg = theMainDG3
                End If
            ElseIf splitLevelSelected = 4 Then
                If btnBill_4.Text = "PAID" Then
                    Exit Sub
                Else
                    assignMainDg = theMainDG4
                End If
            End If

            ' Even when the selected bill is unpaid, any PAID bill blocks the move. A message is
            ' placed on frmInformation and hideThenShow(1) is called.
            If btnBill_1.Text = "PAID" Or btnBill_2.Text = "PAID" Or btnBill_3.Text = "PAID" Or btnBill_4.Text = "PAID" Then
                frmInformation.lblInformation.Text = "This action can't be done because 1 of the bills is marked as Paid!" & vbNewLine & "Try clicking Cancel then start over?"
                Call hideThenShow(1)
                Exit Sub
            End If
            ' As in the main grid, cell 0 holds the item's position in the split list it came
            ' from.
            Dim index1 As Integer = dgSplitSmall.SelectedRows(0).Cells(0).Value
            Dim deleteFlag As New DTO.Product.splitTableCartDTO
            deleteFlag.t_indexProperty = 0
            ' At most one item matches, because the split list was renumbered after its last
            ' change.
            For i = 0 To assignMainDg.Count - 1
                If assignMainDg.Item(i).t_indexProperty = index1 Then
                    deleteFlag.t_indexProperty = 1
                    deleteFlag.t_amtaIncGSTProperty = assignMainDg.Item(i).t_amtaIncGSTProperty
                    deleteFlag.t_productProperty = assignMainDg.Item(i).t_productProperty
                    deleteFlag.t_qanaProperty = assignMainDg.Item(i).t_qanaProperty
                    deleteFlag.t_orderItemIDProperty = assignMainDg.Item(i).t_orderItemIDProperty
                End If
            Next

            If deleteFlag.t_indexProperty = 1 Then
                ' The item leaves the split list, which is then redrawn and renumbered before the
                ' copy joins theMainDG.
                assignMainDg.RemoveAt(index1)
                If splitLevelSelected = 1 Then

                    populateSplitSmall(1)
                    For i = 0 To theMainDG1.Count - 1
                        theMainDG1.Item(i).t_indexProperty = i
                    Next

                ElseIf splitLevelSelected = 2 Then
                    populateSplitSmall(2)
                    For i = 0 To theMainDG2.Count - 1
                        theMainDG2.Item(i).t_indexProperty = i
                    Next

                ElseIf splitLevelSelected = 3 Then
                    populateSplitSmall(3)
                    For i = 0 To theMainDG3.Count - 1
                        theMainDG3.Item(i).t_indexProperty = i
                    Next

                ElseIf splitLevelSelected = 4 Then
                    populateSplitSmall(4)
                    For i = 0 To theMainDG4.Count - 1
                        theMainDG4.Item(i).t_indexProperty = i
                    Next

                End If

                ' The copy is appended to theMainDG, and the renumbering replaces its flag value
                ' of 1 with its position.
                theMainDG.Add(deleteFlag)
                populateTableDGForSplit() ' repopulate theMainDG/ bottom table view
                For i = 0 To theMainDG.Count - 1
                    theMainDG.Item(i).t_indexProperty = i
                Next
                ' theMainDG is non-empty again, so split payments stay locked until the main-grid
                ' handler empties it.
                btnVisa_Split.Enabled = False
                btnMasterCard_Split.Enabled = False
                btnAMEX_Split.Enabled = False
                btnEFTPOS_Split.Enabled = False
                btnCASH_Split.Enabled = False
                lblLocked.Visible = True

            End If
        End If

        ' Hide the partial-pay controls, then show them again only if the selected bill still has
        ' items.
        btnPartialPay.Visible = False
        btnPartialPayVisa.Visible = False
        btnPartialPayMastercard.Visible = False
        btnPartialPayAmex.Visible = False
        btnPartialPayEftpos.Visible = False
        Label71.Visible = False

        If splitLevelSelected = 1 Then
            If theMainDG1.Count > 0 Then
                btnPartialPay.Visible = True
                btnPartialPayVisa.Visible = True
                btnPartialPayMastercard.Visible = True
                btnPartialPayAmex.Visible = True
                btnPartialPayEftpos.Visible = True
                Label71.Visible = True
            End If
        ElseIf splitLevelSelected = 2 Then
            If theMainDG2.Count > 0 Then
                btnPartialPay.Visible = True
                btnPartialPayVisa.Visible = True
                btnPartialPayMastercard.Visible = True
                btnPartialPayAmex.Visible = True
                btnPartialPayEftpos.Visible = True
                Label71.Visible = True
            End If
        ElseIf splitLevelSelected = 3 Then
            If theMainDG3.Count > 0 Then
                btnPartialPay.Visible = True
                btnPartialPayVisa.Visible = True
                btnPartialPayMastercard.Visible = True
                btnPartialPayAmex.Visible = True
                btnPartialPayEftpos.Visible = True
                Label71.Visible = True
            End If
        ElseIf splitLevelSelected = 4 Then
            If theMainDG4.Count > 0 Then
                btnPartialPay.Visible = True
                btnPartialPayVisa.Visible = True
                btnPartialPayMastercard.Visible = True
                btnPartialPayAmex.Visible = True
                btnPartialPayEftpos.Visible = True
                Label71.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Leaves the split view through showPayTableOrder, after the usual barcodeFlag check.
    ''' </summary>
    Private Sub btnCloseSplitBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseSplitBill.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        showPayTableOrder()
    End Sub



    ''' <summary>
    ''' Selects bill 1 as the target of grid moves. It sets splitLevelSelected, gives this button
    ''' the highlight colour 243,73,74, resets the others to 64,64,64, and redraws dgSplitSmall from
    ''' theMainDG1.
    ''' </summary>
    Private Sub btnBill_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBill_1.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        ' splitLevelSelected decides which list the two grid-click handlers move items into and
        ' out of.
        splitLevelSelected = 1

        btnBill_1.BackColor = Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(74, Byte), Integer)) '243, 73, 74)
        btnBill_2.BackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        btnBill_3.BackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        btnBill_4.BackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))


        ' Other bills reading PAID are then repainted 132,196,71 over the reset colour. The
        ' selected button keeps its highlight even if it is PAID.
        populateSplitSmall(1)
        If btnBill_2.Text = "PAID" Then
            btnBill_2.BackColor = Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(71, Byte), Integer)) '132, 196, 71)
        End If
        If btnBill_3.Text = "PAID" Then
            btnBill_3.BackColor = Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(71, Byte), Integer))
        End If
        If btnBill_4.Text = "PAID" Then
            btnBill_4.BackColor = Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(71, Byte), Integer)) '132, 196, 71)
        End If
        ' Partial payment is offered only when the selected bill has items and is not PAID.
        If theMainDG1.Count > 0 Then
            If btnBill_1.Text = "PAID" Then
                btnPartialPay.Visible = False
                btnPartialPayVisa.Visible = False
                btnPartialPayMastercard.Visible = False
                btnPartialPayAmex.Visible = False
                btnPartialPayEftpos.Visible = False
                Label71.Visible = False
            Else
                btnPartialPay.Visible = True
                btnPartialPayVisa.Visible = True
                btnPartialPayMastercard.Visible = True
                btnPartialPayAmex.Visible = True
                btnPartialPayEftpos.Visible = True
                Label71.Visible = True
            End If
        Else
            btnPartialPay.Visible = False
            btnPartialPayVisa.Visible = False
            btnPartialPayMastercard.Visible = False
            btnPartialPayAmex.Visible = False
            btnPartialPayEftpos.Visible = False
            Label71.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Same steps as btnBill_1_Click, for bill 2 and theMainDG2.
    ''' </summary>
    Private Sub btnBill_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBill_2.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        splitLevelSelected = 2
        btnBill_2.BackColor = Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(74, Byte), Integer)) '243, 73, 74) 
        btnBill_1.BackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        btnBill_3.BackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        btnBill_4.BackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))


        populateSplitSmall(2)
        If btnBill_1.Text = "PAID" Then
            btnBill_1.BackColor = Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(71, Byte), Integer))
        End If
        If btnBill_3.Text = "PAID" Then
            btnBill_3.BackColor = Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(71, Byte), Integer)) '132, 196, 71)
        End If
        If btnBill_4.Text = "PAID" Then
            btnBill_4.BackColor = Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(71, Byte), Integer)) '132, 196, 71)
        End If
        If theMainDG2.Count > 0 Then
            If btnBill_2.Text = "PAID" Then
                btnPartialPay.Visible = False
                btnPartialPayVisa.Visible = False
                btnPartialPayMastercard.Visible = False
                btnPartialPayAmex.Visible = False
                btnPartialPayEftpos.Visible = False
                Label71.Visible = False
            Else
                btnPartialPay.Visible = True
                btnPartialPayVisa.Visible = True
                btnPartialPayMastercard.Visible = True
                btnPartialPayAmex.Visible = True
                btnPartialPayEftpos.Visible = True
                Label71.Visible = True
            End If
        Else
            btnPartialPay.Visible = False
            btnPartialPayVisa.Visible = False
            btnPartialPayMastercard.Visible = False
            btnPartialPayAmex.Visible = False
            btnPartialPayEftpos.Visible = False
            Label71.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same steps as btnBill_1_Click, for bill 3 and theMainDG3.
    ''' </summary>
    Private Sub btnBill_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBill_3.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        splitLevelSelected = 3
        btnBill_3.BackColor = Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(74, Byte), Integer)) '243, 73, 74) 

        btnBill_2.BackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        btnBill_1.BackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        btnBill_4.BackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))


        populateSplitSmall(3)
        If btnBill_1.Text = "PAID" Then
            btnBill_1.BackColor = Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(71, Byte), Integer)) '132, 196, 71) 
        End If
        If btnBill_2.Text = "PAID" Then
            btnBill_2.BackColor = Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(71, Byte), Integer)) '132, 196, 71) 
        End If
        If btnBill_4.Text = "PAID" Then
            btnBill_4.BackColor = Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(71, Byte), Integer)) '132, 196, 71)
        End If
        If theMainDG3.Count > 0 Then
            If btnBill_3.Text = "PAID" Then
                btnPartialPay.Visible = False
                btnPartialPayVisa.Visible = False
                btnPartialPayMastercard.Visible = False
                btnPartialPayAmex.Visible = False
                btnPartialPayEftpos.Visible = False
                Label71.Visible = False
            Else
                btnPartialPay.Visible = True
                btnPartialPayVisa.Visible = True
                btnPartialPayMastercard.Visible = True
                btnPartialPayAmex.Visible = True
                btnPartialPayEftpos.Visible = True
                Label71.Visible = True
            End If
        Else
            btnPartialPay.Visible = False
            btnPartialPayVisa.Visible = False
            btnPartialPayMastercard.Visible = False
            btnPartialPayAmex.Visible = False
            btnPartialPayEftpos.Visible = False
            Label71.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same steps as btnBill_1_Click, for bill 4 and theMainDG4.
    ''' </summary>
    Private Sub btnBill_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBill_4.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        splitLevelSelected = 4
        btnBill_4.BackColor = Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(74, Byte), Integer)) '243, 73, 74)

        btnBill_2.BackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        btnBill_3.BackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        btnBill_1.BackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))


        populateSplitSmall(4)
        If btnBill_1.Text = "PAID" Then
            btnBill_1.BackColor = Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(71, Byte), Integer)) '132, 196, 71) 
        End If
        If btnBill_2.Text = "PAID" Then
            btnBill_2.BackColor = Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(71, Byte), Integer)) '132, 196, 71) 
        End If
        If btnBill_3.Text = "PAID" Then
            btnBill_3.BackColor = Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(71, Byte), Integer)) '132, 196, 71)
        End If
        If theMainDG4.Count > 0 Then
            If btnBill_4.Text = "PAID" Then
                btnPartialPay.Visible = False
                btnPartialPayVisa.Visible = False
                btnPartialPayMastercard.Visible = False
                btnPartialPayAmex.Visible = False
                btnPartialPayEftpos.Visible = False
                Label71.Visible = False
            Else
                btnPartialPay.Visible = True
                btnPartialPayVisa.Visible = True
                btnPartialPayMastercard.Visible = True
                btnPartialPayAmex.Visible = True
                btnPartialPayEftpos.Visible = True
                Label71.Visible = True
            End If
        Else
            btnPartialPay.Visible = False
            btnPartialPayVisa.Visible = False
            btnPartialPayMastercard.Visible = False
            btnPartialPayAmex.Visible = False
            btnPartialPayEftpos.Visible = False
            Label71.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Each split payment button passes its method name to doSplitPay; that string is the only
    ''' thing that differs between them.
    ''' </summary>
    Private Sub btnVisa_Split_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisa_Split.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        doSplitPay("Visa")
    End Sub

    Private Sub btnMasterCard_Split_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMasterCard_Split.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        doSplitPay("MasterCard")
    End Sub

    Private Sub btnAMEX_Split_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAMEX_Split.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        doSplitPay("Amex")
    End Sub

    Private Sub btnEFTPOS_Split_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEFTPOS_Split.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        doSplitPay("Eftpos")
    End Sub

    Private Sub btnCASH_Split_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCASH_Split.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If
        ' The cash drawer is opened before doSplitPay runs.
        mainFunctions.opendrawer()
        doSplitPay("Cash")
    End Sub

End Class
