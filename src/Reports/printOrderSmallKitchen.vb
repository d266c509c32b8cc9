Imports CrystalDecisions.CrystalReports.Engine

' The station docket: the order lines as a formula, the table, notes, gap and date as fields.
Public Class printOrderSmallKitchen
    Inherits ReportClass

    Public Sub New()
        DataDefinition.FormulaFields.Add("unused")
        DataDefinition.FormulaFields.Add("theLine")
        ReportDefinition.ReportObjects.Add(New TextObject With {.Name = "txt7", .Text = "{@theLine}"})
        ' Each field object's Name is its DataSource with any underscore dropped and a 1 added, as
        ' T_notesProperty becomes TnotesProperty1.
        ReportDefinition.ReportObjects.Add(New FieldObject With {.Name = "ServerByProperty1", .DataSource = "ServerByProperty"})
        ReportDefinition.ReportObjects.Add(New FieldObject With {.Name = "TnotesProperty1", .DataSource = "T_notesProperty"})
        ReportDefinition.ReportObjects.Add(New FieldObject With {.Name = "LineGapProperty1", .DataSource = "LineGapProperty"})
        ReportDefinition.ReportObjects.Add(New FieldObject With {.Name = "TdateProperty1", .DataSource = "T_dateProperty"})
    End Sub
End Class
