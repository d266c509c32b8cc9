<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrinterLogsPreview
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtPrinter1 = New System.Windows.Forms.TextBox()
        Me.txtPrinter2 = New System.Windows.Forms.TextBox()
        Me.txtPrinter3 = New System.Windows.Forms.TextBox()
        Me.txtPrinter4 = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtPrinter1
        '
        Me.txtPrinter1.Multiline = True
        Me.txtPrinter1.ReadOnly = True
        Me.txtPrinter1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPrinter1.Location = New System.Drawing.Point(20, 15)
        Me.txtPrinter1.Name = "txtPrinter1"
        Me.txtPrinter1.Size = New System.Drawing.Size(230, 460)
        Me.txtPrinter1.TabIndex = 0
        '
        'txtPrinter2
        '
        Me.txtPrinter2.Multiline = True
        Me.txtPrinter2.ReadOnly = True
        Me.txtPrinter2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPrinter2.Location = New System.Drawing.Point(263, 15)
        Me.txtPrinter2.Name = "txtPrinter2"
        Me.txtPrinter2.Size = New System.Drawing.Size(230, 460)
        Me.txtPrinter2.TabIndex = 1
        '
        'txtPrinter3
        '
        Me.txtPrinter3.Multiline = True
        Me.txtPrinter3.ReadOnly = True
        Me.txtPrinter3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPrinter3.Location = New System.Drawing.Point(506, 15)
        Me.txtPrinter3.Name = "txtPrinter3"
        Me.txtPrinter3.Size = New System.Drawing.Size(230, 460)
        Me.txtPrinter3.TabIndex = 2
        '
        'txtPrinter4
        '
        Me.txtPrinter4.Multiline = True
        Me.txtPrinter4.ReadOnly = True
        Me.txtPrinter4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPrinter4.Location = New System.Drawing.Point(749, 15)
        Me.txtPrinter4.Name = "txtPrinter4"
        Me.txtPrinter4.Size = New System.Drawing.Size(230, 460)
        Me.txtPrinter4.TabIndex = 3
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(779, 485)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(200, 60)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "&Close"
        '
        'frmPrinterLogsPreview
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1000, 560)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtPrinter4)
        Me.Controls.Add(Me.txtPrinter3)
        Me.Controls.Add(Me.txtPrinter2)
        Me.Controls.Add(Me.txtPrinter1)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrinterLogsPreview"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kitchen Preview | Elrodex POS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPrinter1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrinter2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrinter3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrinter4 As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
