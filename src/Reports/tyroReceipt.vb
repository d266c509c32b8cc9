Imports CrystalDecisions.CrystalReports.Engine

' The Tyro merchant copy with its signature line: one field, the receipt text.
Public Class tyroReceipt
    Inherits ReportClass

    Public Sub New()
        ReportDefinition.ReportObjects.Add(New FieldObject With {.Name = "tproductProperty1", .DataSource = "t_productProperty"})
    End Sub
End Class
