''' <summary>
''' Covers keypad. OK puts the count in frmMain.numberOfPeople; Cancel or an empty OK leaves it 0,
''' which btnCovers_Click does not save.
''' </summary>
Public Class frmNumberOfPeople

    ''' <summary>
    ''' Digits entered so far, at most three; OK reads this string, not lblAmount.
    ''' </summary>
    Dim theLabel As String = ""

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmNumberOfPeople_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        theLabel = ""
        lblAmount.Text = "0"
        ' Reset on every load, so closing without a positive count leaves 0 rather than the count
        ' from an earlier showing.
        frmMain.numberOfPeople = 0
        btnOK.Select()
    End Sub

    Private Sub btn_Click(sender As System.Object, e As System.EventArgs) Handles btn_0.Click, btn_1.Click, btn_2.Click, btn_3.Click, btn_4.Click, btn_5.Click, btn_6.Click, btn_7.Click, btn_8.Click, btn_9.Click
        ' Any further digit is ignored, so the count stays within 0 to 999; pressing 1, 2, 0, 5
        ' keeps "120".
        If theLabel.Length < 3 Then theLabel = theLabel + sender.Text
        ' Val then CInt drops leading zeros for display, so "007" shows as 7.
        lblAmount.Text = CInt(Val(theLabel))
    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        theLabel = ""
        lblAmount.Text = "0"
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' Entering only zeros, such as "00", also stores nothing and leaves the 0 from Load.
        If Val(theLabel) > 0 Then frmMain.numberOfPeople = CInt(Val(theLabel))
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
