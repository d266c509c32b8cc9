Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports CrystalDecisions.Windows.Forms
Imports Microsoft.Win32
Imports System.Data.SqlClient

Public Class frmAdminPass
    ''' <summary>
    ''' Cleared on load and cancel, and set to the entered text on OK or a finished scan, so it
    ''' holds the result after the form is closed; being Shared, it can be read without the form
    ''' instance.
    ''' </summary>
    Public Shared thePass As String
    ''' <summary>
    ''' Characters gathered since the last % prefix, copied into the text box as they arrive.
    ''' </summary>
    Dim barcodeData As String
    ''' <summary>
    ''' Is 1 while a scan is between its % prefix and the closing Enter, and 0 otherwise.
    ''' </summary>
    Dim barcodeFlag = CInt(0)

    Public Sub me_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        ElseIf e.KeyChar = Chr(Keys.Enter) Then
            ' Enter submits only when the text box has focus, by way of the OK handler.
            If t_search_customer.Focused Then
                Call btnOK_Click(sender, e)
            End If
        End If
        ' Check if a barcode is being scanned...
        Try
            ' A % starts a scan and empties the buffer. For example, the keys %, 1, 2, 3, Enter
            ' fill the box with "123", then set thePass to "123" and close the form.
            If e.KeyChar.ToString = "%" Then
                barcodeData = ""
                barcodeFlag = CInt(1)
            ElseIf CBool(e.KeyChar = Chr(Keys.Enter)) And barcodeFlag = CInt(1) Then
                barcodeFlag = CInt(0)
                e.Handled = True
                If Not barcodeData = "" Then
                    enterKeyPressed()
                End If
            End If
        Catch ex As Exception

        End Try
        ' We are scanning something
        If barcodeFlag = CInt(1) Then
            ' The % itself is never stored. Handled is set for every key during a scan, so the
            ' text box shows only what is copied from barcodeData.
            If Not e.KeyChar.ToString.Equals("%") Then
                ' Check if we are currently gathering data or if we just detected the end flag 
                barcodeData &= e.KeyChar.ToString
                t_search_customer.Text = barcodeData
            End If
            e.Handled = True
        End If
    End Sub
    
    Private Sub frmMaintainClients_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    '#############################################
    '#############################################
    '#############################################
    Private Sub frmError_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clears any result left from an earlier showing, before the user enters anything.
        thePass = ""

        ' Starts with focus in the text box, so typed keys and Enter go to it.
        t_search_customer.Select()
    End Sub

    Public Sub enterKeyPressed()
        barcodeFlag = CInt(0)


        ' The text box, not the buffer, supplies the result. The buffer only decides whether
        ' anything was scanned.
        If Not barcodeData = "" Then

            thePass = t_search_customer.Text

            Me.Close()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        thePass = t_search_customer.Text

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        thePass = ""

        Me.Close()
    End Sub

    Private Sub txtSerialKey_GotFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles t_search_customer.GotFocus

        t_search_customer.BackColor = Color.FromArgb(0, 173, 238)
        ' Selects the existing text so that the next typed input replaces it.
        Me.t_search_customer.SelectAll()

    End Sub

    Private Sub txtSerialKey_LostFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles t_search_customer.LostFocus

        t_search_customer.BackColor = Color.FromArgb(135, 135, 135)

    End Sub

    Private Sub customer_KeyboardClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles customer_Button32.Click, customer_Button31.Click, customer_Button39.Click, customer_Button38.Click, customer_Button37.Click, customer_Button36.Click, customer_Button35.Click, customer_Button34.Click, customer_Button33.Click, customer_Button1.Click
        ' While a scan is in progress, any keypad button ends the scan instead of adding a digit.
        If barcodeFlag = CInt(1) Then
            enterKeyPressed()
            Return
        End If


        Dim lButton As Button
        lButton = sender

        ' Appends the digit shown on the clicked button. A button whose text is not a single digit
        ' adds nothing.
        If lButton.Text = "0" Then
            t_search_customer.Text &= "0"
        ElseIf lButton.Text = "1" Then
            t_search_customer.Text &= "1"
        ElseIf lButton.Text = "2" Then
            t_search_customer.Text &= "2"
        ElseIf lButton.Text = "3" Then
            t_search_customer.Text &= "3"
        ElseIf lButton.Text = "4" Then
            t_search_customer.Text &= "4"
        ElseIf lButton.Text = "5" Then
            t_search_customer.Text &= "5"
        ElseIf lButton.Text = "6" Then
            t_search_customer.Text &= "6"
        ElseIf lButton.Text = "7" Then
            t_search_customer.Text &= "7"
        ElseIf lButton.Text = "8" Then
            t_search_customer.Text &= "8"
        ElseIf lButton.Text = "9" Then
            t_search_customer.Text &= "9"
        End If
    End Sub
End Class
