Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblChange As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btn_delete_5 As System.Windows.Forms.Button
    Friend WithEvents btn_delete_4 As System.Windows.Forms.Button
    Friend WithEvents btn_delete_3 As System.Windows.Forms.Button
    Friend WithEvents btn_delete_2 As System.Windows.Forms.Button
    Friend WithEvents btn_delete_1 As System.Windows.Forms.Button
    Friend WithEvents btnEftpos_2 As System.Windows.Forms.Button
    Friend WithEvents btnCash_2 As System.Windows.Forms.Button
    Friend WithEvents xPanel_Floor As System.Windows.Forms.Panel
    Friend WithEvents tbl1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbl2 As System.Windows.Forms.Button
    Friend WithEvents tbl3 As System.Windows.Forms.Button
    Friend WithEvents tbl50 As System.Windows.Forms.Button
    Friend WithEvents tbl4 As System.Windows.Forms.Button
    Friend WithEvents tbl49 As System.Windows.Forms.Button
    Friend WithEvents tbl5 As System.Windows.Forms.Button
    Friend WithEvents tbl48 As System.Windows.Forms.Button
    Friend WithEvents tbl6 As System.Windows.Forms.Button
    Friend WithEvents tbl47 As System.Windows.Forms.Button
    Friend WithEvents tbl7 As System.Windows.Forms.Button
    Friend WithEvents tbl46 As System.Windows.Forms.Button
    Friend WithEvents tbl8 As System.Windows.Forms.Button
    Friend WithEvents tbl45 As System.Windows.Forms.Button
    Friend WithEvents tbl9 As System.Windows.Forms.Button
    Friend WithEvents tbl44 As System.Windows.Forms.Button
    Friend WithEvents tbl10 As System.Windows.Forms.Button
    Friend WithEvents tbl43 As System.Windows.Forms.Button
    Friend WithEvents tbl11 As System.Windows.Forms.Button
    Friend WithEvents tbl42 As System.Windows.Forms.Button
    Friend WithEvents tbl12 As System.Windows.Forms.Button
    Friend WithEvents tbl41 As System.Windows.Forms.Button
    Friend WithEvents tbl13 As System.Windows.Forms.Button
    Friend WithEvents tbl40 As System.Windows.Forms.Button
    Friend WithEvents tbl14 As System.Windows.Forms.Button
    Friend WithEvents tbl39 As System.Windows.Forms.Button
    Friend WithEvents tbl15 As System.Windows.Forms.Button
    Friend WithEvents tbl38 As System.Windows.Forms.Button
    Friend WithEvents tbl16 As System.Windows.Forms.Button
    Friend WithEvents tbl37 As System.Windows.Forms.Button
    Friend WithEvents tbl17 As System.Windows.Forms.Button
    Friend WithEvents tbl36 As System.Windows.Forms.Button
    Friend WithEvents tbl18 As System.Windows.Forms.Button
    Friend WithEvents tbl35 As System.Windows.Forms.Button
    Friend WithEvents tbl19 As System.Windows.Forms.Button
    Friend WithEvents tbl34 As System.Windows.Forms.Button
    Friend WithEvents tbl20 As System.Windows.Forms.Button
    Friend WithEvents tbl33 As System.Windows.Forms.Button
    Friend WithEvents tbl21 As System.Windows.Forms.Button
    Friend WithEvents tbl32 As System.Windows.Forms.Button
    Friend WithEvents tbl22 As System.Windows.Forms.Button

End Class
