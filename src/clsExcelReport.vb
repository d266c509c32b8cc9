Option Strict Off

''' <summary>
''' Exports a grid to a new Excel workbook through late binding, so no Excel version is referenced.
''' Row 1 holds the column headers.
''' </summary>
Public Class clsExcelReport

    Public Sub openExcelReport(ByVal theGrid As DataGridView, ByVal saveReport As Boolean, ByVal showReport As Boolean)
        Dim xlApp As Object = CreateObject("Excel.Application")
        Dim xlBook As Object = xlApp.Workbooks.Add()
        Dim xlSheet As Object = xlBook.ActiveSheet

        For c As Integer = 0 To theGrid.Columns.Count - 1
            xlSheet.Cells(1, c + 1).Value = theGrid.Columns(c).HeaderText
        Next
        For r As Integer = 0 To theGrid.Rows.Count - 1
            If Not theGrid.Rows(r).IsNewRow Then
                For c As Integer = 0 To theGrid.Columns.Count - 1
                    xlSheet.Cells(r + 2, c + 1).Value = theGrid.Rows(r).Cells(c).Value
                Next
            End If
        Next

        If saveReport Then xlBook.Save()
        If showReport Then xlApp.Visible = True
    End Sub

End Class
