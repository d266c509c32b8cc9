<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateReservation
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
        Me.cboTable = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.t_name = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.t_contact = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.t_email = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.t_covers = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.t_notes = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboTime = New System.Windows.Forms.ComboBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnSeated = New System.Windows.Forms.Button()
        Me.btnCancelBooking = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 28)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Table:"
        '
        'cboTable
        '
        Me.cboTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTable.Location = New System.Drawing.Point(140, 17)
        Me.cboTable.Name = "cboTable"
        Me.cboTable.Size = New System.Drawing.Size(300, 33)
        Me.cboTable.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 28)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Date:"
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(140, 65)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(300, 28)
        Me.lblDate.TabIndex = 3
        Me.lblDate.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 28)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Name:"
        '
        't_name
        '
        Me.t_name.Location = New System.Drawing.Point(140, 107)
        Me.t_name.Name = "t_name"
        Me.t_name.Size = New System.Drawing.Size(300, 33)
        Me.t_name.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(20, 155)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 28)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Phone:"
        '
        't_contact
        '
        Me.t_contact.Location = New System.Drawing.Point(140, 152)
        Me.t_contact.Name = "t_contact"
        Me.t_contact.Size = New System.Drawing.Size(300, 33)
        Me.t_contact.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(20, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 28)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Email:"
        '
        't_email
        '
        Me.t_email.Location = New System.Drawing.Point(140, 197)
        Me.t_email.Name = "t_email"
        Me.t_email.Size = New System.Drawing.Size(300, 33)
        Me.t_email.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(20, 245)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 28)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Covers:"
        '
        't_covers
        '
        Me.t_covers.Location = New System.Drawing.Point(140, 242)
        Me.t_covers.Name = "t_covers"
        Me.t_covers.Size = New System.Drawing.Size(300, 33)
        Me.t_covers.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(20, 290)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 28)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Notes:"
        '
        't_notes
        '
        Me.t_notes.Multiline = True
        Me.t_notes.Location = New System.Drawing.Point(140, 287)
        Me.t_notes.Name = "t_notes"
        Me.t_notes.Size = New System.Drawing.Size(300, 70)
        Me.t_notes.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(20, 375)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 28)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Time:"
        '
        'cboTime
        '
        Me.cboTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTime.Location = New System.Drawing.Point(140, 372)
        Me.cboTime.Name = "cboTime"
        Me.cboTime.Size = New System.Drawing.Size(300, 33)
        Me.cboTime.TabIndex = 19
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(20, 420)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(205, 55)
        Me.btnSave.TabIndex = 14
        Me.btnSave.Text = "&Save"
        '
        'btnSeated
        '
        Me.btnSeated.Location = New System.Drawing.Point(235, 420)
        Me.btnSeated.Name = "btnSeated"
        Me.btnSeated.Size = New System.Drawing.Size(205, 55)
        Me.btnSeated.TabIndex = 15
        Me.btnSeated.Text = "S&eated"
        '
        'btnCancelBooking
        '
        Me.btnCancelBooking.Location = New System.Drawing.Point(20, 485)
        Me.btnCancelBooking.Name = "btnCancelBooking"
        Me.btnCancelBooking.Size = New System.Drawing.Size(205, 55)
        Me.btnCancelBooking.TabIndex = 16
        Me.btnCancelBooking.Text = "Cancel &Booking"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(235, 485)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(205, 55)
        Me.btnClose.TabIndex = 17
        Me.btnClose.Text = "C&lose"
        '
        'frmUpdateReservation
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(460, 560)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnCancelBooking)
        Me.Controls.Add(Me.btnSeated)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.cboTime)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.t_notes)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.t_covers)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.t_email)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.t_contact)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.t_name)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboTable)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpdateReservation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reservation | Elrodex POS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboTable As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents t_name As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents t_contact As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents t_email As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents t_covers As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents t_notes As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboTime As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnSeated As System.Windows.Forms.Button
    Friend WithEvents btnCancelBooking As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
