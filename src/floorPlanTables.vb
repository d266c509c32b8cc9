''' <summary>
''' Table picker: the table clicked goes to tableToMerge and FllorMapTableSelected. Cancel leaves
''' tableToMerge as the caller set it.
''' </summary>
Public Class floorPlanTables

    Public FllorMapTableSelected As Integer
    Public tableToMerge As Integer

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub floorPlanTables_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Tables 1 to 50, ten to a row, named as on the floor plan.
        If pnlTables.Controls.Count = 0 Then
            For i As Integer = 1 To 50
                Dim tbl As New Button
                tbl.Name = "tbl" & i
                tbl.Tag = i
                tbl.Text = frmMain.getTableName(i)
                tbl.Size = New Size(78, 78)
                tbl.Location = New Point(((i - 1) Mod 10) * 83, ((i - 1) \ 10) * 83)
                AddHandler tbl.Click, AddressOf tbl_Click
                pnlTables.Controls.Add(tbl)
            Next
        End If
    End Sub

    Private Sub tbl_Click(sender As System.Object, e As System.EventArgs)
        FllorMapTableSelected = sender.Tag
        tableToMerge = sender.Tag
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
