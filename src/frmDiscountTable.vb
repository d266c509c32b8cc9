Imports jalraTix.DTO.Order

''' <summary>
''' Discounts the whole of the selected table, by an amount or a percentage of its total. The
''' discount is spread over the table's orders and noted on the first, as the loyalty discount is.
''' </summary>
Public Class frmDiscountTable

    ''' <summary>
    ''' The keypad digits as text, read with Val, so an empty entry counts as 0; btn_Click accepts
    ''' only one decimal point.
    ''' </summary>
    Dim theLabel As String = ""

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmDiscountTable_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        theLabel = ""
        lblCaption.Text = "Discount for Table: " & frmMain.getTableName(frmMain.TableTakeawaySelected)
        lblAmount.Text = "0"
        btnOK.Select()
    End Sub

    Private Sub btn_Click(sender As System.Object, e As System.EventArgs) Handles btn_0.Click, btn_1.Click, btn_2.Click, btn_3.Click, btn_4.Click, btn_5.Click, btn_6.Click, btn_7.Click, btn_8.Click, btn_9.Click, btn_Dot.Click
        If sender.Text = "." And theLabel.Contains(".") Then Exit Sub
        theLabel = theLabel + sender.Text
        lblAmount.Text = theLabel
    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        theLabel = ""
        lblAmount.Text = "0"
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' The typed number is an amount: "15" takes 15.00 off and is noted as that amount in
        ' currency text.
        applyDiscount(Val(theLabel), String.Format("{0:C}", Val(theLabel)))
    End Sub

    Private Sub btnPercent_Click(sender As System.Object, e As System.EventArgs) Handles btnPercent.Click
        ' The percentage is of the table's current total: 10 on a total of 80.00 takes 8.00 off
        ' and is noted as "10%".
        Dim orderTotal As Double = frmMain.getTableTotal(frmMain.TableTakeawaySelected, "")
        applyDiscount(orderTotal * Val(theLabel) / 100, Val(theLabel) & "%")
    End Sub

    Sub applyDiscount(ByVal discount As Double, ByVal theText As String)
        ' A zero or empty entry writes nothing and only closes the form.
        If discount > 0 Then
            Dim orderDAO As New DAO.Order.orderDAOImpl()
            Dim orderDTO As New List(Of paymentRestaurantDTO)()
            orderDTO = orderDAO.getRestaurantTotalOrder("TABLE: " & frmMain.getTableName(frmMain.TableTakeawaySelected), 0)

            ' Each order keeps at least 1.00 of its total, as with the loyalty discount.
            For i = 0 To orderDTO.Count - 1
                ' Orders of 10.00 and 30.00 with 15.00 off: the first takes 9.00, leaving 6.00,
                ' which the second takes whole, ending the loop. Any remainder after the last
                ' order is not applied.
                If orderDTO.Item(i).orderTotalProperty - 1 > discount Then
                    orderDAO.addDiscountToOrder(orderDTO.Item(i).OrderIDProperty, discount)
                    Exit For
                Else
                    orderDAO.addDiscountToOrder(orderDTO.Item(i).OrderIDProperty, orderDTO.Item(i).orderTotalProperty - 1)
                    discount = discount - (orderDTO.Item(i).orderTotalProperty - 1)
                End If
            Next

            If orderDTO.Count > 0 Then
                ' The note records the staff member and the discount as entered, so a percentage
                ' is noted as a percentage, not as the amount it came to.
                orderDAO.addOrderDiscountNote(orderDTO.Item(0).OrderIDProperty, "By: " & frmMain.theStaffName & ":: **Table Discount: " & theText & ".")
            End If
            ' Refreshes frmMain's table options so the reduced total shows once this form closes.
            frmMain.populateTableOptions()
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
