Public Class frmDiscountNote
    ''This form only has one text box, for the typing off a discount note so that the discount given out is visible in the report we print.
    ''It would be a poor verification which blocks or prevents the user from proceeding with a discount without typing a reason for it, so no verification
    ''is carried out and the discount can be passed without any note whatsoever.
    Public Sub me_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ''Close the form when you press the ESC key
        If e.KeyChar = Chr(27) Then
            ' Only Save sets discountNote, so Escape leaves it unchanged.
            e.Handled = True
            Call Me.Close()
        End If
    End Sub

    Private Sub t_name_GotFocus(sender As Object, e As System.EventArgs) Handles t_name.GotFocus
        ' Change background color to blue.
        t_name.BackColor = Color.FromArgb(0, 173, 238)
        ' Select Highlight text in textbox.
        t_name.SelectAll()
    End Sub

    Private Sub t_name_LostFocus(sender As Object, e As System.EventArgs) Handles t_name.LostFocus
        ' Change background color back to grey.
        t_name.BackColor = Color.FromArgb(135, 135, 135)
    End Sub
    Private Sub frmUsual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A rate of 10 fills in "**Loyalty - <customer> : 10%.".
        If (frmMain.customerDiscount > 0) Then
            Me.t_name.Text = "**Loyalty - " & frmMain.btnMyCustomer.Text.Trim & " : " & frmMain.customerDiscount & "%."
        End If
        t_name.Select()
    End Sub
    Private Sub t_name_Click(sender As Object, e As EventArgs) Handles t_name.Click
        Dim strLabel As String = "DISCOUNT REASON:"
        Dim tempTextbox As New TextBox
        ' This is the same object as t_name, so the keyboard result is written to the real box.
        tempTextbox = t_name
        Me.Hide()
        frmKeyboard.theLabel = strLabel
        frmKeyboard.theText = tempTextbox.Text
        frmKeyboard.ShowDialog()
        tempTextbox.Text = frmKeyboard.t_information.Text
        tempTextbox.Select()
        ' GotFocus selects all the text. Right arrow clears that selection and leaves the caret at
        ' the end.
        SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub
    Private Sub btnPrintReport_Click(sender As System.Object, e As System.EventArgs) Handles btnPrintReport.Click
        ' The box is multiline, so line breaks are removed here. Single quotes are doubled, which
        ' is the escape for a quote inside a single-quoted literal.
        frmMain.discountNote = Me.t_name.Text.Replace(vbCrLf, "").Replace("'", "''")
        Me.Close()
    End Sub
End Class
