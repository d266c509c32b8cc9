''' <summary>
''' Lists the open takeaway orders; the one picked is put in frmMain.doJoinTakeaway, which
''' frmMain leaves at 0 when the form is cancelled.
''' </summary>
Public Class frmAppendTakeaway

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmAppendTakeaway_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Dispose takes each button off the panel, so the count falls to 0; every Load rebuilds
        ' the list from the current open orders rather than adding to it.
        While pnlList.Controls.Count > 0
            pnlList.Controls(0).Dispose()
        End While

        Dim orderDAO As New DAO.Order.orderDAOImpl
        Dim openTakeaways As List(Of DTO.Order.openOrders) = orderDAO.getOpenTakeawayOrders()
        If openTakeaways.Count = 0 Then
            lblInformation.Text = "There are no open takeaway orders."
        Else
            lblInformation.Text = "Append to which takeaway?"
        End If
        For i As Integer = 0 To openTakeaways.Count - 1
            Dim theButton As New Button
            theButton.Name = "btnOrder_" & openTakeaways(i).OrderIDProperty
            ' Three lines: table name, order number and MinuteDifferenceProperty with " min";
            ' UseMnemonic is off so an ampersand in a name shows as written.
            theButton.Text = openTakeaways(i).TableNameProperty & vbCrLf & "Order " & openTakeaways(i).OrderIDProperty & vbCrLf & openTakeaways(i).MinuteDifferenceProperty & " min"
            ' The order ID is kept in Tag as well as in the name, and takeaway_Click reads it from
            ' Tag.
            theButton.Tag = openTakeaways(i).OrderIDProperty
            theButton.Size = New Size(155, 90)
            theButton.FlatStyle = FlatStyle.Flat
            theButton.ForeColor = Color.White
            theButton.Font = New Font("Segoe UI", 11.25!)
            theButton.UseMnemonic = False
            AddHandler theButton.Click, AddressOf takeaway_Click
            pnlList.Controls.Add(theButton)
        Next
        btnCancel.Select()
    End Sub

    Private Sub takeaway_Click(sender As System.Object, e As System.EventArgs)
        ' Only a picked order sets doJoinTakeaway; Cancel and Escape leave it as frmMain set it.
        frmMain.doJoinTakeaway = CInt(CType(sender, Button).Tag)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
