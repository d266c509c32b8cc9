''' <summary>
''' Split calculator: divides orderTotal (the total as shown, currency text) between the number
''' of people typed.
''' </summary>
Public Class frmCalculator

    Public orderTotal As String
    ''' <summary>
    ''' Up to three typed digits giving the number of people; Val reads an empty string as 0.
    ''' </summary>
    Dim theLabel As String = ""

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmCalculator_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        theLabel = ""
        lblTotal.Text = "Total: " & orderTotal
        doSplit()
        btnCancel.Select()
    End Sub

    Private Sub btn_Click(sender As System.Object, e As System.EventArgs) Handles btn_0.Click, btn_1.Click, btn_2.Click, btn_3.Click, btn_4.Click, btn_5.Click, btn_6.Click, btn_7.Click, btn_8.Click, btn_9.Click
        ' The three-digit cap keeps the count at 999 at most; further presses only redraw.
        If theLabel.Length < 3 Then theLabel = theLabel + sender.Text
        doSplit()
    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        theLabel = ""
        doSplit()
    End Sub

    Sub doSplit()
        Dim people As Integer = CInt(Val(theLabel))
        lblAmount.Text = people
        ' A total of 45.00 split 4 ways gives 11.25 each, and 100.00 over 3 rounds to 33.33. With
        ' 0 people the each line is blank, and if orderTotal does not convert, the total is taken
        ' as 0.
        If people > 0 Then
            Dim theTotal As Double = 0
            Try
                theTotal = CDbl(orderTotal)
            Catch ex As Exception
            End Try
            lblEach.Text = "Each pays:" & vbNewLine & String.Format("{0:C}", Math.Round(theTotal / people, 2))
        Else
            lblEach.Text = ""
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
