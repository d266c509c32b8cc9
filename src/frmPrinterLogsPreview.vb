''' <summary>
''' Preview of the kitchen tickets for the cart: allDTO holds one ticket per printer slot 0 to 3.
''' </summary>
Public Class frmPrinterLogsPreview

    Public allDTO As List(Of DTO.KitchenDisplay.kitchenDisplayPreviewDTO)

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmPrinterLogsPreview_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim boxes() As TextBox = {txtPrinter1, txtPrinter2, txtPrinter3, txtPrinter4}
        For i As Integer = 0 To 3
            boxes(i).Text = ""
            If allDTO IsNot Nothing AndAlso i < allDTO.Count Then
                ' Item lines are joined with a literal "\r\n", as the kitchen display stores them.
                boxes(i).Text = allDTO(i).tableNameProperty & vbCrLf & allDTO(i).staffNameProperty & " " & allDTO(i).dateSentProperty & vbCrLf & vbCrLf & allDTO(i).orderItemsProperty.Replace("\r\n", vbCrLf)
            End If
        Next
        btnClose.Select()
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
