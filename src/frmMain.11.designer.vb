Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents delivery_Button28 As Button
    Friend WithEvents delivery_Button27 As Button
    Friend WithEvents delivery_Button25 As Button
    Friend WithEvents delivery_Button13 As Button
    Friend WithEvents delivery_Button26 As Button
    Friend WithEvents delivery_Button12 As Button
    Friend WithEvents delivery_Button3 As Button
    Friend WithEvents delivery_Button14 As Button
    Friend WithEvents delivery_Button17 As Button
    Friend WithEvents delivery_Button11 As Button
    Friend WithEvents delivery_Button4 As Button
    Friend WithEvents delivery_Button15 As Button
    Friend WithEvents delivery_Button18 As Button
    Friend WithEvents delivery_Button10 As Button
    Friend WithEvents delivery_Button5 As Button
    Friend WithEvents delivery_Button16 As Button
    Friend WithEvents delivery_Button19 As Button
    Friend WithEvents delivery_Button9 As Button
    Friend WithEvents delivery_Button6 As Button
    Friend WithEvents delivery_Button24 As Button
    Friend WithEvents delivery_Button20 As Button
    Friend WithEvents delivery_Button8 As Button
    Friend WithEvents delivery_Button7 As Button
    Friend WithEvents delivery_Button23 As Button
    Friend WithEvents delivery_Button21 As Button
    Friend WithEvents delivery_Button22 As Button

    Friend WithEvents delivery_Button40 As Button
    Friend WithEvents delivery_Button41 As Button
    Friend WithEvents rd4_delivery As System.Windows.Forms.RadioButton
    Friend WithEvents t_address4_delivery As System.Windows.Forms.TextBox

    Friend WithEvents Label1_delivery As System.Windows.Forms.Label
    Friend WithEvents cboStaff_delivery As System.Windows.Forms.ComboBox
    Friend WithEvents lblDriver_delivery As System.Windows.Forms.Label
    Friend WithEvents Label3_delivery As System.Windows.Forms.Label
    Friend WithEvents Label2_delivery As System.Windows.Forms.Label
    Friend WithEvents rd3_delivery As System.Windows.Forms.RadioButton
    Friend WithEvents rd2_delivery As System.Windows.Forms.RadioButton
    Friend WithEvents rd1_delivery As System.Windows.Forms.RadioButton
    Friend WithEvents t_address3_delivery As System.Windows.Forms.TextBox
    Friend WithEvents t_address2_delivery As System.Windows.Forms.TextBox
    Friend WithEvents t_address1_delivery As System.Windows.Forms.TextBox
    Friend WithEvents lbl1_delivery As System.Windows.Forms.Label
    Friend WithEvents xPanel_Customer As System.Windows.Forms.Panel
    Friend WithEvents btnCancel_customer As System.Windows.Forms.Button
    Friend WithEvents btnSave_customer As System.Windows.Forms.Button
    Friend WithEvents customer_Button1 As System.Windows.Forms.Button
    Friend WithEvents customer_Button31 As System.Windows.Forms.Button
    Friend WithEvents customer_Button32 As System.Windows.Forms.Button
    Friend WithEvents customer_Button33 As System.Windows.Forms.Button

End Class
