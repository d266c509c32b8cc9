' Stand-in for the Crystal Reports engine (CrystalDecisions.CrystalReports.Engine): only the members
' Common/doPrint.vb calls. PrintToPrinter writes the job as text to the spool folder
' (JALRATIX_PRINT_DIR, else the temp folder) instead of rendering it.
Imports System.Drawing
Imports System.IO
Imports System.Text

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property DataDefinition As New DataDefinition
        Public ReadOnly Property PrintOptions As New PrintOptions
        Private _data As IEnumerable

        Public Sub SetDataSource(ByVal data As IEnumerable)
            _data = data
        End Sub

        ''' <summary>
        ''' nCopies, collated and the page range are ignored: each call writes one text file, where
        ''' Crystal Reports prints nCopies copies of the given pages.
        ''' </summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim sb As New StringBuilder
            sb.AppendLine("REPORT: " & Me.GetType().Name)
            sb.AppendLine("PRINTER: " & PrintOptions.PrinterName)
            For i As Integer = 0 To DataDefinition.FormulaFields.Count - 1
                sb.AppendLine("FORMULA " & i & ": " & DataDefinition.FormulaFields(i).Text)
            Next
            For Each o As ReportObject In ReportDefinition.ReportObjects
                sb.AppendLine("OBJECT " & o.Name & ": " & o.Describe())
            Next
            If _data IsNot Nothing Then
                For Each row As Object In _data
                    sb.Append("ROW:")
                    For Each p In row.GetType().GetProperties()
                        If p.GetIndexParameters().Length = 0 Then sb.Append(" " & p.Name & "=" & Convert.ToString(p.GetValue(row, Nothing)))
                    Next
                    sb.AppendLine()
                Next
            End If
            Dim dir As String = Environment.GetEnvironmentVariable("JALRATIX_PRINT_DIR")
            If String.IsNullOrEmpty(dir) Then dir = Path.GetTempPath()
            Directory.CreateDirectory(dir)
            ' Named so that the jobs sort in the order they were printed.
            File.WriteAllText(Path.Combine(dir, "print_" & DateTime.Now.ToString("yyyyMMddHHmmssfff") & "_" & System.Threading.Interlocked.Increment(jobNumber).ToString("D6") & "_" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".txt"), sb.ToString())
        End Sub

        Private Shared jobNumber As Integer

        ' Closing (or disposing) the document releases the data it was given.
        Public Sub Close()
            _data = Nothing
        End Sub

        Public Sub Dispose()
            Close()
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument
    End Class

    Public Class PrintOptions
        Public Property PrinterName As String = ""
    End Class

    Public Class DataDefinition
        Public ReadOnly Property FormulaFields As New FormulaFieldDefinitions
    End Class

    Public Class FormulaFieldDefinitions
        Inherits List(Of FormulaFieldDefinition)
        Public Overloads Sub Add(ByVal name As String)
            MyBase.Add(New FormulaFieldDefinition With {.Name = name})
        End Sub
    End Class

    Public Class FormulaFieldDefinition
        Public Property Name As String
        Public Property Text As String = ""
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property ReportObjects As New ReportObjects
    End Class

    Public Class ReportObjects
        Inherits List(Of ReportObject)
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ReportObject
            Get
                Return Find(Function(o) o.Name = name)
            End Get
        End Property
    End Class

    Public Class ReportObject
        Public Property Name As String
        Public Property Width As Integer = 100
        Public Property Font As New Font("Arial", 8)
        Public Sub ApplyFont(ByVal font As Font)
            Me.Font = font
        End Sub
        Friend Overridable Function Describe() As String
            Return "[font " & Font.Size & ", width " & Width & "]"
        End Function
    End Class

    Public Class TextObject
        Inherits ReportObject
        Public Property Text As String = ""
        Friend Overrides Function Describe() As String
            Return Text & " " & MyBase.Describe()
        End Function
    End Class

    Public Class FieldObject
        Inherits ReportObject
        Public Property DataSource As String = ""
        Friend Overrides Function Describe() As String
            Return "{" & DataSource & "} " & MyBase.Describe()
        End Function
    End Class

    Public Class LineObject
        Inherits ReportObject
        Public Property Right As Integer = 100
        Friend Overrides Function Describe() As String
            Return "line to " & Right
        End Function
    End Class

End Namespace
