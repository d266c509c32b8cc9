Imports jalraTix.DTO.Order

''' <summary>
''' Confirms calling a course away for a table and shows what was already called away. Send sets
''' frmMain.sendLogs to 1; the caller resets it before opening.
''' </summary>
Public Class frmAwayLogs

    Public TableTakeawaySelected As Integer
    Public theMessage As String

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmAwayLogs_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lblMessage.Text = theMessage
        btnSend.Text = theMessage

        lblPreviousLogs.Text = "Nothing called away for this table yet!"
        Try
            ' The same lookup as the away log button on the table options.
            Dim logsDAO As New DAO.Order.orderDAOImpl
            Dim logsList As New List(Of awayLogsDTO)
            logsList = logsDAO.printAwayLogs("TABLE: " & frmMain.getTableName(TableTakeawaySelected), logsDAO.getFirstOrder(TableTakeawaySelected))
            If logsList.Count > 0 Then
                lblPreviousLogs.Text = "Already called away:" & vbNewLine
                For x = 0 To logsList.Count - 1
                    lblPreviousLogs.Text &= logsList(x).t_staffProperty & ": " & logsList(x).t_messageProperty & " at: " & FormatDateTime(logsList(x).t_dateProperty, DateFormat.ShortTime) & vbNewLine
                Next
            End If
        Catch ex As Exception
        End Try

        btnSend.Select()
    End Sub

    Private Sub btnSend_Click(sender As System.Object, e As System.EventArgs) Handles btnSend.Click
        frmMain.sendLogs = 1
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
