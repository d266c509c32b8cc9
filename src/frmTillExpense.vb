Imports jalraTix.DAO.simplyTouchForTakeaway

''' <summary>
''' Records money taken from the till for an expense, or as wages when Wages payout is ticked.
''' </summary>
Public Class frmTillExpense

    ''' <summary>
    ''' An instance used here only to filter the keys typed into t_total.
    ''' </summary>
    Dim mainFunctions As New jalraTix.Common.mainFunctions

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmTillExpense_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        t_total.Text = ""
        t_notes.Text = ""
        chkWages.Checked = False
        t_total.Select()
    End Sub

    Private Sub t_total_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles t_total.KeyPress
        ' Only filters keys typed into the box; text set from the on-screen keyboard in
        ' textBox_Click skips this check, so btnSave_Click reads the amount through Val, which
        ' takes the leading number (Val("12abc") is 12) and gives 0 for text without one.
        mainFunctions.checkIfNumberIsDouble(sender, e)
    End Sub

    Private Sub textBox_Click(sender As System.Object, e As System.EventArgs) Handles t_total.Click, t_notes.Click
        Dim t As TextBox = sender
        ' The name without its "t_" prefix becomes the prompt: t_total gives "TOTAL:".
        frmKeyboard.theLabel = UCase(t.Name.Substring(2)) & ":"
        frmKeyboard.theText = t.Text
        frmKeyboard.ShowDialog()
        ' The box takes whatever the keyboard holds when it closes.
        t.Text = frmKeyboard.t_information.Text
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' The amount must be above zero and the notes not blank, so "0", "-5" or spaces-only notes
        ' are refused.
        If Val(t_total.Text) <= 0 Or t_notes.Text.Trim = "" Then
            frmInformation.lblInformation.Text = "Please enter the amount and what it was for!"
            frmInformation.ShowDialog()
            Exit Sub
        End If

        Dim wages As Integer = 0
        If chkWages.Checked Then wages = 1

        Dim dao As New simplyTouchDAOImpl
        ' A result above 0 counts as saved and closes the form; otherwise the entries stay in
        ' place so the user can try again.
        If dao.insertTillExpense(frmMain.theStaffName, t_notes.Text, Val(t_total.Text), wages) > 0 Then
            Me.Close()
        Else
            frmError.lblError.Text = "The expense could not be saved!"
            frmError.ShowDialog()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
