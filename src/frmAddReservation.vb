Imports jalraTix.DAO.Customer

''' <summary>
''' The customer of a reservation: typed, or found with the customer search, which puts the
''' customer ID in t_customer_search. OK closes with DialogResult.OK; the caller reads t_name,
''' t_contact and t_email.
''' </summary>
Public Class frmAddReservation

    ''' <summary>
    ''' Cleared on Load and before each search; frmSearch fills it with the customer ID when a
    ''' customer is chosen, and it stays empty otherwise.
    ''' </summary>
    Public t_customer_search As String

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmAddReservation_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        t_customer_search = ""
        t_name.Text = ""
        t_contact.Text = ""
        t_email.Text = ""
        t_name.Select()
    End Sub

    Private Sub textBox_Click(sender As System.Object, e As System.EventArgs) Handles t_name.Click, t_contact.Click, t_email.Click
        Dim t As TextBox = sender
        ' The keyboard caption comes from the box's name after "t_", so t_contact shows
        ' "CONTACT:".
        frmKeyboard.theLabel = UCase(t.Name.Substring(2)) & ":"
        frmKeyboard.theText = t.Text
        frmKeyboard.ShowDialog()
        t.Text = frmKeyboard.t_information.Text
    End Sub

    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        t_customer_search = ""
        frmSearch.isCustomerReservation = 1
        frmSearch.ShowDialog()

        If t_customer_search <> "" Then
            Dim customerDAO As New CustomerDAOImpl
            ' Looks up by "customer ID" and uses only the first match; with no match the typed
            ' fields are left as they are.
            Dim found As List(Of DTO.Customer.customerDTO) = customerDAO.getCustomer(t_customer_search, "customer ID", 0, 0)
            If found.Count > 0 Then
                t_name.Text = found(0).t_customer_nameProperty
                t_contact.Text = found(0).t_mobileProperty
                ' The mobile is preferred; the phone number fills the contact only when the mobile
                ' is empty.
                If t_contact.Text = "" Then t_contact.Text = found(0).t_phoneProperty
                t_email.Text = found(0).t_emailProperty
            End If
        End If
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' A name of only spaces is refused, and the form stays open with DialogResult unset.
        If t_name.Text.Trim = "" Then
            frmInformation.lblInformation.Text = "Please enter the customer's name!"
            frmInformation.ShowDialog()
            Exit Sub
        End If
        ' frmFloorReservation copies the three fields only when the result is OK, so Cancel or
        ' Escape leaves its customer unchanged.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
