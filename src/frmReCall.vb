''' <summary>
''' Lists the tables paid most recently; Re-Open makes the selected invoice open again so the
''' table shows on the floor plan.
''' </summary>
Public Class frmReCall

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmReCall_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim orderDAO As New DAO.Order.orderDAOImpl
        dgTables.DataSource = orderDAO.getLastPaidTables()
    End Sub

    Private Sub btnReOpen_Click(sender As System.Object, e As System.EventArgs) Handles btnReOpen.Click
        If dgTables.Rows.IndexOf(dgTables.CurrentRow) > -1 Then
            Dim orderDAO As New DAO.Order.orderDAOImpl
            ' Column 0 holds the invoice (order) ID.
            If orderDAO.reOpenInvoice(dgTables.CurrentRow.Cells(0).Value) > 0 Then
                frmInformation.lblInformation.Text = "Invoice " & dgTables.CurrentRow.Cells(0).Value & " is open again!"
            Else
                frmInformation.lblInformation.Text = "This invoice could not be re-opened!"
            End If
            Me.Hide()
            frmInformation.ShowDialog()
            Me.Close()
        End If
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
