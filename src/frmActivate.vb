''' <summary>
''' Takes a serial key and has simplyTouchDAO.activateSoftware check it. checkIfTrial opens it
''' when the trial has expired; the Activate button (dontEnd = 1) opens it from the till.
''' </summary>
Public Class frmActivate

    ''' <summary>
    ''' 1 when opened from the running till: a successful activation then only closes the form.
    ''' 0 (the start-up expiry check) ends the program after a successful activation, so it
    ''' starts again under the new licence.
    ''' </summary>
    Public dontEnd As Integer

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmActivate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lblInformation.Text = "Please enter your serial key to activate Elrodex POS:"
        t_key.Text = ""
        t_key.Select()
    End Sub

    Private Sub t_key_Click(sender As System.Object, e As System.EventArgs) Handles t_key.Click
        frmKeyboard.theLabel = "SERIAL KEY:"
        frmKeyboard.theText = t_key.Text
        frmKeyboard.ShowDialog()
        t_key.Text = frmKeyboard.t_information.Text
    End Sub

    Private Sub btnActivate_Click(sender As System.Object, e As System.EventArgs) Handles btnActivate.Click
        Dim simplyTouchDAO As New DAO.simplyTouchForTakeaway.simplyTouchDAOImpl
        If simplyTouchDAO.activateSoftware(t_key.Text.Trim, "") > 0 Then
            frmInformation.lblInformation.Text = "Thank you, Elrodex POS is now activated."
            frmInformation.ShowDialog()
            If dontEnd = 0 Then End
            Me.Close()
        Else
            lblInformation.Text = "This serial key is not valid." & vbNewLine & "Please contact Elrodex POS Systems (www.elrodex.example)."
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
