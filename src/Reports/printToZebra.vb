Imports CrystalDecisions.CrystalReports.Engine

' The Zebra item label: the heading (table or address) and the item.
Public Class printToZebra
    Inherits ReportClass

    Public Sub New()
        ReportDefinition.ReportObjects.Add(New FieldObject With {.Name = "TaddressProperty1", .DataSource = "T_addressProperty"})
        ReportDefinition.ReportObjects.Add(New FieldObject With {.Name = "TbusinessNameProperty1", .DataSource = "T_businessNameProperty"})
    End Sub
End Class
