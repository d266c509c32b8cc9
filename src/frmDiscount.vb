' Provides a keypad dialog for choosing a discount or surcharge amount on the current cart, with
' its result held in theAmount. Digit and dot buttons, or the matching keys, build the text in
' theLabel and parse it into theAmount. The percentage buttons instead compute the amount from
' orderTotal, which Load recomputes from the cart items that carry no product discount. The sign
' buttons only change colours, and OK reads the plus button's colour to decide whether to negate
' the amount before closing. Load also resets all entry state.
Imports System.Globalization

Public Class frmDiscount


    ''' <summary>
    ''' Result of the dialog. Cancel sets it to 0, OK negates it when plus is selected, and Escape
    ''' closes the form with the value unchanged.
    ''' </summary>
    Public theAmount As Double
    ''' <summary>
    ''' Counts dot presses; only the first one adds a "." to theLabel, and only Load resets the
    ''' count.
    ''' </summary>
    Dim DotEntered As Integer = 0
    Dim theLabel As String = ""
    ''' <summary>
    ''' Base for the percentage buttons, recomputed on every Load by getOrderTotalWithoutDiscount.
    ''' </summary>
    Public Shared orderTotal As Double
    ''' <summary>
    ''' When this equals 10 at Load, the 10% amount is applied and the form closes without user
    ''' input.
    ''' </summary>
    Public Shared doDiscount As Double
    Dim productDAO As DAO.Product.ProductDAOImpl = New DAO.Product.ProductDAOImpl

    Private Sub frmDiscount_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Every close, including by OK, Cancel or Escape, puts the sign buttons back to the minus
        ' colouring. OK negates the amount before this runs, so the reset does not change the
        ' result.
        btnMinus_Click(sender, e)
    End Sub

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub


    Private Sub frmMaintainClients_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then

        End If
       
    End Sub

    Private Sub btn_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_1.Click
        ' Appends the digit and re-parses the whole string. For example, "12" becomes "121" and
        ' theAmount becomes 121.
        theLabel = theLabel + "1"
        theAmount = CDbl(theLabel)
        makeDouble()
    End Sub

    Private Sub btn_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_2.Click
        theLabel = theLabel + "2"
        theAmount = CDbl(theLabel)
        makeDouble()
    End Sub

    Private Sub btn_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_3.Click
        theLabel = theLabel + "3"
        theAmount = CDbl(theLabel)
        makeDouble()
    End Sub

    Private Sub btn_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_4.Click
        theLabel = theLabel + "4"
        theAmount = CDbl(theLabel)
        makeDouble()
    End Sub

    Private Sub btn_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_5.Click
        theLabel = theLabel + "5"
        theAmount = CDbl(theLabel)
        makeDouble()
    End Sub

    Private Sub btn_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_6.Click
        theLabel = theLabel + "6"
        theAmount = CDbl(theLabel)
        makeDouble()
    End Sub

    Private Sub btn_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_7.Click
        theLabel = theLabel + "7"
        theAmount = CDbl(theLabel)
        makeDouble()
    End Sub

    Private Sub btn_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_8.Click
        theLabel = theLabel + "8"
        theAmount = CDbl(theLabel)
        makeDouble()
    End Sub

    Private Sub btn_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_9.Click
        theLabel = theLabel + "9"
        theAmount = CDbl(theLabel)
        makeDouble()
    End Sub

    Private Sub btn_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_0.Click
        theLabel = theLabel + "0"
        theAmount = CDbl(theLabel)
        makeDouble()
    End Sub


    Private Sub btn_Dot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Dot.Click
        DotEntered = DotEntered + 1

        ' After the first dot, further presses only refresh the label, so "1.2" can never become
        ' "1.2.".
        If (DotEntered = 1) Then
            theLabel = theLabel + "."
            ' A lone "." is not parsed. A trailing dot such as "12." parses to 12, so the amount
            ' changes only when the next digit arrives; any parse failure is ignored and the
            ' previous amount is kept.
            If theLabel <> "." Then
                Try
                    theAmount = CDbl(theLabel)
                Catch ex As Exception
                End Try
            End If
        End If

        makeDouble()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Compares against the colour that btnPlus_Click assigns, so the plus sign is detected
        ' purely by the button's colour.
        If btnPlus.BackColor = Color.FromArgb(243, 73, 74) Then
            theAmount = theAmount * -1
        End If

        Me.Close()
    End Sub

    Private Sub enterAmount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        orderTotal = getOrderTotalWithoutDiscount()
        DotEntered = 0
        theLabel = ""
        theAmount = 0
        makeDouble()
        btnOK.Select()

        ' Runs after the entry state is reset, so the automatic 10% amount starts from a clean
        ' state, and OK applies the sign currently selected by the colours.
        If doDiscount = 10 Then
            btn10_Click(sender, e)
            btnOK_Click(sender, e)
        End If

    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        theAmount = 0
        Me.Close()
    End Sub

    Public Sub makeDouble()
        ' Passing False ignores user overrides of the culture named by
        ' Common.Constants.defaultCulture, so the currency format follows that culture's defaults.
        Dim nfi As IFormatProvider = New System.Globalization.CultureInfo(Common.Constants.defaultCulture, False)
        lblAmount.Text = theAmount.ToString("c", nfi)

    End Sub

    Private Sub touchNumbers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Digit keys on the main row and on the numeric pad both act as the keypad buttons. Only
        ' the numeric-pad decimal key maps to the dot.
        If e.KeyCode = Keys.D1 Or e.KeyCode = Keys.NumPad1 Then
            btn_1_Click(sender, e)
        ElseIf e.KeyCode = Keys.D2 Or e.KeyCode = Keys.NumPad2 Then
            btn_2_Click(sender, e)
        ElseIf e.KeyCode = Keys.D3 Or e.KeyCode = Keys.NumPad3 Then
            btn_3_Click(sender, e)
        ElseIf e.KeyCode = Keys.D4 Or e.KeyCode = Keys.NumPad4 Then
            btn_4_Click(sender, e)
        ElseIf e.KeyCode = Keys.D5 Or e.KeyCode = Keys.NumPad5 Then
            btn_5_Click(sender, e)
        ElseIf e.KeyCode = Keys.D6 Or e.KeyCode = Keys.NumPad6 Then
            btn_6_Click(sender, e)
        ElseIf e.KeyCode = Keys.D7 Or e.KeyCode = Keys.NumPad7 Then
            btn_7_Click(sender, e)
        ElseIf e.KeyCode = Keys.D8 Or e.KeyCode = Keys.NumPad8 Then
            btn_8_Click(sender, e)
        ElseIf e.KeyCode = Keys.D9 Or e.KeyCode = Keys.NumPad9 Then
            btn_9_Click(sender, e)
        ElseIf e.KeyCode = Keys.D0 Or e.KeyCode = Keys.NumPad0 Then
            btn_0_Click(sender, e)
        ElseIf e.KeyCode = Keys.Decimal Then
            btn_Dot_Click(sender, e)
        End If

    End Sub


    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        ' Nothing changes when the eligible total is zero or negative. Otherwise (total × 1.01) −
        ' total is 1% of the total. The typed text is not cleared, so a later digit press appends
        ' to the old typed digits and replaces this amount.
        If orderTotal > 0 Then
            theAmount = (orderTotal * 1.01) - orderTotal
            makeDouble()
        End If
        

    End Sub

    Private Sub btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5.Click
        If orderTotal > 0 Then
            theAmount = (orderTotal * 1.05) - orderTotal
            makeDouble()
        End If


    End Sub

    Private Sub btn10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn10.Click
        If orderTotal > 0 Then
            ' For example, a total of 200 gives 220 − 200 = 20.
            theAmount = (orderTotal * 1.1) - orderTotal
            makeDouble()
        End If


    End Sub

    Private Sub btn15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn15.Click
        If orderTotal > 0 Then
            theAmount = (orderTotal * 1.15) - orderTotal
            makeDouble()
        End If


    End Sub

    Private Sub btn20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn20.Click
        If orderTotal > 0 Then
            theAmount = (orderTotal * 1.2) - orderTotal
            makeDouble()
        End If


    End Sub

    Private Sub btn25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn25.Click
        If orderTotal > 0 Then
            theAmount = (orderTotal * 1.25) - orderTotal
            makeDouble()
        End If


    End Sub

    Private Sub btn30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn30.Click
        If orderTotal > 0 Then
            theAmount = (orderTotal * 1.3) - orderTotal
            makeDouble()
        End If


    End Sub

    Private Sub btn35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn35.Click
        If orderTotal > 0 Then
            theAmount = (orderTotal * 1.35) - orderTotal
            makeDouble()
        End If


    End Sub

    Private Sub btn40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn40.Click
        If orderTotal > 0 Then
            theAmount = (orderTotal * 1.4) - orderTotal
            makeDouble()
        End If


    End Sub

    Private Sub btn50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn50.Click
        If orderTotal > 0 Then
            ' 50% of the total; for example, 80 gives 120 − 80 = 40.
            theAmount = (orderTotal * 1.5) - orderTotal
            makeDouble()
        End If


    End Sub

    'Function to check that a admin enters the password in order to 
    'run 1.reports or a cashier enters the report password to run the report
    'returns 1 if the person running the report is allowed to access the reports
    Public Function doCheckPassword() As Integer
        ' Stays 0 unless the admin flag is set or the entered password matches.
        Dim isallowed As Integer = 0

        If Common.Constants.isAdmin = 1 Then
            isallowed = 1

        Else


            ' When the stored report password equals this fixed literal, no prompt is shown and
            ' the result stays 0 for non-admins.
            If Common.Constants.reportPassword <> "54321" Then
                Dim adminPassWord As String = ""
                ' This form is hidden while the password form is shown modally, then shown again
                ' before that form's thePass is read.
                Me.Hide()
                frmAdminPass.ShowDialog()

                Me.Show()
                adminPassWord = frmAdminPass.thePass
                If Not adminPassWord = Common.Constants.reportPassword Then

                Else
                    isallowed = 1
                End If
            End If

        End If


        Return isallowed
    End Function

    Public Function getOrderTotalWithoutDiscount() As Double
        Dim total As Double
        Dim i As Integer
        ' Sums the line totals of cart items whose product is not discounted. For example, items
        ' of 30 and 20 where only the second is discounted give 30. An empty cart gives 0.
        For i = 0 To frmMain.cartDTO.Count - 1
            If productDAO.isProductDiscounted(CInt(frmMain.cartDTO.Item(i).t_productIDProperty)) = 0 Then
                total = total + frmMain.cartDTO.Item(i).t_totalProperty
            End If
        Next
        Return total
    End Function

    Private Sub btnMinus_Click(sender As Object, e As EventArgs) Handles btnMinus.Click
        ' This colour is the one btnOK_Click checks, so setting it here marks minus as the chosen
        ' sign.
        btnMinus.BackColor = Color.FromArgb(243, 73, 74)
        btnPlus.BackColor = Color.DimGray
    End Sub

    Private Sub btnPlus_Click(sender As Object, e As EventArgs) Handles btnPlus.Click
        ' Gives plus the colour that makes btnOK_Click negate the amount.
        btnPlus.BackColor = Color.FromArgb(243, 73, 74)
        btnMinus.BackColor = Color.DimGray
    End Sub
End Class
