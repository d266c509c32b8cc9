' Repositions and resizes the main form's controls for one of two fixed screen widths, 1366 or
' 1280 pixels, through the single method resizeForTablet. Each branch maximizes the form, sets the
' main panel width, and moves the cart grid, its twelve delete buttons, the total labels and the
' payment and action buttons. It then walks a 35-button product grid laid out as seven rows of
' five. Apart from widths, only X coordinates change, and every Y stays as set elsewhere. Any
' other width leaves the layout unchanged.
Imports Tyro.Integ
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' theWidth is compared for exact equality, so a width such as 1360 or 1920 falls through both
    ''' branches and nothing moves. Every assignment reuses each control's current Y, so the
    ''' vertical layout must already be in place before this is called.
    ''' </summary>
    Public Sub resizeForTablet(ByVal theWidth As Integer)
        ' In the 1366 layout the right-hand cart column starts at X 1053. That is 86 pixels
        ' further right than in the 1280 branch (967), which matches the 86-pixel difference
        ' between the two screen widths.
        If (theWidth = 1366) Then
            Me.WindowState = FormWindowState.Maximized
            ' The panel width is 24 pixels less than the screen width, here and in the 1280 branch
            ' (1366 - 24 = 1342).
            xPanel_Main.Width = 1342

            ' Each Location is given as a Size whose first argument is the new X and whose second
            ' repeats the control's current Y, so only horizontal placement changes.
            panelEmailTop.Location = New Size(1053, panelEmailTop.Location.Y)
            lblCartEmpty.Location = New Size(1066, lblCartEmpty.Location.Y)
            dgCart.Location = New Size(1053, dgCart.Location.Y)

            ' The twelve delete buttons share one X, 209 pixels right of the cart grid's left edge
            ' (1262 - 1053). The 1280 branch keeps the same offset (1176 - 967).
            btn_delete_1.Location = New Size(1262, btn_delete_1.Location.Y)
            btn_delete_2.Location = New Size(1262, btn_delete_2.Location.Y)
            btn_delete_3.Location = New Size(1262, btn_delete_3.Location.Y)
            btn_delete_4.Location = New Size(1262, btn_delete_4.Location.Y)
            btn_delete_5.Location = New Size(1262, btn_delete_5.Location.Y)
            btn_delete_6.Location = New Size(1262, btn_delete_6.Location.Y)
            btn_delete_7.Location = New Size(1262, btn_delete_7.Location.Y)
            btn_delete_8.Location = New Size(1262, btn_delete_8.Location.Y)
            btn_delete_9.Location = New Size(1262, btn_delete_9.Location.Y)
            btn_delete_10.Location = New Size(1262, btn_delete_10.Location.Y)
            btn_delete_11.Location = New Size(1262, btn_delete_11.Location.Y)
            btn_delete_12.Location = New Size(1262, btn_delete_12.Location.Y)

            ' Unlike the absolute positions around them, these six buttons and btnDeleteItem are
            ' shifted 342 pixels from wherever they currently are, so the result depends on their
            ' starting X. A second call with 1366 moves them another 342, to 684 past where they
            ' began, while the fixed-X controls stay put.
            btn_print_half_way.Location = New Size(btn_print_half_way.Location.X + 342, btn_print_half_way.Location.Y)
            btnCash_2.Location = New Size(btnCash_2.Location.X + 342, btnCash_2.Location.Y)
            btnSendThenPay.Location = New Size(btnSendThenPay.Location.X + 342, btnSendThenPay.Location.Y)
            btnAppendTakeaway.Location = New Size(btnAppendTakeaway.Location.X + 342, btnAppendTakeaway.Location.Y)
            btnEftpos_2.Location = New Size(btnEftpos_2.Location.X + 342, btnEftpos_2.Location.Y)
            btnAccount_2.Location = New Size(btnAccount_2.Location.X + 342, btnAccount_2.Location.Y)

            ' The label offsets are measured from the cart's left edge: 1063 and 1137 sit 10 and
            ' 84 pixels inside it, and lblLastOrder sits 173 pixels inside it. The 1280 branch
            ' uses the same offsets from 967.
            lblTot.Location = New Size(1063, lblTot.Location.Y)
            lblTotal.Location = New Size(1137, lblTotal.Location.Y)
            lblLastOrder.Location = New Size(1226, lblLastOrder.Location.Y)
            lblLastOrderTotal.Location = New Size(1287, lblLastOrderTotal.Location.Y)

            ' The bottom-right panel and the delivery, customer and reprint buttons sit left of
            ' the cart column. Each X here is exactly 86 more than its 1280 counterpart, for
            ' example 792 against 706.
            pnlBottomRight.Location = New Size(792, pnlBottomRight.Location.Y)
            ' btnDeleteItem is the seventh control moved relative to its current X rather than to
            ' an absolute one.
            btnDeleteItem.Location = New Size(btnDeleteItem.Location.X + 342, btnDeleteItem.Location.Y)
            btnDelivery.Location = New Size(800, btnDelivery.Location.Y)
            btnMyCustomer.Location = New Size(869, btnMyCustomer.Location.Y)
            btnReprint.Location = New Size(984, btnReprint.Location.Y)

            Dim btn As Button
            btn = New Button()
            'Buttons
            For x = 1 To 35
                ' Each index is mapped to a fixed button and reassigned to btn. The column within
                ' a row of five is (x - 1) Mod 5: column 0 (x = 1, 6, 11, ... 31) keeps its
                ' current X, and columns 1 to 4 go to 316, 499, 682 and 865. Columns are 183
                ' pixels apart, which is the 182-pixel width set below plus a 1-pixel gap (316 +
                ' 183 = 499).
                If x = 1 Then
                    btn = btn_pro_1
                ElseIf x = 2 Then
                    btn = btn_pro_2
                    btn.Location = New Size(316, btn.Location.Y)
                ElseIf x = 3 Then
                    btn = btn_pro_3
                    btn.Location = New Size(499, btn.Location.Y)
                ElseIf x = 4 Then
                    btn = btn_pro_4
                    btn.Location = New Size(682, btn.Location.Y)
                ElseIf x = 5 Then
                    btn = btn_pro_5
                    btn.Location = New Size(865, btn.Location.Y)
                ElseIf x = 6 Then
                    btn = btn_pro_6
                ElseIf x = 7 Then
                    btn = btn_pro_7
                    btn.Location = New Size(316, btn.Location.Y)
                ElseIf x = 8 Then
                    btn = btn_pro_8
                    btn.Location = New Size(499, btn.Location.Y)
                ElseIf x = 9 Then
                    btn = btn_pro_9
                    btn.Location = New Size(682, btn.Location.Y)
                ElseIf x = 10 Then
                    btn = btn_pro_10
                    btn.Location = New Size(865, btn.Location.Y)
                ElseIf x = 11 Then
                    btn = btn_pro_11
                ElseIf x = 12 Then
                    btn = btn_pro_12
                    btn.Location = New Size(316, btn.Location.Y)
                ElseIf x = 13 Then
                    btn = btn_pro_13
                    btn.Location = New Size(499, btn.Location.Y)
                ElseIf x = 14 Then
                    btn = btn_pro_14
                    btn.Location = New Size(682, btn.Location.Y)
                ElseIf x = 15 Then
                    btn = btn_pro_15
                    btn.Location = New Size(865, btn.Location.Y)
                ElseIf x = 16 Then
                    btn = btn_pro_16
                ElseIf x = 17 Then
                    btn = btn_pro_17
                    btn.Location = New Size(316, btn.Location.Y)
                ElseIf x = 18 Then
                    btn = btn_pro_18
                    btn.Location = New Size(499, btn.Location.Y)
                ElseIf x = 19 Then
                    btn = btn_pro_19
                    btn.Location = New Size(682, btn.Location.Y)
                ElseIf x = 20 Then
                    btn = btn_pro_20
                    btn.Location = New Size(865, btn.Location.Y)
                ElseIf x = 21 Then
                    btn = btn_pro_21
                ElseIf x = 22 Then
                    btn = btn_pro_22
                    btn.Location = New Size(316, btn.Location.Y)
                ElseIf x = 23 Then
                    btn = btn_pro_23
                    btn.Location = New Size(499, btn.Location.Y)
                ElseIf x = 24 Then
                    btn = btn_pro_24
                    btn.Location = New Size(682, btn.Location.Y)
                ElseIf x = 25 Then
                    btn = btn_pro_25
                    btn.Location = New Size(865, btn.Location.Y)
                ElseIf x = 26 Then
                    btn = btn_pro_26
                ElseIf x = 27 Then
                    btn = btn_pro_27
                    btn.Location = New Size(316, btn.Location.Y)
                ElseIf x = 28 Then
                    btn = btn_pro_28
                    btn.Location = New Size(499, btn.Location.Y)
                ElseIf x = 29 Then
                    btn = btn_pro_29
                    btn.Location = New Size(682, btn.Location.Y)
                ElseIf x = 30 Then
                    btn = btn_pro_30
                    btn.Location = New Size(865, btn.Location.Y)
                ElseIf x = 31 Then
                    btn = btn_pro_31
                ElseIf x = 32 Then
                    btn = btn_pro_32
                    btn.Location = New Size(316, btn.Location.Y)
                ElseIf x = 33 Then
                    btn = btn_pro_33
                    btn.Location = New Size(499, btn.Location.Y)
                ElseIf x = 34 Then
                    btn = btn_pro_34
                    btn.Location = New Size(682, btn.Location.Y)
                ElseIf x = 35 Then
                    btn = btn_pro_35
                    btn.Location = New Size(865, btn.Location.Y)
                End If
                ' At this width every product button is 182 wide. The fifth column then ends at
                ' 865 + 182 = 1047, six pixels short of the cart grid at 1053.
                btn.Width = 182
            Next

        ElseIf (theWidth = 1280) Then
            ' The 1280 branch has the same structure, but every control here gets an absolute X,
            ' so repeated calls with 1280 give the same layout each time.
            Me.WindowState = FormWindowState.Maximized

            ' 1256 is again the screen width minus 24.
            xPanel_Main.Width = 1256

            panelEmailTop.Location = New Size(967, panelEmailTop.Location.Y)
            lblCartEmpty.Location = New Size(980, lblCartEmpty.Location.Y)
            dgCart.Location = New Size(967, dgCart.Location.Y)

            btn_delete_1.Location = New Size(1176, btn_delete_1.Location.Y)
            btn_delete_2.Location = New Size(1176, btn_delete_2.Location.Y)
            btn_delete_3.Location = New Size(1176, btn_delete_3.Location.Y)
            btn_delete_4.Location = New Size(1176, btn_delete_4.Location.Y)
            btn_delete_5.Location = New Size(1176, btn_delete_5.Location.Y)
            btn_delete_6.Location = New Size(1176, btn_delete_6.Location.Y)
            btn_delete_7.Location = New Size(1176, btn_delete_7.Location.Y)
            btn_delete_8.Location = New Size(1176, btn_delete_8.Location.Y)
            btn_delete_9.Location = New Size(1176, btn_delete_9.Location.Y)
            btn_delete_10.Location = New Size(1176, btn_delete_10.Location.Y)
            btn_delete_11.Location = New Size(1176, btn_delete_11.Location.Y)
            btn_delete_12.Location = New Size(1176, btn_delete_12.Location.Y)

            ' Unlike in the 1366 branch, the payment buttons use fixed positions here. btnCash_2
            ' and btnSendThenPay line up with the cart grid's left edge at 967, as does
            ' btnDeleteItem below.
            btn_print_half_way.Location = New Size(1163, btn_print_half_way.Location.Y)
            btnCash_2.Location = New Size(967, btnCash_2.Location.Y)
            btnSendThenPay.Location = New Size(967, btnSendThenPay.Location.Y)
            btnAppendTakeaway.Location = New Size(1063, btnAppendTakeaway.Location.Y)
            btnEftpos_2.Location = New Size(1075, btnEftpos_2.Location.Y)
            btnAccount_2.Location = New Size(1142, btnAccount_2.Location.Y)

            lblTot.Location = New Size(977, lblTot.Location.Y)
            lblTotal.Location = New Size(1051, lblTotal.Location.Y)
            lblLastOrder.Location = New Size(1140, lblLastOrder.Location.Y)
            lblLastOrderTotal.Location = New Size(1201, lblLastOrderTotal.Location.Y)

            pnlBottomRight.Location = New Size(706, pnlBottomRight.Location.Y)
            btnDeleteItem.Location = New Size(967, btnDeleteItem.Location.Y)
            ' The delivery, customer and reprint buttons keep the 1366 spacing, 69 and 115 pixels
            ' apart (714, 783, 898 against 800, 869, 984), shifted 86 pixels left.
            btnDelivery.Location = New Size(714, btnDelivery.Location.Y)
            btnMyCustomer.Location = New Size(783, btnMyCustomer.Location.Y)
            btnReprint.Location = New Size(898, btnReprint.Location.Y)

            Dim btn As Button
            btn = New Button()
            'Buttons
            For x = 1 To 35
                ' The product grid X positions are identical to the 1366 branch; only the fifth
                ' column's width differs below.
                If x = 1 Then
                    btn = btn_pro_1
                ElseIf x = 2 Then
                    btn = btn_pro_2
                    btn.Location = New Size(316, btn.Location.Y)
                ElseIf x = 3 Then
                    btn = btn_pro_3
                    btn.Location = New Size(499, btn.Location.Y)
                ElseIf x = 4 Then
                    btn = btn_pro_4
                    btn.Location = New Size(682, btn.Location.Y)
                ElseIf x = 5 Then
                    btn = btn_pro_5
                    btn.Location = New Size(865, btn.Location.Y)
                ElseIf x = 6 Then
                    btn = btn_pro_6
                ElseIf x = 7 Then
                    btn = btn_pro_7
                    btn.Location = New Size(316, btn.Location.Y)
                ElseIf x = 8 Then
                    btn = btn_pro_8
                    btn.Location = New Size(499, btn.Location.Y)
                ElseIf x = 9 Then
                    btn = btn_pro_9
                    btn.Location = New Size(682, btn.Location.Y)
                ElseIf x = 10 Then
                    btn = btn_pro_10
                    btn.Location = New Size(865, btn.Location.Y)
                ElseIf x = 11 Then
                    btn = btn_pro_11
                ElseIf x = 12 Then
                    btn = btn_pro_12
                    btn.Location = New Size(316, btn.Location.Y)
                ElseIf x = 13 Then
                    btn = btn_pro_13
                    btn.Location = New Size(499, btn.Location.Y)
                ElseIf x = 14 Then
                    btn = btn_pro_14
                    btn.Location = New Size(682, btn.Location.Y)
                ElseIf x = 15 Then
                    btn = btn_pro_15
                    btn.Location = New Size(865, btn.Location.Y)
                ElseIf x = 16 Then
                    btn = btn_pro_16
                ElseIf x = 17 Then
                    btn = btn_pro_17
                    btn.Location = New Size(316, btn.Location.Y)
                ElseIf x = 18 Then
                    btn = btn_pro_18
                    btn.Location = New Size(499, btn.Location.Y)
                ElseIf x = 19 Then
                    btn = btn_pro_19
                    btn.Location = New Size(682, btn.Location.Y)
                ElseIf x = 20 Then
                    btn = btn_pro_20
                    btn.Location = New Size(865, btn.Location.Y)
                ElseIf x = 21 Then
                    btn = btn_pro_21
                ElseIf x = 22 Then
                    btn = btn_pro_22
                    btn.Location = New Size(316, btn.Location.Y)
                ElseIf x = 23 Then
                    btn = btn_pro_23
                    btn.Location = New Size(499, btn.Location.Y)
                ElseIf x = 24 Then
                    btn = btn_pro_24
                    btn.Location = New Size(682, btn.Location.Y)
                ElseIf x = 25 Then
                    btn = btn_pro_25
                    btn.Location = New Size(865, btn.Location.Y)
                ElseIf x = 26 Then
                    btn = btn_pro_26
                ElseIf x = 27 Then
                    btn = btn_pro_27
                    btn.Location = New Size(316, btn.Location.Y)
                ElseIf x = 28 Then
                    btn = btn_pro_28
                    btn.Location = New Size(499, btn.Location.Y)
                ElseIf x = 29 Then
                    btn = btn_pro_29
                    btn.Location = New Size(682, btn.Location.Y)
                ElseIf x = 30 Then
                    btn = btn_pro_30
                    btn.Location = New Size(865, btn.Location.Y)
                ElseIf x = 31 Then
                    btn = btn_pro_31
                ElseIf x = 32 Then
                    btn = btn_pro_32
                    btn.Location = New Size(316, btn.Location.Y)
                ElseIf x = 33 Then
                    btn = btn_pro_33
                    btn.Location = New Size(499, btn.Location.Y)
                ElseIf x = 34 Then
                    btn = btn_pro_34
                    btn.Location = New Size(682, btn.Location.Y)
                ElseIf x = 35 Then
                    btn = btn_pro_35
                    btn.Location = New Size(865, btn.Location.Y)
                End If
                ' The fifth-column buttons (x divisible by 5) are narrowed to 96. At 182 they
                ' would end at 865 + 182 = 1047 and overlap the cart grid, which now starts at
                ' 967. At 96 they end at 961, six pixels clear, and the other four columns keep
                ' 182.
                If x = 5 Or x = 10 Or x = 15 Or x = 20 Or x = 25 Or x = 30 Or x = 35 Then
                    btn.Width = 96
                Else
                    btn.Width = 182
                End If
            Next
        End If

    End Sub

End Class
