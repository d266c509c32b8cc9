Imports jalraTix.Common

''' <summary>
''' The docket log: what was sent to each printer (kitchen display slots 0 to 7, named as in the
''' POS options).
''' </summary>
Public Class frmPrinterLogs

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmPrinterLogs_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Cleared first so a reload does not add a second set; the item order is the slot index
        ' passed to getKitchenDisplay, so inserting or moving an item here would show another
        ' printer's log under this name.
        cboPrinter.Items.Clear()
        cboPrinter.Items.Add("Kitchen: " & Constants.optionsDTO.T_printerNameProperty)
        cboPrinter.Items.Add("Bar: " & Constants.optionsDTO.T_sentToPrinterBarProperty)
        cboPrinter.Items.Add("Pizza: " & Constants.optionsDTO.T_sentToPrinterPizzaProperty)
        cboPrinter.Items.Add("A: " & Constants.optionsDTO.t_printerAProperty)
        cboPrinter.Items.Add("B: " & Constants.optionsDTO.t_printerBProperty)
        cboPrinter.Items.Add("C: " & Constants.optionsDTO.t_printerCProperty)
        cboPrinter.Items.Add("D: " & Constants.optionsDTO.t_printerDProperty)
        cboPrinter.Items.Add("E: " & Constants.optionsDTO.t_printerEProperty)
        ' Clearing left no item selected, so setting 0 raises SelectedIndexChanged and the Kitchen
        ' log is loaded straight away.
        cboPrinter.SelectedIndex = 0
    End Sub

    Private Sub cboPrinter_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPrinter.SelectedIndexChanged
        Dim dao As New DAO.KitchenDisplay.kitchenDisplayDAOImpl
        ' The combo position goes straight in as the printer slot, and the grid is rebound to the
        ' new result on every change.
        dgLogs.DataSource = dao.getKitchenDisplay(cboPrinter.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Runs for each cell as it is displayed and only changes the shown text; the bound data keeps
    ''' the literal sequence.
    ''' </summary>
    Private Sub dgLogs_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgLogs.CellFormatting
        ' Docket lines are stored with a literal "\r\n" between them.
        If TypeOf e.Value Is String Then e.Value = e.Value.Replace("\r\n", vbCrLf)
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
