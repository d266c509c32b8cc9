<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pcEftpos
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
        Me.AxCsdEft1 = New AxCSDEFTLib.AxCsdEft()
        Me.SuspendLayout()
        '
        'AxCsdEft1
        '
        Me.AxCsdEft1.Location = New System.Drawing.Point(20, 20)
        Me.AxCsdEft1.Name = "AxCsdEft1"
        Me.AxCsdEft1.Size = New System.Drawing.Size(100, 50)
        Me.AxCsdEft1.TabIndex = 0
        '
        'pcEftpos
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(300, 120)
        Me.Controls.Add(Me.AxCsdEft1)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "pcEftpos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PC-EFTPOS | Elrodex POS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AxCsdEft1 As AxCSDEFTLib.AxCsdEft
End Class
