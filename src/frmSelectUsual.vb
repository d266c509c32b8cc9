''' <summary>
''' Lists a customer's usual orders. The caller (frmMain.popupUsuals) sets customerID and reads
''' usualOrderID afterwards: the order ID of the usual picked, 0 when none was picked.
''' </summary>
Public Class frmSelectUsual

    Public customerID As Integer
    ''' <summary>
    ''' Reset in Load, so a usual picked on an earlier showing is not returned after Cancel or
    ''' Escape.
    ''' </summary>
    Public usualOrderID As Integer

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmSelectUsual_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        usualOrderID = 0
        ' Disposing removes each old button from pnlList, so index 0 is always the next one to go.
        While pnlList.Controls.Count > 0
            pnlList.Controls(0).Dispose()
        End While

        Dim cusDao As New DAO.Customer.CustomerDAOImpl
        ' With no usuals for the customer the panel stays empty and only Cancel is left.
        Dim allUsuals As List(Of DTO.Customer.usualDTO) = cusDao.getAllUsuals(customerID)
        For i As Integer = 0 To allUsuals.Count - 1
            Dim theButton As New Button
            ' The button name uses the usual's own ID, while the Tag holds the order it was saved
            ' from; the Tag is what gets returned.
            theButton.Name = "btnUsual_" & allUsuals(i).IDProperty
            theButton.Text = allUsuals(i).t_nameProperty
            theButton.Tag = allUsuals(i).t_orderIDProperty
            theButton.Size = New Size(155, 80)
            theButton.FlatStyle = FlatStyle.Flat
            theButton.ForeColor = Color.White
            theButton.Font = New Font("Segoe UI", 11.25!)
            ' Off so an ampersand in a usual's name is shown rather than taken as a shortcut key.
            theButton.UseMnemonic = False
            AddHandler theButton.Click, AddressOf usual_Click
            pnlList.Controls.Add(theButton)
        Next
        btnCancel.Select()
    End Sub

    Private Sub usual_Click(sender As System.Object, e As System.EventArgs)
        ' The Tag holds the order ID, so CInt gives the value the caller reads.
        usualOrderID = CInt(CType(sender, Button).Tag)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
