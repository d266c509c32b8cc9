<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayOrder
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblOrderID = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblOrderTotal = New System.Windows.Forms.Label()
        Me.lbl3Percent = New System.Windows.Forms.Label()
        Me.lblTips = New System.Windows.Forms.Label()
        Me.lblTipsTotal = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblRemaining = New System.Windows.Forms.Label()
        Me.btnCash = New System.Windows.Forms.Button()
        Me.btnEftpos = New System.Windows.Forms.Button()
        Me.btnVisa = New System.Windows.Forms.Button()
        Me.btnMastercard = New System.Windows.Forms.Button()
        Me.btnAmex = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 28)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Order #:"
        '
        'lblOrderID
        '
        Me.lblOrderID.Location = New System.Drawing.Point(150, 15)
        Me.lblOrderID.Name = "lblOrderID"
        Me.lblOrderID.Size = New System.Drawing.Size(290, 50)
        Me.lblOrderID.TabIndex = 1
        Me.lblOrderID.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 28)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Order Total:"
        '
        'lblOrderTotal
        '
        Me.lblOrderTotal.Location = New System.Drawing.Point(150, 70)
        Me.lblOrderTotal.Name = "lblOrderTotal"
        Me.lblOrderTotal.Size = New System.Drawing.Size(140, 28)
        Me.lblOrderTotal.TabIndex = 3
        Me.lblOrderTotal.Text = ""
        '
        'lbl3Percent
        '
        Me.lbl3Percent.Location = New System.Drawing.Point(300, 70)
        Me.lbl3Percent.Name = "lbl3Percent"
        Me.lbl3Percent.Size = New System.Drawing.Size(140, 28)
        Me.lbl3Percent.TabIndex = 4
        Me.lbl3Percent.Text = ""
        '
        'lblTips
        '
        Me.lblTips.Location = New System.Drawing.Point(20, 105)
        Me.lblTips.Name = "lblTips"
        Me.lblTips.Size = New System.Drawing.Size(130, 28)
        Me.lblTips.TabIndex = 5
        Me.lblTips.Text = "Tips:"
        '
        'lblTipsTotal
        '
        Me.lblTipsTotal.Location = New System.Drawing.Point(150, 105)
        Me.lblTipsTotal.Name = "lblTipsTotal"
        Me.lblTipsTotal.Size = New System.Drawing.Size(140, 28)
        Me.lblTipsTotal.TabIndex = 6
        Me.lblTipsTotal.Text = "0"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 28)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Remaining:"
        '
        'lblRemaining
        '
        Me.lblRemaining.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblRemaining.Location = New System.Drawing.Point(150, 140)
        Me.lblRemaining.Name = "lblRemaining"
        Me.lblRemaining.Size = New System.Drawing.Size(290, 28)
        Me.lblRemaining.TabIndex = 8
        Me.lblRemaining.Text = ""
        '
        'btnCash
        '
        Me.btnCash.Location = New System.Drawing.Point(20, 185)
        Me.btnCash.Name = "btnCash"
        Me.btnCash.Size = New System.Drawing.Size(135, 60)
        Me.btnCash.TabIndex = 9
        Me.btnCash.Text = "Cash"
        '
        'btnEftpos
        '
        Me.btnEftpos.Location = New System.Drawing.Point(162, 185)
        Me.btnEftpos.Name = "btnEftpos"
        Me.btnEftpos.Size = New System.Drawing.Size(135, 60)
        Me.btnEftpos.TabIndex = 10
        Me.btnEftpos.Text = "Eftpos"
        '
        'btnVisa
        '
        Me.btnVisa.Location = New System.Drawing.Point(304, 185)
        Me.btnVisa.Name = "btnVisa"
        Me.btnVisa.Size = New System.Drawing.Size(135, 60)
        Me.btnVisa.TabIndex = 11
        Me.btnVisa.Text = "Visa"
        '
        'btnMastercard
        '
        Me.btnMastercard.Location = New System.Drawing.Point(20, 252)
        Me.btnMastercard.Name = "btnMastercard"
        Me.btnMastercard.Size = New System.Drawing.Size(135, 60)
        Me.btnMastercard.TabIndex = 12
        Me.btnMastercard.Text = "MasterCard"
        '
        'btnAmex
        '
        Me.btnAmex.Location = New System.Drawing.Point(162, 252)
        Me.btnAmex.Name = "btnAmex"
        Me.btnAmex.Size = New System.Drawing.Size(135, 60)
        Me.btnAmex.TabIndex = 13
        Me.btnAmex.Text = "Amex"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(20, 325)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(419, 55)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "&Cancel"
        '
        'frmPayOrder
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(460, 400)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnAmex)
        Me.Controls.Add(Me.btnMastercard)
        Me.Controls.Add(Me.btnVisa)
        Me.Controls.Add(Me.btnEftpos)
        Me.Controls.Add(Me.btnCash)
        Me.Controls.Add(Me.lblRemaining)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblTipsTotal)
        Me.Controls.Add(Me.lblTips)
        Me.Controls.Add(Me.lbl3Percent)
        Me.Controls.Add(Me.lblOrderTotal)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblOrderID)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPayOrder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pay Order | Elrodex POS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblOrderID As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblOrderTotal As System.Windows.Forms.Label
    Friend WithEvents lbl3Percent As System.Windows.Forms.Label
    Friend WithEvents lblTips As System.Windows.Forms.Label
    Friend WithEvents lblTipsTotal As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblRemaining As System.Windows.Forms.Label
    Friend WithEvents btnCash As System.Windows.Forms.Button
    Friend WithEvents btnEftpos As System.Windows.Forms.Button
    Friend WithEvents btnVisa As System.Windows.Forms.Button
    Friend WithEvents btnMastercard As System.Windows.Forms.Button
    Friend WithEvents btnAmex As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
