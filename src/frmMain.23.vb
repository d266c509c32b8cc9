Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Maps the product button (1 to 35) and page to a product number, which works out to (page -
    ''' 1) * 35 + button. For example, button 7 on page 3 gives 70 + 7 = 77. Any page other than 1,
    ''' 3 or 4, including 0, is treated as page 2. A button outside 1 to 35 falls through every
    ''' branch and returns 1.
    ''' </summary>
    Function returnID()

        ' The default of 1 is what is returned when productClicked matches no branch, including
        ' its initial value of 0.
        Dim ID As Integer = 1
        ' The outer chain picks the button and each inner chain picks the page, so all 35 branches
        ' share the same four-way shape and only the constants differ. Any change to the numbering
        ' must keep the four values of every branch on the (page - 1) * 35 + button pattern; for
        ' example, button 1 gives 1, 36, 71 and 106 for pages 1, 2, 3 and 4.
        If productClicked = 1 Then

            ' On page 1 the product number equals the button number, since (1 - 1) * 35 adds
            ' nothing.
            If productPage = 1 Then
                ID = 1
            ElseIf productPage = 3 Then
                ' Page 3 adds 70 to the button number: button 1 gives 2 * 35 + 1 = 71.
                ID = 71
            ElseIf productPage = 4 Then
                ' Page 4 is the highest page handled here: button 1 gives 3 * 35 + 1 = 106.
                ID = 106
            Else
                ' This Else also catches pages above 4, so page 5 with button 1 yields 36 rather
                ' than the 141 that the formula would give.
                ID = 36
            End If
        ElseIf productClicked = 2 Then
            If productPage = 1 Then
                ID = 2
            ElseIf productPage = 3 Then
                ID = 72
            ElseIf productPage = 4 Then
                ID = 107
            Else
                ID = 37
            End If

        ElseIf productClicked = 3 Then
            If productPage = 1 Then
                ID = 3
            ElseIf productPage = 3 Then
                ID = 73
            ElseIf productPage = 4 Then
                ID = 108
            Else
                ID = 38
            End If

        ElseIf productClicked = 4 Then
            If productPage = 1 Then
                ID = 4
            ElseIf productPage = 3 Then
                ID = 74
            ElseIf productPage = 4 Then
                ID = 109
            Else
                ID = 39
            End If
        ElseIf productClicked = 5 Then
            If productPage = 1 Then
                ID = 5
            ElseIf productPage = 3 Then
                ID = 75
            ElseIf productPage = 4 Then
                ID = 110
            Else
                ID = 40
            End If

        ElseIf productClicked = 6 Then
            If productPage = 1 Then
                ID = 6
            ElseIf productPage = 3 Then
                ID = 76
            ElseIf productPage = 4 Then
                ID = 111
            Else
                ID = 41
            End If

        ElseIf productClicked = 7 Then
            If productPage = 1 Then
                ID = 7
            ElseIf productPage = 3 Then
                ID = 77
            ElseIf productPage = 4 Then
                ID = 112
            Else
                ID = 42
            End If

        ElseIf productClicked = 8 Then
            If productPage = 1 Then
                ID = 8
            ElseIf productPage = 3 Then
                ID = 78
            ElseIf productPage = 4 Then
                ID = 113
            Else
                ID = 43
            End If

        ElseIf productClicked = 9 Then

            If productPage = 1 Then
                ID = 9
            ElseIf productPage = 3 Then
                ID = 79
            ElseIf productPage = 4 Then
                ID = 114
            Else
                ID = 44
            End If

        ElseIf productClicked = 10 Then
            If productPage = 1 Then
                ID = 10
            ElseIf productPage = 3 Then
                ID = 80
            ElseIf productPage = 4 Then
                ID = 115
            Else
                ID = 45
            End If
        ElseIf productClicked = 11 Then
            If productPage = 1 Then

                ID = 11
            ElseIf productPage = 3 Then
                ID = 81
            ElseIf productPage = 4 Then
                ID = 116
            Else
                ID = 46
            End If
        ElseIf productClicked = 12 Then
            If productPage = 1 Then
                ID = 12

            ElseIf productPage = 3 Then
                ID = 82
            ElseIf productPage = 4 Then
                ID = 117
            Else
                ID = 47
            End If
        ElseIf productClicked = 13 Then
            If productPage = 1 Then
                ID = 13
            ElseIf productPage = 3 Then
                ID = 83
            ElseIf productPage = 4 Then
                ID = 118
            Else
                ID = 48
            End If
        ElseIf productClicked = 14 Then
            If productPage = 1 Then
                ID = 14
            ElseIf productPage = 3 Then
                ID = 84
            ElseIf productPage = 4 Then
                ID = 119
            Else
                ID = 49
            End If

        ElseIf productClicked = 15 Then

            If productPage = 1 Then
                ID = 15
            ElseIf productPage = 3 Then
                ID = 85
            ElseIf productPage = 4 Then
                ID = 120
            Else
                ID = 50
            End If
        ElseIf productClicked = 16 Then
            If productPage = 1 Then
                ID = 16
            ElseIf productPage = 3 Then
                ID = 86
            ElseIf productPage = 4 Then
                ID = 121
            Else
                ID = 51
            End If
        ElseIf productClicked = 17 Then
            If productPage = 1 Then
                ID = 17
            ElseIf productPage = 3 Then
                ID = 87
            ElseIf productPage = 4 Then
                ID = 122
            Else
                ID = 52
            End If
        ElseIf productClicked = 18 Then
            If productPage = 1 Then
                ID = 18
            ElseIf productPage = 3 Then
                ID = 88
            ElseIf productPage = 4 Then
                ID = 123
            Else
                ID = 53
            End If
        ElseIf productClicked = 19 Then
            If productPage = 1 Then
                ID = 19
            ElseIf productPage = 3 Then
                ID = 89
            ElseIf productPage = 4 Then
                ID = 124
            Else
                ID = 54
            End If
        ElseIf productClicked = 20 Then
            If productPage = 1 Then
                ID = 20
            ElseIf productPage = 3 Then
                ID = 90
            ElseIf productPage = 4 Then
                ID = 125
            Else
                ID = 55
            End If
        ElseIf productClicked = 21 Then
            If productPage = 1 Then
                ID = 21
            ElseIf productPage = 3 Then
                ID = 91
            ElseIf productPage = 4 Then
                ID = 126
            Else
                ID = 56
            End If
        ElseIf productClicked = 22 Then
            If productPage = 1 Then
                ID = 22
            ElseIf productPage = 3 Then
                ID = 92
            ElseIf productPage = 4 Then
                ID = 127
            Else
                ID = 57
            End If
        ElseIf productClicked = 23 Then
            If productPage = 1 Then
                ID = 23
            ElseIf productPage = 3 Then
                ID = 93
            ElseIf productPage = 4 Then
                ID = 128
            Else
                ID = 58
            End If
        ElseIf productClicked = 24 Then
            If productPage = 1 Then
                ID = 24
            ElseIf productPage = 3 Then
                ID = 94
            ElseIf productPage = 4 Then
                ID = 129
            Else
                ID = 59
            End If
        ElseIf productClicked = 25 Then
            If productPage = 1 Then
                ID = 25
            ElseIf productPage = 3 Then
                ID = 95
            ElseIf productPage = 4 Then
                ID = 130
            Else
                ID = 60
            End If
        ElseIf productClicked = 26 Then
            If productPage = 1 Then
                ID = 26
            ElseIf productPage = 3 Then
                ID = 96
            ElseIf productPage = 4 Then
                ID = 131
            Else
                ID = 61
            End If
        ElseIf productClicked = 27 Then
            If productPage = 1 Then
                ID = 27
            ElseIf productPage = 3 Then
                ID = 97
            ElseIf productPage = 4 Then
                ID = 132
            Else
                ID = 62
            End If
        ElseIf productClicked = 28 Then
            If productPage = 1 Then
                ID = 28
            ElseIf productPage = 3 Then
                ID = 98
            ElseIf productPage = 4 Then
                ID = 133
            Else
                ID = 63
            End If
        ElseIf productClicked = 29 Then
            If productPage = 1 Then
                ID = 29
            ElseIf productPage = 3 Then
                ID = 99
            ElseIf productPage = 4 Then
                ID = 134
            Else
                ID = 64
            End If
        ElseIf productClicked = 30 Then
            If productPage = 1 Then
                ID = 30
            ElseIf productPage = 3 Then
                ID = 100
            ElseIf productPage = 4 Then
                ID = 135
            Else
                ID = 65
            End If
        ElseIf productClicked = 31 Then
            If productPage = 1 Then
                ID = 31
            ElseIf productPage = 3 Then
                ID = 101
            ElseIf productPage = 4 Then
                ID = 136
            Else
                ID = 66
            End If
        ElseIf productClicked = 32 Then
            If productPage = 1 Then
                ID = 32
            ElseIf productPage = 3 Then
                ID = 102
            ElseIf productPage = 4 Then
                ID = 137
            Else
                ID = 67
            End If
        ElseIf productClicked = 33 Then
            If productPage = 1 Then
                ID = 33
            ElseIf productPage = 3 Then
                ID = 103
            ElseIf productPage = 4 Then
                ID = 138
            Else
                ID = 68
            End If
        ElseIf productClicked = 34 Then
            If productPage = 1 Then
                ID = 34
            ElseIf productPage = 3 Then
                ID = 104
            ElseIf productPage = 4 Then
                ID = 139
            Else
                ID = 69
            End If
        ElseIf productClicked = 35 Then
            If productPage = 1 Then
                ID = 35
            ElseIf productPage = 3 Then
                ID = 105
            ElseIf productPage = 4 Then
                ID = 140
            Else
                ' Button 35 on page 2 gives 35 + 35 = 70, the last number before page 3 starts at
                ' 71, so the four pages cover 1 to 140 with no gaps or overlaps.
                ID = 70
            End If

        End If

        ' Every path leaves ID between 1 and 140. The function has no As clause, so the Integer is
        ' handed back as an Object and callers convert it as needed.
        Return ID


    End Function


    ''' <summary>
    ''' Each cash-tender button adds its face value to a running tender total held in theLabel and
    ''' completes the sale once the change is no longer negative; this $5 handler and the $10, $20
    ''' and $50 handlers differ only in the amount added.
    ''' </summary>
    Private Sub btn5Dollars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5Dollars.Click

        ' When barcodeFlag is 1, the press is routed to enterKeyPressed and no tender is added;
        ' every button handler in this file starts with this same check.
        If barcodeFlag = 1 Then

            enterKeyPressed()

        Else

            ' The empty check comes first because the string has no number to add to yet. After
            ' that, theLabel + 5 converts the text to a number, adds 5 and stores the sum back as
            ' text. For example, pressing $20 then $5 takes theLabel from "" to "20" to "25".
            If theLabel = "" Then
                theLabel = 5
            Else
                theLabel = theLabel + 5
            End If

            ' The text total is converted to a Double here, so theLabel must always hold numeric
            ' text or be empty.
            AmountEntered = theLabel

            ' makeDouble runs after AmountEntered takes the new total and before txtChange.Text is
            ' compared, so whatever it computes from the new amount is in place for the check
            ' below.
            makeDouble()
            ' txtChange.Text is converted to a number for this comparison, so it must hold numeric
            ' text at this point. A value of zero or more means the tender covers the total, and
            ' the cash sale is finished through btnCash_Click.
            If txtChange.Text >= 0 Then
                ' The same sender and e are passed through, so btnCash_Click receives the $5
                ' button as its sender. While the change is still negative nothing more happens
                ' and theLabel keeps its total, so a later press adds to it; for example, "50"
                ' followed by a $20 press becomes "70".
                btnCash_Click(sender, e)
            End If
        End If

    End Sub

    Private Sub btn10Dollars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn10Dollars.Click

        If barcodeFlag = 1 Then

            enterKeyPressed()

        Else

            ' Same accumulation as the $5 button, adding 10. For example, "5" becomes "15".
            If theLabel = "" Then
                theLabel = 10
            Else
                theLabel = theLabel + 10
            End If

            ' AmountEntered is refreshed on every press, so it carries the whole accumulated
            ' tender, not just this button's 10.
            AmountEntered = theLabel

            makeDouble()

            ' As with the $5 button, a negative change leaves the sale open; for example, a change
            ' of -2.5 after this press means another tender button must still be pressed before
            ' btnCash_Click is reached.
            If txtChange.Text >= 0 Then
                btnCash_Click(sender, e)
            End If



        End If

    End Sub

    ''' <summary>
    ''' Adds 20 to the running tender; pressing this button twice from empty gives "20" and then
    ''' "40".
    ''' </summary>
    Private Sub btn20Dollars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn20Dollars.Click

        If barcodeFlag = 1 Then

            enterKeyPressed()

        Else


            ' Same accumulation as the $5 button, adding 20.
            If theLabel = "" Then
                theLabel = 20
            Else
                theLabel = theLabel + 20
            End If

            AmountEntered = theLabel

            makeDouble()

            If txtChange.Text >= 0 Then
                btnCash_Click(sender, e)
            End If


        End If

    End Sub

    ''' <summary>
    ''' Adds 50 to the running tender; after a single $5 press, "5" becomes "55".
    ''' </summary>
    Private Sub btn50Dollars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn50Dollars.Click


        If barcodeFlag = 1 Then

            enterKeyPressed()

        Else


            ' Same accumulation as the $5 button, adding 50.
            If theLabel = "" Then
                theLabel = 50
            Else
                theLabel = theLabel + 50
            End If

            AmountEntered = theLabel

            makeDouble()

            ' A single $50 press on an empty tender completes the sale here whenever the change
            ' comes out at zero or more.
            If txtChange.Text >= 0 Then
                btnCash_Click(sender, e)
            End If

        End If

    End Sub

    ''' <summary>
    ''' A second account button that forwards to btnAccount_Click, passing its own sender and e.
    ''' </summary>
    Private Sub btnAccount_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccount_2.Click
        If barcodeFlag = 1 Then

            enterKeyPressed()

        Else
            ' The button is greyed out only while btnAccount_Click runs, and it is enabled again
            ' once that call returns.
            btnAccount_2.Enabled = False
            ' If btnAccount_Click throws, the exception leaves this handler before the next line
            ' runs, so the button stays disabled.
            btnAccount_Click(sender, e)
            btnAccount_2.Enabled = True




        End If

    End Sub

    ''' <summary>
    ''' Goes to the same account handler as btnAccount_2, but sets sendOrderThenPay first, does not
    ''' disable itself, and discards errors.
    ''' </summary>
    Private Sub btnSendThenPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendThenPay.Click

        If barcodeFlag = 1 Then

            ' With barcodeFlag at 1, sendOrderThenPay keeps whatever value it had, because the
            ' flag is set only in the Else branch.
            enterKeyPressed()

        Else
            ' The flag is set before the call so it already reads 1 while btnAccount_Click runs.
            ' Nothing in this method sets it back.
            sendOrderThenPay = 1

            ' Any exception from btnAccount_Click is caught and discarded here, so it does not
            ' reach the caller.
            Try

                ' btnAccount_Click receives btnSendThenPay as sender. Since the flag is left at 1
                ' afterwards, a later call to btnAccount_Click from another button also sees
                ' sendOrderThenPay as 1 unless something else resets it.
                btnAccount_Click(sender, e)
            Catch ex As Exception

            End Try


        End If

    End Sub


    ''' <summary>
    ''' A second cash button with no tender amount of its own. Unlike btnAccount_2 it does not
    ''' disable itself around the call, and exceptions from btnCash_Click are not caught here.
    ''' </summary>
    Private Sub btnCash_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCash_2.Click


        If barcodeFlag = 1 Then

            enterKeyPressed()

        Else
            ' Runs the same cash handler as the main cash button, unless barcodeFlag is 1.
            btnCash_Click(sender, e)


        End If

    End Sub


End Class
