' Handles the on-screen entry panel of frmMain. It has two text boxes for a name and a number, a
' bank of letter, digit, space and backspace buttons that type into whichever box
' nameOrNumberSelected points at, a Go button, and a set of buttons that store a head count. Focus
' handlers recolour each box as it gains or loses focus and select its contents on entry. Every
' click handler first checks barcodeFlag, and when it equals 1 the click is routed to
' enterKeyPressed and nothing else happens. The cover buttons set numberOfPeople and send focus to
' the name box, and Go copies both boxes into tapName and tapNumber before calling showTap_Hide.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub t_name_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_name.GotFocus
        ' Highlights the box while it has focus. The matching LostFocus handler sets the other
        ' colour back, so the two values must be changed together or the box stays highlighted
        ' after focus leaves.
        t_name.BackColor = Color.FromArgb(0, 173, 238)
        ' Because the whole text is selected on entry, a physical keypress replaces the old value.
        ' The on-screen buttons still append, because they assign Text directly.
        t_name.SelectAll()
        Exit Sub
    End Sub

    Private Sub t_name_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_name.LostFocus
        ' Sets the same unfocused colour that t_number uses, so both boxes look alike when neither
        ' has focus.
        t_name.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub t_number_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_number.GotFocus
        ' Uses the same highlight-and-select behaviour as the name box, so both fields act the
        ' same way when entered.
        t_number.BackColor = Color.FromArgb(0, 173, 238)
        t_number.SelectAll()
        Exit Sub
    End Sub

    Private Sub t_number_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_number.LostFocus
        t_number.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    ''' <summary>
    ''' One handler serves every key button in the Handles list. It reads the clicked button's Text
    ''' to decide what to add, so changing a caption changes what that key types. A caption that
    ''' matches none of the cases below leaves both boxes unchanged.
    ''' </summary>
    Private Sub KeyboardClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
Button41.Click, Button40.Click, Button39.Click, Button38.Click, Button37.Click, Button36.Click, Button35.Click, Button34.Click, Button33.Click, _
Button32.Click, Button31.Click, Button28.Click, Button27.Click, Button26.Click, Button25.Click, Button24.Click, _
Button23.Click, Button22.Click, Button21.Click, Button20.Click, Button19.Click, Button18.Click, Button17.Click, Button16.Click, Button15.Click, _
Button14.Click, Button13.Click, Button12.Click, Button11.Click, Button10.Click, Button9.Click, Button8.Click, Button7.Click, Button6.Click, _
Button5.Click, Button4.Click, Button3.Click, Button1.Click

        ' Barcode mode takes priority over typing. With barcodeFlag at 1, any key press acts as
        ' enterKeyPressed and no character is added to either box.
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' nameOrNumberSelected chooses the target box: 0 ignores the key, 1 writes to t_name, and
        ' any other value falls through to t_number in every branch below.
        If nameOrNumberSelected = 0 Then
            Exit Sub
        End If

        ' The cast relies on the sender being a Button, which holds for every event named in the
        ' Handles clause.
        Dim _Button As Button = CType(sender, Button)

        ' Each caption test is a separate If rather than ElseIf, so all of them run on every
        ' click, but only one can match because captions are compared for exact equality.
        ' Characters are always appended at the end of the text, whatever the caret position.
        If _Button.Text = "A" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "A"
            Else
                t_number.Text = t_number.Text + "A"
            End If


        End If


        If _Button.Text = "B" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "B"
            Else
                t_number.Text = t_number.Text + "B"
            End If


        End If

        If _Button.Text = "C" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "C"
            Else
                t_number.Text = t_number.Text + "C"
            End If

        End If

        If _Button.Text = "D" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "D"
            Else
                t_number.Text = t_number.Text + "D"
            End If

        End If

        If _Button.Text = "E" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "E"
            Else
                t_number.Text = t_number.Text + "E"
            End If

        End If

        If _Button.Text = "F" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "F"
            Else
                t_number.Text = t_number.Text + "F"
            End If

        End If

        If _Button.Text = "G" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "G"
            Else
                t_number.Text = t_number.Text + "G"
            End If

        End If

        If _Button.Text = "H" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "H"
            Else
                t_number.Text = t_number.Text + "H"
            End If

        End If

        If _Button.Text = "I" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "I"
            Else
                t_number.Text = t_number.Text + "I"
            End If

        End If

        If _Button.Text = "J" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "J"
            Else
                t_number.Text = t_number.Text + "J"
            End If

        End If

        If _Button.Text = "K" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "K"
            Else
                t_number.Text = t_number.Text + "K"
            End If

        End If

        If _Button.Text = "L" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "L"
            Else
                t_number.Text = t_number.Text + "L"
            End If

        End If

        If _Button.Text = "M" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "M"
            Else
                t_number.Text = t_number.Text + "M"
            End If

        End If

        If _Button.Text = "N" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "N"
            Else
                t_number.Text = t_number.Text + "N"
            End If

        End If


        If _Button.Text = "O" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "O"
            Else
                t_number.Text = t_number.Text + "O"
            End If

        End If

        If _Button.Text = "P" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "P"
            Else
                t_number.Text = t_number.Text + "P"
            End If

        End If

        If _Button.Text = "Q" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "Q"
            Else
                t_number.Text = t_number.Text + "Q"
            End If

        End If

        If _Button.Text = "R" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "R"
            Else
                t_number.Text = t_number.Text + "R"
            End If

        End If

        If _Button.Text = "S" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "S"
            Else
                t_number.Text = t_number.Text + "S"
            End If

        End If


        If _Button.Text = "T" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "T"
            Else
                t_number.Text = t_number.Text + "T"
            End If

        End If


        If _Button.Text = "U" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "U"
            Else
                t_number.Text = t_number.Text + "U"
            End If

        End If

        If _Button.Text = "V" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "V"
            Else
                t_number.Text = t_number.Text + "V"
            End If

        End If

        If _Button.Text = "W" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "W"
            Else
                t_number.Text = t_number.Text + "W"
            End If

        End If

        If _Button.Text = "X" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "X"
            Else
                t_number.Text = t_number.Text + "X"
            End If

        End If

        If _Button.Text = "Y" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "Y"
            Else
                t_number.Text = t_number.Text + "Y"
            End If

        End If

        If _Button.Text = "Z" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "Z"
            Else
                t_number.Text = t_number.Text + "Z"
            End If

        End If

        ' Digit keys append to either box exactly as letters do. Nothing here restricts t_number
        ' to digits or t_name to letters.
        If _Button.Text = "0" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "0"
            Else
                t_number.Text = t_number.Text + "0"
            End If

        End If

        If _Button.Text = "1" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "1"
            Else
                t_number.Text = t_number.Text + "1"
            End If

        End If

        If _Button.Text = "2" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "2"
            Else
                t_number.Text = t_number.Text + "2"
            End If

        End If

        If _Button.Text = "3" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "3"
            Else
                t_number.Text = t_number.Text + "3"
            End If

        End If

        If _Button.Text = "4" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "4"
            Else
                t_number.Text = t_number.Text + "4"
            End If

        End If

        If _Button.Text = "5" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "5"
            Else
                t_number.Text = t_number.Text + "5"
            End If

        End If

        If _Button.Text = "6" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "6"
            Else
                t_number.Text = t_number.Text + "6"
            End If

        End If

        If _Button.Text = "7" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "7"
            Else
                t_number.Text = t_number.Text + "7"
            End If

        End If

        If _Button.Text = "8" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "8"
            Else
                t_number.Text = t_number.Text + "8"
            End If

        End If

        If _Button.Text = "9" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + "9"
            Else
                t_number.Text = t_number.Text + "9"
            End If

        End If

        ' The SPACE caption adds a single space character, not the caption text itself.
        If _Button.Text = "SPACE" Then
            If nameOrNumberSelected = 1 Then
                t_name.Text = t_name.Text + " "
            Else
                t_number.Text = t_number.Text + " "
            End If

        End If


        ' The caption includes the ampersand because WinForms treats it as a mnemonic marker and
        ' Text keeps it, so the comparison has to include it too.
        If _Button.Text = "&Backspace" Then
            If nameOrNumberSelected = 1 Then
                ' Removes the last character only when the text holds something other than
                ' whitespace. For "AB" the result is "A", and for "A " the trailing space is
                ' dropped. For "  ", Trim gives an empty string, so nothing is deleted. The guard
                ' also keeps Substring from getting a length of -1 on an empty box.
                If Not t_name.Text.Trim = "" Then
                    t_name.Text = t_name.Text.Substring(0, t_name.Text.Length - 1)

                End If
            Else
                ' Uses the same guard for the number box, so whitespace-only content there cannot
                ' be backspaced away either.
                If Not t_number.Text.Trim = "" Then
                    t_number.Text = t_number.Text.Substring(0, t_number.Text.Length - 1)

                End If

            End If

        End If


    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        ' When barcodeFlag is 1, Go behaves like Enter, and tapName and tapNumber keep their
        ' previous values.
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' The box text is copied before showTap_Hide runs. Later edits to the boxes assign new
        ' strings to Text, so the saved values stay as they were when Go was pressed.
        tapName = t_name.Text
        tapNumber = t_number.Text

        showTap_Hide()
    End Sub

    Private Sub btnCovers_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCovers_1.Click
        ' As in the keyboard handler, barcode mode sends this button to enterKeyPressed and leaves
        ' numberOfPeople unchanged.
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' Each cover button stores its own fixed count and overwrites any earlier choice: pressing
        ' 1 and then 4 leaves numberOfPeople at 4.
        numberOfPeople = 1
        ' Moving focus to the name box raises t_name_GotFocus when focus actually changes, which
        ' highlights the box and selects its text ready for entry. If t_name already has focus, no
        ' GotFocus event is raised.
        t_name.Select()
    End Sub

    Private Sub btnCovers_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCovers_4.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' Sets the same state as every other cover button, differing only in the stored count.
        numberOfPeople = 4
        t_name.Select()
    End Sub

    Private Sub btnCovers_11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCovers_11.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 11
        t_name.Select()
    End Sub

    Private Sub btnCovers_12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCovers_12.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 12
        t_name.Select()
    End Sub

    Private Sub btnCovers_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCovers_5.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 5
        t_name.Select()
    End Sub

    Private Sub btnCovers_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCovers_9.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 9
        t_name.Select()
    End Sub

    Private Sub btnCovers_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCovers_10.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 10
        t_name.Select()
    End Sub

    Private Sub btnCovers_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCovers_6.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 6
        t_name.Select()
    End Sub

    Private Sub btnCovers_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCovers_8.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 8
        t_name.Select()
    End Sub

    Private Sub btnCovers_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCovers_3.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 3
        t_name.Select()
    End Sub

    Private Sub btnCovers_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCovers_7.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        numberOfPeople = 7
        t_name.Select()
    End Sub

    Private Sub btnCovers_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCovers_2.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
            Exit Sub
        End If

        ' Repeats the pattern shared by all the cover handlers: the barcode guard first, then the
        ' count, then focus to the name box. Changing that order would let a barcode-mode click
        ' overwrite numberOfPeople.
        numberOfPeople = 2
        t_name.Select()
    End Sub

End Class
