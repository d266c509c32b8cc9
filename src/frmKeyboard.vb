''' <summary>
''' On-screen keyboard dialog for editing one line of text by touch. On the first load, makeKeys
''' builds the key buttons into pnlKeys through addKey and wires each one to key_Click. Later loads
''' reuse those buttons, so the Shift case state carries over from one opening to the next. Load
''' copies theLabel and theText into the form and puts the caret at the end. key_Click then edits
''' t_information at the caret or selection, and OK and Escape both just close the form.
''' </summary>
Public Class frmKeyboard

    ''' <summary>
    ''' Set by the caller before ShowDialog: the prompt and the text to edit. The caller reads
    ''' t_information.Text after the form closes, however it was closed.
    ''' </summary>
    Public theLabel As String
    Public theText As String

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmKeyboard_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The buttons are built only while the panel is empty, so a reused form does not get a
        ' second set of keys stacked on the first.
        If pnlKeys.Controls.Count = 0 Then makeKeys()
        lblLabel.Text = theLabel
        t_information.Text = theText
        t_information.Select()
        ' An empty selection at the end puts the caret after the existing text, so the first key
        ' typed is added to it instead of replacing everything.
        t_information.Select(t_information.TextLength, 0)
    End Sub

    ''' <summary>
    ''' Four rows of single-character keys, then Shift, Space, Back and Clear.
    ''' </summary>
    Private Sub makeKeys()
        Dim rows() As String = {"1234567890-", "QWERTYUIOP/", "ASDFGHJKL:'", "ZXCVBNM,.@\"}
        For r As Integer = 0 To rows.Length - 1
            For c As Integer = 0 To rows(r).Length - 1
                ' Each row starts 16 px further right than the one above, as on a real keyboard:
                ' 'A' is row 2, column 0, giving x = 0*66 + 2*16 = 32 and y = 2*66 = 132.
                addKey(rows(r).Substring(c, 1), c * 66 + r * 16, r * 66, 62)
            Next
        Next
        ' The four wide keys sit on a fifth row at y = 264, which is 4*66, just below the last
        ' character row.
        addKey("Shift", 0, 264, 128)
        addKey("Space", 132, 264, 392)
        addKey("Back", 528, 264, 128)
        addKey("Clear", 660, 264, 110)
    End Sub

    Private Sub addKey(ByVal theKey As String, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer)
        Dim key As New Button
        key.Name = "key_" & theKey
        key.Text = theKey
        key.Location = New Point(x, y)
        key.Size = New Size(width, 62)
        key.FlatStyle = FlatStyle.Flat
        key.ForeColor = Color.White
        key.Font = New Font("Segoe UI", 14.25!)
        key.TabStop = False
        AddHandler key.Click, AddressOf key_Click
        pnlKeys.Controls.Add(key)
    End Sub

    Private Sub key_Click(sender As System.Object, e As System.EventArgs)
        Dim theKey As String = CType(sender, Button).Text
        If theKey = "Shift" Then
            For Each key As Control In pnlKeys.Controls
                ' Only one-character letter keys change case; digits, punctuation and the
                ' multi-character keys (Shift, Space, Back, Clear) are skipped.
                If key.Text.Length = 1 AndAlso Char.IsLetter(key.Text, 0) Then
                    ' The caption is also what key_Click types, so after one Shift press every
                    ' letter key types lower case until Shift is pressed again.
                    If key.Text = key.Text.ToUpper Then key.Text = key.Text.ToLower Else key.Text = key.Text.ToUpper
                End If
            Next
        ElseIf theKey = "Back" Then
            ' With nothing selected, the character before the caret is selected so the next line
            ' deletes it; at position 0 nothing is selected and the delete has no effect; an
            ' existing selection is deleted whole.
            If t_information.SelectionLength = 0 And t_information.SelectionStart > 0 Then
                t_information.Select(t_information.SelectionStart - 1, 1)
            End If
            t_information.SelectedText = ""
        ElseIf theKey = "Clear" Then
            t_information.Text = ""
        ElseIf theKey = "Space" Then
            t_information.SelectedText = " "
        Else
            ' Setting SelectedText replaces any selection with the key and leaves the caret after
            ' it.
            t_information.SelectedText = theKey
        End If
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
