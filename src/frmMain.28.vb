' Refreshes a floor plan of fifty table buttons, tbl1 to tbl50, from open restaurant orders and
' upcoming reservations, and can hide a second bank of fifty buttons, tbl101 to tbl150.
' populateTables works in three passes over the same buttons. First it resets every button to dark
' grey with its plain table name. Next it paints tables with an open order blue with elapsed
' minutes and collects the printed ones into allPrintedButtons. Last it paints tables booked in
' the current or next half-hour slot orange, unless they are already blue. Timer1 is off while
' this runs. hideTapTables shares no state with populateTables.
Imports Tyro.Integ
Imports System.Drawing.Printing
Imports jalraTix.DataAccessObjectImpl
Imports jalraTix.SharedClass
Imports jalraTix.DAO
Imports jalraTix.DTO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only tbl101's Visible flag is checked: if it is already False, the whole bank is treated as
    ''' hidden and nothing happens, so any of tbl102 to tbl150 left visible while tbl101 is hidden
    ''' stay visible.
    ''' </summary>
    Sub hideTapTables()
        ' first:: @pangit hide muna lahat to remove the flickering effect lol
        If tbl101.Visible = False Then

        Else
            ' The new Button is never shown; each pass of the loop replaces the reference with one
            ' of the form's buttons before Visible is set.
            Dim tBLLL As New Windows.Forms.Button
            ' x maps to button number x + 100, so x = 1 gives tbl101 and x = 50 gives tbl150;
            ' every value from 1 to 50 has a branch, so no pass acts on the placeholder.
            For x = 1 To 50
                If x = 1 Then
                    tBLLL = tbl101
                ElseIf x = 2 Then
                    tBLLL = tbl102
                ElseIf x = 3 Then
                    tBLLL = tbl103
                ElseIf x = 4 Then
                    tBLLL = tbl104
                ElseIf x = 5 Then
                    tBLLL = tbl105
                ElseIf x = 6 Then
                    tBLLL = tbl106
                ElseIf x = 7 Then
                    tBLLL = tbl107
                ElseIf x = 8 Then
                    tBLLL = tbl108
                ElseIf x = 9 Then
                    tBLLL = tbl109
                ElseIf x = 10 Then
                    tBLLL = tbl110
                ElseIf x = 11 Then
                    tBLLL = tbl111
                ElseIf x = 12 Then
                    tBLLL = tbl112
                ElseIf x = 13 Then
                    tBLLL = tbl113
                ElseIf x = 14 Then
                    tBLLL = tbl114
                ElseIf x = 15 Then
                    tBLLL = tbl115
                ElseIf x = 16 Then
                    tBLLL = tbl116
                ElseIf x = 17 Then
                    tBLLL = tbl117
                ElseIf x = 18 Then
                    tBLLL = tbl118
                ElseIf x = 19 Then
                    tBLLL = tbl119
                ElseIf x = 20 Then
                    tBLLL = tbl120
                ElseIf x = 21 Then
                    tBLLL = tbl121
                ElseIf x = 22 Then
                    tBLLL = tbl122
                ElseIf x = 23 Then
                    tBLLL = tbl123
                ElseIf x = 24 Then
                    tBLLL = tbl124
                ElseIf x = 25 Then
                    tBLLL = tbl125
                ElseIf x = 26 Then
                    tBLLL = tbl126
                ElseIf x = 27 Then
                    tBLLL = tbl127
                ElseIf x = 28 Then
                    tBLLL = tbl128
                ElseIf x = 29 Then
                    tBLLL = tbl129
                ElseIf x = 30 Then
                    tBLLL = tbl130
                ElseIf x = 31 Then
                    tBLLL = tbl131
                ElseIf x = 32 Then
                    tBLLL = tbl132
                ElseIf x = 33 Then
                    tBLLL = tbl133
                ElseIf x = 34 Then
                    tBLLL = tbl134
                ElseIf x = 35 Then
                    tBLLL = tbl135
                ElseIf x = 36 Then
                    tBLLL = tbl136
                ElseIf x = 37 Then
                    tBLLL = tbl137
                ElseIf x = 38 Then
                    tBLLL = tbl138
                ElseIf x = 39 Then
                    tBLLL = tbl139
                ElseIf x = 40 Then
                    tBLLL = tbl140
                ElseIf x = 41 Then
                    tBLLL = tbl141
                ElseIf x = 42 Then
                    tBLLL = tbl142
                ElseIf x = 43 Then
                    tBLLL = tbl143
                ElseIf x = 44 Then
                    tBLLL = tbl144
                ElseIf x = 45 Then
                    tBLLL = tbl145
                ElseIf x = 46 Then
                    tBLLL = tbl146
                ElseIf x = 47 Then
                    tBLLL = tbl147
                ElseIf x = 48 Then
                    tBLLL = tbl148
                ElseIf x = 49 Then
                    tBLLL = tbl149
                ElseIf x = 50 Then
                    tBLLL = tbl150
                End If
                ' This runs for each of the fifty buttons, including ones already hidden, which is
                ' harmless.
                tBLLL.Visible = False
            Next
        End If
       
    End Sub
    ''' <summary>
    ''' Rebuilds the colour, text and Name of tbl1 to tbl50 on each call, and replaces
    ''' allPrintedButtons, so nothing from an earlier refresh carries over except the Name changes
    ''' made to buttons that are not occupied this time.
    ''' </summary>
    Sub populateTables()
        ' Timer1 is switched back on when this refresh finishes, whether or not it succeeds.
        Timer1.Enabled = False
        ' There is no Catch, so an exception from either DAO call or from getTableName still
        ' reaches the caller; the Finally only guarantees the timer restarts.
        Try
        Dim tbl_ As Windows.Forms.Button
        Dim orDao As New DAO.Order.orderDAOImpl
        Dim ordList As New List(Of DTO.Order.openOrders)
        ' Open orders are fetched once per refresh, and that single list is used for every button
        ' comparison below.
        ordList = orDao.getOpenRestaurantOrders()
    
        ' now, set defaults then para di na need itago
        tbl_ = New Windows.Forms.Button
        ' Starts from an empty list on each refresh, so only tables that are printed now end up in
        ' it.
        allPrintedButtons = New List(Of Windows.Forms.Button)
        ' Reset pass: x maps straight to tblx, so a table whose order was closed since the last
        ' refresh goes back to grey with no minutes shown.
        For x = 1 To 50
            If x = 1 Then
                tbl_ = tbl1
            ElseIf x = 2 Then
                tbl_ = tbl2
            ElseIf x = 3 Then
                tbl_ = tbl3
            ElseIf x = 4 Then
                tbl_ = tbl4
            ElseIf x = 5 Then
                tbl_ = tbl5
            ElseIf x = 6 Then
                tbl_ = tbl6
            ElseIf x = 7 Then
                tbl_ = tbl7
            ElseIf x = 8 Then
                tbl_ = tbl8
            ElseIf x = 9 Then
                tbl_ = tbl9
            ElseIf x = 10 Then
                tbl_ = tbl10
            ElseIf x = 11 Then
                tbl_ = tbl11
            ElseIf x = 12 Then
                tbl_ = tbl12
            ElseIf x = 13 Then
                tbl_ = tbl13
            ElseIf x = 14 Then
                tbl_ = tbl14
            ElseIf x = 15 Then
                tbl_ = tbl15
            ElseIf x = 16 Then
                tbl_ = tbl16
            ElseIf x = 17 Then
                tbl_ = tbl17
            ElseIf x = 18 Then
                tbl_ = tbl18
            ElseIf x = 19 Then
                tbl_ = tbl19
            ElseIf x = 20 Then
                tbl_ = tbl20
            ElseIf x = 21 Then
                tbl_ = tbl21
            ElseIf x = 22 Then
                tbl_ = tbl22
            ElseIf x = 23 Then
                tbl_ = tbl23
            ElseIf x = 24 Then
                tbl_ = tbl24
            ElseIf x = 25 Then
                tbl_ = tbl25
            ElseIf x = 26 Then
                tbl_ = tbl26
            ElseIf x = 27 Then
                tbl_ = tbl27
            ElseIf x = 28 Then
                tbl_ = tbl28
            ElseIf x = 29 Then
                tbl_ = tbl29
            ElseIf x = 30 Then
                tbl_ = tbl30
            ElseIf x = 31 Then
                tbl_ = tbl31
            ElseIf x = 32 Then
                tbl_ = tbl32
            ElseIf x = 33 Then
                tbl_ = tbl33
            ElseIf x = 34 Then
                tbl_ = tbl34
            ElseIf x = 35 Then
                tbl_ = tbl35
            ElseIf x = 36 Then
                tbl_ = tbl36
            ElseIf x = 37 Then
                tbl_ = tbl37
            ElseIf x = 38 Then
                tbl_ = tbl38
            ElseIf x = 39 Then
                tbl_ = tbl39
            ElseIf x = 40 Then
                tbl_ = tbl40
            ElseIf x = 41 Then
                tbl_ = tbl41
            ElseIf x = 42 Then
                tbl_ = tbl42
            ElseIf x = 43 Then
                tbl_ = tbl43
            ElseIf x = 44 Then
                tbl_ = tbl44
            ElseIf x = 45 Then
                tbl_ = tbl45
            ElseIf x = 46 Then
                tbl_ = tbl46
            ElseIf x = 47 Then
                tbl_ = tbl47
            ElseIf x = 48 Then
                tbl_ = tbl48
            ElseIf x = 49 Then
                tbl_ = tbl49
            ElseIf x = 50 Then
                tbl_ = tbl50
            End If
            ' This default grey (51,51,51) is not the (64,64,64) the reservation pass checks for,
            ' so a button reset here counts as free there and can turn orange.
            tbl_.BackColor = Color.FromArgb(51, 51, 51)
            ' The label becomes just the table name, which clears any "minutes" line left from the
            ' previous refresh.
            tbl_.Text = getTableName(x)
            tbl_.ForeColor = Color.White
        Next

        ' second:: loop thru table then color them
        For l = 0 To ordList.Count - 1
            ' then third:: fetch data then color them using loop
            For xx = 1 To 50
                ' For each order, all fifty buttons are scanned, so a refresh does 50 ×
                ' ordList.Count comparisons. If two orders name the same table, the later order in
                ' the list sets the text last.
                If xx = 1 Then
                    tbl_ = tbl1
                ElseIf xx = 2 Then
                    tbl_ = tbl2
                ElseIf xx = 3 Then
                    tbl_ = tbl3
                ElseIf xx = 4 Then
                    tbl_ = tbl4
                ElseIf xx = 5 Then
                    tbl_ = tbl5
                ElseIf xx = 6 Then
                    tbl_ = tbl6
                ElseIf xx = 7 Then
                    tbl_ = tbl7
                ElseIf xx = 8 Then
                    tbl_ = tbl8
                ElseIf xx = 9 Then
                    tbl_ = tbl9
                ElseIf xx = 10 Then
                    tbl_ = tbl10
                ElseIf xx = 11 Then
                    tbl_ = tbl11
                ElseIf xx = 12 Then
                    tbl_ = tbl12
                ElseIf xx = 13 Then
                    tbl_ = tbl13
                ElseIf xx = 14 Then
                    tbl_ = tbl14
                ElseIf xx = 15 Then
                    tbl_ = tbl15
                ElseIf xx = 16 Then
                    tbl_ = tbl16
                ElseIf xx = 17 Then
                    tbl_ = tbl17
                ElseIf xx = 18 Then
                    tbl_ = tbl18
                ElseIf xx = 19 Then
                    tbl_ = tbl19
                ElseIf xx = 20 Then
                    tbl_ = tbl20
                ElseIf xx = 21 Then
                    tbl_ = tbl21
                ElseIf xx = 22 Then
                    tbl_ = tbl22
                ElseIf xx = 23 Then
                    tbl_ = tbl23
                ElseIf xx = 24 Then
                    tbl_ = tbl24
                ElseIf xx = 25 Then
                    tbl_ = tbl25
                ElseIf xx = 26 Then
                    tbl_ = tbl26
                ElseIf xx = 27 Then
                    tbl_ = tbl27
                ElseIf xx = 28 Then
                    tbl_ = tbl28
                ElseIf xx = 29 Then
                    tbl_ = tbl29
                ElseIf xx = 30 Then
                    tbl_ = tbl30
                ElseIf xx = 31 Then
                    tbl_ = tbl31
                ElseIf xx = 32 Then
                    tbl_ = tbl32
                ElseIf xx = 33 Then
                    tbl_ = tbl33
                ElseIf xx = 34 Then
                    tbl_ = tbl34
                ElseIf xx = 35 Then
                    tbl_ = tbl35
                ElseIf xx = 36 Then
                    tbl_ = tbl36
                ElseIf xx = 37 Then
                    tbl_ = tbl37
                ElseIf xx = 38 Then
                    tbl_ = tbl38
                ElseIf xx = 39 Then
                    tbl_ = tbl39
                ElseIf xx = 40 Then
                    tbl_ = tbl40
                ElseIf xx = 41 Then
                    tbl_ = tbl41
                ElseIf xx = 42 Then
                    tbl_ = tbl42
                ElseIf xx = 43 Then
                    tbl_ = tbl43
                ElseIf xx = 44 Then
                    tbl_ = tbl44
                ElseIf xx = 45 Then
                    tbl_ = tbl45
                ElseIf xx = 46 Then
                    tbl_ = tbl46
                ElseIf xx = 47 Then
                    tbl_ = tbl47
                ElseIf xx = 48 Then
                    tbl_ = tbl48
                ElseIf xx = 49 Then
                    tbl_ = tbl49
                ElseIf xx = 50 Then
                    tbl_ = tbl50
                End If

                ' The order's table name must equal "TABLE: " followed by getTableName exactly,
                ' case and spacing included; for example, if getTableName(7) gave "7", only an
                ' order whose TableNameProperty is "TABLE: 7" would colour tbl7.
                If ordList(l).TableNameProperty = "TABLE: " & getTableName(xx) Then
                    Dim stat_ As String = ""
                    ' The reservation pass compares against this exact blue to leave occupied
                    ' tables alone, so both places must use the same ARGB values.
                    tbl_.BackColor = Color.FromArgb(0, 173, 238)
                    stat_ = " Min."
                    ' With MinuteDifferenceProperty 15, the button reads the table name, a line
                    ' break, then "15 Min.".
                    tbl_.Text = getTableName(xx) & vbCrLf & ordList(l).MinuteDifferenceProperty & stat_
                    ' The control's Name is overwritten too. The loops here reach buttons through
                    ' their fields, not by Name, so they are unaffected, but any lookup by Name
                    ' sees this text instead.
                    tbl_.Name = "TABLE " & getTableName(xx) & vbCrLf & ordList(l).MinuteDifferenceProperty & stat_
                    ' Only a value of exactly 1 counts as printed. Two printed orders on one table
                    ' add the same button twice, since a List keeps duplicates.
                    If ordList(l).isPrintedProperty = 1 Then
                        allPrintedButtons.Add(tbl_)
                    End If

                End If

            Next
            
        Next
        ' The empty Then branch is the skip: before 07:00 and from 23:30 on, no reservation
        ' colouring is done, so the next-hour column built below never goes past t_23 + 1 = t_23's
        ' neighbour at 23:00–23:29, which uses only t_23 and t_23_half.
        If Hour(Now) < 7 Or (Hour(Now) = 23 And Minute(Now) >= 30) Then
        Else

            Dim resList As New List(Of Integer)
            Dim reserTable As New DAO.Reservations.reservationDAOImpl


            Dim cnds As String = ""
            ' The condition covers the current half-hour slot and the one after it. At 18:45 it is
            ' "t_18_half = 1 or t_19 = 1"; at 18:10 it is "t_18 = 1 or t_18_half = 1".
            If Minute(Now) >= 30 Then
                cnds = "t_" & Hour(Now) & "_half = 1 or t_" & Hour(Now) + 1 & " = 1"
           
            Else
                cnds = "t_" & Hour(Now) & " = 1 or t_" & Hour(Now) & "_half = 1"

            End If
            ' The condition string is passed as-is, and the result is read as a list of table
            ' numbers matching the tbl1 to tbl50 numbering.
            resList = reserTable.getBookedTablesSoon(cnds)
            ' The loop is 1-based, so each element is read at xxx - 1. An empty list skips the
            ' loop.
            For xxx = 1 To resList.Count
                Dim resButton As New Windows.Forms.Button
                ' A number outside 1 to 50 matches no branch, which leaves resButton as the new
                ' Button that is not on the form, so recolouring it has no visible effect.
                If resList(xxx - 1) = 1 Then
                    resButton = tbl1
                ElseIf resList(xxx - 1) = 2 Then
                    resButton = tbl2
                ElseIf resList(xxx - 1) = 3 Then
                    resButton = tbl3
                ElseIf resList(xxx - 1) = 4 Then
                    resButton = tbl4
                ElseIf resList(xxx - 1) = 5 Then
                    resButton = tbl5
                ElseIf resList(xxx - 1) = 6 Then
                    resButton = tbl6
                ElseIf resList(xxx - 1) = 7 Then
                    resButton = tbl7
                ElseIf resList(xxx - 1) = 8 Then
                    resButton = tbl8
                ElseIf resList(xxx - 1) = 9 Then
                    resButton = tbl9
                ElseIf resList(xxx - 1) = 10 Then
                    resButton = tbl10
                ElseIf resList(xxx - 1) = 11 Then
                    resButton = tbl11
                ElseIf resList(xxx - 1) = 12 Then
                    resButton = tbl12
                ElseIf resList(xxx - 1) = 13 Then
                    resButton = tbl13
                ElseIf resList(xxx - 1) = 14 Then
                    resButton = tbl14
                ElseIf resList(xxx - 1) = 15 Then
                    resButton = tbl15
                ElseIf resList(xxx - 1) = 16 Then
                    resButton = tbl16
                ElseIf resList(xxx - 1) = 17 Then
                    resButton = tbl17
                ElseIf resList(xxx - 1) = 18 Then
                    resButton = tbl18
                ElseIf resList(xxx - 1) = 19 Then
                    resButton = tbl19
                ElseIf resList(xxx - 1) = 20 Then
                    resButton = tbl20
                ElseIf resList(xxx - 1) = 21 Then
                    resButton = tbl21
                ElseIf resList(xxx - 1) = 22 Then
                    resButton = tbl22
                ElseIf resList(xxx - 1) = 23 Then
                    resButton = tbl23
                ElseIf resList(xxx - 1) = 24 Then
                    resButton = tbl24
                ElseIf resList(xxx - 1) = 25 Then
                    resButton = tbl25
                ElseIf resList(xxx - 1) = 26 Then
                    resButton = tbl26
                ElseIf resList(xxx - 1) = 27 Then
                    resButton = tbl27
                ElseIf resList(xxx - 1) = 28 Then
                    resButton = tbl28
                ElseIf resList(xxx - 1) = 29 Then
                    resButton = tbl29
                ElseIf resList(xxx - 1) = 30 Then
                    resButton = tbl30
                ElseIf resList(xxx - 1) = 31 Then
                    resButton = tbl31
                ElseIf resList(xxx - 1) = 32 Then
                    resButton = tbl32
                ElseIf resList(xxx - 1) = 33 Then
                    resButton = tbl33
                ElseIf resList(xxx - 1) = 34 Then
                    resButton = tbl34
                ElseIf resList(xxx - 1) = 35 Then
                    resButton = tbl35
                ElseIf resList(xxx - 1) = 36 Then
                    resButton = tbl36
                ElseIf resList(xxx - 1) = 37 Then
                    resButton = tbl37
                ElseIf resList(xxx - 1) = 38 Then
                    resButton = tbl38
                ElseIf resList(xxx - 1) = 39 Then
                    resButton = tbl39
                ElseIf resList(xxx - 1) = 40 Then
                    resButton = tbl40
                ElseIf resList(xxx - 1) = 41 Then
                    resButton = tbl41
                ElseIf resList(xxx - 1) = 42 Then
                    resButton = tbl42
                ElseIf resList(xxx - 1) = 43 Then
                    resButton = tbl43
                ElseIf resList(xxx - 1) = 44 Then
                    resButton = tbl44
                ElseIf resList(xxx - 1) = 45 Then
                    resButton = tbl45
                ElseIf resList(xxx - 1) = 46 Then
                    resButton = tbl46
                ElseIf resList(xxx - 1) = 47 Then
                    resButton = tbl47
                ElseIf resList(xxx - 1) = 48 Then
                    resButton = tbl48
                ElseIf resList(xxx - 1) = 49 Then
                    resButton = tbl49
                ElseIf resList(xxx - 1) = 50 Then
                    resButton = tbl50
                End If


                ' An occupied (blue) table keeps its colour, as does one at (64,64,64); every
                ' other booked table, including the reset grey, turns orange.
                If resButton.BackColor = Color.FromArgb(0, 173, 238) Then
                ElseIf resButton.BackColor = Color.FromArgb(64, 64, 64) Then
                Else
                    resButton.BackColor = Color.FromArgb(245, 152, 41)
                End If


            Next
        End If
        Finally
            ' Runs on success and on exception alike, so a failed refresh does not leave the
            ' periodic refresh switched off.
            Timer1.Enabled = True
        End Try

    End Sub

End Class
