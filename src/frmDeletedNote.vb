''' <summary>
''' Collects a free-text reason and, on confirmation, hands it to frmSearch.deletedNote. Clicking
''' the text box hides this form and opens frmKeyboard modally with the current text, then copies
''' the keyboard's result back. The box also changes colour to show when it has focus.
''' </summary>
Public Class frmDeletedNote

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            'change the keychar value to nothing
            e.Handled = True
            'close detail form
            Me.Close()
        End If
    End Sub

    Private Sub t_name_GotFocus(sender As System.Object, e As System.EventArgs) Handles t_name.GotFocus
        ' Blue marks the box while it has focus, and LostFocus restores grey.
        t_name.BackColor = System.Drawing.Color.FromArgb(0, 173, 238)
        t_name.SelectAll()
    End Sub

    Private Sub t_name_LostFocus(sender As System.Object, e As System.EventArgs) Handles t_name.LostFocus
        t_name.BackColor = System.Drawing.Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub frmUsual_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Clearing on load means the form opens with an empty reason each time it is shown.
        t_name.Text = ""
        t_name.Select()
    End Sub

    Private Sub t_name_Click(sender As System.Object, e As System.EventArgs) Handles t_name.Click
        Dim theLabel As String
        Dim oTextbox As Windows.Forms.TextBox
        theLabel = "REASON:"
        oTextbox = New Windows.Forms.TextBox
        oTextbox = t_name
        Me.Hide()
        ' The label and current text are set before ShowDialog so the keyboard opens pre-filled;
        ' ShowDialog blocks until it closes, so the read after it gets the final text.
        frmKeyboard.theLabel = theLabel
        frmKeyboard.theText = oTextbox.Text
        frmKeyboard.ShowDialog()
        oTextbox.Text = frmKeyboard.t_information.Text
        oTextbox.Select()
        ' Select triggers GotFocus, which selects all the text, and the Right key then collapses
        ' that selection so the caret sits at the end.
        SendKeys.Send("{RIGHT}")
        Me.Show()
    End Sub

    Private Sub btnPrintReport_Click(sender As System.Object, e As System.EventArgs) Handles btnPrintReport.Click
        ' Line breaks become spaces and single quotes are doubled, as in SQL string literals, so
        ' "it's" becomes "it''s" (recordDeleteLog stores it as typed).
        frmSearch.deletedNote = t_name.Text.Replace(Chr(13) + Chr(10), " ").Replace("'", "''")
        Me.Close()
    End Sub
End Class
