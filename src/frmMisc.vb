Public Class frmMisc

    Dim theLabel As String = ""

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape leaves frmMain.miscPrice at 0, so nothing is added.
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmMisc_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If pnlKeys.Controls.Count = 0 Then
            Dim keys() As String = {"7", "8", "9", "4", "5", "6", "1", "2", "3", "0", "."}
            For i As Integer = 0 To keys.Length - 1
                Dim key As New Button
                key.Name = "btn_" & keys(i)
                key.Text = keys(i)
                key.Location = New Point((i Mod 3) * 84, (i \ 3) * 74)
                key.Size = New Size(80, 70)
                key.FlatStyle = FlatStyle.Flat
                key.ForeColor = Color.White
                key.Font = New Font("Segoe UI", 18.0!)
                AddHandler key.Click, AddressOf key_Click
                pnlKeys.Controls.Add(key)
            Next
        End If
        theLabel = ""
        showPrice()
        btnOK.Select()
    End Sub

    Private Sub key_Click(sender As System.Object, e As System.EventArgs)
        Dim theKey As String = CType(sender, Button).Text
        ' Only the first dot is taken.
        If theKey = "." And theLabel.Contains(".") Then Exit Sub
        theLabel = theLabel + theKey
        showPrice()
    End Sub

    Private Sub showPrice()
        lblPrice.Text = String.Format("{0:C}", Val(theLabel))
    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        theLabel = ""
        showPrice()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' A price above 0 adds the line at that price; 0 (nothing entered, or cleared) adds nothing.
        frmMain.miscPrice = Val(theLabel)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' A negative price tells frmMain that Cancel was clicked: it adds the line with no extra.
        frmMain.miscPrice = -1
        Me.Close()
    End Sub
End Class
