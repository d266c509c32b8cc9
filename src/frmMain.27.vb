' Runs the reservation controls and the table buttons of the floor map on the main form. The three
' click handlers share one pattern. When barcodeFlag is 1 they only call enterKeyPressed.
' Otherwise they move the floor controls out of view, open a modal form, put the controls back,
' and redraw through showFloorMap. doFloorMapLoad_Load sets the position, size and shape of
' buttons tbl1 to tbl50 from the floor map cache. doFloorMapLoad then sets which buttons are
' visible for the value of levelSelected. Both methods pair entry N-1 of getFloorMapCache with
' button tblN, so they rely on the cache keeping the same order between calls.
#Region "Imports"

Imports jalraTix.Common
Imports jalraTix.DTO.SimplyTouchForTakeaway
Imports jalraTix.DAO.Cache
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Imports System.Xml.XPath
Imports System.Drawing.Printing

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the floor reservation form as a modal dialog. Afterwards it rebuilds the floor map and
    ''' the reservation panel so they reflect what the dialog changed.
    ''' </summary>
    Private Sub lnkAddReservation_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddReservation.LinkClicked

        ' While barcodeFlag is 1, the click does nothing except call enterKeyPressed. No dialog
        ' opens and no layout changes.
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            ' The five floor controls are moved to 5000,5000, far outside the form, so they cannot
            ' be seen while the dialog is open. ShowDialog blocks until the dialog closes, so the
            ' lines that restore the layout run only after that.
            lbl_select_table.Location = New Point(5000, 5000)
            btnPrinterLogs.Location = New Point(5000, 5000)
            xPanel_PrinterStatus.Location = New Point(5000, 5000)
            xPanel_Floor.Location = New Point(5000, 5000)
            btnLogoutFromFloor.Location = New Point(5000, 5000)
            frmFloorReservation.ShowDialog()
            ' Restored X positions are based on Constants.screenSize / 2 - 487. For example, with
            ' 1920 the half is 960 and 960 - 487 = 473, so this label goes to 469,42 and the
            ' printer logs button to 473,584. The division gives a Double, which is rounded when
            ' converted to a coordinate.
            lbl_select_table.Location = New Size(Constants.screenSize / 2 - 487 - 4, 42)
            btnPrinterLogs.Location = New Size(Constants.screenSize / 2 - 487, 584)
            xPanel_Floor.Location = New Point(Constants.screenSize / 2 - 487, 82)
            ' This position is taken from btnPrinterLogs.Location.X, so it has to come after
            ' btnPrinterLogs is restored on the line above. If it came earlier it would read the
            ' hidden X of 5000 and land at 5133. With X 473 it goes to 606,584.
            xPanel_PrinterStatus.Location = New Size(btnPrinterLogs.Location.X + 133, 584)
            ' Placed 974 - 132 = 842 to the right of the printer logs button. With X 473 that
            ' gives 1315,36.
            btnLogoutFromFloor.Location = New Point(btnPrinterLogs.Location.X + 974 - 132, 36)
            ' Redraws the floor map and then the reservation panel, so both show the state left by
            ' the dialog.
            showFloorMap()
            doReservationPanel()
        End If


    End Sub

    ''' <summary>
    ''' Uses the same hide, dialog and restore pattern to open the search form for bookings.
    ''' Afterwards it redraws only the floor map and does not call doReservationPanel.
    ''' </summary>
    Private Sub lnkSearchBookings_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchBookings.LinkClicked

        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            lbl_select_table.Location = New Point(5000, 5000)
            btnPrinterLogs.Location = New Point(5000, 5000)
            xPanel_PrinterStatus.Location = New Point(5000, 5000)
            xPanel_Floor.Location = New Point(5000, 5000)
            btnLogoutFromFloor.Location = New Point(5000, 5000)

            ' Set before ShowDialog so the search form opens with the reservation setting already
            ' in place.
            frmSearch.isReservation = 1
            frmSearch.ShowDialog()
            ' Same restore layout as in lnkAddReservation_LinkClicked. The order matters again
            ' here: btnPrinterLogs must be placed before the two controls whose X is based on it.
            lbl_select_table.Location = New Size(Constants.screenSize / 2 - 487 - 4, 42)
            btnPrinterLogs.Location = New Size(Constants.screenSize / 2 - 487, 584)
            xPanel_Floor.Location = New Point(Constants.screenSize / 2 - 487, 82)
            xPanel_PrinterStatus.Location = New Size(btnPrinterLogs.Location.X + 133, 584)
            btnLogoutFromFloor.Location = New Point(btnPrinterLogs.Location.X + 974 - 132, 36)
            ' Unlike the add and update paths, doReservationPanel is not called after this dialog.
            showFloorMap()
        End If


    End Sub

    ''' <summary>
    ''' Opens the update form for the booking in the clicked reservation row, using the same barcode
    ''' check and the same hide and restore layout as the other handlers.
    ''' </summary>
    Private Sub dgReservations_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgReservations.CellMouseClick
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            ' IndexOf returns -1 when CurrentRow is Nothing or not in the grid, for example when
            ' the grid is empty. In that case nothing happens.
            If (dgReservations.Rows.IndexOf(dgReservations.CurrentRow) > -1) Then

                ' The row's data is read from the first selected row, not from CurrentRow. Cell 8
                ' holds the booking ID. When that cell is 0 the handler exits without opening a
                ' dialog.
                If dgReservations.SelectedRows.Item(0).Cells(8).Value = 0 Then
                    Exit Sub
                Else
                    ' The update form receives the booking ID from cell 8 and the table name from
                    ' cell 0. These assignments go straight to its members, so they must be done
                    ' before ShowDialog.
                    frmUpdateReservation.bookingID = dgReservations.SelectedRows.Item(0).Cells(8).Value
                    frmUpdateReservation.tableName = dgReservations.SelectedRows.Item(0).Cells(0).Value
                    ' The date is passed as three numbers taken from the current system clock, so
                    ' the update form always opens on today's date.
                    frmUpdateReservation.theYear = Now.Year
                    frmUpdateReservation.theMonth = Now.Month
                    frmUpdateReservation.theDay = Now.Day
                    lbl_select_table.Location = New Point(5000, 5000)
                    btnPrinterLogs.Location = New Point(5000, 5000)
                    xPanel_PrinterStatus.Location = New Point(5000, 5000)
                    xPanel_Floor.Location = New Point(5000, 5000)
                    btnLogoutFromFloor.Location = New Point(5000, 5000)
                    frmUpdateReservation.ShowDialog()
                    ' Restores the same layout as the other handlers, then refreshes both the
                    ' floor map and the reservation panel.
                    lbl_select_table.Location = New Size(Constants.screenSize / 2 - 487 - 4, 42)
                    btnPrinterLogs.Location = New Size(Constants.screenSize / 2 - 487, 584)
                    xPanel_Floor.Location = New Point(Constants.screenSize / 2 - 487, 82)
                    xPanel_PrinterStatus.Location = New Size(btnPrinterLogs.Location.X + 133, 584)
                    btnLogoutFromFloor.Location = New Point(btnPrinterLogs.Location.X + 974 - 132, 36)
                    showFloorMap()
                    doReservationPanel()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Places and shapes the table buttons from the cached floor map. Entry aCount - 1 of the list
    ''' sets up button tbl{aCount}, for up to 50 named buttons. If the list is empty, the loop runs
    ''' zero times and only the path is created and disposed.
    ''' </summary>
    Sub doFloorMapLoad_Load()
        Dim theCache As New cacheDAOImpl
        Dim floorList As New List(Of floorMapDTO)
        ' The list created with New on the line above is replaced by the list the cache returns.
        floorList = theCache.getFloorMapCache

        Dim tableShapePath As New System.Drawing.Drawing2D.GraphicsPath
        ' The ellipse's bounding box runs from -2 to 60 on both axes, so its centre is 29,29 and
        ' its radius is 31. Style 1 buttons are 60 by 60, so they are clipped to this ellipse. One
        ' path object is shared by all round buttons.
        tableShapePath.AddEllipse(New Rectangle(New Point(-2, -2), New Size(62, 62))) 'large size


        Dim aButton As New Button
        Dim aCount As Integer
        ' With a count of 3, only tbl1, tbl2 and tbl3 are configured. Buttons after that keep
        ' their existing layout.
        For aCount = 1 To floorList.Count


            If aCount = 1 Then
                aButton = tbl1
            ElseIf aCount = 2 Then
                aButton = tbl2
            ElseIf aCount = 3 Then
                aButton = tbl3
            ElseIf aCount = 4 Then
                aButton = tbl4
            ElseIf aCount = 5 Then
                aButton = tbl5
            ElseIf aCount = 6 Then
                aButton = tbl6
            ElseIf aCount = 7 Then
                aButton = tbl7
            ElseIf aCount = 8 Then
                aButton = tbl8
            ElseIf aCount = 9 Then
                aButton = tbl9
            ElseIf aCount = 10 Then
                aButton = tbl10
            ElseIf aCount = 11 Then
                aButton = tbl11
            ElseIf aCount = 12 Then
                aButton = tbl12
            ElseIf aCount = 13 Then
                aButton = tbl13
            ElseIf aCount = 14 Then
                aButton = tbl14
            ElseIf aCount = 15 Then
                aButton = tbl15
            ElseIf aCount = 16 Then
                aButton = tbl16
            ElseIf aCount = 17 Then
                aButton = tbl17
            ElseIf aCount = 18 Then
                aButton = tbl18
            ElseIf aCount = 19 Then
                aButton = tbl19
            ElseIf aCount = 20 Then
                aButton = tbl20
            ElseIf aCount = 21 Then
                aButton = tbl21
            ElseIf aCount = 22 Then
                aButton = tbl22
            ElseIf aCount = 23 Then
                aButton = tbl23
            ElseIf aCount = 24 Then
                aButton = tbl24
            ElseIf aCount = 25 Then
                aButton = tbl25
            ElseIf aCount = 26 Then
                aButton = tbl26
            ElseIf aCount = 27 Then
                aButton = tbl27
            ElseIf aCount = 28 Then
                aButton = tbl28
            ElseIf aCount = 29 Then
                aButton = tbl29
            ElseIf aCount = 30 Then
                aButton = tbl30
            ElseIf aCount = 31 Then
                aButton = tbl31
            ElseIf aCount = 32 Then
                aButton = tbl32
            ElseIf aCount = 33 Then
                aButton = tbl33
            ElseIf aCount = 34 Then
                aButton = tbl34
            ElseIf aCount = 35 Then
                aButton = tbl35
            ElseIf aCount = 36 Then
                aButton = tbl36
            ElseIf aCount = 37 Then
                aButton = tbl37
            ElseIf aCount = 38 Then
                aButton = tbl38
            ElseIf aCount = 39 Then
                aButton = tbl39
            ElseIf aCount = 40 Then
                aButton = tbl40
            ElseIf aCount = 41 Then
                aButton = tbl41
            ElseIf aCount = 42 Then
                aButton = tbl42
            ElseIf aCount = 43 Then
                aButton = tbl43
            ElseIf aCount = 44 Then
                aButton = tbl44
            ElseIf aCount = 45 Then
                aButton = tbl45
            ElseIf aCount = 46 Then
                aButton = tbl46
            ElseIf aCount = 47 Then
                aButton = tbl47
            ElseIf aCount = 48 Then
                aButton = tbl48
            ElseIf aCount = 49 Then
                aButton = tbl49
            ElseIf aCount = 50 Then
                aButton = tbl50
            End If
            ' The cache's X and Y values are used directly as the button's location.
            aButton.Location = New Size(floorList.Item(aCount - 1).theXProperty, floorList.Item(aCount - 1).theYProperty)

            ' t_styleProperty chooses the shape: 0 is 60x49, 1 is 60x60 round, 2 is 120x49, 3 is
            ' 60x98 and 4 is 120x98. Any other value leaves the size and region as they were.
            If floorList.Item(aCount - 1).t_styleProperty = 0 Then
                aButton.Size = New Point(60, 49)
                ' Region is set to Nothing for the rectangular styles. This removes any elliptical
                ' clip the button may have kept from an earlier load as style 1.
                aButton.Region = Nothing
                aButton.FlatAppearance.BorderColor = Color.FromArgb(64, 64, 64)
                aButton.FlatAppearance.BorderSize = 1
            ElseIf floorList.Item(aCount - 1).t_styleProperty = 1 Then
                aButton.Size = New Point(60, 60)
                aButton.Region = New Region(tableShapePath)
                aButton.FlatAppearance.BorderColor = Color.FromArgb(64, 64, 64)
                aButton.FlatAppearance.BorderSize = 1
            ElseIf floorList.Item(aCount - 1).t_styleProperty = 2 Then
                aButton.Size = New Point(120, 49)
                aButton.Region = Nothing
                aButton.FlatAppearance.BorderColor = Color.FromArgb(64, 64, 64)
                aButton.FlatAppearance.BorderSize = 1
            ElseIf floorList.Item(aCount - 1).t_styleProperty = 3 Then
                aButton.Size = New Point(60, 98)
                aButton.Region = Nothing
                aButton.FlatAppearance.BorderColor = Color.FromArgb(64, 64, 64)
                aButton.FlatAppearance.BorderSize = 1
            ElseIf floorList.Item(aCount - 1).t_styleProperty = 4 Then
                aButton.Size = New Point(120, 98)
                aButton.Region = Nothing
                aButton.FlatAppearance.BorderColor = Color.FromArgb(64, 64, 64)
                aButton.FlatAppearance.BorderSize = 1
            End If

            ' This runs after the style branches, so every configured button ends up with a Silver
            ' border, whatever colour its branch set.
            aButton.FlatAppearance.BorderColor = Color.Silver
            ' An entry at exactly X 612 and Y 452 is hidden. An entry at 612,450 stays visible.
            ' This method never sets Visible to True, so buttons at other positions keep whatever
            ' visibility they already had.
            If floorList.Item(aCount - 1).theXProperty = 612 And floorList.Item(aCount - 1).theYProperty = 452 Then
                aButton.Visible = False
            End If

        Next

        ' Disposed only after the loop, because every style 1 button builds its Region from this
        ' same path.
        tableShapePath.Dispose()

    End Sub

    ''' <summary>
    ''' Sets which table buttons are visible for levelSelected. Values up to 4 filter tbl1 to tbl50
    ''' by level. Higher values hide those buttons and show tbl101 to tbl150.
    ''' </summary>
    Sub doFloorMapLoad()

        ' A levelSelected of 0 or less also enters this branch. None of the level checks below
        ' match it, so only the hide at 612,452 changes any visibility.
        If levelSelected <= 4 Then

            ' Called before the visibility loop, so the level filter is applied after whatever
            ' hideTapTables changes.
            hideTapTables()

            Dim theCache As New cacheDAOImpl
            Dim floorList As New List(Of floorMapDTO)
            floorList = theCache.getFloorMapCache

            Dim aButton As New Button
            Dim aCount As Integer
            ' Uses the same cache order and tblN pairing as doFloorMapLoad_Load, so each button is
            ' filtered by the level of the entry that placed it.
            For aCount = 1 To floorList.Count

                If aCount = 1 Then
                    aButton = tbl1
                ElseIf aCount = 2 Then
                    aButton = tbl2
                ElseIf aCount = 3 Then
                    aButton = tbl3
                ElseIf aCount = 4 Then
                    aButton = tbl4
                ElseIf aCount = 5 Then
                    aButton = tbl5
                ElseIf aCount = 6 Then
                    aButton = tbl6
                ElseIf aCount = 7 Then
                    aButton = tbl7
                ElseIf aCount = 8 Then
                    aButton = tbl8
                ElseIf aCount = 9 Then
                    aButton = tbl9
                ElseIf aCount = 10 Then
                    aButton = tbl10
                ElseIf aCount = 11 Then
                    aButton = tbl11
                ElseIf aCount = 12 Then
                    aButton = tbl12
                ElseIf aCount = 13 Then
                    aButton = tbl13
                ElseIf aCount = 14 Then
                    aButton = tbl14
                ElseIf aCount = 15 Then
                    aButton = tbl15
                ElseIf aCount = 16 Then
                    aButton = tbl16
                ElseIf aCount = 17 Then
                    aButton = tbl17
                ElseIf aCount = 18 Then
                    aButton = tbl18
                ElseIf aCount = 19 Then
                    aButton = tbl19
                ElseIf aCount = 20 Then
                    aButton = tbl20
                ElseIf aCount = 21 Then
                    aButton = tbl21
                ElseIf aCount = 22 Then
                    aButton = tbl22
                ElseIf aCount = 23 Then
                    aButton = tbl23
                ElseIf aCount = 24 Then
                    aButton = tbl24
                ElseIf aCount = 25 Then
                    aButton = tbl25
                ElseIf aCount = 26 Then
                    aButton = tbl26
                ElseIf aCount = 27 Then
                    aButton = tbl27
                ElseIf aCount = 28 Then
                    aButton = tbl28
                ElseIf aCount = 29 Then
                    aButton = tbl29
                ElseIf aCount = 30 Then
                    aButton = tbl30
                ElseIf aCount = 31 Then
                    aButton = tbl31
                ElseIf aCount = 32 Then
                    aButton = tbl32
                ElseIf aCount = 33 Then
                    aButton = tbl33
                ElseIf aCount = 34 Then
                    aButton = tbl34
                ElseIf aCount = 35 Then
                    aButton = tbl35
                ElseIf aCount = 36 Then
                    aButton = tbl36
                ElseIf aCount = 37 Then
                    aButton = tbl37
                ElseIf aCount = 38 Then
                    aButton = tbl38
                ElseIf aCount = 39 Then
                    aButton = tbl39
                ElseIf aCount = 40 Then
                    aButton = tbl40
                ElseIf aCount = 41 Then
                    aButton = tbl41
                ElseIf aCount = 42 Then
                    aButton = tbl42
                ElseIf aCount = 43 Then
                    aButton = tbl43
                ElseIf aCount = 44 Then
                    aButton = tbl44
                ElseIf aCount = 45 Then
                    aButton = tbl45
                ElseIf aCount = 46 Then
                    aButton = tbl46
                ElseIf aCount = 47 Then
                    aButton = tbl47
                ElseIf aCount = 48 Then
                    aButton = tbl48
                ElseIf aCount = 49 Then
                    aButton = tbl49
                ElseIf aCount = 50 Then
                    aButton = tbl50
                End If

                ' A button is shown only when its entry's t_levelProperty equals levelSelected.
                ' For example, with level 2 selected, an entry at level 3 is hidden and an entry
                ' at level 2 is shown. Visible is written only when its value actually changes.
                If levelSelected = 1 Then
                    If floorList.Item(aCount - 1).t_levelProperty <> 1 Then
                        If aButton.Visible = True Then
                            aButton.Visible = False
                        End If
                    Else
                        If aButton.Visible = False Then
                            aButton.Visible = True
                        End If
                    End If
                ElseIf levelSelected = 2 Then
                    If floorList.Item(aCount - 1).t_levelProperty <> 2 Then
                        If aButton.Visible = True Then
                            aButton.Visible = False
                        End If
                    Else
                        If aButton.Visible = False Then
                            aButton.Visible = True
                        End If
                    End If
                ElseIf levelSelected = 3 Then
                    If floorList.Item(aCount - 1).t_levelProperty <> 3 Then
                        If aButton.Visible = True Then
                            aButton.Visible = False
                        End If
                    Else
                        If aButton.Visible = False Then
                            aButton.Visible = True
                        End If
                    End If
                ElseIf levelSelected = 4 Then
                    If floorList.Item(aCount - 1).t_levelProperty <> 4 Then
                        If aButton.Visible = True Then
                            aButton.Visible = False
                        End If
                    Else
                        If aButton.Visible = False Then
                            aButton.Visible = True
                        End If
                    End If
                End If

                ' Checked after the level filter, so an entry at 612,452 stays hidden even on its
                ' own level, the same rule doFloorMapLoad_Load applies.
                If floorList.Item(aCount - 1).theXProperty = 612 And floorList.Item(aCount - 1).theYProperty = 452 Then
                    If aButton.Visible = True Then
                        aButton.Visible = False
                    End If
                End If

            Next

        Else

            Dim aButton As New Button
            Dim aCount As Integer
            ' The floor tables that the cached floor map places are hidden here; levels up to 4 show
            ' them again by their level.
            For Each floorButton As Button In New Button() {tbl1, tbl2, tbl3, tbl4, tbl5, tbl6, tbl7, tbl8, tbl9, tbl10, tbl11, tbl12, tbl13, tbl14, tbl15, tbl16, tbl17, tbl18, tbl19, tbl20, tbl21, tbl22, tbl23, tbl24, tbl25, tbl26, tbl27, tbl28, tbl29, tbl30, tbl31, tbl32, tbl33, tbl34, tbl35, tbl36, tbl37, tbl38, tbl39, tbl40, tbl41, tbl42, tbl43, tbl44, tbl45, tbl46, tbl47, tbl48, tbl49, tbl50}.Take(New cacheDAOImpl().getFloorMapCache.Count)
                ' Take limits the list to the cache count. A cache of 12 entries hides tbl1 to
                ' tbl12, and a count above 50 still hides all 50.
                floorButton.Visible = False
            Next
            ' The count is fixed at 50 and does not use the cache.
            For aCount = 1 To 50

                If aCount = 1 Then
                    ' Buttons tbl101 to tbl150 are paired one to one with loop counts 1 to 50.
                    ' None of them is hidden or repositioned in this branch.
                    aButton = tbl101
                ElseIf aCount = 2 Then
                    aButton = tbl102
                ElseIf aCount = 3 Then
                    aButton = tbl103
                ElseIf aCount = 4 Then
                    aButton = tbl104
                ElseIf aCount = 5 Then
                    aButton = tbl105
                ElseIf aCount = 6 Then
                    aButton = tbl106
                ElseIf aCount = 7 Then
                    aButton = tbl107
                ElseIf aCount = 8 Then
                    aButton = tbl108
                ElseIf aCount = 9 Then
                    aButton = tbl109
                ElseIf aCount = 10 Then
                    aButton = tbl110
                ElseIf aCount = 11 Then
                    aButton = tbl111
                ElseIf aCount = 12 Then
                    aButton = tbl112
                ElseIf aCount = 13 Then
                    aButton = tbl113
                ElseIf aCount = 14 Then
                    aButton = tbl114
                ElseIf aCount = 15 Then
                    aButton = tbl115
                ElseIf aCount = 16 Then
                    aButton = tbl116
                ElseIf aCount = 17 Then
                    aButton = tbl117
                ElseIf aCount = 18 Then
                    aButton = tbl118
                ElseIf aCount = 19 Then
                    aButton = tbl119
                ElseIf aCount = 20 Then
                    aButton = tbl120
                ElseIf aCount = 21 Then
                    aButton = tbl121
                ElseIf aCount = 22 Then
                    aButton = tbl122
                ElseIf aCount = 23 Then
                    aButton = tbl123
                ElseIf aCount = 24 Then
                    aButton = tbl124
                ElseIf aCount = 25 Then
                    aButton = tbl125
                ElseIf aCount = 26 Then
                    aButton = tbl126
                ElseIf aCount = 27 Then
                    aButton = tbl127
                ElseIf aCount = 28 Then
                    aButton = tbl128
                ElseIf aCount = 29 Then
                    aButton = tbl129
                ElseIf aCount = 30 Then
                    aButton = tbl130
                ElseIf aCount = 31 Then
                    aButton = tbl131
                ElseIf aCount = 32 Then
                    aButton = tbl132
                ElseIf aCount = 33 Then
                    aButton = tbl133
                ElseIf aCount = 34 Then
                    aButton = tbl134
                ElseIf aCount = 35 Then
                    aButton = tbl135
                ElseIf aCount = 36 Then
                    aButton = tbl136
                ElseIf aCount = 37 Then
                    aButton = tbl137
                ElseIf aCount = 38 Then
                    aButton = tbl138
                ElseIf aCount = 39 Then
                    aButton = tbl139
                ElseIf aCount = 40 Then
                    aButton = tbl140
                ElseIf aCount = 41 Then
                    aButton = tbl141
                ElseIf aCount = 42 Then
                    aButton = tbl142
                ElseIf aCount = 43 Then
                    aButton = tbl143
                ElseIf aCount = 44 Then
                    aButton = tbl144
                ElseIf aCount = 45 Then
                    aButton = tbl145
                ElseIf aCount = 46 Then
                    aButton = tbl146
                ElseIf aCount = 47 Then
                    aButton = tbl147
                ElseIf aCount = 48 Then
                    aButton = tbl148
                ElseIf aCount = 49 Then
                    aButton = tbl149
                ElseIf aCount = 50 Then
                    aButton = tbl150
                End If
                ' Every one of tbl101 to tbl150 is shown whenever levelSelected is above 4, with
                ' no check against the floor map cache.
                aButton.Visible = True

            Next
        End If

    End Sub


End Class
