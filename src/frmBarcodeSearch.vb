' Lets the user look up a product by barcode and hands the chosen product's ID to
' frmMain.theBarcodeProduct before closing. Keys typed after a "~" are buffered in barcodeData
' while barcodeFlag is 1, and Enter passes the buffer to enterKeyPressed, which fills t_barcode
' and runs doSearch. Text can also be entered through frmKeyboard by clicking the box. doSearch
' fills the grid from ProductDAOImpl, and a single hit or a chosen row ends the form. The buttons
' and the double-click first finish any pending capture instead of acting.
Option Explicit On
Imports jalraTix.DAO.Product
Imports jalraTix.Common
Imports jalraTix.DTO.Product

Public Class frmBarcodeSearch
    Dim barcodeData As String
    ''' <summary>
    ''' Declared without a type, so it is an Object; it is 1 only while a "~" sequence is being
    ''' captured.
    ''' </summary>
    Dim barcodeFlag = 0

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub
    Sub me_KeyPress(ByVal sender As Object, _
                       ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        ' Closing does not return, so the rest of the handler still runs for the Escape key.
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        End If



        Try

            If e.KeyChar.ToString() = "~" Then
                barcodeData = ""
                barcodeFlag = 1

            ElseIf e.KeyChar = ChrW(Keys.Enter) And barcodeFlag = 1 Then

                barcodeFlag = 0

                ' prevent the cursor from changing position in the textbox
                e.Handled = True
                If Not barcodeData = "" Then
                    enterKeyPressed()
                End If

            End If

        Catch ex As Exception
            frmInformation.lblInformation.Text = ex.Message
            Me.Hide()
            frmInformation.ShowDialog()
            Me.Show()
        End Try

        If barcodeFlag = 1 Then

            If Not e.KeyChar.ToString().Equals("~") Then barcodeData += e.KeyChar.ToString()
            e.Handled = True

        End If
    End Sub

    Private Sub frmMaintainClients_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub

    Private Sub t_barcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_barcode.GotFocus
        t_barcode.BackColor = Color.FromArgb(0, 173, 238)
        t_barcode.SelectAll()
    End Sub

    Private Sub t_barcode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_barcode.LostFocus
        t_barcode.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub frmSelectpopup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        btnSkip.Visible = False
        t_barcode.Select()
    End Sub

    Public Sub enterKeyPressed()
        barcodeFlag = 0
        ' An empty buffer skips the search but still returns focus to the box.
        If Not barcodeData = "" Then
            t_barcode.Text = barcodeData
            doSearch()
        End If
        t_barcode.Select()
    End Sub

    Private Sub t_barcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_barcode.Click
        Dim lbl As String = "BARCODE #:"
        Dim txtF As New TextBox
        ' txtF now refers to t_barcode itself, so the on-screen keyboard's result lands in the
        ' search box.
        txtF = t_barcode

        Me.Hide()
        frmKeyboard.theLabel = lbl
        frmKeyboard.theText = txtF.Text
        frmKeyboard.ShowDialog()
        txtF.Text = frmKeyboard.t_information.Text
        txtF.Select()
        ' Moves the caret to the end, undoing the select-all that GotFocus applied.
        SendKeys.Send("{RIGHT}")

        Me.Show()
        doSearch()
    End Sub

    Sub doSearch()
        Dim lineitems As New List(Of productBarcodeSearch)

        ' Clearing first means an empty box or no match leaves an empty grid with btnSkip hidden.
        dgAllStaff.DataSource = lineitems
        btnSkip.Visible = False

        If t_barcode.Text.Length > 0 Then
            Dim pDAO As New ProductDAOImpl

            If cboProduct.Checked Then
                lineitems = pDAO.searchByBarcode(t_barcode.Text, 1)
            Else
                lineitems = pDAO.searchByBarcode(t_barcode.Text, 0)
            End If


            If lineitems.Count > 0 Then

                dgAllStaff.DataSource = lineitems
                dgAllStaff.ClearSelection()
                ' Column 0 holds the ID that btnSkip_Click reads, so it is hidden rather than
                ' removed.
                dgAllStaff.Columns(0).Visible = False
                dgAllStaff.Columns(1).Width = "100"

                If lineitems.Count < 8 Then
                    dgAllStaff.Columns(2).Width = "468"
                Else
                    ' Eight or more rows narrow the name column by 17.
                    dgAllStaff.Columns(2).Width = "451"
                End If

                btnSkip.Visible = True
            End If

            ' AUTOMATICALLY select a result if only 1 SEARCH
            If lineitems.Count = 1 Then
                ' The check is case-insensitive; when the name matches, a single result stays
                ' listed for manual choice.
                If Not Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("SPROUT") Then
                    frmMain.theBarcodeProduct = lineitems(0).IDProperty
                    Me.Close()
                End If
            End If

        End If
    End Sub

    Private Sub btnSkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSkip.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            Dim err As Integer

            Try
                ' With no selected row, SelectedRows(0) throws, and the prompt below keeps the
                ' form open.
                frmMain.theBarcodeProduct = dgAllStaff.SelectedRows(0).Cells(0).Value

            Catch ex As Exception
                err = 1
            End Try

            If err = 1 Then
                frmInformation.lblInformation.Text = "Please select a line item!"
                Me.Hide()
                frmInformation.ShowDialog()
                Me.Show()

            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub dgAllStaff_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgAllStaff.CellMouseDoubleClick
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else

            ' Double-clicking reuses the Skip path, so the selected row's ID is taken.
            btnSkip_Click(sender, e)
        End If
    End Sub

    Private Sub t_barcode_TextChanged(sender As Object, e As EventArgs) Handles t_barcode.TextChanged

    End Sub
End Class
