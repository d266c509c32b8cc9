<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.t_networkPrinter = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.t_barPrinter = New System.Windows.Forms.TextBox()
        Me.t_pizzaPrinter = New System.Windows.Forms.TextBox()
        Me.t_cashDrawer = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPrinterA = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPrinterB = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtPrinterC = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtPrinterD = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtPrinterE = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboPOS = New System.Windows.Forms.ComboBox()
        Me.chkDisplay8 = New System.Windows.Forms.CheckBox()
        Me.chkDisplay7 = New System.Windows.Forms.CheckBox()
        Me.chkDisplay6 = New System.Windows.Forms.CheckBox()
        Me.chkDisplay5 = New System.Windows.Forms.CheckBox()
        Me.chkDisplay4 = New System.Windows.Forms.CheckBox()
        Me.chkDisplay3 = New System.Windows.Forms.CheckBox()
        Me.chkDisplay2 = New System.Windows.Forms.CheckBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.chkDisplay1 = New System.Windows.Forms.CheckBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.t_printer8 = New System.Windows.Forms.TextBox()
        Me.t_printer1 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.t_printer7 = New System.Windows.Forms.TextBox()
        Me.t_printer4 = New System.Windows.Forms.TextBox()
        Me.t_printer5 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.t_printer6 = New System.Windows.Forms.TextBox()
        Me.t_printer3 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.t_printer2 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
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
        Me.btnOK.ForeColor = System.Drawing.Color.Transparent
        Me.btnOK.Location = New System.Drawing.Point(426, 388)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(158, 39)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "&Save"
        Me.btnOK.UseVisualStyleBackColor = False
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
        Me.btnCancel.Location = New System.Drawing.Point(324, 388)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 39)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        't_networkPrinter
        '
        Me.t_networkPrinter.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.t_networkPrinter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_networkPrinter.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_networkPrinter.ForeColor = System.Drawing.Color.White
        Me.t_networkPrinter.Location = New System.Drawing.Point(151, 41)
        Me.t_networkPrinter.Name = "t_networkPrinter"
        Me.t_networkPrinter.Size = New System.Drawing.Size(132, 25)
        Me.t_networkPrinter.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(44, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 17)
        Me.Label6.TabIndex = 734
        Me.Label6.Text = "Kitchen Printer"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.25!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(322, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 17)
        Me.Label7.TabIndex = 735
        Me.Label7.Text = "Printer Nicknames:"
        '
        't_barPrinter
        '
        Me.t_barPrinter.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.t_barPrinter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_barPrinter.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_barPrinter.ForeColor = System.Drawing.Color.White
        Me.t_barPrinter.Location = New System.Drawing.Point(151, 75)
        Me.t_barPrinter.Name = "t_barPrinter"
        Me.t_barPrinter.Size = New System.Drawing.Size(132, 25)
        Me.t_barPrinter.TabIndex = 21
        '
        't_pizzaPrinter
        '
        Me.t_pizzaPrinter.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.t_pizzaPrinter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_pizzaPrinter.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_pizzaPrinter.ForeColor = System.Drawing.Color.White
        Me.t_pizzaPrinter.Location = New System.Drawing.Point(151, 109)
        Me.t_pizzaPrinter.Name = "t_pizzaPrinter"
        Me.t_pizzaPrinter.Size = New System.Drawing.Size(132, 25)
        Me.t_pizzaPrinter.TabIndex = 22
        '
        't_cashDrawer
        '
        Me.t_cashDrawer.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.t_cashDrawer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_cashDrawer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_cashDrawer.ForeColor = System.Drawing.Color.White
        Me.t_cashDrawer.Location = New System.Drawing.Point(151, 343)
        Me.t_cashDrawer.Name = "t_cashDrawer"
        Me.t_cashDrawer.Size = New System.Drawing.Size(115, 25)
        Me.t_cashDrawer.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(60, 351)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 17)
        Me.Label3.TabIndex = 743
        Me.Label3.Text = "Cash Drawer:"
        '
        'txtPrinterA
        '
        Me.txtPrinterA.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.txtPrinterA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrinterA.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrinterA.ForeColor = System.Drawing.Color.White
        Me.txtPrinterA.Location = New System.Drawing.Point(151, 143)
        Me.txtPrinterA.Name = "txtPrinterA"
        Me.txtPrinterA.Size = New System.Drawing.Size(132, 25)
        Me.txtPrinterA.TabIndex = 23
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(44, 145)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 17)
        Me.Label12.TabIndex = 745
        Me.Label12.Text = "Printer A"
        '
        'txtPrinterB
        '
        Me.txtPrinterB.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.txtPrinterB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrinterB.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrinterB.ForeColor = System.Drawing.Color.White
        Me.txtPrinterB.Location = New System.Drawing.Point(152, 177)
        Me.txtPrinterB.Name = "txtPrinterB"
        Me.txtPrinterB.Size = New System.Drawing.Size(132, 25)
        Me.txtPrinterB.TabIndex = 24
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(45, 179)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 17)
        Me.Label14.TabIndex = 748
        Me.Label14.Text = "Printer B"
        '
        'txtPrinterC
        '
        Me.txtPrinterC.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.txtPrinterC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrinterC.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrinterC.ForeColor = System.Drawing.Color.White
        Me.txtPrinterC.Location = New System.Drawing.Point(151, 211)
        Me.txtPrinterC.Name = "txtPrinterC"
        Me.txtPrinterC.Size = New System.Drawing.Size(132, 25)
        Me.txtPrinterC.TabIndex = 25
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(44, 213)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(58, 17)
        Me.Label16.TabIndex = 751
        Me.Label16.Text = "Printer C"
        '
        'txtPrinterD
        '
        Me.txtPrinterD.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.txtPrinterD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrinterD.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrinterD.ForeColor = System.Drawing.Color.White
        Me.txtPrinterD.Location = New System.Drawing.Point(151, 245)
        Me.txtPrinterD.Name = "txtPrinterD"
        Me.txtPrinterD.Size = New System.Drawing.Size(132, 25)
        Me.txtPrinterD.TabIndex = 26
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(44, 247)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 17)
        Me.Label18.TabIndex = 754
        Me.Label18.Text = "Printer D"
        '
        'txtPrinterE
        '
        Me.txtPrinterE.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.txtPrinterE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrinterE.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrinterE.ForeColor = System.Drawing.Color.White
        Me.txtPrinterE.Location = New System.Drawing.Point(151, 279)
        Me.txtPrinterE.Name = "txtPrinterE"
        Me.txtPrinterE.Size = New System.Drawing.Size(132, 25)
        Me.txtPrinterE.TabIndex = 27
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(44, 281)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(57, 17)
        Me.Label20.TabIndex = 757
        Me.Label20.Text = "Printer E"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(286, 351)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(35, 17)
        Me.Label23.TabIndex = 745
        Me.Label23.Text = "POS:"
        '
        'cboPOS
        '
        Me.cboPOS.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.cboPOS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPOS.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPOS.ForeColor = System.Drawing.Color.White
        Me.cboPOS.FormattingEnabled = True
        Me.cboPOS.Items.AddRange(New Object() {"Order Only", "Pay & Order", "Mobile Version", "Lenovo Waiter POS"})
        Me.cboPOS.Location = New System.Drawing.Point(324, 343)
        Me.cboPOS.Name = "cboPOS"
        Me.cboPOS.Size = New System.Drawing.Size(129, 25)
        Me.cboPOS.TabIndex = 744
        '
        'chkDisplay8
        '
        Me.chkDisplay8.AutoSize = True
        Me.chkDisplay8.ForeColor = System.Drawing.Color.White
        Me.chkDisplay8.Location = New System.Drawing.Point(469, 285)
        Me.chkDisplay8.Name = "chkDisplay8"
        Me.chkDisplay8.Size = New System.Drawing.Size(71, 17)
        Me.chkDisplay8.TabIndex = 786
        Me.chkDisplay8.Text = "Is Display"
        Me.chkDisplay8.UseVisualStyleBackColor = True
        '
        'chkDisplay7
        '
        Me.chkDisplay7.AutoSize = True
        Me.chkDisplay7.ForeColor = System.Drawing.Color.White
        Me.chkDisplay7.Location = New System.Drawing.Point(469, 252)
        Me.chkDisplay7.Name = "chkDisplay7"
        Me.chkDisplay7.Size = New System.Drawing.Size(71, 17)
        Me.chkDisplay7.TabIndex = 785
        Me.chkDisplay7.Text = "Is Display"
        Me.chkDisplay7.UseVisualStyleBackColor = True
        '
        'chkDisplay6
        '
        Me.chkDisplay6.AutoSize = True
        Me.chkDisplay6.ForeColor = System.Drawing.Color.White
        Me.chkDisplay6.Location = New System.Drawing.Point(469, 217)
        Me.chkDisplay6.Name = "chkDisplay6"
        Me.chkDisplay6.Size = New System.Drawing.Size(71, 17)
        Me.chkDisplay6.TabIndex = 784
        Me.chkDisplay6.Text = "Is Display"
        Me.chkDisplay6.UseVisualStyleBackColor = True
        '
        'chkDisplay5
        '
        Me.chkDisplay5.AutoSize = True
        Me.chkDisplay5.ForeColor = System.Drawing.Color.White
        Me.chkDisplay5.Location = New System.Drawing.Point(469, 184)
        Me.chkDisplay5.Name = "chkDisplay5"
        Me.chkDisplay5.Size = New System.Drawing.Size(71, 17)
        Me.chkDisplay5.TabIndex = 783
        Me.chkDisplay5.Text = "Is Display"
        Me.chkDisplay5.UseVisualStyleBackColor = True
        '
        'chkDisplay4
        '
        Me.chkDisplay4.AutoSize = True
        Me.chkDisplay4.ForeColor = System.Drawing.Color.White
        Me.chkDisplay4.Location = New System.Drawing.Point(469, 150)
        Me.chkDisplay4.Name = "chkDisplay4"
        Me.chkDisplay4.Size = New System.Drawing.Size(71, 17)
        Me.chkDisplay4.TabIndex = 782
        Me.chkDisplay4.Text = "Is Display"
        Me.chkDisplay4.UseVisualStyleBackColor = True
        '
        'chkDisplay3
        '
        Me.chkDisplay3.AutoSize = True
        Me.chkDisplay3.ForeColor = System.Drawing.Color.White
        Me.chkDisplay3.Location = New System.Drawing.Point(469, 117)
        Me.chkDisplay3.Name = "chkDisplay3"
        Me.chkDisplay3.Size = New System.Drawing.Size(71, 17)
        Me.chkDisplay3.TabIndex = 781
        Me.chkDisplay3.Text = "Is Display"
        Me.chkDisplay3.UseVisualStyleBackColor = True
        '
        'chkDisplay2
        '
        Me.chkDisplay2.AutoSize = True
        Me.chkDisplay2.ForeColor = System.Drawing.Color.White
        Me.chkDisplay2.Location = New System.Drawing.Point(469, 82)
        Me.chkDisplay2.Name = "chkDisplay2"
        Me.chkDisplay2.Size = New System.Drawing.Size(71, 17)
        Me.chkDisplay2.TabIndex = 780
        Me.chkDisplay2.Text = "Is Display"
        Me.chkDisplay2.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Segoe UI", 9.25!)
        Me.Label68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.Label68.Location = New System.Drawing.Point(149, 310)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(282, 17)
        Me.Label68.TabIndex = 779
        Me.Label68.Text = "Note: ticking 'is display' will not print at printer."
        '
        'chkDisplay1
        '
        Me.chkDisplay1.AutoSize = True
        Me.chkDisplay1.ForeColor = System.Drawing.Color.White
        Me.chkDisplay1.Location = New System.Drawing.Point(469, 49)
        Me.chkDisplay1.Name = "chkDisplay1"
        Me.chkDisplay1.Size = New System.Drawing.Size(71, 17)
        Me.chkDisplay1.TabIndex = 778
        Me.chkDisplay1.Text = "Is Display"
        Me.chkDisplay1.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Location = New System.Drawing.Point(288, 283)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(26, 17)
        Me.Label47.TabIndex = 777
        Me.Label47.Text = ">>"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(288, 249)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(26, 17)
        Me.Label48.TabIndex = 776
        Me.Label48.Text = ">>"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(288, 216)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(26, 17)
        Me.Label49.TabIndex = 775
        Me.Label49.Text = ">>"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Location = New System.Drawing.Point(288, 179)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(26, 17)
        Me.Label50.TabIndex = 774
        Me.Label50.Text = ">>"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.White
        Me.Label45.Location = New System.Drawing.Point(288, 148)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(26, 17)
        Me.Label45.TabIndex = 773
        Me.Label45.Text = ">>"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Location = New System.Drawing.Point(288, 114)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(26, 17)
        Me.Label46.TabIndex = 772
        Me.Label46.Text = ">>"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(288, 81)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(26, 17)
        Me.Label44.TabIndex = 771
        Me.Label44.Text = ">>"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(288, 44)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(26, 17)
        Me.Label43.TabIndex = 770
        Me.Label43.Text = ">>"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.25!)
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(149, 17)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(134, 17)
        Me.Label39.TabIndex = 769
        Me.Label39.Text = "Control Panel Names:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(108, 125)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(38, 13)
        Me.Label28.TabIndex = 768
        Me.Label28.Text = "(food)"
        '
        't_printer8
        '
        Me.t_printer8.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.t_printer8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_printer8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_printer8.ForeColor = System.Drawing.Color.White
        Me.t_printer8.Location = New System.Drawing.Point(325, 279)
        Me.t_printer8.Name = "t_printer8"
        Me.t_printer8.Size = New System.Drawing.Size(129, 25)
        Me.t_printer8.TabIndex = 37
        '
        't_printer1
        '
        Me.t_printer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.t_printer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_printer1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_printer1.ForeColor = System.Drawing.Color.White
        Me.t_printer1.Location = New System.Drawing.Point(325, 41)
        Me.t_printer1.Name = "t_printer1"
        Me.t_printer1.Size = New System.Drawing.Size(127, 25)
        Me.t_printer1.TabIndex = 30
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(81, 91)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 13)
        Me.Label27.TabIndex = 767
        Me.Label27.Text = "(beverages)"
        '
        't_printer7
        '
        Me.t_printer7.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.t_printer7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_printer7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_printer7.ForeColor = System.Drawing.Color.White
        Me.t_printer7.Location = New System.Drawing.Point(325, 245)
        Me.t_printer7.Name = "t_printer7"
        Me.t_printer7.Size = New System.Drawing.Size(129, 25)
        Me.t_printer7.TabIndex = 36
        '
        't_printer4
        '
        Me.t_printer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.t_printer4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_printer4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_printer4.ForeColor = System.Drawing.Color.White
        Me.t_printer4.Location = New System.Drawing.Point(325, 143)
        Me.t_printer4.Name = "t_printer4"
        Me.t_printer4.Size = New System.Drawing.Size(129, 25)
        Me.t_printer4.TabIndex = 33
        '
        't_printer5
        '
        Me.t_printer5.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.t_printer5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_printer5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_printer5.ForeColor = System.Drawing.Color.White
        Me.t_printer5.Location = New System.Drawing.Point(325, 177)
        Me.t_printer5.Name = "t_printer5"
        Me.t_printer5.Size = New System.Drawing.Size(129, 25)
        Me.t_printer5.TabIndex = 34
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(107, 57)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(38, 13)
        Me.Label26.TabIndex = 766
        Me.Label26.Text = "(food)"
        '
        't_printer6
        '
        Me.t_printer6.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.t_printer6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_printer6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_printer6.ForeColor = System.Drawing.Color.White
        Me.t_printer6.Location = New System.Drawing.Point(325, 211)
        Me.t_printer6.Name = "t_printer6"
        Me.t_printer6.Size = New System.Drawing.Size(129, 25)
        Me.t_printer6.TabIndex = 35
        '
        't_printer3
        '
        Me.t_printer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.t_printer3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_printer3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_printer3.ForeColor = System.Drawing.Color.White
        Me.t_printer3.Location = New System.Drawing.Point(325, 109)
        Me.t_printer3.Name = "t_printer3"
        Me.t_printer3.Size = New System.Drawing.Size(127, 25)
        Me.t_printer3.TabIndex = 32
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(44, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 17)
        Me.Label9.TabIndex = 764
        Me.Label9.Text = "Bar Printer"
        '
        't_printer2
        '
        Me.t_printer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.t_printer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_printer2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_printer2.ForeColor = System.Drawing.Color.White
        Me.t_printer2.Location = New System.Drawing.Point(325, 75)
        Me.t_printer2.Name = "t_printer2"
        Me.t_printer2.Size = New System.Drawing.Size(127, 25)
        Me.t_printer2.TabIndex = 31
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(44, 111)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 17)
        Me.Label11.TabIndex = 765
        Me.Label11.Text = "Pizza printer"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.chkDisplay8)
        Me.Panel2.Controls.Add(Me.btnOK)
        Me.Panel2.Controls.Add(Me.chkDisplay7)
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Controls.Add(Me.cboPOS)
        Me.Panel2.Controls.Add(Me.t_networkPrinter)
        Me.Panel2.Controls.Add(Me.chkDisplay6)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtPrinterB)
        Me.Panel2.Controls.Add(Me.chkDisplay5)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.chkDisplay4)
        Me.Panel2.Controls.Add(Me.txtPrinterA)
        Me.Panel2.Controls.Add(Me.t_cashDrawer)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.chkDisplay3)
        Me.Panel2.Controls.Add(Me.txtPrinterC)
        Me.Panel2.Controls.Add(Me.chkDisplay2)
        Me.Panel2.Controls.Add(Me.t_pizzaPrinter)
        Me.Panel2.Controls.Add(Me.Label68)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.chkDisplay1)
        Me.Panel2.Controls.Add(Me.txtPrinterD)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.t_barPrinter)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label49)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label50)
        Me.Panel2.Controls.Add(Me.txtPrinterE)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.t_printer2)
        Me.Panel2.Controls.Add(Me.Label43)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.t_printer3)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.t_printer6)
        Me.Panel2.Controls.Add(Me.t_printer8)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.t_printer1)
        Me.Panel2.Controls.Add(Me.t_printer5)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.t_printer4)
        Me.Panel2.Controls.Add(Me.t_printer7)
        Me.Panel2.Location = New System.Drawing.Point(16, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(606, 450)
        Me.Panel2.TabIndex = 760
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btnHelp.BackgroundImage = My.Resources.Resources.help
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnHelp.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.btnHelp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnHelp.Font = New System.Drawing.Font("Segoe UI", 11.05!)
        Me.btnHelp.ForeColor = System.Drawing.Color.Black
        Me.btnHelp.Location = New System.Drawing.Point(5, 8)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(54, 75)
        Me.btnHelp.TabIndex = 856
        Me.btnHelp.Text = "Help!"
        Me.btnHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(639, 478)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options | Elrodex POS"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents t_networkPrinter As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents t_barPrinter As System.Windows.Forms.TextBox
    Friend WithEvents t_pizzaPrinter As System.Windows.Forms.TextBox
    Friend WithEvents t_cashDrawer As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPrinterA As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtPrinterB As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPrinterC As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtPrinterD As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtPrinterE As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents t_printer1 As System.Windows.Forms.TextBox
    Friend WithEvents t_printer8 As System.Windows.Forms.TextBox
    Friend WithEvents t_printer2 As System.Windows.Forms.TextBox
    Friend WithEvents t_printer7 As System.Windows.Forms.TextBox
    Friend WithEvents t_printer3 As System.Windows.Forms.TextBox
    Friend WithEvents t_printer6 As System.Windows.Forms.TextBox
    Friend WithEvents t_printer4 As System.Windows.Forms.TextBox
    Friend WithEvents t_printer5 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboPOS As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents chkDisplay2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents chkDisplay1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplay8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplay7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplay6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplay5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplay4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplay3 As System.Windows.Forms.CheckBox
End Class
