''' <summary>
''' Offered after a sale to a known customer: saves the order under a name as one of the
''' customer's usual orders.
''' </summary>
Public Class frmUsual

    ''' <summary>
    ''' Used only in the prompt text.
    ''' </summary>
    Public customerName As String
    Public customerID As Integer
    ''' <summary>
    ''' The order that is saved under the name as the customer's usual.
    ''' </summary>
    Public orderID As Integer

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmUsual_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lblInformation.Text = "Save this order as a usual for " & customerName & "?" & vbNewLine & "Name:"
        t_name.Text = ""
        ' The focus starts in the name box; clicking it opens the on-screen keyboard.
        t_name.Select()
    End Sub

    Private Sub t_name_Click(sender As System.Object, e As System.EventArgs) Handles t_name.Click
        frmKeyboard.theLabel = "USUAL NAME:"
        frmKeyboard.theText = t_name.Text
        frmKeyboard.ShowDialog()
        t_name.Text = frmKeyboard.t_information.Text
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Dim usualName As String = t_name.Text.Trim
        ' A blank or spaces-only name is refused: the prompt is rewritten in place and the form
        ' stays open.
        If usualName = "" Then
            lblInformation.Text = "Please enter a name for this usual order:"
            Exit Sub
        End If

        Dim cusDao As New DAO.Customer.CustomerDAOImpl
        ' The trimmed name is checked for this customer only; a count above 0 means the customer
        ' already has it, so the form never saves a name checkUsualName reports.
        If cusDao.checkUsualName(customerID, usualName) > 0 Then
            lblInformation.Text = customerName & " already has a usual named """ & usualName & """." & vbNewLine & "Please enter another name:"
            Exit Sub
        End If
        ' Its result is not checked; the form closes after the call.
        cusDao.saveUsual(customerID, orderID, usualName)
        Me.Close()
    End Sub

    Private Sub btnNo_Click(sender As System.Object, e As System.EventArgs) Handles btnNo.Click
        ' Closes without saving anything.
        Me.Close()
    End Sub
End Class
