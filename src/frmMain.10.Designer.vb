Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents customize_Button35 As System.Windows.Forms.Button
    Friend WithEvents customize_Button36 As System.Windows.Forms.Button
    Friend WithEvents customize_Button37 As System.Windows.Forms.Button
    Friend WithEvents customize_Button38 As System.Windows.Forms.Button
    Friend WithEvents customize_Button39 As System.Windows.Forms.Button
    Friend WithEvents customize_Button28 As System.Windows.Forms.Button
    Friend WithEvents customize_Button27 As System.Windows.Forms.Button
    Friend WithEvents customize_Button25 As System.Windows.Forms.Button
    Friend WithEvents customize_Button13 As System.Windows.Forms.Button
    Friend WithEvents customize_Button26 As System.Windows.Forms.Button
    Friend WithEvents customize_Button12 As System.Windows.Forms.Button
    Friend WithEvents customize_Button3 As System.Windows.Forms.Button
    Friend WithEvents customize_Button14 As System.Windows.Forms.Button
    Friend WithEvents customize_Button17 As System.Windows.Forms.Button
    Friend WithEvents customize_Button11 As System.Windows.Forms.Button
    Friend WithEvents customize_Button4 As System.Windows.Forms.Button
    Friend WithEvents customize_Button15 As System.Windows.Forms.Button
    Friend WithEvents customize_Button18 As System.Windows.Forms.Button
    Friend WithEvents customize_Button10 As System.Windows.Forms.Button
    Friend WithEvents customize_Button5 As System.Windows.Forms.Button
    Friend WithEvents customize_Button16 As System.Windows.Forms.Button
    Friend WithEvents customize_Button19 As System.Windows.Forms.Button
    Friend WithEvents customize_Button9 As System.Windows.Forms.Button
    Friend WithEvents customize_Button6 As System.Windows.Forms.Button
    Friend WithEvents customize_Button24 As System.Windows.Forms.Button
    Friend WithEvents customize_Button20 As System.Windows.Forms.Button
    Friend WithEvents customize_Button8 As System.Windows.Forms.Button
    Friend WithEvents customize_Button7 As System.Windows.Forms.Button
    Friend WithEvents customize_Button23 As System.Windows.Forms.Button
    Friend WithEvents customize_Button21 As System.Windows.Forms.Button
    Friend WithEvents customize_Button22 As System.Windows.Forms.Button
    Friend WithEvents customize_Button40 As System.Windows.Forms.Button
    Friend WithEvents customize_Button41 As System.Windows.Forms.Button
    Friend WithEvents btnPartialPay As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnCalculator As System.Windows.Forms.Button
    Friend WithEvents xPanel_Delivery As System.Windows.Forms.Panel
    Friend WithEvents Button104 As System.Windows.Forms.Button
    Friend WithEvents Button105 As System.Windows.Forms.Button
    Friend WithEvents delivery_Button1 As System.Windows.Forms.Button
    Friend WithEvents delivery_Button31 As System.Windows.Forms.Button
    Friend WithEvents delivery_Button32 As System.Windows.Forms.Button
    Friend WithEvents delivery_Button33 As System.Windows.Forms.Button
    Friend WithEvents delivery_Button34 As System.Windows.Forms.Button
    Friend WithEvents delivery_Button35 As System.Windows.Forms.Button
    Friend WithEvents delivery_Button36 As System.Windows.Forms.Button
    Friend WithEvents delivery_Button37 As System.Windows.Forms.Button
    Friend WithEvents delivery_Button38 As System.Windows.Forms.Button
    Friend WithEvents delivery_Button39 As System.Windows.Forms.Button

End Class
