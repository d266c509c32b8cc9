' Shows fifty takeaway slot buttons, tbl51 to tbl100, numbered 51 to 100. populateTables greys
' them all, then repaints each slot that has an open takeaway order through fixBtnTakeaway, which
' writes ' Min.' and 'TAKEAWAY' into the button Name. openOrders reads those markers to decide
' whether Pay and View apply. A click or a scanned docket selects a slot through openOrders, which
' records it in lastClickedBtn and the shared FllorMapTableSelected, and doPay reads both to fill
' frmPayOrder and then repaints. Keys typed between '~' and Enter are captured as barcode text,
' and every button defers to that capture while it runs.
Imports jalraTix.DAO.Order
Imports jalraTix.DTO
Imports jalraTix.Common
Public Class floorPlanTakeaway
    ''' <summary>
    ''' Number of the slot last chosen through openOrders, or 0 when none is chosen. Because it is
    ''' Shared, one value serves every instance of this form and other code can read it. doPay and
    ''' btnViewOrder_Click build their 'TAKEAWAY: n' lookup key from it, so openOrders must set it
    ''' before either runs. FormClosing puts it back to 0.
    ''' </summary>
    Public Shared FllorMapTableSelected As Integer = 0

    'option key 
    Public Sub me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is Escape. Close runs the FormClosing handler below, which clears the selection.
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            'Keypressed is Escape
            Me.Close()
        End If

        Try
            ' A second '~' during a capture restarts it with an empty buffer and is not itself
            ' stored.
            If e.KeyChar.ToString() = "~" Then
                barcodeData = ""
                barcodeFlag = 1
            ElseIf e.KeyChar = Chr(13) And barcodeFlag = 1 Then
                barcodeFlag = 0
                e.Handled = True
                ' An empty capture ('~' followed at once by Enter) is dropped without any lookup.
                If barcodeData <> "" Then
                    'enter key is pressed
                    enterKeyPressed()

                End If
            End If
        Catch ex As Exception
        End Try

        ' This runs after the Try, so the '~' that opened the capture is excluded while every
        ' later character, including letters and spaces, is added. Handled stops each of them from
        ' being typed into a focused control.
        If barcodeFlag = 1 Then
            If Not e.KeyChar.ToString().Equals("~") Then
                barcodeData = barcodeData & e.KeyChar.ToString()
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the highlight and the shared selection, so a form shown again has no stale button for
    ''' openOrders to recolour and no stale slot number for doPay. The replacement Button has an
    ''' empty Name, so the name tests in openOrders and doPay find no marker in it.
    ''' </summary>
    Private Sub frmMaintainClients_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        lastClickedBtn = New Button
        FllorMapTableSelected = 0
    End Sub


    ''' <summary>
    ''' Button most recently selected by a click or a scan. openOrders restores its colour before
    ''' the next selection, and doPay reads its Name to choose the takeaway or the table payment
    ''' path. It starts as a detached Button that is not on the form and has an empty Name.
    ''' </summary>
    Dim lastClickedBtn As New Button
    ''' <summary>
    ''' Characters collected between '~' and Enter. Its content only matters while barcodeFlag is 1
    ''' and at the moment the capture ends.
    ''' </summary>
    Private barcodeData As String
    ''' <summary>
    ''' Set to 1 while a barcode capture is running and 0 otherwise. Every button handler checks it
    ''' first, so a click made during a capture completes the scan instead of acting as a click.
    ''' </summary>
    Private barcodeFlag = 0
    ''' <summary>
    ''' Acts on a finished scan. Text containing 'docket# ' is treated as a docket: everything after
    ''' its first eight characters is taken as the order ID, and the open takeaway orders are
    ''' fetched. The order whose theOrderIDProperty equals that ID is mapped by its table name to
    ''' one of the fifty buttons, selected, and sent straight to payment. Any other scan, or an ID
    ''' with no matching open order, only clears the flag.
    ''' </summary>
    Public Sub enterKeyPressed()
        ' Cleared here as well because the button handlers call this method directly while a
        ' capture is still running, without the Enter that would otherwise end it.
        barcodeFlag = 0
        If barcodeData <> "" Then
            ' Contains decides the match, while Substring always drops the first eight characters,
            ' which is the length of 'docket# '. With 'docket# 1234' the ID is '1234'. Text that
            ' contains the marker is at least eight characters long, so the Substring length is
            ' never negative.
            If barcodeData.Contains("docket# ") Then
                Dim scanDetails As String = String.Empty
                scanDetails = barcodeData.Substring(8, barcodeData.Length - 8)
                Dim orderDAO As New orderDAOImpl
                Dim theOpenOrders As New List(Of DTO.Order.openOrders)

                ' The list is read once. The loop below keeps scanning after a match, so every
                ' open order carrying the scanned ID is processed, each in its own payment run.
                theOpenOrders = orderDAO.getOpenTakeawayOrders()
                For i As Integer = 0 To theOpenOrders.Count - 1
                    ' Compares theOrderIDProperty. This is a different member from the
                    ' OrderIDProperty that populateTables passes to fixBtnTakeaway.
                    If theOpenOrders.Item(i).theOrderIDProperty = scanDetails Then
                        ' The name must be exactly 'TAKEAWAY: n' for n from 51 to 100, the same
                        ' format populateTables matches. Any other name falls through every
                        ' branch, and that order is ignored.
                        Dim tableNameN As String = theOpenOrders.Item(i).TableNameProperty
                        If tableNameN = "TAKEAWAY: 51" Then
                            ' Each branch keeps this order. openOrders first recolours the
                            ' previous button and stores the slot number in FllorMapTableSelected.
                            ' lastClickedBtn is updated next, and doPay runs last because it reads
                            ' both. Unlike a click, a scan applies no red highlight.
                            openOrders(tbl51, 51)
                            lastClickedBtn = tbl51
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 52" Then
                            openOrders(tbl52, 52)
                            lastClickedBtn = tbl52
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 53" Then
                            openOrders(tbl53, 53)
                            lastClickedBtn = tbl53
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 54" Then
                            openOrders(tbl54, 54)
                            lastClickedBtn = tbl54
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 55" Then
                            openOrders(tbl55, 55)
                            lastClickedBtn = tbl55
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 56" Then
                            openOrders(tbl56, 56)
                            lastClickedBtn = tbl56
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 57" Then
                            openOrders(tbl57, 57)
                            lastClickedBtn = tbl57
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 58" Then
                            openOrders(tbl58, 58)
                            lastClickedBtn = tbl58
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 59" Then
                            openOrders(tbl59, 59)
                            lastClickedBtn = tbl59
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 60" Then
                            openOrders(tbl60, 60)
                            lastClickedBtn = tbl60
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 61" Then
                            openOrders(tbl61, 61)
                            lastClickedBtn = tbl61
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 62" Then
                            openOrders(tbl62, 62)
                            lastClickedBtn = tbl62
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 63" Then
                            openOrders(tbl63, 63)
                            lastClickedBtn = tbl63
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 64" Then
                            openOrders(tbl64, 64)
                            lastClickedBtn = tbl64
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 65" Then
                            openOrders(tbl65, 65)
                            lastClickedBtn = tbl65
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 66" Then
                            openOrders(tbl66, 66)
                            lastClickedBtn = tbl66
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 67" Then
                            openOrders(tbl67, 67)
                            lastClickedBtn = tbl67
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 68" Then
                            openOrders(tbl68, 68)
                            lastClickedBtn = tbl68
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 69" Then
                            openOrders(tbl69, 69)
                            lastClickedBtn = tbl69
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 70" Then
                            openOrders(tbl70, 70)
                            lastClickedBtn = tbl70
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 71" Then
                            openOrders(tbl71, 71)
                            lastClickedBtn = tbl71
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 72" Then
                            openOrders(tbl72, 72)
                            lastClickedBtn = tbl72
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 73" Then
                            openOrders(tbl73, 73)
                            lastClickedBtn = tbl73
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 74" Then
                            openOrders(tbl74, 74)
                            lastClickedBtn = tbl74
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 75" Then
                            openOrders(tbl75, 75)
                            lastClickedBtn = tbl75
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 76" Then
                            openOrders(tbl76, 76)
                            lastClickedBtn = tbl76
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 77" Then
                            openOrders(tbl77, 77)
                            lastClickedBtn = tbl77
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 78" Then
                            openOrders(tbl78, 78)
                            lastClickedBtn = tbl78
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 79" Then
                            openOrders(tbl79, 79)
                            lastClickedBtn = tbl79
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 80" Then
                            openOrders(tbl80, 80)
                            lastClickedBtn = tbl80
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 81" Then
                            openOrders(tbl81, 81)
                            lastClickedBtn = tbl81
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 82" Then
                            openOrders(tbl82, 82)
                            lastClickedBtn = tbl82
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 83" Then
                            openOrders(tbl83, 83)
                            lastClickedBtn = tbl83
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 84" Then
                            openOrders(tbl84, 84)
                            lastClickedBtn = tbl84
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 85" Then
                            openOrders(tbl85, 85)
                            lastClickedBtn = tbl85
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 86" Then
                            openOrders(tbl86, 86)
                            lastClickedBtn = tbl86
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 87" Then
                            openOrders(tbl87, 87)
                            lastClickedBtn = tbl87
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 88" Then
                            openOrders(tbl88, 88)
                            lastClickedBtn = tbl88
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 89" Then
                            openOrders(tbl89, 89)
                            lastClickedBtn = tbl89
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 90" Then
                            openOrders(tbl90, 90)
                            lastClickedBtn = tbl90
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 91" Then
                            openOrders(tbl91, 91)
                            lastClickedBtn = tbl91
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 92" Then
                            openOrders(tbl92, 92)
                            lastClickedBtn = tbl92
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 93" Then
                            openOrders(tbl93, 93)
                            lastClickedBtn = tbl93
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 94" Then
                            openOrders(tbl94, 94)
                            lastClickedBtn = tbl94
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 95" Then
                            openOrders(tbl95, 95)
                            lastClickedBtn = tbl95
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 96" Then
                            openOrders(tbl96, 96)
                            lastClickedBtn = tbl96
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 97" Then
                            openOrders(tbl97, 97)
                            lastClickedBtn = tbl97
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 98" Then
                            openOrders(tbl98, 98)
                            lastClickedBtn = tbl98
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 99" Then
                            openOrders(tbl99, 99)
                            lastClickedBtn = tbl99
                            doPay()
                        ElseIf tableNameN = "TAKEAWAY: 100" Then
                            ' Slot 100 is the last branch. A new slot needs a branch here, a
                            ' matching branch in both populateTables loops, and its own click
                            ' handler.
                            openOrders(tbl100, 100)
                            lastClickedBtn = tbl100
                            doPay()
                        End If
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hides Pay and View until a slot is chosen, then paints the floor plan. The Try discards any
    ''' exception raised while hiding them, so loading always goes on to populateTables.
    ''' </summary>
    Private Sub floorPlan_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            btnPay.Visible = False
            btnViewOrder.Visible = False
        Catch ex As Exception
        End Try

        populateTables()


    End Sub

    ''' <summary>
    ''' Repaints all fifty buttons in two passes. The first pass resets each button to the free
    ''' state: dark grey, Name 'Take Away n' and Text n. The second pass, for every open takeaway
    ''' order, finds the button whose number n gives a table name of exactly 'TAKEAWAY: n' and
    ''' repaints it through fixBtnTakeaway. The reset must come first so that slots paid since the
    ''' last call lose their order caption. The cost is fifty checks per open order.
    ''' </summary>
    Public Sub populateTables()
        ' This New Button is replaced on the first pass, because b always matches one of the
        ' branches below.
        Dim btn As New Button
        btn = New Button
        Dim orderDAOImpl As New orderDAOImpl
        Dim theOpenOrders As New List(Of DTO.Order.openOrders)

        ' Fetched once, so the second pass works from a single snapshot. With no open orders the
        ' second pass does nothing and every slot stays free.
        theOpenOrders = orderDAOImpl.getOpenTakeawayOrders()
        For b As Integer = 51 To 100
            If b = 51 Then
                btn = tbl51
            ElseIf b = 52 Then
                btn = tbl52
            ElseIf b = 53 Then
                btn = tbl53
            ElseIf b = 54 Then
                btn = tbl54
            ElseIf b = 55 Then
                btn = tbl55
            ElseIf b = 56 Then
                btn = tbl56
            ElseIf b = 57 Then
                btn = tbl57
            ElseIf b = 58 Then
                btn = tbl58
            ElseIf b = 59 Then
                btn = tbl59
            ElseIf b = 60 Then
                btn = tbl60
            ElseIf b = 61 Then
                btn = tbl61
            ElseIf b = 62 Then
                btn = tbl62
            ElseIf b = 63 Then
                btn = tbl63
            ElseIf b = 64 Then
                btn = tbl64
            ElseIf b = 65 Then
                btn = tbl65
            ElseIf b = 66 Then
                btn = tbl66
            ElseIf b = 67 Then
                btn = tbl67
            ElseIf b = 68 Then
                btn = tbl68
            ElseIf b = 69 Then
                btn = tbl69
            ElseIf b = 70 Then
                btn = tbl70
            ElseIf b = 71 Then
                btn = tbl71
            ElseIf b = 72 Then
                btn = tbl72
            ElseIf b = 73 Then
                btn = tbl73
            ElseIf b = 74 Then
                btn = tbl74
            ElseIf b = 75 Then
                btn = tbl75
            ElseIf b = 76 Then
                btn = tbl76
            ElseIf b = 77 Then
                btn = tbl77
            ElseIf b = 78 Then
                btn = tbl78
            ElseIf b = 79 Then
                btn = tbl79
            ElseIf b = 80 Then
                btn = tbl80
            ElseIf b = 81 Then
                btn = tbl81
            ElseIf b = 82 Then
                btn = tbl82
            ElseIf b = 83 Then
                btn = tbl83
            ElseIf b = 84 Then
                btn = tbl84
            ElseIf b = 85 Then
                btn = tbl85
            ElseIf b = 86 Then
                btn = tbl86
            ElseIf b = 87 Then
                btn = tbl87
            ElseIf b = 88 Then
                btn = tbl88
            ElseIf b = 89 Then
                btn = tbl89
            ElseIf b = 90 Then
                btn = tbl90
            ElseIf b = 91 Then
                btn = tbl91
            ElseIf b = 92 Then
                btn = tbl92
            ElseIf b = 93 Then
                btn = tbl93
            ElseIf b = 94 Then
                btn = tbl94
            ElseIf b = 95 Then
                btn = tbl95
            ElseIf b = 96 Then
                btn = tbl96
            ElseIf b = 97 Then
                btn = tbl97
            ElseIf b = 98 Then
                btn = tbl98
            ElseIf b = 99 Then
                btn = tbl99
            ElseIf b = 100 Then
                btn = tbl100
            End If

            ' (64, 64, 64) is the free-slot grey, the same colour openOrders restores for a button
            ' without ' Min.' in its Name.
            btn.BackColor = Color.FromArgb(64, 64, 64)

            ' This Name has no ' Min.', which is what makes openOrders treat the slot as empty and
            ' hide Pay and View. It also has no 'TAKEAWAY', so doPay would take its table path for
            ' it.
            btn.Name = "Take Away " & b
            ' The Integer is converted to text implicitly, so slot 57 shows '57'.
            btn.Text = b
        Next

        ' For each order the inner loop visits all fifty buttons. When two orders share a slot,
        ' both repaint it and the later order's caption is kept. An order whose name matches no
        ' slot, such as a 'TABLE: ...' name, leaves every button untouched.
        For i As Integer = 0 To theOpenOrders.Count - 1
            For b As Integer = 51 To 100
                If b = 51 Then
                    btn = tbl51
                ElseIf b = 52 Then
                    btn = tbl52
                ElseIf b = 53 Then
                    btn = tbl53
                ElseIf b = 54 Then
                    btn = tbl54
                ElseIf b = 55 Then
                    btn = tbl55
                ElseIf b = 56 Then
                    btn = tbl56
                ElseIf b = 57 Then
                    btn = tbl57
                ElseIf b = 58 Then
                    btn = tbl58
                ElseIf b = 59 Then
                    btn = tbl59
                ElseIf b = 60 Then
                    btn = tbl60
                ElseIf b = 61 Then
                    btn = tbl61
                ElseIf b = 62 Then
                    btn = tbl62
                ElseIf b = 63 Then
                    btn = tbl63
                ElseIf b = 64 Then
                    btn = tbl64
                ElseIf b = 65 Then
                    btn = tbl65
                ElseIf b = 66 Then
                    btn = tbl66
                ElseIf b = 67 Then
                    btn = tbl67
                ElseIf b = 68 Then
                    btn = tbl68
                ElseIf b = 69 Then
                    btn = tbl69
                ElseIf b = 70 Then
                    btn = tbl70
                ElseIf b = 71 Then
                    btn = tbl71
                ElseIf b = 72 Then
                    btn = tbl72
                ElseIf b = 73 Then
                    btn = tbl73
                ElseIf b = 74 Then
                    btn = tbl74
                ElseIf b = 75 Then
                    btn = tbl75
                ElseIf b = 76 Then
                    btn = tbl76
                ElseIf b = 77 Then
                    btn = tbl77
                ElseIf b = 78 Then
                    btn = tbl78
                ElseIf b = 79 Then
                    btn = tbl79
                ElseIf b = 80 Then
                    btn = tbl80
                ElseIf b = 81 Then
                    btn = tbl81
                ElseIf b = 82 Then
                    btn = tbl82
                ElseIf b = 83 Then
                    btn = tbl83
                ElseIf b = 84 Then
                    btn = tbl84
                ElseIf b = 85 Then
                    btn = tbl85
                ElseIf b = 86 Then
                    btn = tbl86
                ElseIf b = 87 Then
                    btn = tbl87
                ElseIf b = 88 Then
                    btn = tbl88
                ElseIf b = 89 Then
                    btn = tbl89
                ElseIf b = 90 Then
                    btn = tbl90
                ElseIf b = 91 Then
                    btn = tbl91
                ElseIf b = 92 Then
                    btn = tbl92
                ElseIf b = 93 Then
                    btn = tbl93
                ElseIf b = 94 Then
                    btn = tbl94
                ElseIf b = 95 Then
                    btn = tbl95
                ElseIf b = 96 Then
                    btn = tbl96
                ElseIf b = 97 Then
                    btn = tbl97
                ElseIf b = 98 Then
                    btn = tbl98
                ElseIf b = 99 Then
                    btn = tbl99
                ElseIf b = 100 Then
                    btn = tbl100
                End If

                ' Plain string equality against 'TAKEAWAY: ' & b. For example, b = 63 gives
                ' 'TAKEAWAY: 63'.
                If theOpenOrders.Item(i).TableNameProperty = "TAKEAWAY: " & b Then
                    fixBtnTakeaway(btn, theOpenOrders.Item(i).MinuteDifferenceProperty, theOpenOrders.Item(i).OrderIDProperty, b)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Marks a button as holding an open order. It gets a blue background and a Name carrying '
    ''' Min.' and 'TAKEAWAY', the markers that openOrders and doPay test. The caption shows the
    ''' elapsed minutes diff, followed either by the slot number or, when the order has notes, by a
    ''' shortened note. Notes come from orderDAOImpl.getOrderNotes. CInt(orderID) throws on a
    ''' non-numeric ID, and nothing here catches it.
    ''' </summary>
    Public Sub fixBtnTakeaway(ByVal theBtn As Button, ByVal diff As Integer, ByVal orderID As String, ByVal takeawayID As Integer)
        Dim minString As String = ""

        ' (0, 173, 238) is the occupied-slot blue. openOrders restores this same colour when the
        ' selection moves off an occupied button.
        theBtn.BackColor = Color.FromArgb(0, 173, 238)

        minString = " Min."

        Dim orderDAOImpl As New orderDAOImpl
        Dim orderNotes As String = ""


        orderNotes = orderDAOImpl.getOrderNotes(CInt(orderID))
        ' Without notes, Name starts with the order ID and Text starts with the slot number. With
        ' diff 7, orderID '123' and takeawayID 55, Text reads '55', '7 Min.' and 'TAKEAWAY' on
        ' three lines.
        If orderNotes = "" Then

            theBtn.Name = "ID: " & orderID & vbNewLine & diff & minString & vbNewLine & "TAKEAWAY"
            theBtn.Text = takeawayID & vbNewLine & diff & minString & vbNewLine & "TAKEAWAY"
        Else
            Dim theSmallOrderNotes As String = "-- unknown --"
            ' Notes of up to 13 characters are shown whole. Longer notes keep their first 12
            ' characters plus a dot, so a 20-character note becomes 13 characters. In this branch
            ' Name and Text get the same three-line string, so the order ID is not kept in Name.
            If orderNotes.Length > 0 Then
                If orderNotes.Length <= 13 Then
                    theSmallOrderNotes = orderNotes
                Else
                    theSmallOrderNotes = orderNotes.Substring(0, 12) & "."
                End If
            End If

            theBtn.Name = theSmallOrderNotes & vbNewLine & diff & minString & vbNewLine & "TAKEAWAY"
            theBtn.Text = theSmallOrderNotes & vbNewLine & diff & minString & vbNewLine & "TAKEAWAY"
        End If
    End Sub
    ''' <summary>
    ''' Selects slot tableNo. It first restores the colour of the previously selected button. If
    ''' theBtn's Name carries ' Min.', meaning an open order, it shows Pay and View, sets View's
    ''' caption and, for restType 0, puts the amount still owed on Pay; a free slot hides both
    ''' buttons. In every case it stores tableNo in FllorMapTableSelected. Callers set
    ''' lastClickedBtn only after this returns, so the restore step acts on the old button.
    ''' </summary>
    Public Sub openOrders(ByVal theBtn As Button, ByVal tableNo As Integer)
        ' Names containing 'Table' are skipped. Otherwise the old button goes back to blue when
        ' its Name has ' Min.', or to grey when it does not, which undoes the red highlight the
        ' click handlers apply. For the initial detached button nothing visible changes.
        If lastClickedBtn.Name.Contains("Table") = False Then
            If lastClickedBtn.Name.Contains("Min.") Then
                lastClickedBtn.BackColor = Color.FromArgb(0, 173, 238)
            Else
                lastClickedBtn.BackColor = Color.FromArgb(64, 64, 64)
            End If

        End If

        Dim tableNameString As String = ""

        ' Only fixBtnTakeaway writes ' Min.', so its presence means the slot had an open order at
        ' the last repaint, not necessarily now.
        If theBtn.Name.Contains("Min.") Then

            btnPay.Visible = True
            btnViewOrder.Visible = True
            ' Whatever restType says, the assignment just after this block leaves btnViewOrder
            ' visible for an occupied slot.
            If Common.Constants.restType = 0 Then
                btnViewOrder.Visible = True

            Else
                btnViewOrder.Visible = False
            End If


            btnViewOrder.Visible = True
            ' A takeaway button yields the caption 'Open TAKEAWAY n' and the key 'TAKEAWAY: n'.
            ' Any other button gets its key from frmMain.getTableName and resets
            ' frmMain.numberOfPeople to 0.
            If theBtn.Name.Contains("TAKEAWAY") Then
                btnViewOrder.Text = "Open TAKEAWAY " & tableNo
                tableNameString = "TAKEAWAY: " & tableNo
            Else
                btnViewOrder.Text = "Open TABLE " & frmMain.getTableName(tableNo)
                tableNameString = "TABLE: " & frmMain.getTableName(tableNo)
                Dim mainDAOImpl As New orderDAOImpl

                Dim listSeatsSelected As New List(Of Integer)

                frmMain.numberOfPeople = 0
            End If

            ' Only restType 0 fetches a total. For other types btnPay stays visible from the line
            ' above and keeps its previous caption.
            If Common.Constants.restType = 0 Then


                ' If the lookup fails or returns no rows, the exception is swallowed. btnPay is
                ' then hidden so no earlier caption is shown.
                Try


                    Dim orderDAOImpl As New DAO.Order.orderDAOImpl
                    Dim listOfOrdersForTable As New List(Of DTO.Order.paymentRestaurantDTO)

                    ' The second argument here is 1, while doPay passes 0 for its lookups. Only
                    ' the first row is used, and its remaining amount is formatted with {0:C}, the
                    ' current culture's currency format; under en-US, 12.5 shows as '$12.50'.
                    listOfOrdersForTable = orderDAOImpl.getRestaurantTotalOrder(tableNameString, 1)

                    btnPay.Text = "Pay: " & String.Format("{0:C}", listOfOrdersForTable(0).OrderRemainingProperty)
                    btnPay.Visible = True
                Catch ex As Exception
                    btnPay.Visible = False
                End Try
            End If
        Else
            ' Free slot: neither Pay nor View applies, so both are hidden.
            btnPay.Visible = False
            btnViewOrder.Visible = False

            btnViewOrder.Visible = False
            btnPay.Visible = False
        End If

        ' Stored even for a free slot, so View and payment, if reached, work from this number.
        FllorMapTableSelected = tableNo
    End Sub
    ''' <summary>
    ''' A pending barcode capture takes priority over the click. Otherwise Pay does nothing for
    ''' restType 1, 2 and 3, and every other type reaches doPay. The scan path in enterKeyPressed
    ''' calls doPay directly, so it skips this restType check.
    ''' </summary>
    Private Sub btnPay_Click(sender As System.Object, e As System.EventArgs) Handles btnPay.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If Common.Constants.restType = 1 Or Common.Constants.restType = 2 Or Common.Constants.restType = 3 Then
                Return
            End If
            Me.doPay()
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected order into frmPayOrder and shows it modally. It repeats while the dialog
    ''' leaves comeBackHere at 1, re-reading totals each time so the dialog sees the latest amounts.
    ''' A button whose Name contains 'TAKEAWAY' pays the first order for 'TAKEAWAY: n'; otherwise
    ''' the table's orders are fetched and paid singly or together. After the loop Pay and View are
    ''' hidden and the floor plan is repainted. openOrders and lastClickedBtn must already point at
    ''' the slot.
    ''' </summary>
    Public Sub doPay()
        ' While 1 converts 1 to True, so the loop ends only through one of the Exit While
        ' statements.
        While 1
            If lastClickedBtn.Name.Contains("TAKEAWAY") Then
                Dim orderDAOImpl As New DAO.Order.orderDAOImpl
                Dim operTSIDs As New List(Of DTO.Order.paymentRestaurantDTO)

                ' The AnyDay lookup, with 0 as its second argument. Only row 0 is used, so an
                ' empty result makes operTSIDs(0) throw, and nothing here catches it.
                operTSIDs = orderDAOImpl.getRestaurantTotalOrderAnyDay("TAKEAWAY: " & FllorMapTableSelected, 0)
                frmPayOrder.lblOrderID.Text = operTSIDs(0).OrderIDProperty
                frmPayOrder.orderRemaining = operTSIDs(0).OrderRemainingProperty
                frmPayOrder.orderID = CInt(operTSIDs(0).OrderIDProperty)

                ' A positive tip shows the tip labels, formatted as currency in
                ' Common.Constants.defaultCulture. The tip is added to orderTotal but not to
                ' orderRemaining. With a total of 20 and a tip of 2.5, orderTotal is 22.5 and
                ' orderRemaining stays at the looked-up value.
                Dim theTip As Double = 0
                theTip = orderDAOImpl.getTips(CInt(operTSIDs(0).OrderIDProperty))
                If theTip > 0 Then
                    frmPayOrder.lblTips.Visible = True
                    frmPayOrder.lblTipsTotal.Visible = True

                    frmPayOrder.lblTipsTotal.Text = theTip.ToString("c", New System.Globalization.CultureInfo(Common.Constants.defaultCulture, False))

                    frmPayOrder.orderTotal = operTSIDs(0).orderTotalProperty + theTip
                Else
                    frmPayOrder.lblTipsTotal.Text = "0"
                    frmPayOrder.lblTips.Visible = False
                    frmPayOrder.lblTipsTotal.Visible = False
                    frmPayOrder.orderTotal = operTSIDs(0).orderTotalProperty
                End If

                ' Cleared before each showing, so the dialog starts without card details left from
                ' an earlier run.
                frmPayOrder.EFTPOSDetails = ""

                ' The form is hidden while frmPayOrder is modal, so only the payment screen is on
                ' display. Show brings the form back once the dialog closes.
                Me.Hide()
                frmPayOrder.ShowDialog()
                Me.Show()

                ' comeBackHere = 1 asks for another pass, so the loop re-reads the order and
                ' reopens the dialog. Any other value ends payment.
                If frmPayOrder.comeBackHere = 1 Then
                Else
                    Exit While
                End If
            Else
                Dim cashOrEftpos As String = ""
                Dim tipAddition As Double = 0
                Dim orderTotal As Double = 0
                Dim orderRemaining As Double = 0

                Dim orderDAOImpl As New orderDAOImpl
                Dim listOfOrdersForTable As New List(Of DTO.Order.paymentRestaurantDTO)

                ' Table path: fetches all orders for the table name given by frmMain.getTableName.
                ' Exactly one order is paid alone; any other count, including zero, goes to the
                ' multi-order branch.
                listOfOrdersForTable = orderDAOImpl.getRestaurantTotalOrder("TABLE: " & frmMain.getTableName(FllorMapTableSelected), 0)

                If listOfOrdersForTable.Count = 1 Then
                    ' For a single table order the tip is added to both orderTotal and
                    ' orderRemaining, unlike the takeaway path, which adds it to the total only.
                    ' With a total of 30, remaining of 30 and a tip of 3, both become 33.
                    Dim theTip As Double = 0
                    theTip = orderDAOImpl.getTips(CInt(listOfOrdersForTable(0).OrderIDProperty))
                    If theTip > 0 Then
                        frmPayOrder.lblTips.Visible = True
                        frmPayOrder.lblTipsTotal.Visible = True

                        frmPayOrder.lblTipsTotal.Text = theTip.ToString("c", New System.Globalization.CultureInfo(Common.Constants.defaultCulture, False))

                        frmPayOrder.orderTotal = listOfOrdersForTable(0).orderTotalProperty + theTip
                    Else
                        frmPayOrder.lblTipsTotal.Text = "0"
                        frmPayOrder.lblTips.Visible = False
                        frmPayOrder.lblTipsTotal.Visible = False
                        frmPayOrder.orderTotal = listOfOrdersForTable(0).orderTotalProperty
                    End If
                    frmPayOrder.lblOrderID.Text = listOfOrdersForTable(0).OrderIDProperty
                    frmPayOrder.orderRemaining = listOfOrdersForTable(0).OrderRemainingProperty + theTip
                    frmPayOrder.orderID = CInt(listOfOrdersForTable(0).OrderIDProperty)

                    Me.Hide()
                    frmPayOrder.ShowDialog()
                    Me.Show()
                    If frmPayOrder.comeBackHere = 1 Then
                    Else
                        Exit While
                    End If
                Else
                    ' Combines every order. Totals and remaining amounts are summed, tips are
                    ' fetched per order and summed, and each order's ID and amounts are copied
                    ' into a new DTO for frmPayOrder.listOfOrders. With totals 10 and 15 and
                    ' remaining amounts 10 and 5, orderTotal is 25 and orderRemaining is 15. Both
                    ' branches below pass orderTotal without tipAddition.
                    Dim theListOrders As New List(Of DTO.Order.paymentRestaurantDTO)

                    For i As Integer = 0 To listOfOrdersForTable.Count - 1
                        Dim theDTO As New DTO.Order.paymentRestaurantDTO

                        ' For orders 101 and 102 the label reads 'Inv#: 101 , Inv#: 102'. A line
                        ' break is inserted before the seventh invoice (i = 6) and nowhere else,
                        ' so all later invoices continue on the second line.
                        If i = 0 Then
                            cashOrEftpos = "Inv#: " & listOfOrdersForTable(i).OrderIDProperty
                        Else
                            If i = 6 Then
                                cashOrEftpos = cashOrEftpos & vbNewLine
                            End If
                            cashOrEftpos = cashOrEftpos & " , Inv#: " & listOfOrdersForTable(i).OrderIDProperty
                        End If

                        orderTotal = orderTotal + listOfOrdersForTable(i).orderTotalProperty
                        orderRemaining = orderRemaining + listOfOrdersForTable(i).OrderRemainingProperty

                        theDTO.OrderIDProperty = listOfOrdersForTable(i).OrderIDProperty
                        theDTO.orderTotalProperty = listOfOrdersForTable(i).orderTotalProperty
                        theDTO.OrderRemainingProperty = listOfOrdersForTable(i).OrderRemainingProperty

                        ' One tip query per order, with each ID converted by CInt.
                        tipAddition = tipAddition + orderDAOImpl.getTips(CInt(listOfOrdersForTable(i).OrderIDProperty))

                        theListOrders.Add(theDTO)
                    Next

                    If tipAddition > 0 Then
                        frmPayOrder.lblTips.Visible = True
                        frmPayOrder.lblTipsTotal.Visible = True

                        frmPayOrder.lblTipsTotal.Text = tipAddition.ToString("c", New System.Globalization.CultureInfo(Common.Constants.defaultCulture, False))

                        frmPayOrder.orderTotal = orderTotal
                    Else
                        frmPayOrder.lblTipsTotal.Text = "0"
                        frmPayOrder.lblTips.Visible = False
                        frmPayOrder.lblTipsTotal.Visible = False
                        frmPayOrder.orderTotal = orderTotal
                    End If

                    ' Sets isMulti and listOfOrders. orderID is not assigned in this branch.
                    frmPayOrder.isMulti = 1
                    frmPayOrder.listOfOrders = theListOrders
                    frmPayOrder.lblOrderID.Text = cashOrEftpos
                    frmPayOrder.orderRemaining = orderRemaining

                    Me.Hide()
                    frmPayOrder.ShowDialog()
                    Me.Show()

                    If frmPayOrder.comeBackHere = 1 Then
                    Else
                        Exit While
                    End If
                End If
            End If
        End While

        ' Runs once payment ends. The repaint turns back to grey every slot whose order is no
        ' longer returned by getOpenTakeawayOrders.
        btnPay.Visible = False
        btnViewOrder.Visible = False
        populateTables()
    End Sub


    ''' <summary>
    ''' Prints the selected slot's order, unless a barcode capture is pending, in which case the
    ''' scan is processed instead. The key is always 'TAKEAWAY: n' from FllorMapTableSelected. One
    ''' order goes to printOrder. Any other count, including none, builds an ID list and an 'Inv#: a
    ''' , Inv#: b' string and goes to printOrderMulti with changeLeft '0', an empty cashOrEftpos and
    ''' payOrView 1.
    ''' </summary>
    Private Sub btnViewOrder_Click(sender As System.Object, e As System.EventArgs) Handles btnViewOrder.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            Dim orderDAOImpl As New orderDAOImpl
            Dim listOfOrdersForTable As New List(Of DTO.Order.paymentRestaurantDTO)

            listOfOrdersForTable = orderDAOImpl.getRestaurantTotalOrder("TAKEAWAY: " & FllorMapTableSelected, 0)

            If listOfOrdersForTable.Count = 1 Then
                printOrder(CInt(listOfOrdersForTable(0).OrderIDProperty))
            Else
                Dim invoiceListToPrint As New List(Of Integer)
                Dim invNumberString As String = ""
                For i As Integer = 0 To listOfOrdersForTable.Count - 1
                    invoiceListToPrint.Add(CInt(listOfOrdersForTable(i).OrderIDProperty))
                    If i = 0 Then
                        invNumberString = "Inv#: " & listOfOrdersForTable(i).OrderIDProperty
                    Else
                        invNumberString = invNumberString & " , Inv#: " & listOfOrdersForTable(i).OrderIDProperty
                    End If
                Next

                printOrderMulti(CStr(0), invoiceListToPrint, "", 1, invNumberString)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Builds a small receipt for one order through mainFunctions.printSmallReceipt, hands it to
    ''' printController with formNumber 1, and shows that modally. Only the hand-off and the dialog
    ''' are inside the Try. A failure there shows frmError with its Cancel button hidden, while this
    ''' form is hidden. An exception from building the receipt is not caught here.
    ''' </summary>
    Public Sub printOrder(ByVal orderID As Integer)
        Dim theOrder As New List(Of DTO.Printing.printOrderSmallDTO)
        theOrder = mainFunctions.printSmallReceipt(orderID, "", "", 0)
        Try
            printController.receiptToPrint = theOrder
            printController.formNumber = 1
            printController.ShowDialog()
        Catch ex As Exception
            frmError.btnCancel.Visible = False
            frmError.lblError.Text = "An error has occurred while trying to print your receipt!"
            Me.Hide()
            frmError.ShowDialog()
            Me.Show()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as printOrder, but for several invoices. The five arguments go unchanged to
    ''' mainFunctions.printMultiSmallReceipt with a trailing 0. Errors from the print dialog are
    ''' reported through frmError.
    ''' </summary>
    Public Sub printOrderMulti(ByVal changeLeft As String, ByVal listOfInvoices As List(Of Integer), ByVal cashOrEftpos As String, ByVal payOrView As Integer, ByVal listOrdersString As String)
        Dim theOrder As New List(Of DTO.Printing.printOrderSmallDTO)
        Dim orderDAOImpl As New orderDAOImpl
        theOrder = mainFunctions.printMultiSmallReceipt(changeLeft, listOfInvoices, cashOrEftpos, payOrView, listOrdersString, 0)
        Try
            printController.receiptToPrint = theOrder
            printController.formNumber = 1
            printController.ShowDialog()
        Catch ex As Exception
            frmError.btnCancel.Visible = False
            frmError.lblError.Text = "An error has occurred while trying to print your receipt!"
            Me.Hide()
            frmError.ShowDialog()
            Me.Show()
        End Try
    End Sub
    ''' <summary>
    ''' Every slot handler follows this sequence. During a barcode capture the click only completes
    ''' the scan. Otherwise openOrders runs before lastClickedBtn is reassigned, so the previous
    ''' button is recoloured, and the new button is painted red (243, 73, 74). If openOrders left
    ''' Pay visible, meaning an occupied slot, payment starts at once through btnPay_Click, which
    ''' applies its restType check.
    ''' </summary>
    Private Sub tbl51_Click(sender As System.Object, e As System.EventArgs) Handles tbl51.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl51, 51)
            lastClickedBtn = tbl51
            tbl51.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The 52 must match this button's slot number, because it becomes FllorMapTableSelected and
    ''' the 'TAKEAWAY: 52' key that doPay and View use.
    ''' </summary>
    Private Sub tbl52_Click(sender As System.Object, e As System.EventArgs) Handles tbl52.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl52, 52)
            lastClickedBtn = tbl52
            tbl52.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slot 53. The red highlight set here lasts until the next selection's openOrders call
    ''' restores the colour, or until a repaint.
    ''' </summary>
    Private Sub tbl53_Click(sender As System.Object, e As System.EventArgs) Handles tbl53.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl53, 53)
            lastClickedBtn = tbl53
            tbl53.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Slot 54. Pay is visible at this point only when openOrders found ' Min.' in this button's
    ''' Name and, under restType 0, its total lookup succeeded.
    ''' </summary>
    Private Sub tbl54_Click(sender As System.Object, e As System.EventArgs) Handles tbl54.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl54, 54)
            lastClickedBtn = tbl54
            tbl54.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub



    ''' <summary>
    ''' Slot 55. When doPay returns it has already repainted the plan, so the red set just above is
    ''' replaced by the grey or blue of the fresh state.
    ''' </summary>
    Private Sub tbl55_Click(sender As System.Object, e As System.EventArgs) Handles tbl55.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl55, 55)
            lastClickedBtn = tbl55
            tbl55.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Slot 56. A free slot is only highlighted, and Pay and View stay hidden.
    ''' </summary>
    Private Sub tbl56_Click(sender As System.Object, e As System.EventArgs) Handles tbl56.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl56, 56)
            lastClickedBtn = tbl56
            tbl56.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slot 57. sender is passed through to btnPay_Click, which does not use it.
    ''' </summary>
    Private Sub tbl57_Click(sender As System.Object, e As System.EventArgs) Handles tbl57.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl57, 57)
            lastClickedBtn = tbl57
            tbl57.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slot 58. Each click repeats the whole sequence, so for an occupied slot every click opens
    ''' the payment dialog again.
    ''' </summary>
    Private Sub tbl58_Click(sender As System.Object, e As System.EventArgs) Handles tbl58.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl58, 58)
            lastClickedBtn = tbl58
            tbl58.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub tbl59_Click(sender As System.Object, e As System.EventArgs) Handles tbl59.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl59, 59)
            lastClickedBtn = tbl59
            tbl59.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slot 60. The Handles clause wires the click, so renaming the designer button means updating
    ''' both that clause and the references inside this handler.
    ''' </summary>
    Private Sub tbl60_Click(sender As System.Object, e As System.EventArgs) Handles tbl60.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl60, 60)
            lastClickedBtn = tbl60
            tbl60.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl61_Click(sender As System.Object, e As System.EventArgs) Handles tbl61.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl61, 61)
            lastClickedBtn = tbl61
            tbl61.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl62_Click(sender As System.Object, e As System.EventArgs) Handles tbl62.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl62, 62)
            lastClickedBtn = tbl62
            tbl62.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl63_Click(sender As System.Object, e As System.EventArgs) Handles tbl63.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl63, 63)
            lastClickedBtn = tbl63
            tbl63.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Slot 64. During a capture the click does not select this slot at all, because
    ''' enterKeyPressed may select a different slot from the scanned docket.
    ''' </summary>
    Private Sub tbl64_Click(sender As System.Object, e As System.EventArgs) Handles tbl64.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl64, 64)
            lastClickedBtn = tbl64
            tbl64.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl65_Click(sender As System.Object, e As System.EventArgs) Handles tbl65.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl65, 65)
            lastClickedBtn = tbl65
            tbl65.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub tbl66_Click(sender As System.Object, e As System.EventArgs) Handles tbl66.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl66, 66)
            lastClickedBtn = tbl66
            tbl66.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl67_Click(sender As System.Object, e As System.EventArgs) Handles tbl67.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl67, 67)
            lastClickedBtn = tbl67
            tbl67.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slot 68. The value stored in FllorMapTableSelected is the number passed here, not anything
    ''' read from the button text, so a note caption does not affect lookups.
    ''' </summary>
    Private Sub tbl68_Click(sender As System.Object, e As System.EventArgs) Handles tbl68.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl68, 68)
            lastClickedBtn = tbl68
            tbl68.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub


    Private Sub tbl69_Click(sender As System.Object, e As System.EventArgs) Handles tbl69.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl69, 69)
            lastClickedBtn = tbl69
            tbl69.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub tbl70_Click(sender As System.Object, e As System.EventArgs) Handles tbl70.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl70, 70)
            lastClickedBtn = tbl70
            tbl70.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl71_Click(sender As System.Object, e As System.EventArgs) Handles tbl71.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl71, 71)
            lastClickedBtn = tbl71
            tbl71.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slot 72. Selection lives in lastClickedBtn and the shared FllorMapTableSelected, so this
    ''' handler and the scan path leave the same state apart from the red colour.
    ''' </summary>
    Private Sub tbl72_Click(sender As System.Object, e As System.EventArgs) Handles tbl72.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl72, 72)
            lastClickedBtn = tbl72
            tbl72.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub tbl73_Click(sender As System.Object, e As System.EventArgs) Handles tbl73.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl73, 73)
            lastClickedBtn = tbl73
            tbl73.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl74_Click(sender As System.Object, e As System.EventArgs) Handles tbl74.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl74, 74)
            lastClickedBtn = tbl74
            tbl74.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl75_Click(sender As System.Object, e As System.EventArgs) Handles tbl75.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl75, 75)
            lastClickedBtn = tbl75
            tbl75.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Slot 76. Payment opens only when Pay is visible, and restType 1, 2 and 3 then return from
    ''' btnPay_Click without paying, even for an occupied slot.
    ''' </summary>
    Private Sub tbl76_Click(sender As System.Object, e As System.EventArgs) Handles tbl76.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl76, 76)
            lastClickedBtn = tbl76
            tbl76.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl77_Click(sender As System.Object, e As System.EventArgs) Handles tbl77.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl77, 77)
            lastClickedBtn = tbl77
            tbl77.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl78_Click(sender As System.Object, e As System.EventArgs) Handles tbl78.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl78, 78)
            lastClickedBtn = tbl78
            tbl78.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub tbl79_Click(sender As System.Object, e As System.EventArgs) Handles tbl79.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl79, 79)
            lastClickedBtn = tbl79
            tbl79.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slot 80. Its number lies inside the 51 to 100 range that both populateTables loops cover, so
    ''' its caption is kept current by each repaint.
    ''' </summary>
    Private Sub tbl80_Click(sender As System.Object, e As System.EventArgs) Handles tbl80.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl80, 80)
            lastClickedBtn = tbl80
            tbl80.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl81_Click(sender As System.Object, e As System.EventArgs) Handles tbl81.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl81, 81)
            lastClickedBtn = tbl81
            tbl81.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl82_Click(sender As System.Object, e As System.EventArgs) Handles tbl82.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl82, 82)
            lastClickedBtn = tbl82
            tbl82.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub tbl83_Click(sender As System.Object, e As System.EventArgs) Handles tbl83.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl83, 83)
            lastClickedBtn = tbl83
            tbl83.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl84_Click(sender As System.Object, e As System.EventArgs) Handles tbl84.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl84, 84)
            lastClickedBtn = tbl84
            tbl84.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slot 85. The red colour is written after openOrders, so the restore step in openOrders never
    ''' sees this button as the old selection during the same click.
    ''' </summary>
    Private Sub tbl85_Click(sender As System.Object, e As System.EventArgs) Handles tbl85.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl85, 85)
            lastClickedBtn = tbl85
            tbl85.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub tbl86_Click(sender As System.Object, e As System.EventArgs) Handles tbl86.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl86, 86)
            lastClickedBtn = tbl86
            tbl86.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl87_Click(sender As System.Object, e As System.EventArgs) Handles tbl87.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl87, 87)
            lastClickedBtn = tbl87
            tbl87.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl88_Click(sender As System.Object, e As System.EventArgs) Handles tbl88.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl88, 88)
            lastClickedBtn = tbl88
            tbl88.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Slot 89. If the total lookup in openOrders fails, Pay is hidden, and this click only
    ''' highlights the slot.
    ''' </summary>
    Private Sub tbl89_Click(sender As System.Object, e As System.EventArgs) Handles tbl89.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl89, 89)
            lastClickedBtn = tbl89
            tbl89.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl90_Click(sender As System.Object, e As System.EventArgs) Handles tbl90.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl90, 90)
            lastClickedBtn = tbl90
            tbl90.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl91_Click(sender As System.Object, e As System.EventArgs) Handles tbl91.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl91, 91)
            lastClickedBtn = tbl91
            tbl91.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub tbl92_Click(sender As System.Object, e As System.EventArgs) Handles tbl92.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl92, 92)
            lastClickedBtn = tbl92
            tbl92.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slot 93. The number passed to openOrders also becomes part of the View caption, 'Open
    ''' TAKEAWAY 93'.
    ''' </summary>
    Private Sub tbl93_Click(sender As System.Object, e As System.EventArgs) Handles tbl93.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl93, 93)
            lastClickedBtn = tbl93
            tbl93.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl94_Click(sender As System.Object, e As System.EventArgs) Handles tbl94.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl94, 94)
            lastClickedBtn = tbl94
            tbl94.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl95_Click(sender As System.Object, e As System.EventArgs) Handles tbl95.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl95, 95)
            lastClickedBtn = tbl95
            tbl95.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub tbl96_Click(sender As System.Object, e As System.EventArgs) Handles tbl96.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl96, 96)
            lastClickedBtn = tbl96
            tbl96.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Slot 97. doPay hides and reshows this form around the payment dialog, so control returns
    ''' here only after payment ends.
    ''' </summary>
    Private Sub tbl97_Click(sender As System.Object, e As System.EventArgs) Handles tbl97.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl97, 97)
            lastClickedBtn = tbl97
            tbl97.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl98_Click(sender As System.Object, e As System.EventArgs) Handles tbl98.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl98, 98)
            lastClickedBtn = tbl98
            tbl98.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tbl99_Click(sender As System.Object, e As System.EventArgs) Handles tbl99.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl99, 99)
            lastClickedBtn = tbl99
            tbl99.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slot 100, the last of the fifty. The populateTables loops and the enterKeyPressed chain also
    ''' stop at 100.
    ''' </summary>
    Private Sub tbl100_Click(sender As System.Object, e As System.EventArgs) Handles tbl100.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            openOrders(tbl100, 100)
            lastClickedBtn = tbl100
            tbl100.BackColor = Color.FromArgb(243, 73, 74)
            If btnPay.Visible = True Then
                btnPay_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Closes the form unless a capture is running, in which case the click completes the scan.
    ''' Closing runs FormClosing, which clears the selection.
    ''' </summary>
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            Me.Close()
        End If
    End Sub
End Class
