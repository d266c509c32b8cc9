''' <summary>
''' Print host. formNumber 1 previews receiptToPrint and 8 previews the till report lines in
''' receiptToPrintTill; Print sends either to the receipt printer. Forms 9 and 14 print the away
''' docket in receiptToPrintNetwork at once, to printerIDForAway (9) or printerID (14), and close.
''' </summary>
Public Class printController

    ''' <summary>
    ''' Any value but 8, 9 or 14, including the default 0, previews receiptToPrint.
    ''' </summary>
    Public formNumber As Integer
    Public printerID As Integer
    Public printerIDForAway As Integer
    Public receiptToPrint As List(Of printOrderSmallDTO)
    Public receiptToPrintNetwork As List(Of printOrderSmallDTO)
    Public receiptToPrintTill As List(Of String)

    ''' <summary>
    ''' Chosen in Load and sent by Print; it stays Nothing when the chosen source list was never
    ''' set, and Print then only closes the form.
    ''' </summary>
    Dim toPrint As List(Of printOrderSmallDTO)

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub printController_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        txtPreview.Text = ""
        If formNumber = 8 Then
            ' The till report lines become one receipt, as the printer's text.
            Dim tillReceipt As New printOrderSmallDTO
            ' VB has no escape sequences, so "\r\n" is four literal characters, the same separator
            ' the preview splits on below; each till line becomes one preview line.
            tillReceipt.TheLineProperty = String.Join("\r\n", receiptToPrintTill)
            tillReceipt.TheLinePriceProperty = ""
            tillReceipt.t_docketInformationProperty = ""
            tillReceipt.t_lineVisibleProperty = 0
            toPrint = New List(Of printOrderSmallDTO)
            toPrint.Add(tillReceipt)
        ElseIf formNumber = 9 Or formNumber = 14 Then
            toPrint = receiptToPrintNetwork
        Else
            toPrint = receiptToPrint
        End If

        ' Only the first DTO of the list is previewed.
        If toPrint IsNot Nothing AndAlso toPrint.Count > 0 Then
            For Each heading As String In {toPrint(0).T_businessNameProperty, toPrint(0).T_addressProperty, toPrint(0).T_dateProperty, toPrint(0).T_notesProperty}
                ' Stray CRs are dropped and bare LFs become CRLF, so the TextBox shows each break.
                If heading <> "" Then txtPreview.Text &= heading.Replace(vbCr, "").Replace(vbLf, vbCrLf) & vbCrLf
            Next
            ' Receipt text and prices are two columns of "\r\n"-separated lines.
            Dim lines() As String = Split(toPrint(0).TheLineProperty & "", "\r\n")
            Dim prices() As String = Split(toPrint(0).TheLinePriceProperty & "", "\r\n")
            For i As Integer = 0 To lines.Length - 1
                If i < prices.Length Then
                    ' Text is padded to 34 characters so the prices form a column; longer text is
                    ' not cut. With 3 lines and 2 prices, the third line has no price.
                    txtPreview.Text &= lines(i).PadRight(34) & prices(i) & vbCrLf
                Else
                    txtPreview.Text &= lines(i) & vbCrLf
                End If
            Next
            ' & "" turns Nothing into an empty string before Replace runs.
            txtPreview.Text &= (toPrint(0).t_docketInformationProperty & "").Replace("\r\n", vbCrLf)
        End If
        btnPrint.Select()
    End Sub

    Private Sub printController_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Shown fires after Load, so the preview is built and briefly shown before the form prints
        ' and closes.
        If formNumber = 9 Then
            Common.doPrint.printReceipt_DTO = receiptToPrintNetwork
            Common.doPrint.printReceipt_Kitchen(printerIDForAway)
            Me.Close()
        ElseIf formNumber = 14 Then
            Common.doPrint.printReceipt_DTO = receiptToPrintNetwork
            Common.doPrint.printReceipt_Kitchen(printerID)
            Me.Close()
        End If
    End Sub

    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        If toPrint IsNot Nothing Then
            Common.doPrint.printReceipt_DTO = toPrint
            Common.doPrint.printReceipt()
        End If
        Me.Close()
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
