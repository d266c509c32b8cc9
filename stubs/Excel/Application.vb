' Stand-in for Microsoft Excel (the host program behind CreateObject("Excel.Application")): only the
' members clsExcelReport calls. A workbook is written as a CSV file to JALRATIX_PRINT_DIR (else the
' temp folder) when Excel is shown or the workbook saved.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace ExcelStandIn

    <ComVisible(True), ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        Private _visible As Boolean

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                If value Then
                    For Each b As Workbook In Workbooks
                        b.Save()
                    Next
                End If
            End Set
        End Property
    End Class

    Public Class Workbooks
        Inherits List(Of Workbook)
        Public Overloads Function Add() As Workbook
            Dim b As New Workbook With {.Name = "Book" & (Count + 1)}
            MyBase.Add(b)
            Return b
        End Function
    End Class

    Public Class Workbook
        Public Property Name As String
        Public ReadOnly Property ActiveSheet As New Worksheet
        Public Property FullName As String

        Public Sub Save()
            Dim dir As String = Environment.GetEnvironmentVariable("JALRATIX_PRINT_DIR")
            If String.IsNullOrEmpty(dir) Then dir = Path.GetTempPath()
            Directory.CreateDirectory(dir)
            If FullName Is Nothing Then FullName = Path.Combine(dir, Name & "_" & DateTime.Now.ToString("yyyyMMddHHmmssfff") & ".csv")
            File.WriteAllText(FullName, ActiveSheet.ToCsv())
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly _cells As New Dictionary(Of Point, Range)

        ''' <summary>
        ''' Any row and column are accepted here, zero and negatives too, where Excel rejects them;
        ''' ToCsv writes only from row and column 1, so such cells never reach the file.
        ''' </summary>
        Public ReadOnly Property Cells(ByVal row As Integer, ByVal column As Integer) As Range
            Get
                Dim key As New Point(row, column)
                If Not _cells.ContainsKey(key) Then _cells(key) = New Range
                Return _cells(key)
            End Get
        End Property

        Friend Function ToCsv() As String
            Dim sb As New StringBuilder
            If _cells.Count = 0 Then Return ""
            Dim rows As Integer = _cells.Keys.Max(Function(k) k.Row), cols As Integer = _cells.Keys.Max(Function(k) k.Column)
            For r As Integer = 1 To rows
                For c As Integer = 1 To cols
                    If c > 1 Then sb.Append(",")
                    Dim cell As Range = Nothing
                    If _cells.TryGetValue(New Point(r, c), cell) AndAlso cell.Value IsNot Nothing Then
                        sb.Append("""" & Convert.ToString(cell.Value).Replace("""", """""") & """")
                    End If
                Next
                sb.AppendLine()
            Next
            Return sb.ToString()
        End Function

        Private Structure Point
            Public Row, Column As Integer
            Public Sub New(ByVal r As Integer, ByVal c As Integer)
                Row = r : Column = c
            End Sub
        End Structure
    End Class

    Public Class Range
        Public Property Value As Object
    End Class

End Namespace
