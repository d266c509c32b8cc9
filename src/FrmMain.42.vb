' Handles the touch buttons on the Genius panel, which change the cart line selected in dgCart.
' Every handler first checks barcodeFlag and, when it is 1, passes the click to enterKeyPressed
' without doing anything else. The P4–P20 buttons each toggle one numbered flag on the cartDTO
' entry whose 1-based position is stored in cell 8 of the selected grid row. The button's own
' BackColor records whether that flag is on. The quantity buttons resubmit the entry at theIndex
' through addFromUpdateCart, then repaint the quantity buttons and the delete buttons from
' cartDTO, so theIndex must point at a valid entry before they are clicked.
Imports System.Drawing.Printing
Imports Tyro.Integ
Imports System.Data.SqlClient
Imports System.Management
Imports System.Windows.Forms
Imports System.Drawing
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Text

Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Imports System.Linq

Imports ADODB.DataTypeEnum 'Must Add the reference ADO.

Imports System.Reflection.Assembly

Imports System.Globalization.CultureInfo
Imports System.Net.Mail
Imports AxCSDEFTLib

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Enum"

    ''' <summary>
    ''' Toggles P4_Property on the cart entry behind the selected grid row. White means the flag is
    ''' off: a click sets it to 1 and turns the button gray. Any other colour sets it back to 0 and
    ''' restores white. The P5–P20 handlers below follow this same pattern and differ only in the
    ''' button and the property they touch.
    ''' </summary>
    Private Sub btn_P4_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P4_Genius.Click
        ' While barcodeFlag is 1, the click is taken as a press of Enter for the scan in progress,
        ' so the cart is left untouched.
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' SelectedRows(0) throws when no row is selected rather than returning Nothing, so the
        ' Catch is the branch that actually handles an empty selection.
        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        ' This is a second guard that the selected row still belongs to dgCart before its cell is
        ' used as an index.
        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            ' The flag's state is read from the button colour, not from cartDTO. If another line
            ' is selected while the button is gray, the next click clears the flag on that line
            ' instead of setting it.
            If btn_P4_Genius.BackColor = Color.White Then
                ' Cell 8 holds a 1-based position in cartDTO. For example, a value of 3 addresses
                ' cartDTO(2). A value of 0 or one past the count would index outside the list.
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P4_Property = 1
                btn_P4_Genius.BackColor = Color.Gray
            Else
                ' Any colour other than white, not only gray, lands here and clears the flag.
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P4_Property = 0
                btn_P4_Genius.BackColor = Color.White
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same toggle as P4, applied to P5_Property. The Catch again absorbs the case where no row is
    ''' selected.
    ''' </summary>
    Private Sub btn_P5_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P5_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            If btn_P5_Genius.BackColor = Color.White Then
                ' For example, if the selected row's cell 8 holds 5, this sets P5_Property on
                ' cartDTO(4).
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P5_Property = 1
                btn_P5_Genius.BackColor = Color.Gray
            Else
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P5_Property = 0
                btn_P5_Genius.BackColor = Color.White
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles P6_Property on the entry addressed by cell 8 of the selected row. Its on/off state
    ''' lives in btn_P6_Genius.BackColor.
    ''' </summary>
    Private Sub btn_P6_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P6_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            If btn_P6_Genius.BackColor = Color.White Then
                ' With cell 8 at 7, the entry touched is cartDTO(6).
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P6_Property = 1
                btn_P6_Genius.BackColor = Color.Gray
            Else
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P6_Property = 0
                btn_P6_Genius.BackColor = Color.White
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles P7_Property, using the barcode guard and the selection guard described for P4.
    ''' </summary>
    Private Sub btn_P7_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P7_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            If btn_P7_Genius.BackColor = Color.White Then
                ' P7_Property is set to 1 only when the button was white at the moment of the
                ' click.
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P7_Property = 1
                btn_P7_Genius.BackColor = Color.Gray
            Else
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P7_Property = 0
                btn_P7_Genius.BackColor = Color.White
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles P8_Property on the cart entry behind the selected row.
    ''' </summary>
    Private Sub btn_P8_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P8_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            If btn_P8_Genius.BackColor = Color.White Then
                ' With cell 8 at 1, this changes the first cart entry, cartDTO(0).
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P8_Property = 1
                btn_P8_Genius.BackColor = Color.Gray
            Else
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P8_Property = 0
                btn_P8_Genius.BackColor = Color.White
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles P9_Property. Nothing changes when the barcode flag is set or no row is selected.
    ''' </summary>
    Private Sub btn_P9_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P9_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            If btn_P9_Genius.BackColor = Color.White Then
                ' Turning the button gray after setting the flag is what makes the next click take
                ' the clearing branch.
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P9_Property = 1
                btn_P9_Genius.BackColor = Color.Gray
            Else
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P9_Property = 0
                btn_P9_Genius.BackColor = Color.White
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles P10_Property on the entry addressed by cell 8 of the selected row.
    ''' </summary>
    Private Sub btn_P10_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P10_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            If btn_P10_Genius.BackColor = Color.White Then
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P10_Property = 1
                btn_P10_Genius.BackColor = Color.Gray
            Else
                ' This clears P10_Property whatever value it held before, so repeated clicks
                ' simply alternate between 1 and 0.
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P10_Property = 0
                btn_P10_Genius.BackColor = Color.White
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles P11_Property, with its state tracked by btn_P11_Genius.BackColor.
    ''' </summary>
    Private Sub btn_P11_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P11_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            If btn_P11_Genius.BackColor = Color.White Then
                ' With cell 8 at 12, the twelfth entry, cartDTO(11), gets the flag.
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P11_Property = 1
                btn_P11_Genius.BackColor = Color.Gray
            Else
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P11_Property = 0
                btn_P11_Genius.BackColor = Color.White
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles P12_Property on the selected cart line.
    ''' </summary>
    Private Sub btn_P12_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P12_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            ' The colour test compares against Color.White exactly. A button painted any other
            ' shade counts as "on".
            If btn_P12_Genius.BackColor = Color.White Then
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P12_Property = 1
                btn_P12_Genius.BackColor = Color.Gray
            Else
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P12_Property = 0
                btn_P12_Genius.BackColor = Color.White
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles P13_Property on the selected cart line.
    ''' </summary>
    Private Sub btn_P13_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P13_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            If btn_P13_Genius.BackColor = Color.White Then
                ' Cell 8 is read afresh on each click, so re-sorting the grid does not break the
                ' mapping as long as cell 8 keeps each line's position.
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P13_Property = 1
                btn_P13_Genius.BackColor = Color.Gray
            Else
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P13_Property = 0
                btn_P13_Genius.BackColor = Color.White
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles P14_Property on the selected cart line.
    ''' </summary>
    Private Sub btn_P14_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P14_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            ' The first click on a white button turns the flag on. A second click on the same line
            ' turns it off again.
            If btn_P14_Genius.BackColor = Color.White Then
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P14_Property = 1
                btn_P14_Genius.BackColor = Color.Gray
            Else
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P14_Property = 0
                btn_P14_Genius.BackColor = Color.White
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles P15_Property on the selected cart line.
    ''' </summary>
    Private Sub btn_P15_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P15_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            ' For example, with cell 8 at 2, a click on a white button sets
            ' cartDTO(1).P15_Property to 1.
            If btn_P15_Genius.BackColor = Color.White Then
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P15_Property = 1
                btn_P15_Genius.BackColor = Color.Gray
            Else
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P15_Property = 0
                btn_P15_Genius.BackColor = Color.White
            End If

        End If
    End Sub

    ''' <summary>
    ''' Toggles P16_Property on the selected cart line.
    ''' </summary>
    Private Sub btn_P16_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P16_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            ' Only the entry for the selected row changes. The flag on every other cart entry is
            ' untouched.
            If btn_P16_Genius.BackColor = Color.White Then
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P16_Property = 1
                btn_P16_Genius.BackColor = Color.Gray
            Else
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P16_Property = 0
                btn_P16_Genius.BackColor = Color.White
            End If
        End If

    End Sub

    ''' <summary>
    ''' Toggles P17_Property on the selected cart line.
    ''' </summary>
    Private Sub btn_P17_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P17_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            If btn_P17_Genius.BackColor = Color.White Then
                ' The button is repainted only after the property is written. If the write throws,
                ' the colour is not changed.
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P17_Property = 1
                btn_P17_Genius.BackColor = Color.Gray
            Else
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P17_Property = 0
                btn_P17_Genius.BackColor = Color.White
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles P18_Property on the selected cart line.
    ''' </summary>
    Private Sub btn_P18_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P18_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        ' This body runs only once the barcode guard and the selection guard have both passed.
        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            If btn_P18_Genius.BackColor = Color.White Then
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P18_Property = 1
                btn_P18_Genius.BackColor = Color.Gray
            Else
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P18_Property = 0
                btn_P18_Genius.BackColor = Color.White
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles P19_Property on the selected cart line.
    ''' </summary>
    Private Sub btn_P19_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P19_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            If btn_P19_Genius.BackColor = Color.White Then
                ' With cell 8 at 4, this sets the flag on cartDTO(3).
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P19_Property = 1
                btn_P19_Genius.BackColor = Color.Gray
            Else
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P19_Property = 0
                btn_P19_Genius.BackColor = Color.White
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles P20_Property, the last of the numbered flag buttons handled here.
    ''' </summary>
    Private Sub btn_P20_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P20_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        Try
            If dgCart.SelectedRows(0) Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then

            ' As with the other flag buttons, white means off and any other colour means on.
            If btn_P20_Genius.BackColor = Color.White Then
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P20_Property = 1
                btn_P20_Genius.BackColor = Color.Gray
            Else
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P20_Property = 0
                btn_P20_Genius.BackColor = Color.White
            End If

        End If

    End Sub

    ''' <summary>
    ''' Highlights the quantity button that matches the quantity stored on cartDTO(theIndex).
    ''' </summary>
    Sub refreshQuantityGenius()
        ' With an empty cart there is no entry to read, so the buttons keep whatever colours they
        ' already had.
        If cartDTO.Count = 0 Then
            Exit Sub
        End If

        ' All three buttons are reset to the dark RGB(51,51,51) first, so at most one is gray
        ' afterwards.
        btn_qty_1_Genius.BackColor = Color.FromArgb(51, 51, 51)
        btn_qty_2_Genius.BackColor = Color.FromArgb(51, 51, 51)
        btn_qty_3_Genius.BackColor = Color.FromArgb(51, 51, 51)

        ' A quantity of 1, 2 or 3 grays the matching button. Any other quantity, such as 5, leaves
        ' all three dark.
        If cartDTO(theIndex).t_qtyProperty = 1 Then
            btn_qty_1_Genius.BackColor = Color.Gray
        ElseIf cartDTO(theIndex).t_qtyProperty = 2 Then
            btn_qty_2_Genius.BackColor = Color.Gray
        ElseIf cartDTO(theIndex).t_qtyProperty = 3 Then
            btn_qty_3_Genius.BackColor = Color.Gray
        End If
    End Sub

    ''' <summary>
    ''' Shows at most one of the twelve delete buttons, picked by the number of entries in cartDTO.
    ''' </summary>
    Sub refreshQuantityGeniusRelocation()

            ' Hiding all twelve first guarantees that only the button chosen below stays visible.
            btn_delete_1.Visible = False
            btn_delete_2.Visible = False
            btn_delete_3.Visible = False
            btn_delete_4.Visible = False
            btn_delete_5.Visible = False
            btn_delete_6.Visible = False
            btn_delete_7.Visible = False
            btn_delete_8.Visible = False
            btn_delete_9.Visible = False
            btn_delete_10.Visible = False
            btn_delete_11.Visible = False
            btn_delete_12.Visible = False


            ' For example, 5 entries show btn_delete_5. With 0 entries, or more than 12, every
            ' delete button stays hidden.
            If cartDTO.Count = 1 Then
                btn_delete_1.Visible = True
            ElseIf cartDTO.Count = 2 Then
                btn_delete_2.Visible = True
            ElseIf cartDTO.Count = 3 Then
                btn_delete_3.Visible = True
            ElseIf cartDTO.Count = 4 Then
                btn_delete_4.Visible = True
            ElseIf cartDTO.Count = 5 Then
                btn_delete_5.Visible = True
            ElseIf cartDTO.Count = 6 Then
                btn_delete_6.Visible = True
            ElseIf cartDTO.Count = 7 Then
                btn_delete_7.Visible = True
            ElseIf cartDTO.Count = 8 Then
                btn_delete_8.Visible = True
            ElseIf cartDTO.Count = 9 Then
                btn_delete_9.Visible = True
            ElseIf cartDTO.Count = 10 Then
                btn_delete_10.Visible = True
            ElseIf cartDTO.Count = 11 Then
                btn_delete_11.Visible = True
            ElseIf cartDTO.Count = 12 Then
                btn_delete_12.Visible = True
            End If
    End Sub

    ''' <summary>
    ''' Opens the kitchen preview through DoKitchenPreview, unless a barcode scan is pending.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        DoKitchenPreview()
    End Sub

    ''' <summary>
    ''' Hides the Genius panel. The flag buttons have already written their changes to cartDTO, so
    ''' nothing more is stored on close.
    ''' </summary>
    Private Sub btnGeniusSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeniusSave.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        pnlGenius.Visible = False
    End Sub

    ''' <summary>
    ''' Resubmits the entry at theIndex with quantity 1, keeping its product, selling price and
    ''' category.
    ''' </summary>
    Private Sub btn_qty_1_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_qty_1_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' The selling price is passed as a string via CStr. addFromUpdateCart receives the same
        ' product and category it already had, so only the quantity is new.
        addFromUpdateCart(cartDTO(theIndex).t_productProperty, 1, CStr(cartDTO(theIndex).t_sellingPriceProperty), cartDTO(theIndex).t_itemCategoryOverProperty)
        ' The quantity buttons are repainted first and the delete buttons second, both from the
        ' cart as addFromUpdateCart left it.
        refreshQuantityGenius()
        refreshQuantityGeniusRelocation()
    End Sub

    ''' <summary>
    ''' Resubmits the entry at theIndex with quantity 2, then may run doPromotion.
    ''' </summary>
    Private Sub btn_qty_2_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_qty_2_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        addFromUpdateCart(cartDTO(theIndex).t_productProperty, 2, CStr(cartDTO(theIndex).t_sellingPriceProperty), cartDTO(theIndex).t_itemCategoryOverProperty)

        ' The promotion runs only when the cart still has entries and customerID is above 1001.
        ' Because And does not short-circuit, both conditions are always evaluated.
        If cartDTO.Count > 0 And customerID > 1001 Then
            doPromotion()
        End If

        refreshQuantityGenius()
        refreshQuantityGeniusRelocation()
    End Sub

    ''' <summary>
    ''' Resubmits the entry at theIndex with quantity 3, with the same promotion rule as quantity 2.
    ''' </summary>
    Private Sub btn_qty_3_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_qty_3_Genius.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        addFromUpdateCart(cartDTO(theIndex).t_productProperty, 3, CStr(cartDTO(theIndex).t_sellingPriceProperty), cartDTO(theIndex).t_itemCategoryOverProperty)

        ' With customerID at 1001 or below, doPromotion is skipped and only the repaint follows.
        If cartDTO.Count > 0 And customerID > 1001 Then
            doPromotion()
        End If

        refreshQuantityGenius()
        refreshQuantityGeniusRelocation()
    End Sub

#End Region


End Class
