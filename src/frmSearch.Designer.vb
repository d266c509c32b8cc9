<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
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
        Dim dgSearchResults_DefaultCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearch))
        Me.lbl5_customer = New System.Windows.Forms.Label
        Me.t_search_customer = New System.Windows.Forms.TextBox
        Me.lblPleaseSearch_customer = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbl4_customer = New System.Windows.Forms.Label
        Me.lbl3_customer = New System.Windows.Forms.Label
        Me.lbl2_customer = New System.Windows.Forms.Label
        Me.lbl1_customer = New System.Windows.Forms.Label
        Me.Label1_customer = New System.Windows.Forms.Label
        Me.Label2_customer = New System.Windows.Forms.Label
        Me.dgSearchResults = New System.Windows.Forms.DataGridView
        Me.cboSearchOption_customer = New System.Windows.Forms.ComboBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSelect = New System.Windows.Forms.Button
        Me.btnDeleteOrder = New System.Windows.Forms.Button
        Me.btnSearch_customer = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.bt_export_excel = New System.Windows.Forms.Button
        Me.dgSales = New System.Windows.Forms.DataGridView
        Me.Panel1.SuspendLayout()
        CType(Me.dgSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dgSales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl5_customer
        '
        Me.lbl5_customer.AutoSize = True
        Me.lbl5_customer.BackColor = System.Drawing.Color.Transparent
        Me.lbl5_customer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl5_customer.ForeColor = System.Drawing.Color.White
        Me.lbl5_customer.Location = New System.Drawing.Point(649, 9)
        Me.lbl5_customer.Name = "lbl5_customer"
        Me.lbl5_customer.Size = New System.Drawing.Size(55, 17)
        Me.lbl5_customer.TabIndex = 186
        Me.lbl5_customer.Text = "Option5"
        '
        't_search_customer
        '
        Me.t_search_customer.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.t_search_customer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_search_customer.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_search_customer.ForeColor = System.Drawing.Color.White
        Me.t_search_customer.Location = New System.Drawing.Point(407, 17)
        Me.t_search_customer.Name = "t_search_customer"
        Me.t_search_customer.Size = New System.Drawing.Size(236, 29)
        Me.t_search_customer.TabIndex = 1
        '
        'lblPleaseSearch_customer
        '
        Me.lblPleaseSearch_customer.AutoSize = True
        Me.lblPleaseSearch_customer.BackColor = System.Drawing.Color.Transparent
        Me.lblPleaseSearch_customer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPleaseSearch_customer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblPleaseSearch_customer.Location = New System.Drawing.Point(121, 101)
        Me.lblPleaseSearch_customer.Name = "lblPleaseSearch_customer"
        Me.lblPleaseSearch_customer.Size = New System.Drawing.Size(349, 17)
        Me.lblPleaseSearch_customer.TabIndex = 680
        Me.lblPleaseSearch_customer.Text = "Please enter your search query, then click the search icon..."
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lbl5_customer)
        Me.Panel1.Controls.Add(Me.lbl4_customer)
        Me.Panel1.Controls.Add(Me.lbl3_customer)
        Me.Panel1.Controls.Add(Me.lbl2_customer)
        Me.Panel1.Controls.Add(Me.lbl1_customer)
        Me.Panel1.Location = New System.Drawing.Point(16, 59)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(749, 34)
        Me.Panel1.TabIndex = 679
        '
        'lbl4_customer
        '
        Me.lbl4_customer.AutoSize = True
        Me.lbl4_customer.BackColor = System.Drawing.Color.Transparent
        Me.lbl4_customer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4_customer.ForeColor = System.Drawing.Color.White
        Me.lbl4_customer.Location = New System.Drawing.Point(419, 9)
        Me.lbl4_customer.Name = "lbl4_customer"
        Me.lbl4_customer.Size = New System.Drawing.Size(55, 17)
        Me.lbl4_customer.TabIndex = 185
        Me.lbl4_customer.Text = "Option4"
        '
        'lbl3_customer
        '
        Me.lbl3_customer.AutoSize = True
        Me.lbl3_customer.BackColor = System.Drawing.Color.Transparent
        Me.lbl3_customer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3_customer.ForeColor = System.Drawing.Color.White
        Me.lbl3_customer.Location = New System.Drawing.Point(249, 9)
        Me.lbl3_customer.Name = "lbl3_customer"
        Me.lbl3_customer.Size = New System.Drawing.Size(55, 17)
        Me.lbl3_customer.TabIndex = 184
        Me.lbl3_customer.Text = "Option3"
        '
        'lbl2_customer
        '
        Me.lbl2_customer.AutoSize = True
        Me.lbl2_customer.BackColor = System.Drawing.Color.Transparent
        Me.lbl2_customer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2_customer.ForeColor = System.Drawing.Color.White
        Me.lbl2_customer.Location = New System.Drawing.Point(99, 9)
        Me.lbl2_customer.Name = "lbl2_customer"
        Me.lbl2_customer.Size = New System.Drawing.Size(55, 17)
        Me.lbl2_customer.TabIndex = 183
        Me.lbl2_customer.Text = "Option2"
        '
        'lbl1_customer
        '
        Me.lbl1_customer.AutoSize = True
        Me.lbl1_customer.BackColor = System.Drawing.Color.Transparent
        Me.lbl1_customer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1_customer.ForeColor = System.Drawing.Color.White
        Me.lbl1_customer.Location = New System.Drawing.Point(-1, 9)
        Me.lbl1_customer.Name = "lbl1_customer"
        Me.lbl1_customer.Size = New System.Drawing.Size(55, 17)
        Me.lbl1_customer.TabIndex = 175
        Me.lbl1_customer.Text = "Option1"
        '
        'Label1_customer
        '
        Me.Label1_customer.AutoSize = True
        Me.Label1_customer.BackColor = System.Drawing.Color.Transparent
        Me.Label1_customer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_customer.ForeColor = System.Drawing.Color.White
        Me.Label1_customer.Location = New System.Drawing.Point(76, 25)
        Me.Label1_customer.Name = "Label1_customer"
        Me.Label1_customer.Size = New System.Drawing.Size(0, 17)
        Me.Label1_customer.TabIndex = 677
        '
        'Label2_customer
        '
        Me.Label2_customer.AutoSize = True
        Me.Label2_customer.BackColor = System.Drawing.Color.Transparent
        Me.Label2_customer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2_customer.ForeColor = System.Drawing.Color.White
        Me.Label2_customer.Location = New System.Drawing.Point(377, 25)
        Me.Label2_customer.Name = "Label2_customer"
        Me.Label2_customer.Size = New System.Drawing.Size(17, 17)
        Me.Label2_customer.TabIndex = 678
        Me.Label2_customer.Text = "="
        '
        'dgSearchResults
        '
        Me.dgSearchResults.AllowDrop = True
        Me.dgSearchResults.AllowUserToAddRows = False
        Me.dgSearchResults.AllowUserToDeleteRows = False
        Me.dgSearchResults.AllowUserToOrderColumns = True
        Me.dgSearchResults.AllowUserToResizeColumns = False
        Me.dgSearchResults.AllowUserToResizeRows = False
        Me.dgSearchResults.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgSearchResults.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSearchResults.ColumnHeadersVisible = False
        dgSearchResults_DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dgSearchResults_DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        dgSearchResults_DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dgSearchResults_DefaultCellStyle.ForeColor = System.Drawing.Color.White
        dgSearchResults_DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dgSearchResults_DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dgSearchResults_DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgSearchResults.DefaultCellStyle = dgSearchResults_DefaultCellStyle
        Me.dgSearchResults.Location = New System.Drawing.Point(16, 92)
        Me.dgSearchResults.Name = "dgSearchResults"
        Me.dgSearchResults.ReadOnly = True
        Me.dgSearchResults.RowHeadersVisible = False
        Me.dgSearchResults.RowTemplate.Height = 30
        Me.dgSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSearchResults.Size = New System.Drawing.Size(749, 301)
        Me.dgSearchResults.TabIndex = 3
        '
        'cboSearchOption_customer
        '
        Me.cboSearchOption_customer.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.cboSearchOption_customer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchOption_customer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboSearchOption_customer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearchOption_customer.ForeColor = System.Drawing.Color.White
        Me.cboSearchOption_customer.FormattingEnabled = True
        Me.cboSearchOption_customer.Location = New System.Drawing.Point(197, 17)
        Me.cboSearchOption_customer.Name = "cboSearchOption_customer"
        Me.cboSearchOption_customer.Size = New System.Drawing.Size(168, 25)
        Me.cboSearchOption_customer.TabIndex = 0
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
        Me.btnCancel.Location = New System.Drawing.Point(18, 407)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(146, 39)
        Me.btnCancel.TabIndex = 735
        Me.btnCancel.Text = "C&ancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.Color.Transparent
        Me.btnSelect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSelect.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.btnSelect.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.btnSelect.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.btnSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelect.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect.ForeColor = System.Drawing.Color.Transparent
        Me.btnSelect.Location = New System.Drawing.Point(568, 407)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(197, 39)
        Me.btnSelect.TabIndex = 738
        Me.btnSelect.Text = "&Select!"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'btnDeleteOrder
        '
        Me.btnDeleteOrder.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteOrder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDeleteOrder.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.btnDeleteOrder.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.btnDeleteOrder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.btnDeleteOrder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteOrder.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteOrder.ForeColor = System.Drawing.Color.Transparent
        Me.btnDeleteOrder.Location = New System.Drawing.Point(568, 407)
        Me.btnDeleteOrder.Name = "btnDeleteOrder"
        Me.btnDeleteOrder.Size = New System.Drawing.Size(197, 39)
        Me.btnDeleteOrder.TabIndex = 739
        Me.btnDeleteOrder.Text = "&Delete Order!"
        Me.btnDeleteOrder.UseVisualStyleBackColor = False
        Me.btnDeleteOrder.Visible = False
        '
        'btnSearch_customer
        '
        Me.btnSearch_customer.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.btnSearch_customer.BackgroundImage = My.Resources.Resources.doSearch
        Me.btnSearch_customer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSearch_customer.FlatAppearance.BorderSize = 0
        Me.btnSearch_customer.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnSearch_customer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnSearch_customer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch_customer.ForeColor = System.Drawing.Color.Transparent
        Me.btnSearch_customer.Location = New System.Drawing.Point(647, 18)
        Me.btnSearch_customer.Name = "btnSearch_customer"
        Me.btnSearch_customer.Size = New System.Drawing.Size(25, 25)
        Me.btnSearch_customer.TabIndex = 673
        Me.btnSearch_customer.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Panel2.Controls.Add(Me.bt_export_excel)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.cboSearchOption_customer)
        Me.Panel2.Controls.Add(Me.dgSearchResults)
        Me.Panel2.Controls.Add(Me.btnDeleteOrder)
        Me.Panel2.Controls.Add(Me.Label2_customer)
        Me.Panel2.Controls.Add(Me.btnSelect)
        Me.Panel2.Controls.Add(Me.Label1_customer)
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Controls.Add(Me.lblPleaseSearch_customer)
        Me.Panel2.Controls.Add(Me.btnSearch_customer)
        Me.Panel2.Controls.Add(Me.t_search_customer)
        Me.Panel2.Location = New System.Drawing.Point(18, 15)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(782, 460)
        Me.Panel2.TabIndex = 770
        '
        'bt_export_excel
        '
        Me.bt_export_excel.BackColor = System.Drawing.Color.Transparent
        Me.bt_export_excel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bt_export_excel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(41, Byte), Integer))
        Me.bt_export_excel.FlatAppearance.BorderSize = 2
        Me.bt_export_excel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(41, Byte), Integer))
        Me.bt_export_excel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(41, Byte), Integer))
        Me.bt_export_excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_export_excel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_export_excel.ForeColor = System.Drawing.Color.Transparent
        Me.bt_export_excel.Location = New System.Drawing.Point(170, 407)
        Me.bt_export_excel.Name = "bt_export_excel"
        Me.bt_export_excel.Size = New System.Drawing.Size(160, 39)
        Me.bt_export_excel.TabIndex = 770
        Me.bt_export_excel.Text = ".Excel Export!"
        Me.bt_export_excel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_export_excel.UseVisualStyleBackColor = False
        Me.bt_export_excel.Visible = False
        '
        'dgSales
        '
        Me.dgSales.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSales.Location = New System.Drawing.Point(347, 506)
        Me.dgSales.Name = "dgSales"
        Me.dgSales.Size = New System.Drawing.Size(24, 22)
        Me.dgSales.TabIndex = 771
        Me.dgSales.Visible = False
        '
        'frmSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(816, 494)
        Me.Controls.Add(Me.dgSales)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search | Elrodex POS"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgSales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl5_customer As System.Windows.Forms.Label
    Friend WithEvents btnSearch_customer As System.Windows.Forms.Button
    Friend WithEvents t_search_customer As System.Windows.Forms.TextBox
    Friend WithEvents lblPleaseSearch_customer As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl4_customer As System.Windows.Forms.Label
    Friend WithEvents lbl3_customer As System.Windows.Forms.Label
    Friend WithEvents lbl2_customer As System.Windows.Forms.Label
    Friend WithEvents lbl1_customer As System.Windows.Forms.Label
    Friend WithEvents Label1_customer As System.Windows.Forms.Label
    Friend WithEvents Label2_customer As System.Windows.Forms.Label
    Friend WithEvents dgSearchResults As System.Windows.Forms.DataGridView
    Friend WithEvents cboSearchOption_customer As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnDeleteOrder As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents bt_export_excel As System.Windows.Forms.Button
    Friend WithEvents dgSales As System.Windows.Forms.DataGridView
End Class
