''' <summary>
''' Tip keypad. The caller reads theAmount after close; it is 0 when cancelled.
''' </summary>
Public Class frmTips

    Public theAmount As Double
    ''' <summary>
    ''' The raw keypad text, with no length limit.
    ''' </summary>
    Dim theLabel As String = ""

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            theAmount = 0
            Me.Close()
        End If
    End Sub

    Private Sub frmTips_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Reset on each load, so a tip from an earlier showing is never returned.
        theAmount = 0
        theLabel = ""
        makeDouble()
        btnOK.Select()
    End Sub

    Private Sub btn_Click(sender As System.Object, e As System.EventArgs) Handles btn_0.Click, btn_1.Click, btn_2.Click, btn_3.Click, btn_4.Click, btn_5.Click, btn_6.Click, btn_7.Click, btn_8.Click, btn_9.Click, btn_Dot.Click
        ' Only the first dot is kept.
        If sender.Text = "." And theLabel.Contains(".") Then Exit Sub
        ' Pressing 1, ., 5, 0 builds "1.50"; a leading dot gives ".5", which Val reads as 0.5.
        theLabel = theLabel + sender.Text
        makeDouble()
    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        theLabel = ""
        makeDouble()
    End Sub

    Sub makeDouble()
        ' Val reads the number up to the first character it can't use, and the display is
        ' formatted to the currency's decimals, while OK returns the full value, so "2.555" gives
        ' 2.555.
        lblAmount.Text = String.Format("{0:C}", Val(theLabel))
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' The typed text is converted once, at OK; an empty label gives 0.
        theAmount = Val(theLabel)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        theAmount = 0
        Me.Close()
    End Sub
End Class
