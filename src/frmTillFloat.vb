''' <summary>
''' Collects a till float amount and stores it in the shared tillFloat field. Input comes from
''' on-screen keypad buttons, which append digits and at most one decimal point to the text box, or
''' from typed keys filtered by Common.mainFunctions.checkIfNumberIsDouble. OK converts the text to
''' Double and closes the form. Cancel resets the value to zero and clears the box without closing,
''' and Escape closes without touching tillFloat. Because the field is Shared, callers read it after
''' the form closes, and it keeps its last value across instances.
''' </summary>
Public Class frmTillFloat
    ''' <summary>
    ''' Holds the last amount confirmed with OK, or 0 after Cancel, and outlives any one form
    ''' instance.
    ''' </summary>
    Public Shared tillFloat As Double

    Sub New()
        InitializeComponent()
    End Sub

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmMaintainClients_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The instance is disposed whenever it closes, so it cannot be shown again and each use
        ' needs a new one.
        Me.Dispose()
    End Sub

    Private Sub frmError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only ja-JP swaps the currency symbol; every other culture keeps the label text set in
        ' the designer.
        If Common.Constants.defaultCulture = "ja-JP" Then
            lblCurrency.Text = "¥"
        End If


        ' Focusing the box at load lets typing go straight in and triggers the GotFocus highlight.
        t_search_customer.Select()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' An empty box is treated as zero and written back, because CDbl throws on an empty
        ' string.
        If t_search_customer.Text = "" Then
            t_search_customer.Text = "0"
        End If
        ' For example, keypad presses 1, 2, ., 5 give "12.5", which becomes 12.5.
        tillFloat = CDbl(t_search_customer.Text)

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel leaves the form open so a new amount can be entered.
        tillFloat = 0
        t_search_customer.Text = ""
    End Sub

    Private Sub txtSerialKey_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles t_search_customer.GotFocus
        ' SelectAll makes the next typed characters replace the current amount rather than append
        ' to it.
        t_search_customer.BackColor = Color.FromArgb(0, 173, 238)
        t_search_customer.SelectAll()

    End Sub
    Private Sub txtSerialKey_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles t_search_customer.LostFocus
        t_search_customer.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub customer_KeyboardClick(sender As System.Object, e As System.EventArgs) Handles customer_Button1.Click, _
                                                                                               customer_Button31.Click, _
                                                                                               customer_Button32.Click, _
                                                                                               customer_Button33.Click, _
                                                                                               customer_Button34.Click, _
                                                                                               customer_Button35.Click, _
                                                                                               customer_Button36.Click, _
                                                                                               customer_Button37.Click, _
                                                                                               customer_Button38.Click, _
                                                                                               customer_Button39.Click, _
                                                                                               Button1.Click
        Dim button As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        ' A lone "0" is a placeholder: pressing 5 gives "5" rather than "05", while "." keeps it
        ' and gives "0.".
        If t_search_customer.Text = "0" Then
            If button.Text <> "." Then
                t_search_customer.Text = ""
            End If
        End If


        If button.Text = "0" Then
            t_search_customer.Text += "0"
        ElseIf button.Text = "1" Then
            t_search_customer.Text += "1"
        ElseIf button.Text = "2" Then
            t_search_customer.Text += "2"
        ElseIf button.Text = "3" Then
            t_search_customer.Text += "3"
        ElseIf button.Text = "4" Then
            t_search_customer.Text += "4"
        ElseIf button.Text = "5" Then
            t_search_customer.Text += "5"
        ElseIf button.Text = "6" Then
            t_search_customer.Text += "6"
        ElseIf button.Text = "7" Then
            t_search_customer.Text += "7"
        ElseIf button.Text = "8" Then
            t_search_customer.Text += "8"
        ElseIf button.Text = "9" Then
            t_search_customer.Text += "9"
        ElseIf button.Text = "." Then
            ' Only one decimal point is allowed, and a point pressed on an empty box produces
            ' "0.".
            If Not t_search_customer.Text.Contains(".") Then
                If t_search_customer.Text = "" Then
                    t_search_customer.Text = "0"
                End If
                t_search_customer.Text += "."
            End If
        End If

        ' Clicking a keypad button can take focus from the box and apply the grey LostFocus
        ' colour, so the highlight is restored here.
        t_search_customer.BackColor = Color.FromArgb(0, 173, 238)
    End Sub

    Private Sub t_search_customer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles t_search_customer.KeyPress
        Dim mainFunctions As New Common.mainFunctions
        ' Typed keys go through the shared numeric filter, which can mark a key handled to block
        ' it.
        mainFunctions.checkIfNumberIsDouble(sender, e)
    End Sub
End Class
