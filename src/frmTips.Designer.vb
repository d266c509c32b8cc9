<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTips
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
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.btn_7 = New System.Windows.Forms.Button()
        Me.btn_8 = New System.Windows.Forms.Button()
        Me.btn_9 = New System.Windows.Forms.Button()
        Me.btn_4 = New System.Windows.Forms.Button()
        Me.btn_5 = New System.Windows.Forms.Button()
        Me.btn_6 = New System.Windows.Forms.Button()
        Me.btn_1 = New System.Windows.Forms.Button()
        Me.btn_2 = New System.Windows.Forms.Button()
        Me.btn_3 = New System.Windows.Forms.Button()
        Me.btn_0 = New System.Windows.Forms.Button()
        Me.btn_Dot = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCaption
        '
        Me.lblCaption.Location = New System.Drawing.Point(20, 12)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(222, 30)
        Me.lblCaption.TabIndex = 0
        Me.lblCaption.Text = "Tip amount:"
        '
        'lblAmount
        '
        Me.lblAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAmount.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAmount.Location = New System.Drawing.Point(20, 45)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(222, 45)
        Me.lblAmount.TabIndex = 1
        Me.lblAmount.Text = "0"
        '
        'btn_7
        '
        Me.btn_7.Location = New System.Drawing.Point(20, 100)
        Me.btn_7.Name = "btn_7"
        Me.btn_7.Size = New System.Drawing.Size(70, 55)
        Me.btn_7.TabIndex = 2
        Me.btn_7.Text = "7"
        '
        'btn_8
        '
        Me.btn_8.Location = New System.Drawing.Point(96, 100)
        Me.btn_8.Name = "btn_8"
        Me.btn_8.Size = New System.Drawing.Size(70, 55)
        Me.btn_8.TabIndex = 3
        Me.btn_8.Text = "8"
        '
        'btn_9
        '
        Me.btn_9.Location = New System.Drawing.Point(172, 100)
        Me.btn_9.Name = "btn_9"
        Me.btn_9.Size = New System.Drawing.Size(70, 55)
        Me.btn_9.TabIndex = 4
        Me.btn_9.Text = "9"
        '
        'btn_4
        '
        Me.btn_4.Location = New System.Drawing.Point(20, 161)
        Me.btn_4.Name = "btn_4"
        Me.btn_4.Size = New System.Drawing.Size(70, 55)
        Me.btn_4.TabIndex = 5
        Me.btn_4.Text = "4"
        '
        'btn_5
        '
        Me.btn_5.Location = New System.Drawing.Point(96, 161)
        Me.btn_5.Name = "btn_5"
        Me.btn_5.Size = New System.Drawing.Size(70, 55)
        Me.btn_5.TabIndex = 6
        Me.btn_5.Text = "5"
        '
        'btn_6
        '
        Me.btn_6.Location = New System.Drawing.Point(172, 161)
        Me.btn_6.Name = "btn_6"
        Me.btn_6.Size = New System.Drawing.Size(70, 55)
        Me.btn_6.TabIndex = 7
        Me.btn_6.Text = "6"
        '
        'btn_1
        '
        Me.btn_1.Location = New System.Drawing.Point(20, 222)
        Me.btn_1.Name = "btn_1"
        Me.btn_1.Size = New System.Drawing.Size(70, 55)
        Me.btn_1.TabIndex = 8
        Me.btn_1.Text = "1"
        '
        'btn_2
        '
        Me.btn_2.Location = New System.Drawing.Point(96, 222)
        Me.btn_2.Name = "btn_2"
        Me.btn_2.Size = New System.Drawing.Size(70, 55)
        Me.btn_2.TabIndex = 9
        Me.btn_2.Text = "2"
        '
        'btn_3
        '
        Me.btn_3.Location = New System.Drawing.Point(172, 222)
        Me.btn_3.Name = "btn_3"
        Me.btn_3.Size = New System.Drawing.Size(70, 55)
        Me.btn_3.TabIndex = 10
        Me.btn_3.Text = "3"
        '
        'btn_0
        '
        Me.btn_0.Location = New System.Drawing.Point(20, 283)
        Me.btn_0.Name = "btn_0"
        Me.btn_0.Size = New System.Drawing.Size(70, 55)
        Me.btn_0.TabIndex = 11
        Me.btn_0.Text = "0"
        '
        'btn_Dot
        '
        Me.btn_Dot.Location = New System.Drawing.Point(96, 283)
        Me.btn_Dot.Name = "btn_Dot"
        Me.btn_Dot.Size = New System.Drawing.Size(70, 55)
        Me.btn_Dot.TabIndex = 12
        Me.btn_Dot.Text = "."
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(172, 283)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(70, 55)
        Me.btnClear.TabIndex = 13
        Me.btnClear.Text = "C"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(20, 355)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 55)
        Me.btnOK.TabIndex = 14
        Me.btnOK.Text = "&OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(134, 355)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 55)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "&Cancel"
        '
        'frmTips
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(262, 425)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btn_Dot)
        Me.Controls.Add(Me.btn_0)
        Me.Controls.Add(Me.btn_3)
        Me.Controls.Add(Me.btn_2)
        Me.Controls.Add(Me.btn_1)
        Me.Controls.Add(Me.btn_6)
        Me.Controls.Add(Me.btn_5)
        Me.Controls.Add(Me.btn_4)
        Me.Controls.Add(Me.btn_9)
        Me.Controls.Add(Me.btn_8)
        Me.Controls.Add(Me.btn_7)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.lblCaption)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTips"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Tips | Elrodex POS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents btn_7 As System.Windows.Forms.Button
    Friend WithEvents btn_8 As System.Windows.Forms.Button
    Friend WithEvents btn_9 As System.Windows.Forms.Button
    Friend WithEvents btn_4 As System.Windows.Forms.Button
    Friend WithEvents btn_5 As System.Windows.Forms.Button
    Friend WithEvents btn_6 As System.Windows.Forms.Button
    Friend WithEvents btn_1 As System.Windows.Forms.Button
    Friend WithEvents btn_2 As System.Windows.Forms.Button
    Friend WithEvents btn_3 As System.Windows.Forms.Button
    Friend WithEvents btn_0 As System.Windows.Forms.Button
    Friend WithEvents btn_Dot As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
