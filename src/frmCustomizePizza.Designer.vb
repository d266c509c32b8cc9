<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomizePizza
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.t_product = New System.Windows.Forms.Label()
        Me.lblPrice = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lstSize = New System.Windows.Forms.ListBox()
        Me.lstBase = New System.Windows.Forms.ListBox()
        Me.chkToppings = New System.Windows.Forms.CheckedListBox()
        Me.chkAdditional = New System.Windows.Forms.CheckedListBox()
        Me.chkCondiments = New System.Windows.Forms.CheckedListBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.t_notes = New System.Windows.Forms.TextBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(51, 51, 51)
        Me.Panel1.Controls.Add(Me.t_product)
        Me.Panel1.Controls.Add(Me.lblPrice)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lstSize)
        Me.Panel1.Controls.Add(Me.lstBase)
        Me.Panel1.Controls.Add(Me.chkToppings)
        Me.Panel1.Controls.Add(Me.chkAdditional)
        Me.Panel1.Controls.Add(Me.chkCondiments)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.t_notes)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(860, 550)
        '
        't_product
        '
        Me.t_product.Font = New System.Drawing.Font("Segoe UI", 18!)
        Me.t_product.ForeColor = System.Drawing.Color.FromArgb(0, 173, 238)
        Me.t_product.Location = New System.Drawing.Point(20, 10)
        Me.t_product.Name = "t_product"
        Me.t_product.Size = New System.Drawing.Size(600, 40)
        '
        'lblPrice
        '
        Me.lblPrice.Font = New System.Drawing.Font("Segoe UI", 18!)
        Me.lblPrice.ForeColor = System.Drawing.Color.White
        Me.lblPrice.Location = New System.Drawing.Point(640, 10)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Size = New System.Drawing.Size(200, 40)
        Me.lblPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(20, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Size"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(190, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Base"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(360, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Toppings"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(530, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Extras"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(700, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Condiments"
        '
        'lstSize
        '
        Me.lstSize.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.lstSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstSize.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lstSize.Location = New System.Drawing.Point(20, 85)
        Me.lstSize.ForeColor = System.Drawing.Color.White
        Me.lstSize.Name = "lstSize"
        Me.lstSize.Size = New System.Drawing.Size(150, 330)
        '
        'lstBase
        '
        Me.lstBase.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.lstBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstBase.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lstBase.Location = New System.Drawing.Point(190, 85)
        Me.lstBase.ForeColor = System.Drawing.Color.White
        Me.lstBase.Name = "lstBase"
        Me.lstBase.Size = New System.Drawing.Size(150, 330)
        '
        'chkToppings
        '
        Me.chkToppings.CheckOnClick = True
        Me.chkToppings.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.chkToppings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.chkToppings.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkToppings.Location = New System.Drawing.Point(360, 85)
        Me.chkToppings.ForeColor = System.Drawing.Color.White
        Me.chkToppings.Name = "chkToppings"
        Me.chkToppings.Size = New System.Drawing.Size(150, 330)
        '
        'chkAdditional
        '
        Me.chkAdditional.CheckOnClick = True
        Me.chkAdditional.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.chkAdditional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.chkAdditional.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkAdditional.Location = New System.Drawing.Point(530, 85)
        Me.chkAdditional.ForeColor = System.Drawing.Color.White
        Me.chkAdditional.Name = "chkAdditional"
        Me.chkAdditional.Size = New System.Drawing.Size(150, 330)
        '
        'chkCondiments
        '
        Me.chkCondiments.CheckOnClick = True
        Me.chkCondiments.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.chkCondiments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.chkCondiments.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkCondiments.Location = New System.Drawing.Point(700, 85)
        Me.chkCondiments.ForeColor = System.Drawing.Color.White
        Me.chkCondiments.Name = "chkCondiments"
        Me.chkCondiments.Size = New System.Drawing.Size(150, 330)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(20, 438)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Notes:"
        '
        't_notes
        '
        Me.t_notes.BackColor = System.Drawing.Color.FromArgb(135, 135, 135)
        Me.t_notes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_notes.Font = New System.Drawing.Font("Segoe UI", 14.25!)
        Me.t_notes.ForeColor = System.Drawing.Color.White
        Me.t_notes.Location = New System.Drawing.Point(90, 432)
        Me.t_notes.Name = "t_notes"
        Me.t_notes.Size = New System.Drawing.Size(750, 33)
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.White
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.btnDelete.ForeColor = System.Drawing.Color.Black
        Me.btnDelete.Location = New System.Drawing.Point(340, 482)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(150, 52)
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(510, 482)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(150, 52)
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(0, 173, 238)
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(680, 482)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(160, 52)
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'frmCustomizePizza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(0, 173, 238)
        Me.ClientSize = New System.Drawing.Size(884, 574)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmCustomizePizza"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customize Pizza | Elrodex POS"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents t_product As System.Windows.Forms.Label
    Friend WithEvents lblPrice As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lstSize As System.Windows.Forms.ListBox
    Friend WithEvents lstBase As System.Windows.Forms.ListBox
    Friend WithEvents chkToppings As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkAdditional As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkCondiments As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents t_notes As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
