<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminPass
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminPass))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.t_search_customer = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.customer_Button1 = New System.Windows.Forms.Button()
        Me.customer_Button31 = New System.Windows.Forms.Button()
        Me.customer_Button32 = New System.Windows.Forms.Button()
        Me.customer_Button33 = New System.Windows.Forms.Button()
        Me.customer_Button34 = New System.Windows.Forms.Button()
        Me.customer_Button35 = New System.Windows.Forms.Button()
        Me.customer_Button36 = New System.Windows.Forms.Button()
        Me.customer_Button37 = New System.Windows.Forms.Button()
        Me.customer_Button38 = New System.Windows.Forms.Button()
        Me.customer_Button39 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(41, 340)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 48)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnOK.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.btnOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.btnOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(127, 340)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(156, 48)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        't_search_customer
        '
        Me.t_search_customer.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.t_search_customer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_search_customer.Font = New System.Drawing.Font("Segoe UI", 15.75!)
        Me.t_search_customer.ForeColor = System.Drawing.Color.White
        Me.t_search_customer.Location = New System.Drawing.Point(41, 61)
        Me.t_search_customer.Name = "t_search_customer"
        Me.t_search_customer.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.t_search_customer.Size = New System.Drawing.Size(242, 35)
        Me.t_search_customer.TabIndex = 732
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkGray
        Me.Label1.Location = New System.Drawing.Point(35, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(256, 34)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Please enter your administrator password " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(or swipe manager's access c" & _
    "ard):"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer))
        Me.Panel1.Controls.Add(Me.customer_Button1)
        Me.Panel1.Controls.Add(Me.customer_Button31)
        Me.Panel1.Controls.Add(Me.customer_Button32)
        Me.Panel1.Controls.Add(Me.customer_Button33)
        Me.Panel1.Controls.Add(Me.customer_Button34)
        Me.Panel1.Controls.Add(Me.customer_Button35)
        Me.Panel1.Controls.Add(Me.customer_Button36)
        Me.Panel1.Controls.Add(Me.customer_Button37)
        Me.Panel1.Controls.Add(Me.customer_Button38)
        Me.Panel1.Controls.Add(Me.customer_Button39)
        Me.Panel1.Controls.Add(Me.t_search_customer)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Location = New System.Drawing.Point(14, 15)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(323, 415)
        Me.Panel1.TabIndex = 736
        '
        'customer_Button1
        '
        Me.customer_Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.customer_Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.customer_Button1.FlatAppearance.BorderSize = 0
        Me.customer_Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.customer_Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.customer_Button1.ForeColor = System.Drawing.Color.White
        Me.customer_Button1.Location = New System.Drawing.Point(41, 279)
        Me.customer_Button1.Name = "customer_Button1"
        Me.customer_Button1.Size = New System.Drawing.Size(242, 55)
        Me.customer_Button1.TabIndex = 1095
        Me.customer_Button1.Text = "0"
        Me.customer_Button1.UseVisualStyleBackColor = False
        '
        'customer_Button31
        '
        Me.customer_Button31.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.customer_Button31.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.customer_Button31.FlatAppearance.BorderSize = 0
        Me.customer_Button31.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button31.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.customer_Button31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.customer_Button31.ForeColor = System.Drawing.Color.White
        Me.customer_Button31.Location = New System.Drawing.Point(203, 111)
        Me.customer_Button31.Name = "customer_Button31"
        Me.customer_Button31.Size = New System.Drawing.Size(80, 55)
        Me.customer_Button31.TabIndex = 1104
        Me.customer_Button31.Text = "9"
        Me.customer_Button31.UseVisualStyleBackColor = False
        '
        'customer_Button32
        '
        Me.customer_Button32.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.customer_Button32.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.customer_Button32.FlatAppearance.BorderSize = 0
        Me.customer_Button32.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button32.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.customer_Button32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.customer_Button32.ForeColor = System.Drawing.Color.White
        Me.customer_Button32.Location = New System.Drawing.Point(122, 111)
        Me.customer_Button32.Name = "customer_Button32"
        Me.customer_Button32.Size = New System.Drawing.Size(80, 55)
        Me.customer_Button32.TabIndex = 1103
        Me.customer_Button32.Text = "8"
        Me.customer_Button32.UseVisualStyleBackColor = False
        '
        'customer_Button33
        '
        Me.customer_Button33.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.customer_Button33.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.customer_Button33.FlatAppearance.BorderSize = 0
        Me.customer_Button33.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button33.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.customer_Button33.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.customer_Button33.ForeColor = System.Drawing.Color.White
        Me.customer_Button33.Location = New System.Drawing.Point(41, 111)
        Me.customer_Button33.Name = "customer_Button33"
        Me.customer_Button33.Size = New System.Drawing.Size(80, 55)
        Me.customer_Button33.TabIndex = 1102
        Me.customer_Button33.Text = "7"
        Me.customer_Button33.UseVisualStyleBackColor = False
        '
        'customer_Button34
        '
        Me.customer_Button34.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.customer_Button34.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.customer_Button34.FlatAppearance.BorderSize = 0
        Me.customer_Button34.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button34.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.customer_Button34.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.customer_Button34.ForeColor = System.Drawing.Color.White
        Me.customer_Button34.Location = New System.Drawing.Point(203, 167)
        Me.customer_Button34.Name = "customer_Button34"
        Me.customer_Button34.Size = New System.Drawing.Size(80, 55)
        Me.customer_Button34.TabIndex = 1101
        Me.customer_Button34.Text = "6"
        Me.customer_Button34.UseVisualStyleBackColor = False
        '
        'customer_Button35
        '
        Me.customer_Button35.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.customer_Button35.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.customer_Button35.FlatAppearance.BorderSize = 0
        Me.customer_Button35.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button35.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.customer_Button35.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.customer_Button35.ForeColor = System.Drawing.Color.White
        Me.customer_Button35.Location = New System.Drawing.Point(122, 167)
        Me.customer_Button35.Name = "customer_Button35"
        Me.customer_Button35.Size = New System.Drawing.Size(80, 55)
        Me.customer_Button35.TabIndex = 1100
        Me.customer_Button35.Text = "5"
        Me.customer_Button35.UseVisualStyleBackColor = False
        '
        'customer_Button36
        '
        Me.customer_Button36.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.customer_Button36.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.customer_Button36.FlatAppearance.BorderSize = 0
        Me.customer_Button36.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button36.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.customer_Button36.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.customer_Button36.ForeColor = System.Drawing.Color.White
        Me.customer_Button36.Location = New System.Drawing.Point(41, 167)
        Me.customer_Button36.Name = "customer_Button36"
        Me.customer_Button36.Size = New System.Drawing.Size(80, 55)
        Me.customer_Button36.TabIndex = 1099
        Me.customer_Button36.Text = "4"
        Me.customer_Button36.UseVisualStyleBackColor = False
        '
        'customer_Button37
        '
        Me.customer_Button37.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.customer_Button37.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.customer_Button37.FlatAppearance.BorderSize = 0
        Me.customer_Button37.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button37.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.customer_Button37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.customer_Button37.ForeColor = System.Drawing.Color.White
        Me.customer_Button37.Location = New System.Drawing.Point(203, 223)
        Me.customer_Button37.Name = "customer_Button37"
        Me.customer_Button37.Size = New System.Drawing.Size(80, 55)
        Me.customer_Button37.TabIndex = 1098
        Me.customer_Button37.Text = "3"
        Me.customer_Button37.UseVisualStyleBackColor = False
        '
        'customer_Button38
        '
        Me.customer_Button38.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.customer_Button38.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.customer_Button38.FlatAppearance.BorderSize = 0
        Me.customer_Button38.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button38.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.customer_Button38.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.customer_Button38.ForeColor = System.Drawing.Color.White
        Me.customer_Button38.Location = New System.Drawing.Point(122, 223)
        Me.customer_Button38.Name = "customer_Button38"
        Me.customer_Button38.Size = New System.Drawing.Size(80, 55)
        Me.customer_Button38.TabIndex = 1097
        Me.customer_Button38.Text = "2"
        Me.customer_Button38.UseVisualStyleBackColor = False
        '
        'customer_Button39
        '
        Me.customer_Button39.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.customer_Button39.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.customer_Button39.FlatAppearance.BorderSize = 0
        Me.customer_Button39.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button39.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.customer_Button39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.customer_Button39.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.customer_Button39.ForeColor = System.Drawing.Color.White
        Me.customer_Button39.Location = New System.Drawing.Point(41, 223)
        Me.customer_Button39.Name = "customer_Button39"
        Me.customer_Button39.Size = New System.Drawing.Size(80, 55)
        Me.customer_Button39.TabIndex = 1096
        Me.customer_Button39.Text = "1"
        Me.customer_Button39.UseVisualStyleBackColor = False
        '
        'frmAdminPass
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(355, 446)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmAdminPass"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administrator Password | Elrodex POS"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents t_search_customer As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents customer_Button1 As System.Windows.Forms.Button
    Friend WithEvents customer_Button31 As System.Windows.Forms.Button
    Friend WithEvents customer_Button32 As System.Windows.Forms.Button
    Friend WithEvents customer_Button33 As System.Windows.Forms.Button
    Friend WithEvents customer_Button34 As System.Windows.Forms.Button
    Friend WithEvents customer_Button35 As System.Windows.Forms.Button
    Friend WithEvents customer_Button36 As System.Windows.Forms.Button
    Friend WithEvents customer_Button37 As System.Windows.Forms.Button
    Friend WithEvents customer_Button38 As System.Windows.Forms.Button
    Friend WithEvents customer_Button39 As System.Windows.Forms.Button
End Class
