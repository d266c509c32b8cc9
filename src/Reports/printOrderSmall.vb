Imports CrystalDecisions.CrystalReports.Engine

' The customer receipt: the lines and prices come in as formulas, the docket offer as a field.
Public Class printOrderSmall
    Inherits ReportClass

    Public Sub New()
        DataDefinition.FormulaFields.Add("theLinePrice")
        DataDefinition.FormulaFields.Add("theLine")
        DataDefinition.FormulaFields.Add("docketOffer")
        ReportDefinition.ReportObjects.Add(New TextObject With {.Name = "txt7", .Text = "{@theLine}"})
        ReportDefinition.ReportObjects.Add(New TextObject With {.Name = "txt15", .Text = "{@theLinePrice}"})
        ReportDefinition.ReportObjects.Add(New FieldObject With {.Name = "t_dockerOffer", .DataSource = "@docketOffer"})
        ReportDefinition.ReportObjects.Add(New LineObject With {.Name = "Line1"})
    End Sub
End Class
