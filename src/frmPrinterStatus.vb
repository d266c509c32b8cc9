''' <summary>
''' The queue of the Windows printer printerName, read through WMI as the floor plan's printer
''' status is. Cancel All Jobs deletes every job in that queue.
''' </summary>
Public Class frmPrinterStatus

    Public printerName As String

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmPrinterStatus_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lblPrinter.Text = "Printer: " & printerName
        showQueue(0)
    End Sub

    ''' <summary>
    ''' Lists the printer's jobs, and deletes them first when doDelete is 1. A job's Name is the
    ''' printer name, a comma, then the job id.
    ''' </summary>
    Sub showQueue(ByVal doDelete As Integer)
        lstJobs.Items.Clear()
        Try
            Dim item As Object, oQueue As Object, p As String
            oQueue = GetObject("winmgmts:").InstancesOf("Win32_PrintJob")
            For Each item In oQueue
                p = item.Name.ToString.ToUpper
                If p.Contains(",") Then p = p.Substring(0, p.IndexOf(","))
                If p = printerName.ToUpper Then
                    If doDelete = 1 Then
                        item.Delete_()
                    Else
                        lstJobs.Items.Add(item.Document & " - " & item.TotalPages & " page(s) - " & item.Status)
                    End If
                End If
            Next
            If doDelete = 1 Then showQueue(0)
        Catch ex As Exception
            lstJobs.Items.Add("The printer queue can't be read: " & ex.Message)
        End Try
    End Sub

    Private Sub btnClearQueue_Click(sender As System.Object, e As System.EventArgs) Handles btnClearQueue.Click
        showQueue(1)
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
