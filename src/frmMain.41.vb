' Handlers on the main till form that reuse a small set of patterns. Whenever barcodeFlag equals
' 1, each click handler calls enterKeyPressed and stops instead of doing its own work. Modal
' dialogs open over the form by hiding the active main panels or moving the active overlay panel
' to 5000,5000, then putting it back when the dialog closes. The P1 to P20 "Genius" buttons show
' the per-line flags of the selected cart entry: gray means the flag is 1 and white means 0, and
' clicking a button flips both the colour and the flag in cartDTO.
Imports System.Data.SqlClient
Imports Tyro.Integ
Imports Tyro.Integ.Integration
Imports Tyro.Integ.Config
Imports System.Timers
Imports System.Management


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub btnSave_customer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave_customer.Click
        ' While barcodeFlag is 1, the click is routed to enterKeyPressed and the customer search
        ' stays open.
        If barcodeFlag = 1 Then

            enterKeyPressed()
            Exit Sub
        End If

        ' IndexOf returns -1 when there is no current row, so with no result chosen the search
        ' just closes without loading a customer.
        If dgSearchResults.Rows.IndexOf(dgSearchResults.CurrentRow) > -1 Then

            ' The first cell of the first selected row is passed to populateCustomer and
            ' popupUsuals as the customer key; the empty first argument is passed as it stands.
            populateCustomer("", dgSearchResults.SelectedRows(0).Cells(0).Value)
            ' The usuals popup is offered only when the cart is still empty, so adding a customer
            ' mid-order does not offer it.
            If cartDTO.Count = 0 Then
                popupUsuals(dgSearchResults.SelectedRows(0).Cells(0).Value)
            End If
        End If
        CustomerSearch_Hide()
    End Sub

    Private Sub btnCancel_customer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel_customer.Click
        If barcodeFlag = 1 Then

            enterKeyPressed()
            Exit Sub
        End If

        CustomerSearch_Hide()
    End Sub

    ''' <summary>
    ''' Opens the dialog chosen by theIndex modally and hides whatever is on screen while it is
    ''' open. Indexes 0 to 4 and 6 to 18 each map to one form; 5 and any other value fall back to
    ''' frmInformation.
    ''' </summary>
    Public Sub hideThenShow(ByVal theIndex As Integer)


        Dim theForm As New Form

        If theIndex = 0 Then
            theForm = frmError
        ElseIf theIndex = 1 Then
            theForm = frmInformation
        ElseIf theIndex = 2 Then
            theForm = frmUsual
        ElseIf theIndex = 3 Then
            theForm = frmDiscountNote
        ElseIf theIndex = 4 Then
            theForm = frmSearch
        ElseIf theIndex = 6 Then
            theForm = frmFree
        ElseIf theIndex = 7 Then
            theForm = frmTill
        ElseIf theIndex = 8 Then
            theForm = frmAwayLogs
        ElseIf theIndex = 9 Then
            theForm = frmSelectUsual
        ElseIf theIndex = 10 Then
            theForm = frmSelectSubProduct
        ElseIf theIndex = 11 Then
            theForm = frmDiscount
        ElseIf theIndex = 12 Then
            theForm = frmTableBooked
        ElseIf theIndex = 13 Then
            theForm = frmGiftVouchers
        ElseIf theIndex = 14 Then
            theForm = frmTips
        ElseIf theIndex = 15 Then
            theForm = frmDiscountTable
        ElseIf theIndex = 16 Then
            theForm = frmModifyLine
        ElseIf theIndex = 17 Then
            theForm = frmNumberOfPeople
        ElseIf theIndex = 18 Then
            theForm = frmCalculator
        Else
            theForm = frmInformation

        End If
        ' When the main panel is showing, it and pnlBottomRight are hidden for the life of the
        ' dialog, because ShowDialog blocks until the dialog closes, and are shown again
        ' afterwards.
        If xPanel_Main.Visible = True Then

            xPanel_Main.Visible = False
            pnlBottomRight.Visible = False

            theForm.ShowDialog()

            xPanel_Main.Visible = True

            pnlBottomRight.Visible = True
        Else

            ' An overlay panel counts as open only when its Location equals its exact on-screen
            ' point. That point is half of screenSize minus a fixed offset, e.g. with screenSize
            ' 1366 xPanel_Pay sits at (275, 43). Only the first match in this chain is moved.
            ' xPanel_Pay, xPanel_PayTable and xPanel_Split share (-408, 43), and xPanel_covers,
            ' xPanel_Delivery, xPanel_Login and xPanel_Tap share (-408, 63). Because only one
            ' branch runs, the order of the checks decides which panel is parked.
            If xPanel_Pay.Location = New Point((Common.Constants.screenSize / 2) - 408, 43) Then
                ' Moving a panel to 5000,5000 takes it off screen without changing Visible. The
                ' same coordinates are written back after ShowDialog returns, so the panel matches
                ' its own test again next time.
                xPanel_Pay.Location = New Point(5000, 5000)
                theForm.ShowDialog()

                xPanel_Pay.Location = New Point((Common.Constants.screenSize / 2) - 408, 43)

            ElseIf x_Panel_popup.Location = New Point((Common.Constants.screenSize / 2) - 465, 55) Then

                x_Panel_popup.Location = New Point(5000, 5000)
                theForm.ShowDialog()

                x_Panel_popup.Location = New Point((Common.Constants.screenSize / 2) - 465, 55)

            ElseIf xPanel_Change.Location = New Point((Common.Constants.screenSize / 2) - 235, 275) Then
                xPanel_Change.Location = New Point(5000, 5000)
                theForm.ShowDialog()

                xPanel_Change.Location = New Point((Common.Constants.screenSize / 2) - 235, 275)

            ElseIf xPanel_covers.Location = New Point((Common.Constants.screenSize / 2) - 408, 63) Then

                xPanel_covers.Location = New Point(5000, 5000)
                theForm.ShowDialog()

                xPanel_covers.Location = New Point((Common.Constants.screenSize / 2) - 408, 63)

            ElseIf xPanel_Customer.Location = New Point((Common.Constants.screenSize / 2) - 408, 22) Then

                xPanel_Customer.Location = New Point(5000, 5000)
                theForm.ShowDialog()

                xPanel_Customer.Location = New Point((Common.Constants.screenSize / 2) - 408, 22)
            ElseIf xPanel_Customize.Location = New Point((Common.Constants.screenSize / 2) - 408, 23) Then

                xPanel_Customize.Location = New Point(5000, 5000)
                theForm.ShowDialog()

                xPanel_Customize.Location = New Point((Common.Constants.screenSize / 2) - 408, 23)

            ElseIf xPanel_Delivery.Location = New Point((Common.Constants.screenSize / 2) - 408, 63) Then

                xPanel_Delivery.Location = New Point(5000, 5000)
                theForm.ShowDialog()

                xPanel_Delivery.Location = New Point((Common.Constants.screenSize / 2) - 408, 63)
            ElseIf xPanel_Floor.Location = New Point((Common.Constants.screenSize / 2) - 487, 82) Then
                lbl_select_table.Location = New Point(5000, 5000)
                btnPrinterLogs.Location = New Point(5000, 5000)
                xPanel_PrinterStatus.Location = New Point(5000, 5000)
                xPanel_Floor.Location = New Point(5000, 5000)
                btnLogoutFromFloor.Location = New Point(5000, 5000)
                theForm.ShowDialog()

                lbl_select_table.Location = New Size(((Common.Constants.screenSize / 2) - 487) - 4, 42)
                ' btnPrinterLogs is placed before the status panel and logout button, because both
                ' are positioned from its new X. With screenSize 1366 it lands at X 196, which
                ' puts the status panel at 329 and the logout button at 196 + 974 - 132 = 1038.
                btnPrinterLogs.Location = New Size((Common.Constants.screenSize / 2) - 487, 584)
                xPanel_Floor.Location = New Point((Common.Constants.screenSize / 2) - 487, 82)
                xPanel_PrinterStatus.Location = New Size(btnPrinterLogs.Location.X + 133, 584)
                btnLogoutFromFloor.Location = New Point(btnPrinterLogs.Location.X + 974 - 132, 36)
            ElseIf xPanel_Login.Location = New Point((Common.Constants.screenSize / 2) - 408, 63) Then

                xPanel_Login.Location = New Point(5000, 5000)
                theForm.ShowDialog()

                xPanel_Login.Location = New Point((Common.Constants.screenSize / 2) - 408, 63)
            ElseIf xPanel_Options.Location = New Point((Common.Constants.screenSize / 2) - 235, 175) Then

                xPanel_Options.Location = New Point(5000, 5000)
                theForm.ShowDialog()

                xPanel_Options.Location = New Point((Common.Constants.screenSize / 2) - 235, 175)
            ElseIf xPanel_PayTable.Location = New Point((Common.Constants.screenSize / 2) - 408, 43) Then
                xPanel_PayTable.Location = New Point(5000, 5000)
                theForm.ShowDialog()

                xPanel_PayTable.Location = New Point((Common.Constants.screenSize / 2) - 408, 43)

            ElseIf xPanel_Split.Location = New Point((Common.Constants.screenSize / 2) - 408, 43) Then
                xPanel_Split.Location = New Point(5000, 5000)

                theForm.ShowDialog()

                xPanel_Split.Location = New Point((Common.Constants.screenSize / 2) - 408, 43)
            ElseIf xPanel_TableOptions.Location = New Point((Common.Constants.screenSize / 2) - 408, 53) Then
                xPanel_TableOptions.Location = New Point(5000, 5000)

                theForm.ShowDialog()

                xPanel_TableOptions.Location = New Point((Common.Constants.screenSize / 2) - 408, 53)
            ElseIf xPanel_Tap.Location = New Point((Common.Constants.screenSize / 2) - 408, 63) Then
                xPanel_Tap.Location = New Point(5000, 5000)
                theForm.ShowDialog()

                xPanel_Tap.Location = New Point((Common.Constants.screenSize / 2) - 408, 63)
            Else
                theForm.ShowDialog()

            End If
        End If
    End Sub

#Region "Gift Vouch"

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        If barcodeFlag = 1 Then

            enterKeyPressed()
            Exit Sub
        End If

        ' The pay-table overlay is parked off screen while help page 25 is open, then returned to
        ' its point (-408, 43).
        xPanel_PayTable.Location = New Point(5000, 5000)

        frmHelp.theIndex = 25
        frmHelp.ShowDialog()

        xPanel_PayTable.Location = New Size((Common.Constants.screenSize / 2) - 408, 43)
        ' After the help dialog closes, any vouchers chosen for use are discarded and the gift
        ' voucher button goes back to its plain caption.
        voucherToUse = New List(Of DTO.Customer.voucherToUseDTO)
        btnGiftVoucher2.Text = "Gift Voucher" & vbCrLf


    End Sub

    Private Sub btnHelp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp2.Click
        If barcodeFlag = 1 Then

            enterKeyPressed()
            Exit Sub
        End If

        ' The same parking pattern as btnHelp, using the table options panel and help page 24.
        xPanel_TableOptions.Location = New Point(5000, 5000)

        frmHelp.theIndex = 24
        frmHelp.ShowDialog()

        xPanel_TableOptions.Location = New Size((Common.Constants.screenSize / 2) - 408, 53)
    End Sub

#End Region

    Private Sub btnPayTake_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayTake.Click
        If barcodeFlag = 1 Then

            enterKeyPressed()
            Exit Sub
        End If


        ' The takeaway floor plan opens modally with the main and bottom-right panels hidden, and
        ' the code after ShowDialog restores both once it closes.
        xPanel_Main.Visible = False
        pnlBottomRight.Visible = False

        floorPlanTakeaway.ShowDialog()

        xPanel_Main.Visible = True
        pnlBottomRight.Visible = True
    End Sub


    ''' <summary>
    ''' Chooses the cart line to show in the Genius panel, then repaints its P buttons, quantity and
    ''' mains/desserts state. The chosen line is the first of btn_delete_1 to btn_delete_12 that is
    ''' visible, giving an index from 0 to 11. If none is visible, theIndex is left unchanged and
    ''' keeps whatever it held before.
    ''' </summary>
    Public Sub doLoadGenius()



        If btn_delete_1.Visible = True Then

            theIndex = 0
        ElseIf btn_delete_2.Visible = True Then

            theIndex = 1
        ElseIf btn_delete_3.Visible = True Then

            theIndex = 2
        ElseIf btn_delete_4.Visible = True Then

            theIndex = 3
        ElseIf btn_delete_5.Visible = True Then

            theIndex = 4
        ElseIf btn_delete_6.Visible = True Then

            theIndex = 5
        ElseIf btn_delete_7.Visible = True Then

            theIndex = 6
        ElseIf btn_delete_8.Visible = True Then

            theIndex = 7
        ElseIf btn_delete_9.Visible = True Then

            theIndex = 8
        ElseIf btn_delete_10.Visible = True Then

            theIndex = 9
        ElseIf btn_delete_11.Visible = True Then

            theIndex = 10
        ElseIf btn_delete_12.Visible = True Then

            theIndex = 11
        End If

        ' The buttons are reset to white before populatePbuttons_Genius runs, so they stay white
        ' even if that call exits early on an empty cart.
        refreshPs_Genius()
        populatePbuttons_Genius(theIndex)
        refreshQuantityGenius()
        refreshMainsDessertsGenius()

        ' With an empty cart there is no line to describe, so the whole Genius panel is hidden.
        If cartDTO.Count = 0 Then
            pnlGenius.Visible = False

        End If

    End Sub


    ''' <summary>
    ''' Clears all twenty P buttons to white, the "flag off" colour.
    ''' </summary>
    Public Sub refreshPs_Genius()
        btn_P1_Genius.BackColor = Color.White
        btn_P2_Genius.BackColor = Color.White
        btn_P3_Genius.BackColor = Color.White
        btn_P4_Genius.BackColor = Color.White
        btn_P5_Genius.BackColor = Color.White
        btn_P6_Genius.BackColor = Color.White
        btn_P7_Genius.BackColor = Color.White
        btn_P8_Genius.BackColor = Color.White
        btn_P9_Genius.BackColor = Color.White
        btn_P10_Genius.BackColor = Color.White
        btn_P11_Genius.BackColor = Color.White
        btn_P12_Genius.BackColor = Color.White
        btn_P13_Genius.BackColor = Color.White
        btn_P14_Genius.BackColor = Color.White
        btn_P15_Genius.BackColor = Color.White
        btn_P16_Genius.BackColor = Color.White
        btn_P17_Genius.BackColor = Color.White
        btn_P18_Genius.BackColor = Color.White
        btn_P19_Genius.BackColor = Color.White
        btn_P20_Genius.BackColor = Color.White

    End Sub


    ''' <summary>
    ''' Paints each of the twenty P buttons from the matching PN_Property of cartDTO(theIndex):
    ''' exactly 1 gives gray, and any other value gives white. The index must lie inside cartDTO;
    ''' only the empty-cart case is handled, by returning at once.
    ''' </summary>
    Public Sub populatePbuttons_Genius(ByVal theIndex As Integer)

        If cartDTO.Count = 0 Then
            Exit Sub

        End If

        If cartDTO(theIndex).P1_Property = 1 Then
            btn_P1_Genius.BackColor = Color.Gray
        Else
            btn_P1_Genius.BackColor = Color.White

        End If
        If cartDTO(theIndex).P2_Property = 1 Then
            btn_P2_Genius.BackColor = Color.Gray
        Else
            btn_P2_Genius.BackColor = Color.White
        End If
        If cartDTO(theIndex).P3_Property = 1 Then
            btn_P3_Genius.BackColor = Color.Gray
        Else
            btn_P3_Genius.BackColor = Color.White

        End If
        If cartDTO(theIndex).P4_Property = 1 Then
            btn_P4_Genius.BackColor = Color.Gray
        Else
            btn_P4_Genius.BackColor = Color.White
        End If
        If cartDTO(theIndex).P5_Property = 1 Then
            btn_P5_Genius.BackColor = Color.Gray
        Else
            btn_P5_Genius.BackColor = Color.White
        End If
        If cartDTO(theIndex).P6_Property = 1 Then
            btn_P6_Genius.BackColor = Color.Gray
        Else
            btn_P6_Genius.BackColor = Color.White
        End If
        If cartDTO(theIndex).P7_Property = 1 Then
            btn_P7_Genius.BackColor = Color.Gray
        Else
            btn_P7_Genius.BackColor = Color.White
        End If
        If cartDTO(theIndex).P8_Property = 1 Then
            btn_P8_Genius.BackColor = Color.Gray
        Else
            btn_P8_Genius.BackColor = Color.White
        End If
        If cartDTO(theIndex).P9_Property = 1 Then
            btn_P9_Genius.BackColor = Color.Gray
        Else
            btn_P9_Genius.BackColor = Color.White
        End If
        If cartDTO(theIndex).P10_Property = 1 Then
            btn_P10_Genius.BackColor = Color.Gray
        Else
            btn_P10_Genius.BackColor = Color.White
        End If
        If cartDTO(theIndex).P11_Property = 1 Then
            btn_P11_Genius.BackColor = Color.Gray
        Else
            btn_P11_Genius.BackColor = Color.White
        End If

        If cartDTO(theIndex).P12_Property = 1 Then
            btn_P12_Genius.BackColor = Color.Gray
        Else
            btn_P12_Genius.BackColor = Color.White
        End If

        If cartDTO(theIndex).P13_Property = 1 Then
            btn_P13_Genius.BackColor = Color.Gray
        Else
            btn_P13_Genius.BackColor = Color.White
        End If
        If cartDTO(theIndex).P14_Property = 1 Then
            btn_P14_Genius.BackColor = Color.Gray
        Else
            btn_P14_Genius.BackColor = Color.White
        End If

        If cartDTO(theIndex).P15_Property = 1 Then
            btn_P15_Genius.BackColor = Color.Gray
        Else
            btn_P15_Genius.BackColor = Color.White
        End If

        If cartDTO(theIndex).P16_Property = 1 Then
            btn_P16_Genius.BackColor = Color.Gray
        Else
            btn_P16_Genius.BackColor = Color.White
        End If

        If cartDTO(theIndex).P17_Property = 1 Then
            btn_P17_Genius.BackColor = Color.Gray
        Else
            btn_P17_Genius.BackColor = Color.White
        End If

        If cartDTO(theIndex).P18_Property = 1 Then
            btn_P18_Genius.BackColor = Color.Gray
        Else
            btn_P18_Genius.BackColor = Color.White
        End If
        If cartDTO(theIndex).P19_Property = 1 Then
            btn_P19_Genius.BackColor = Color.Gray
        Else
            btn_P19_Genius.BackColor = Color.White
        End If
        If cartDTO(theIndex).P20_Property = 1 Then
            btn_P20_Genius.BackColor = Color.Gray
        Else
            btn_P20_Genius.BackColor = Color.White
        End If

    End Sub


    ''' <summary>
    ''' Flips flag P1 on the selected cart line. The button's current colour is the state being
    ''' flipped: white sets the property to 1 and turns the button gray, and gray sets it back to 0
    ''' and white.
    ''' </summary>
    Private Sub btn_P1_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P1_Genius.Click
        If barcodeFlag = 1 Then

            enterKeyPressed()
            Exit Sub
        End If

        ' Indexing SelectedRows(0) throws when no row is selected, and the Catch turns that into a
        ' silent exit; the empty If body itself does nothing.
        Try
            If dgCart.SelectedRows(0) Is Nothing Then

            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then
            If btn_P1_Genius.BackColor = Color.White Then

                ' Cell 8 holds the line's 1-based position in cartDTO, so a value of 3 updates
                ' cartDTO(2). The grid's row order is not used for this lookup.
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P1_Property = 1

                btn_P1_Genius.BackColor = Color.Gray

            Else


                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P1_Property = 0
                btn_P1_Genius.BackColor = Color.White

            End If



        End If



    End Sub

    ''' <summary>
    ''' Same toggle as P1, applied to P2_Property and btn_P2_Genius.
    ''' </summary>
    Private Sub btn_P2_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P2_Genius.Click
        If barcodeFlag = 1 Then

            enterKeyPressed()
            Exit Sub
        End If

        ' Reading SelectedRows(0) with nothing selected throws, so the handler leaves without
        ' changing anything.
        Try
            If dgCart.SelectedRows(0) Is Nothing Then

            End If
        Catch ex As Exception
            Exit Sub
        End Try
        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then
            If btn_P2_Genius.BackColor = Color.White Then

                ' The cart entry is located through the 1-based number in cell 8, minus one.
                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P2_Property = 1


                btn_P2_Genius.BackColor = Color.Gray

            Else

                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P2_Property = 0
                btn_P2_Genius.BackColor = Color.White

            End If



        End If

    End Sub

    ''' <summary>
    ''' Same toggle as P1, applied to P3_Property and btn_P3_Genius.
    ''' </summary>
    Private Sub btn_P3_Genius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P3_Genius.Click
        If barcodeFlag = 1 Then

            enterKeyPressed()
            Exit Sub
        End If

        ' Reading SelectedRows(0) with nothing selected throws, so the handler leaves without
        ' changing anything.
        Try
            If dgCart.SelectedRows(0) Is Nothing Then

            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then
            ' The button colour decides the direction: white means the flag is currently off, so
            ' it is set on.
            If btn_P3_Genius.BackColor = Color.White Then

                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P3_Property = 1


                btn_P3_Genius.BackColor = Color.Gray
            Else

                cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P3_Property = 0
                btn_P3_Genius.BackColor = Color.White

            End If



        End If

    End Sub



End Class
