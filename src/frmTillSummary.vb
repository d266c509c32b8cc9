''' <summary>
''' "Help me count": the number of each Australian note and coin in the drawer gives the cash
''' counted, and what is left after keeping theFloat.
''' </summary>
Public Class frmTillSummary

    ''' <summary>
    ''' Set by the caller before showing and subtracted from the counted cash.
    ''' </summary>
    Public theFloat As Double
    ''' <summary>
    ''' The row order: counts(i) is the number of denominations(i), so both lists must keep the same
    ''' length and order.
    ''' </summary>
    Dim denominations() As Double = {100, 50, 20, 10, 5, 2, 1, 0.5, 0.2, 0.1, 0.05}
    Dim counts As New List(Of TextBox)

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmTillSummary_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The rows are built only while the list is empty; on a later load they already exist, and
        ' adding them again would double the rows and break the pairing with denominations.
        If counts.Count = 0 Then
            For i As Integer = 0 To denominations.Length - 1
                Dim lbl As New Label
                ' Each label sits 4 pixels lower than its box, in rows 40 pixels apart.
                lbl.Text = String.Format("{0:C}", denominations(i)) & " x"
                lbl.Location = New Point(0, i * 40 + 4)
                lbl.Size = New Size(120, 30)
                pnlCount.Controls.Add(lbl)

                Dim t As New TextBox
                t.Name = "t_count" & i
                t.Location = New Point(130, i * 40)
                t.Size = New Size(120, 30)
                AddHandler t.TextChanged, AddressOf count_TextChanged
                AddHandler t.Click, AddressOf count_Click
                pnlCount.Controls.Add(t)
                counts.Add(t)
            Next
        End If
        For Each t As TextBox In counts
            ' Clearing a box that had text raises TextChanged and a recount; the doTotal call
            ' below also covers the case where every box was already empty and no event fires.
            t.Text = ""
        Next
        doTotal()
    End Sub

    Private Sub count_Click(sender As System.Object, e As System.EventArgs)
        Dim t As TextBox = sender
        frmKeyboard.theLabel = "HOW MANY:"
        frmKeyboard.theText = t.Text
        frmKeyboard.ShowDialog()
        ' Setting the text raises TextChanged, so the totals update as soon as the keyboard
        ' closes.
        t.Text = frmKeyboard.t_information.Text
    End Sub

    Private Sub count_TextChanged(sender As System.Object, e As System.EventArgs)
        doTotal()
    End Sub

    Sub doTotal()
        Dim counted As Double = 0
        For i As Integer = 0 To counts.Count - 1
            ' Int(Val()) keeps only whole counts: "3.7" counts as 3; 3 of $20 and 4 of $0.05 give
            ' 60.2.
            counted += Int(Val(counts(i).Text)) * denominations(i)
        Next
        ' Rounded to cents, so the sums of 0.1 and 0.05 multiples do not show binary leftovers.
        counted = Math.Round(counted, 2)
        ' Less float is negative when the drawer holds less than the float: 150 counted with a
        ' float of 200 shows -50.
        lblTotal.Text = "Counted: " & String.Format("{0:C}", counted) & vbNewLine & "Float: " & String.Format("{0:C}", theFloat) & vbNewLine & "Less float: " & String.Format("{0:C}", counted - theFloat)
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
