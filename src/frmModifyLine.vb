''' <summary>
''' New quantity for a line already sent. The caller sets currentQty and reads
''' frmMain.modifyQuantity after close: the quantity chosen, 0 to remove the line, or -1 when
''' nothing is to change.
''' </summary>
Public Class frmModifyLine

    Public currentQty As Integer
    Dim theLabel As String = ""

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmModifyLine_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        frmMain.modifyQuantity = -1
        theLabel = ""
        lblCaption.Text = "Quantity now: " & currentQty & ", new:"
        lblAmount.Text = currentQty
        btnOK.Select()
    End Sub

    Private Sub btn_Click(sender As System.Object, e As System.EventArgs) Handles btn_0.Click, btn_1.Click, btn_2.Click, btn_3.Click, btn_4.Click, btn_5.Click, btn_6.Click, btn_7.Click, btn_8.Click, btn_9.Click
        If theLabel.Length < 3 Then theLabel = theLabel + sender.Text
        lblAmount.Text = CInt(Val(theLabel))
    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        theLabel = ""
        lblAmount.Text = "0"
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' OK with nothing typed keeps the current quantity, which the caller treats as no change.
        frmMain.modifyQuantity = CInt(lblAmount.Text)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
