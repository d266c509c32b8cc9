Partial Class frmMain

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.lbl_select_table = New System.Windows.Forms.Label()
        Me.btnPrinterLogs = New System.Windows.Forms.Button()
        Me.btnLogoutFromFloor = New System.Windows.Forms.Button()
        Me.xPanel_LoginFirst = New System.Windows.Forms.Panel()
        Me.Panel1_Login_New = New System.Windows.Forms.Panel()
        Me.xPanel_PrinterStatus = New System.Windows.Forms.Panel()
        Me.xPanel_Trial = New System.Windows.Forms.Panel()
        Me.xPanel_Login = New System.Windows.Forms.Panel()
        Me.xPanel_Options = New System.Windows.Forms.Panel()
        Me.xPanel_Change = New System.Windows.Forms.Panel()
        Me.xPanel_Pay = New System.Windows.Forms.Panel()
        Me.xPanel_PayTable = New System.Windows.Forms.Panel()
        Me.xPanel_Split = New System.Windows.Forms.Panel()
        Me.xPanel_TableOptions = New System.Windows.Forms.Panel()
        Me.xPanel_covers = New System.Windows.Forms.Panel()
        Me.xPanel_Tap = New System.Windows.Forms.Panel()
        Me.xPanel_Customize = New System.Windows.Forms.Panel()
        Me.xPanel_Customer = New System.Windows.Forms.Panel()
        Me.xPanel_Delivery = New System.Windows.Forms.Panel()
        Me.x_Panel_popup = New System.Windows.Forms.Panel()
        Me.xPanel_Floor = New System.Windows.Forms.Panel()
        Me.pnlBottomRight = New System.Windows.Forms.Panel()
        Me.xPanel_Main = New System.Windows.Forms.Panel()
        Me.lblNumberEntered_Login_New = New System.Windows.Forms.Label()
        Me.lblWrongPass_Login_New = New System.Windows.Forms.Label()
        Me.btn_7_Login_New = New System.Windows.Forms.Button()
        Me.btn_8_Login_New = New System.Windows.Forms.Button()
        Me.btn_9_Login_New = New System.Windows.Forms.Button()
        Me.btn_4_Login_New = New System.Windows.Forms.Button()
        Me.btn_5_Login_New = New System.Windows.Forms.Button()
        Me.btn_6_Login_New = New System.Windows.Forms.Button()
        Me.btn_1_Login_New = New System.Windows.Forms.Button()
        Me.btn_2_Login_New = New System.Windows.Forms.Button()
        Me.btn_3_Login_New = New System.Windows.Forms.Button()
        Me.btnClear_Login_New = New System.Windows.Forms.Button()
        Me.btn_0_Login_New = New System.Windows.Forms.Button()
        Me.btnLogin_Login_New = New System.Windows.Forms.Button()
        Me.btnClockIn_Login_New = New System.Windows.Forms.Button()
        Me.btnClockOut_Login_New = New System.Windows.Forms.Button()
        Me.lblClock_Login_New = New System.Windows.Forms.Label()
        Me.lnkFacebook_Login_New = New System.Windows.Forms.LinkLabel()
        Me.printerStatus1 = New System.Windows.Forms.PictureBox()
        Me.printerStatusName1 = New System.Windows.Forms.Label()
        Me.printerStatusLink1 = New System.Windows.Forms.LinkLabel()
        Me.printerStatus2 = New System.Windows.Forms.PictureBox()
        Me.printerStatusName2 = New System.Windows.Forms.Label()
        Me.printerStatusLink2 = New System.Windows.Forms.LinkLabel()
        Me.printerStatus3 = New System.Windows.Forms.PictureBox()
        Me.printerStatusName3 = New System.Windows.Forms.Label()
        Me.printerStatusLink3 = New System.Windows.Forms.LinkLabel()
        Me.printerStatus4 = New System.Windows.Forms.PictureBox()
        Me.printerStatusName4 = New System.Windows.Forms.Label()
        Me.printerStatusLink4 = New System.Windows.Forms.LinkLabel()
        Me.printerStatus5 = New System.Windows.Forms.PictureBox()
        Me.printerStatusName5 = New System.Windows.Forms.Label()
        Me.printerStatusLink5 = New System.Windows.Forms.LinkLabel()
        Me.printerStatus6 = New System.Windows.Forms.PictureBox()
        Me.printerStatusName6 = New System.Windows.Forms.Label()
        Me.printerStatusLink6 = New System.Windows.Forms.LinkLabel()
        Me.printerStatus7 = New System.Windows.Forms.PictureBox()
        Me.printerStatusName7 = New System.Windows.Forms.Label()
        Me.printerStatusLink7 = New System.Windows.Forms.LinkLabel()
        Me.printerStatus8 = New System.Windows.Forms.PictureBox()
        Me.printerStatusName8 = New System.Windows.Forms.Label()
        Me.printerStatusLink8 = New System.Windows.Forms.LinkLabel()
        Me.btnInformation = New System.Windows.Forms.Button()
        Me.btnBackoffice = New System.Windows.Forms.Button()
        Me.panel_trial_1 = New System.Windows.Forms.TextBox()
        Me.panel_trial_2 = New System.Windows.Forms.TextBox()
        Me.lnkBuyNow = New System.Windows.Forms.LinkLabel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblNumberEntered = New System.Windows.Forms.Label()
        Me.lblWrongPass = New System.Windows.Forms.Label()
        Me.btn_7_login = New System.Windows.Forms.Button()
        Me.btn_8_login = New System.Windows.Forms.Button()
        Me.btn_9_login = New System.Windows.Forms.Button()
        Me.btn_4_login = New System.Windows.Forms.Button()
        Me.btn_5_login = New System.Windows.Forms.Button()
        Me.btn_6_login = New System.Windows.Forms.Button()
        Me.btn_1_login = New System.Windows.Forms.Button()
        Me.btn_2_login = New System.Windows.Forms.Button()
        Me.btn_3_login = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btn_0_login = New System.Windows.Forms.Button()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.btnCancel_Login = New System.Windows.Forms.Button()
        Me.btnNoSale = New System.Windows.Forms.Button()
        Me.xPanel_Menu = New System.Windows.Forms.Panel()
        Me.btnViewOrder = New System.Windows.Forms.Button()
        Me.btnMergeOrder = New System.Windows.Forms.Button()
        Me.btnReCallOrder = New System.Windows.Forms.Button()
        Me.btnReprintTable = New System.Windows.Forms.Button()
        Me.btnDeleteOrder = New System.Windows.Forms.Button()
        Me.btnTillReport = New System.Windows.Forms.Button()
        Me.btnTillExpenses = New System.Windows.Forms.Button()
        Me.btnPOSOptions = New System.Windows.Forms.Button()
        Me.btnUpdatePOS = New System.Windows.Forms.Button()
        Me.btnActivateSoftware = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblChange = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtAmountEntered = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtChange = New System.Windows.Forms.TextBox()
        Me.lblAlreadyPaid = New System.Windows.Forms.TextBox()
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
        Me.btn5Dollars = New System.Windows.Forms.Button()
        Me.btn10Dollars = New System.Windows.Forms.Button()
        Me.btn20Dollars = New System.Windows.Forms.Button()
        Me.btn50Dollars = New System.Windows.Forms.Button()
        Me.btnCash = New System.Windows.Forms.Button()
        Me.btnEftpos = New System.Windows.Forms.Button()
        Me.btnVisa = New System.Windows.Forms.Button()
        Me.btnMastercard = New System.Windows.Forms.Button()
        Me.btnAmex = New System.Windows.Forms.Button()
        Me.btnLoyalty = New System.Windows.Forms.Button()
        Me.btnAccount = New System.Windows.Forms.Button()
        Me.btnGiftVoucher2 = New System.Windows.Forms.Button()
        Me.btnClearLast = New System.Windows.Forms.Button()
        Me.btnCancelPay = New System.Windows.Forms.Button()
        Me.btnExitEftpos = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTotal_2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAmountEntered_2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtChange_2 = New System.Windows.Forms.TextBox()
        Me.lblAlreadyPaid_2 = New System.Windows.Forms.TextBox()
        Me.btn_7_2 = New System.Windows.Forms.Button()
        Me.btn_8_2 = New System.Windows.Forms.Button()
        Me.btn_9_2 = New System.Windows.Forms.Button()
        Me.btn_4_2 = New System.Windows.Forms.Button()
        Me.btn_5_2 = New System.Windows.Forms.Button()
        Me.btn_6_2 = New System.Windows.Forms.Button()
        Me.btn_1_2 = New System.Windows.Forms.Button()
        Me.btn_2_2 = New System.Windows.Forms.Button()
        Me.btn_3_2 = New System.Windows.Forms.Button()
        Me.btn_0_2 = New System.Windows.Forms.Button()
        Me.btn_Dot_2 = New System.Windows.Forms.Button()
        Me.btn5Dollars_2 = New System.Windows.Forms.Button()
        Me.btn10Dollars_2 = New System.Windows.Forms.Button()
        Me.btn20Dollars_2 = New System.Windows.Forms.Button()
        Me.btn50Dollars_2 = New System.Windows.Forms.Button()
        Me.btnCash_2_2 = New System.Windows.Forms.Button()
        Me.btnEftpos_2_2 = New System.Windows.Forms.Button()
        Me.btnVisa_2 = New System.Windows.Forms.Button()
        Me.btnMastercard_2 = New System.Windows.Forms.Button()
        Me.btnAmex_2 = New System.Windows.Forms.Button()
        Me.btnLoyalty_2 = New System.Windows.Forms.Button()
        Me.btnPayPal_2 = New System.Windows.Forms.Button()
        Me.btnCharity_2 = New System.Windows.Forms.Button()
        Me.lblTotal_2_2 = New System.Windows.Forms.Label()
        Me.btnVoucher = New System.Windows.Forms.Button()
        Me.btnTableAddTips = New System.Windows.Forms.Button()
        Me.btnSplit = New System.Windows.Forms.Button()
        Me.btnClearLast_2 = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancelTablePay = New System.Windows.Forms.Button()
        Me.dgSplitMain = New System.Windows.Forms.DataGridView()
        Me.btnBill_1 = New System.Windows.Forms.Button()
        Me.btnBill_2 = New System.Windows.Forms.Button()
        Me.btnBill_3 = New System.Windows.Forms.Button()
        Me.btnBill_4 = New System.Windows.Forms.Button()
        Me.dgSplitSmall = New System.Windows.Forms.DataGridView()
        Me.lblSplitOrderTotal = New System.Windows.Forms.Label()
        Me.lblSplitSelectedBill = New System.Windows.Forms.Label()
        Me.lblLocked = New System.Windows.Forms.Label()
        Me.btnCASH_Split = New System.Windows.Forms.Button()
        Me.btnEFTPOS_Split = New System.Windows.Forms.Button()
        Me.btnVisa_Split = New System.Windows.Forms.Button()
        Me.btnMasterCard_Split = New System.Windows.Forms.Button()
        Me.btnAMEX_Split = New System.Windows.Forms.Button()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.btnPartialPay = New System.Windows.Forms.Button()
        Me.btnPartialPayEftpos = New System.Windows.Forms.Button()
        Me.btnPartialPayVisa = New System.Windows.Forms.Button()
        Me.btnPartialPayMastercard = New System.Windows.Forms.Button()
        Me.btnPartialPayAmex = New System.Windows.Forms.Button()
        Me.btnCalculator = New System.Windows.Forms.Button()
        Me.btnCloseSplitBill = New System.Windows.Forms.Button()
        Me.lblTableNumber = New System.Windows.Forms.Label()
        Me.lblTapNumber = New System.Windows.Forms.Label()
        Me.dgTableCart = New System.Windows.Forms.DataGridView()
        Me.lblTableTotal = New System.Windows.Forms.Label()
        Me.lblTips = New System.Windows.Forms.Label()
        Me.lblTipsTotal = New System.Windows.Forms.Label()
        Me.btnPayTableOrder = New System.Windows.Forms.Button()
        Me.btnPrintBill = New System.Windows.Forms.Button()
        Me.btnAddToTable = New System.Windows.Forms.Button()
        Me.btnCovers = New System.Windows.Forms.Button()
        Me.btnAwayMains = New System.Windows.Forms.Button()
        Me.btnAwayEntree = New System.Windows.Forms.Button()
        Me.btnAwayDessert = New System.Windows.Forms.Button()
        Me.btnAwayLogs = New System.Windows.Forms.Button()
        Me.btnMerge = New System.Windows.Forms.Button()
        Me.btnAddTips = New System.Windows.Forms.Button()
        Me.btnDiscountOrder = New System.Windows.Forms.Button()
        Me.btnHelp2 = New System.Windows.Forms.Button()
        Me.btnCancelTableOptions = New System.Windows.Forms.Button()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.btn_1_covers = New System.Windows.Forms.Button()
        Me.btn_2_covers = New System.Windows.Forms.Button()
        Me.btn_3_covers = New System.Windows.Forms.Button()
        Me.btn_4_covers = New System.Windows.Forms.Button()
        Me.btn_5_covers = New System.Windows.Forms.Button()
        Me.btn_6_covers = New System.Windows.Forms.Button()
        Me.btn_7_covers = New System.Windows.Forms.Button()
        Me.btn_8_covers = New System.Windows.Forms.Button()
        Me.btn_9_covers = New System.Windows.Forms.Button()
        Me.btn_10_covers = New System.Windows.Forms.Button()
        Me.btn_11_covers = New System.Windows.Forms.Button()
        Me.btn_12_covers = New System.Windows.Forms.Button()
        Me.btn_13_covers = New System.Windows.Forms.Button()
        Me.btn_14_covers = New System.Windows.Forms.Button()
        Me.btn_15_covers = New System.Windows.Forms.Button()
        Me.btnCancel_covers = New System.Windows.Forms.Button()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.t_name = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.t_number = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.btnCovers_1 = New System.Windows.Forms.Button()
        Me.btnCovers_2 = New System.Windows.Forms.Button()
        Me.btnCovers_3 = New System.Windows.Forms.Button()
        Me.btnCovers_4 = New System.Windows.Forms.Button()
        Me.btnCovers_5 = New System.Windows.Forms.Button()
        Me.btnCovers_6 = New System.Windows.Forms.Button()
        Me.btnCovers_7 = New System.Windows.Forms.Button()
        Me.btnCovers_8 = New System.Windows.Forms.Button()
        Me.btnCovers_9 = New System.Windows.Forms.Button()
        Me.btnCovers_10 = New System.Windows.Forms.Button()
        Me.btnCovers_11 = New System.Windows.Forms.Button()
        Me.btnCovers_12 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.t_old_description = New System.Windows.Forms.TextBox()
        Me.customize_t_product = New System.Windows.Forms.TextBox()
        Me.lblCost = New System.Windows.Forms.Label()
        Me.customize_lnkLong = New System.Windows.Forms.LinkLabel()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.t_qty = New System.Windows.Forms.TextBox()
        Me.customize_t_sellingPrice = New System.Windows.Forms.TextBox()
        Me.customize_btn_1 = New System.Windows.Forms.Button()
        Me.customize_btn_2 = New System.Windows.Forms.Button()
        Me.customize_btn_3 = New System.Windows.Forms.Button()
        Me.customize_btn_4 = New System.Windows.Forms.Button()
        Me.customize_btn_5 = New System.Windows.Forms.Button()
        Me.customize_btn_6 = New System.Windows.Forms.Button()
        Me.customize_btn_7 = New System.Windows.Forms.Button()
        Me.customize_btn_8 = New System.Windows.Forms.Button()
        Me.customize_btn_9 = New System.Windows.Forms.Button()
        Me.btn_P1 = New System.Windows.Forms.Button()
        Me.btn_P2 = New System.Windows.Forms.Button()
        Me.btn_P3 = New System.Windows.Forms.Button()
        Me.btn_P4 = New System.Windows.Forms.Button()
        Me.btn_P5 = New System.Windows.Forms.Button()
        Me.btn_P6 = New System.Windows.Forms.Button()
        Me.btn_P7 = New System.Windows.Forms.Button()
        Me.btn_P8 = New System.Windows.Forms.Button()
        Me.btn_P9 = New System.Windows.Forms.Button()
        Me.btn_P10 = New System.Windows.Forms.Button()
        Me.btn_P11 = New System.Windows.Forms.Button()
        Me.btn_P12 = New System.Windows.Forms.Button()
        Me.btn_P13 = New System.Windows.Forms.Button()
        Me.btn_P14 = New System.Windows.Forms.Button()
        Me.btn_P15 = New System.Windows.Forms.Button()
        Me.btn_P16 = New System.Windows.Forms.Button()
        Me.btn_P17 = New System.Windows.Forms.Button()
        Me.btn_P18 = New System.Windows.Forms.Button()
        Me.btn_P19 = New System.Windows.Forms.Button()
        Me.btn_P20 = New System.Windows.Forms.Button()
        Me.btn_main = New System.Windows.Forms.Button()
        Me.btn_desserts = New System.Windows.Forms.Button()
        Me.customize_btnFree = New System.Windows.Forms.Button()
        Me.customize_Button31 = New System.Windows.Forms.Button()
        Me.customize_Button32 = New System.Windows.Forms.Button()
        Me.customize_Button33 = New System.Windows.Forms.Button()
        Me.customize_Button34 = New System.Windows.Forms.Button()
        Me.customize_Button35 = New System.Windows.Forms.Button()
        Me.customize_Button36 = New System.Windows.Forms.Button()
        Me.customize_Button37 = New System.Windows.Forms.Button()
        Me.customize_Button38 = New System.Windows.Forms.Button()
        Me.customize_Button39 = New System.Windows.Forms.Button()
        Me.customize_Button40 = New System.Windows.Forms.Button()
        Me.customize_Button3 = New System.Windows.Forms.Button()
        Me.customize_Button4 = New System.Windows.Forms.Button()
        Me.customize_Button5 = New System.Windows.Forms.Button()
        Me.customize_Button6 = New System.Windows.Forms.Button()
        Me.customize_Button7 = New System.Windows.Forms.Button()
        Me.customize_Button8 = New System.Windows.Forms.Button()
        Me.customize_Button9 = New System.Windows.Forms.Button()
        Me.customize_Button10 = New System.Windows.Forms.Button()
        Me.customize_Button11 = New System.Windows.Forms.Button()
        Me.customize_Button12 = New System.Windows.Forms.Button()
        Me.customize_Button13 = New System.Windows.Forms.Button()
        Me.customize_Button14 = New System.Windows.Forms.Button()
        Me.customize_Button15 = New System.Windows.Forms.Button()
        Me.customize_Button16 = New System.Windows.Forms.Button()
        Me.customize_Button17 = New System.Windows.Forms.Button()
        Me.customize_Button18 = New System.Windows.Forms.Button()
        Me.customize_Button19 = New System.Windows.Forms.Button()
        Me.customize_Button20 = New System.Windows.Forms.Button()
        Me.customize_Button21 = New System.Windows.Forms.Button()
        Me.customize_Button22 = New System.Windows.Forms.Button()
        Me.customize_Button23 = New System.Windows.Forms.Button()
        Me.customize_Button24 = New System.Windows.Forms.Button()
        Me.customize_Button25 = New System.Windows.Forms.Button()
        Me.customize_Button26 = New System.Windows.Forms.Button()
        Me.customize_Button27 = New System.Windows.Forms.Button()
        Me.customize_Button28 = New System.Windows.Forms.Button()
        Me.customize_Button1 = New System.Windows.Forms.Button()
        Me.customize_Button41 = New System.Windows.Forms.Button()
        Me.customize_btnOK = New System.Windows.Forms.Button()
        Me.customize_btnDelete = New System.Windows.Forms.Button()
        Me.customize_btnCancel = New System.Windows.Forms.Button()
        Me.cboSearchOption_customer = New System.Windows.Forms.ComboBox()
        Me.Label2_customer = New System.Windows.Forms.Label()
        Me.t_search_customer = New System.Windows.Forms.TextBox()
        Me.btnSearch_customer = New System.Windows.Forms.Button()
        Me.dgSearchResults = New System.Windows.Forms.DataGridView()
        Me.customer_Button31 = New System.Windows.Forms.Button()
        Me.customer_Button32 = New System.Windows.Forms.Button()
        Me.customer_Button33 = New System.Windows.Forms.Button()
        Me.customer_Button34 = New System.Windows.Forms.Button()
        Me.customer_Button35 = New System.Windows.Forms.Button()
        Me.customer_Button36 = New System.Windows.Forms.Button()
        Me.customer_Button37 = New System.Windows.Forms.Button()
        Me.customer_Button38 = New System.Windows.Forms.Button()
        Me.customer_Button39 = New System.Windows.Forms.Button()
        Me.customer_Button40 = New System.Windows.Forms.Button()
        Me.customer_Button3 = New System.Windows.Forms.Button()
        Me.customer_Button4 = New System.Windows.Forms.Button()
        Me.customer_Button5 = New System.Windows.Forms.Button()
        Me.customer_Button6 = New System.Windows.Forms.Button()
        Me.customer_Button7 = New System.Windows.Forms.Button()
        Me.customer_Button8 = New System.Windows.Forms.Button()
        Me.customer_Button9 = New System.Windows.Forms.Button()
        Me.customer_Button10 = New System.Windows.Forms.Button()
        Me.customer_Button11 = New System.Windows.Forms.Button()
        Me.customer_Button12 = New System.Windows.Forms.Button()
        Me.customer_Button13 = New System.Windows.Forms.Button()
        Me.customer_Button14 = New System.Windows.Forms.Button()
        Me.customer_Button15 = New System.Windows.Forms.Button()
        Me.customer_Button16 = New System.Windows.Forms.Button()
        Me.customer_Button17 = New System.Windows.Forms.Button()
        Me.customer_Button18 = New System.Windows.Forms.Button()
        Me.customer_Button19 = New System.Windows.Forms.Button()
        Me.customer_Button20 = New System.Windows.Forms.Button()
        Me.customer_Button21 = New System.Windows.Forms.Button()
        Me.customer_Button22 = New System.Windows.Forms.Button()
        Me.customer_Button23 = New System.Windows.Forms.Button()
        Me.customer_Button24 = New System.Windows.Forms.Button()
        Me.customer_Button25 = New System.Windows.Forms.Button()
        Me.customer_Button26 = New System.Windows.Forms.Button()
        Me.customer_Button27 = New System.Windows.Forms.Button()
        Me.customer_Button28 = New System.Windows.Forms.Button()
        Me.customer_Button1 = New System.Windows.Forms.Button()
        Me.customer_Button41 = New System.Windows.Forms.Button()
        Me.btnSave_customer = New System.Windows.Forms.Button()
        Me.btnCancel_customer = New System.Windows.Forms.Button()
        Me.rd1_delivery = New System.Windows.Forms.RadioButton()
        Me.rd2_delivery = New System.Windows.Forms.RadioButton()
        Me.rd3_delivery = New System.Windows.Forms.RadioButton()
        Me.rd4_delivery = New System.Windows.Forms.RadioButton()
        Me.lbl1_delivery = New System.Windows.Forms.Label()
        Me.t_address1_delivery = New System.Windows.Forms.TextBox()
        Me.Label1_delivery = New System.Windows.Forms.Label()
        Me.t_address4_delivery = New System.Windows.Forms.TextBox()
        Me.Label2_delivery = New System.Windows.Forms.Label()
        Me.t_address2_delivery = New System.Windows.Forms.TextBox()
        Me.Label3_delivery = New System.Windows.Forms.Label()
        Me.t_address3_delivery = New System.Windows.Forms.TextBox()
        Me.lblDriver_delivery = New System.Windows.Forms.Label()
        Me.cboStaff_delivery = New System.Windows.Forms.ComboBox()
        Me.delivery_Button31 = New System.Windows.Forms.Button()
        Me.delivery_Button32 = New System.Windows.Forms.Button()
        Me.delivery_Button33 = New System.Windows.Forms.Button()
        Me.delivery_Button34 = New System.Windows.Forms.Button()
        Me.delivery_Button35 = New System.Windows.Forms.Button()
        Me.delivery_Button36 = New System.Windows.Forms.Button()
        Me.delivery_Button37 = New System.Windows.Forms.Button()
        Me.delivery_Button38 = New System.Windows.Forms.Button()
        Me.delivery_Button39 = New System.Windows.Forms.Button()
        Me.delivery_Button40 = New System.Windows.Forms.Button()
        Me.delivery_Button3 = New System.Windows.Forms.Button()
        Me.delivery_Button4 = New System.Windows.Forms.Button()
        Me.delivery_Button5 = New System.Windows.Forms.Button()
        Me.delivery_Button6 = New System.Windows.Forms.Button()
        Me.delivery_Button7 = New System.Windows.Forms.Button()
        Me.delivery_Button8 = New System.Windows.Forms.Button()
        Me.delivery_Button9 = New System.Windows.Forms.Button()
        Me.delivery_Button10 = New System.Windows.Forms.Button()
        Me.delivery_Button11 = New System.Windows.Forms.Button()
        Me.delivery_Button12 = New System.Windows.Forms.Button()
        Me.delivery_Button13 = New System.Windows.Forms.Button()
        Me.delivery_Button14 = New System.Windows.Forms.Button()
        Me.delivery_Button15 = New System.Windows.Forms.Button()
        Me.delivery_Button16 = New System.Windows.Forms.Button()
        Me.delivery_Button17 = New System.Windows.Forms.Button()
        Me.delivery_Button18 = New System.Windows.Forms.Button()
        Me.delivery_Button19 = New System.Windows.Forms.Button()
        Me.delivery_Button20 = New System.Windows.Forms.Button()
        Me.delivery_Button21 = New System.Windows.Forms.Button()
        Me.delivery_Button22 = New System.Windows.Forms.Button()
        Me.delivery_Button23 = New System.Windows.Forms.Button()
        Me.delivery_Button24 = New System.Windows.Forms.Button()
        Me.delivery_Button25 = New System.Windows.Forms.Button()
        Me.delivery_Button26 = New System.Windows.Forms.Button()
        Me.delivery_Button27 = New System.Windows.Forms.Button()
        Me.delivery_Button28 = New System.Windows.Forms.Button()
        Me.delivery_Button1 = New System.Windows.Forms.Button()
        Me.delivery_Button41 = New System.Windows.Forms.Button()
        Me.Button105 = New System.Windows.Forms.Button()
        Me.Button104 = New System.Windows.Forms.Button()
        Me.lblSelect = New System.Windows.Forms.Label()
        Me.x_btn_pro_1 = New System.Windows.Forms.Button()
        Me.x_btn_pro_2 = New System.Windows.Forms.Button()
        Me.x_btn_pro_3 = New System.Windows.Forms.Button()
        Me.x_btn_pro_4 = New System.Windows.Forms.Button()
        Me.x_btn_pro_5 = New System.Windows.Forms.Button()
        Me.x_btn_pro_6 = New System.Windows.Forms.Button()
        Me.x_btn_pro_7 = New System.Windows.Forms.Button()
        Me.x_btn_pro_8 = New System.Windows.Forms.Button()
        Me.x_btn_pro_9 = New System.Windows.Forms.Button()
        Me.x_btn_pro_10 = New System.Windows.Forms.Button()
        Me.x_btn_pro_11 = New System.Windows.Forms.Button()
        Me.x_btn_pro_12 = New System.Windows.Forms.Button()
        Me.x_btn_pro_13 = New System.Windows.Forms.Button()
        Me.x_btn_pro_14 = New System.Windows.Forms.Button()
        Me.x_btn_pro_15 = New System.Windows.Forms.Button()
        Me.x_btn_pro_16 = New System.Windows.Forms.Button()
        Me.x_btn_pro_17 = New System.Windows.Forms.Button()
        Me.x_btn_pro_18 = New System.Windows.Forms.Button()
        Me.x_btn_pro_19 = New System.Windows.Forms.Button()
        Me.x_btn_pro_20 = New System.Windows.Forms.Button()
        Me.x_btn_pro_21 = New System.Windows.Forms.Button()
        Me.x_btn_pro_22 = New System.Windows.Forms.Button()
        Me.x_btn_pro_23 = New System.Windows.Forms.Button()
        Me.x_btn_pro_24 = New System.Windows.Forms.Button()
        Me.x_btn_pro_25 = New System.Windows.Forms.Button()
        Me.x_btn_pro_26 = New System.Windows.Forms.Button()
        Me.x_btn_pro_27 = New System.Windows.Forms.Button()
        Me.x_btn_pro_28 = New System.Windows.Forms.Button()
        Me.x_btn_pro_29 = New System.Windows.Forms.Button()
        Me.x_btn_pro_30 = New System.Windows.Forms.Button()
        Me.x_btn_pro_31 = New System.Windows.Forms.Button()
        Me.x_btn_pro_32 = New System.Windows.Forms.Button()
        Me.x_btn_pro_33 = New System.Windows.Forms.Button()
        Me.x_btn_pro_34 = New System.Windows.Forms.Button()
        Me.x_btn_pro_35 = New System.Windows.Forms.Button()
        Me.lblProduct = New System.Windows.Forms.Label()
        Me.lblOriginal = New System.Windows.Forms.Label()
        Me.lblExtras = New System.Windows.Forms.Label()
        Me.lblExtraCharges = New System.Windows.Forms.Label()
        Me.lblInnerTotal = New System.Windows.Forms.Label()
        Me.btnPopupBack = New System.Windows.Forms.Button()
        Me.btnRestart = New System.Windows.Forms.Button()
        Me.btnSkip = New System.Windows.Forms.Button()
        Me.btnSkipAll = New System.Windows.Forms.Button()
        Me.tbl101 = New System.Windows.Forms.Button()
        Me.tbl102 = New System.Windows.Forms.Button()
        Me.tbl103 = New System.Windows.Forms.Button()
        Me.tbl104 = New System.Windows.Forms.Button()
        Me.tbl105 = New System.Windows.Forms.Button()
        Me.tbl106 = New System.Windows.Forms.Button()
        Me.tbl107 = New System.Windows.Forms.Button()
        Me.tbl108 = New System.Windows.Forms.Button()
        Me.tbl109 = New System.Windows.Forms.Button()
        Me.tbl110 = New System.Windows.Forms.Button()
        Me.tbl111 = New System.Windows.Forms.Button()
        Me.tbl112 = New System.Windows.Forms.Button()
        Me.tbl113 = New System.Windows.Forms.Button()
        Me.tbl114 = New System.Windows.Forms.Button()
        Me.tbl115 = New System.Windows.Forms.Button()
        Me.tbl116 = New System.Windows.Forms.Button()
        Me.tbl117 = New System.Windows.Forms.Button()
        Me.tbl118 = New System.Windows.Forms.Button()
        Me.tbl119 = New System.Windows.Forms.Button()
        Me.tbl120 = New System.Windows.Forms.Button()
        Me.tbl121 = New System.Windows.Forms.Button()
        Me.tbl122 = New System.Windows.Forms.Button()
        Me.tbl123 = New System.Windows.Forms.Button()
        Me.tbl124 = New System.Windows.Forms.Button()
        Me.tbl125 = New System.Windows.Forms.Button()
        Me.tbl126 = New System.Windows.Forms.Button()
        Me.tbl127 = New System.Windows.Forms.Button()
        Me.tbl128 = New System.Windows.Forms.Button()
        Me.tbl129 = New System.Windows.Forms.Button()
        Me.tbl130 = New System.Windows.Forms.Button()
        Me.tbl131 = New System.Windows.Forms.Button()
        Me.tbl132 = New System.Windows.Forms.Button()
        Me.tbl133 = New System.Windows.Forms.Button()
        Me.tbl134 = New System.Windows.Forms.Button()
        Me.tbl135 = New System.Windows.Forms.Button()
        Me.tbl136 = New System.Windows.Forms.Button()
        Me.tbl137 = New System.Windows.Forms.Button()
        Me.tbl138 = New System.Windows.Forms.Button()
        Me.tbl139 = New System.Windows.Forms.Button()
        Me.tbl140 = New System.Windows.Forms.Button()
        Me.tbl141 = New System.Windows.Forms.Button()
        Me.tbl142 = New System.Windows.Forms.Button()
        Me.tbl143 = New System.Windows.Forms.Button()
        Me.tbl144 = New System.Windows.Forms.Button()
        Me.tbl145 = New System.Windows.Forms.Button()
        Me.tbl146 = New System.Windows.Forms.Button()
        Me.tbl147 = New System.Windows.Forms.Button()
        Me.tbl148 = New System.Windows.Forms.Button()
        Me.tbl149 = New System.Windows.Forms.Button()
        Me.tbl150 = New System.Windows.Forms.Button()
        Me.tbl1 = New System.Windows.Forms.Button()
        Me.tbl2 = New System.Windows.Forms.Button()
        Me.tbl3 = New System.Windows.Forms.Button()
        Me.tbl4 = New System.Windows.Forms.Button()
        Me.tbl5 = New System.Windows.Forms.Button()
        Me.tbl6 = New System.Windows.Forms.Button()
        Me.tbl7 = New System.Windows.Forms.Button()
        Me.tbl8 = New System.Windows.Forms.Button()
        Me.tbl9 = New System.Windows.Forms.Button()
        Me.tbl10 = New System.Windows.Forms.Button()
        Me.tbl11 = New System.Windows.Forms.Button()
        Me.tbl12 = New System.Windows.Forms.Button()
        Me.tbl13 = New System.Windows.Forms.Button()
        Me.tbl14 = New System.Windows.Forms.Button()
        Me.tbl15 = New System.Windows.Forms.Button()
        Me.tbl16 = New System.Windows.Forms.Button()
        Me.tbl17 = New System.Windows.Forms.Button()
        Me.tbl18 = New System.Windows.Forms.Button()
        Me.tbl19 = New System.Windows.Forms.Button()
        Me.tbl20 = New System.Windows.Forms.Button()
        Me.tbl21 = New System.Windows.Forms.Button()
        Me.tbl22 = New System.Windows.Forms.Button()
        Me.tbl23 = New System.Windows.Forms.Button()
        Me.tbl24 = New System.Windows.Forms.Button()
        Me.tbl25 = New System.Windows.Forms.Button()
        Me.tbl26 = New System.Windows.Forms.Button()
        Me.tbl27 = New System.Windows.Forms.Button()
        Me.tbl28 = New System.Windows.Forms.Button()
        Me.tbl29 = New System.Windows.Forms.Button()
        Me.tbl30 = New System.Windows.Forms.Button()
        Me.tbl31 = New System.Windows.Forms.Button()
        Me.tbl32 = New System.Windows.Forms.Button()
        Me.tbl33 = New System.Windows.Forms.Button()
        Me.tbl34 = New System.Windows.Forms.Button()
        Me.tbl35 = New System.Windows.Forms.Button()
        Me.tbl36 = New System.Windows.Forms.Button()
        Me.tbl37 = New System.Windows.Forms.Button()
        Me.tbl38 = New System.Windows.Forms.Button()
        Me.tbl39 = New System.Windows.Forms.Button()
        Me.tbl40 = New System.Windows.Forms.Button()
        Me.tbl41 = New System.Windows.Forms.Button()
        Me.tbl42 = New System.Windows.Forms.Button()
        Me.tbl43 = New System.Windows.Forms.Button()
        Me.tbl44 = New System.Windows.Forms.Button()
        Me.tbl45 = New System.Windows.Forms.Button()
        Me.tbl46 = New System.Windows.Forms.Button()
        Me.tbl47 = New System.Windows.Forms.Button()
        Me.tbl48 = New System.Windows.Forms.Button()
        Me.tbl49 = New System.Windows.Forms.Button()
        Me.tbl50 = New System.Windows.Forms.Button()
        Me.lnkAddReservation = New System.Windows.Forms.LinkLabel()
        Me.lnkSearchBookings = New System.Windows.Forms.LinkLabel()
        Me.lnkUnprintedOrders = New System.Windows.Forms.LinkLabel()
        Me.dgReservations = New System.Windows.Forms.DataGridView()
        Me.lblReservation1 = New System.Windows.Forms.Label()
        Me.lblReservation2 = New System.Windows.Forms.Label()
        Me.lblReservation3 = New System.Windows.Forms.Label()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btnGetTakeaway = New System.Windows.Forms.Button()
        Me.btnPayTakeaway = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.lblTotal_2 = New System.Windows.Forms.Label()
        Me.btn_show_options = New System.Windows.Forms.Button()
        Me.btn_show_pay = New System.Windows.Forms.Button()
        Me.pnlGenius = New System.Windows.Forms.Panel()
        Me.btn_cat_1 = New System.Windows.Forms.Button()
        Me.btn_cat_2 = New System.Windows.Forms.Button()
        Me.btn_cat_3 = New System.Windows.Forms.Button()
        Me.btn_cat_4 = New System.Windows.Forms.Button()
        Me.btn_cat_5 = New System.Windows.Forms.Button()
        Me.btn_cat_6 = New System.Windows.Forms.Button()
        Me.btn_left_cat_1 = New System.Windows.Forms.Button()
        Me.btn_left_cat_2 = New System.Windows.Forms.Button()
        Me.btn_left_cat_3 = New System.Windows.Forms.Button()
        Me.btn_left_cat_4 = New System.Windows.Forms.Button()
        Me.btnBarcodeSearch = New System.Windows.Forms.Button()
        Me.btnAppend = New System.Windows.Forms.Button()
        Me.btnAddDiscount = New System.Windows.Forms.Button()
        Me.txtDiscount = New System.Windows.Forms.TextBox()
        Me.btn_pro_1 = New System.Windows.Forms.Button()
        Me.btn_pro_2 = New System.Windows.Forms.Button()
        Me.btn_pro_3 = New System.Windows.Forms.Button()
        Me.btn_pro_4 = New System.Windows.Forms.Button()
        Me.btn_pro_5 = New System.Windows.Forms.Button()
        Me.btn_pro_6 = New System.Windows.Forms.Button()
        Me.btn_pro_7 = New System.Windows.Forms.Button()
        Me.btn_pro_8 = New System.Windows.Forms.Button()
        Me.btn_pro_9 = New System.Windows.Forms.Button()
        Me.btn_pro_10 = New System.Windows.Forms.Button()
        Me.btn_pro_11 = New System.Windows.Forms.Button()
        Me.btn_pro_12 = New System.Windows.Forms.Button()
        Me.btn_pro_13 = New System.Windows.Forms.Button()
        Me.btn_pro_14 = New System.Windows.Forms.Button()
        Me.btn_pro_15 = New System.Windows.Forms.Button()
        Me.btn_pro_16 = New System.Windows.Forms.Button()
        Me.btn_pro_17 = New System.Windows.Forms.Button()
        Me.btn_pro_18 = New System.Windows.Forms.Button()
        Me.btn_pro_19 = New System.Windows.Forms.Button()
        Me.btn_pro_20 = New System.Windows.Forms.Button()
        Me.btn_pro_21 = New System.Windows.Forms.Button()
        Me.btn_pro_22 = New System.Windows.Forms.Button()
        Me.btn_pro_23 = New System.Windows.Forms.Button()
        Me.btn_pro_24 = New System.Windows.Forms.Button()
        Me.btn_pro_25 = New System.Windows.Forms.Button()
        Me.btn_pro_26 = New System.Windows.Forms.Button()
        Me.btn_pro_27 = New System.Windows.Forms.Button()
        Me.btn_pro_28 = New System.Windows.Forms.Button()
        Me.btn_pro_29 = New System.Windows.Forms.Button()
        Me.btn_pro_30 = New System.Windows.Forms.Button()
        Me.btn_pro_31 = New System.Windows.Forms.Button()
        Me.btn_pro_32 = New System.Windows.Forms.Button()
        Me.btn_pro_33 = New System.Windows.Forms.Button()
        Me.btn_pro_34 = New System.Windows.Forms.Button()
        Me.btn_pro_35 = New System.Windows.Forms.Button()
        Me.btnFirstPage = New System.Windows.Forms.Button()
        Me.btnNextPage = New System.Windows.Forms.Button()
        Me.btnDelivery = New System.Windows.Forms.Button()
        Me.btnMyCustomer = New System.Windows.Forms.Button()
        Me.btnReprint = New System.Windows.Forms.Button()
        Me.panelEmailTop = New System.Windows.Forms.Panel()
        Me.lblCartEmpty = New System.Windows.Forms.Label()
        Me.btn_delete_1 = New System.Windows.Forms.Button()
        Me.btn_delete_2 = New System.Windows.Forms.Button()
        Me.btn_delete_3 = New System.Windows.Forms.Button()
        Me.btn_delete_4 = New System.Windows.Forms.Button()
        Me.btn_delete_5 = New System.Windows.Forms.Button()
        Me.btn_delete_6 = New System.Windows.Forms.Button()
        Me.btn_delete_7 = New System.Windows.Forms.Button()
        Me.btn_delete_8 = New System.Windows.Forms.Button()
        Me.btn_delete_9 = New System.Windows.Forms.Button()
        Me.btn_delete_10 = New System.Windows.Forms.Button()
        Me.btn_delete_11 = New System.Windows.Forms.Button()
        Me.btn_delete_12 = New System.Windows.Forms.Button()
        Me.dgCart = New System.Windows.Forms.DataGridView()
        Me.lblTot = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblLastOrder = New System.Windows.Forms.Label()
        Me.lblLastOrderTotal = New System.Windows.Forms.Label()
        Me.btnDeleteItem = New System.Windows.Forms.Button()
        Me.btnAppendTakeaway = New System.Windows.Forms.Button()
        Me.btn_print_half_way = New System.Windows.Forms.Button()
        Me.btnSendThenPay = New System.Windows.Forms.Button()
        Me.btnCash_2 = New System.Windows.Forms.Button()
        Me.btnEftpos_2 = New System.Windows.Forms.Button()
        Me.btnAccount_2 = New System.Windows.Forms.Button()
        Me.btnShowFloor = New System.Windows.Forms.Button()
        Me.btnPayTake = New System.Windows.Forms.Button()
        Me.btnClearSale = New System.Windows.Forms.Button()
        Me.btnSearchCustomersTable = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.lblCustomersTable = New System.Windows.Forms.Label()
        Me.printerStatus_Main = New System.Windows.Forms.PictureBox()
        Me.printerName_Main = New System.Windows.Forms.Label()
        Me.printerLink_Main = New System.Windows.Forms.LinkLabel()
        Me.btn_P1_Genius = New System.Windows.Forms.Button()
        Me.btn_P2_Genius = New System.Windows.Forms.Button()
        Me.btn_P3_Genius = New System.Windows.Forms.Button()
        Me.btn_P4_Genius = New System.Windows.Forms.Button()
        Me.btn_P5_Genius = New System.Windows.Forms.Button()
        Me.btn_P6_Genius = New System.Windows.Forms.Button()
        Me.btn_P7_Genius = New System.Windows.Forms.Button()
        Me.btn_P8_Genius = New System.Windows.Forms.Button()
        Me.btn_P9_Genius = New System.Windows.Forms.Button()
        Me.btn_P10_Genius = New System.Windows.Forms.Button()
        Me.btn_P11_Genius = New System.Windows.Forms.Button()
        Me.btn_P12_Genius = New System.Windows.Forms.Button()
        Me.btn_P13_Genius = New System.Windows.Forms.Button()
        Me.btn_P14_Genius = New System.Windows.Forms.Button()
        Me.btn_P15_Genius = New System.Windows.Forms.Button()
        Me.btn_P16_Genius = New System.Windows.Forms.Button()
        Me.btn_P17_Genius = New System.Windows.Forms.Button()
        Me.btn_P18_Genius = New System.Windows.Forms.Button()
        Me.btn_P19_Genius = New System.Windows.Forms.Button()
        Me.btn_P20_Genius = New System.Windows.Forms.Button()
        Me.btn_main_genius = New System.Windows.Forms.Button()
        Me.btn_desserts_genius = New System.Windows.Forms.Button()
        Me.btn_qty_1_Genius = New System.Windows.Forms.Button()
        Me.btn_qty_2_Genius = New System.Windows.Forms.Button()
        Me.btn_qty_3_Genius = New System.Windows.Forms.Button()
        Me.btnGeniusSave = New System.Windows.Forms.Button()
        Me.btnSelectTable = New System.Windows.Forms.Button()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.lblQuestion = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lbl5_customer = New System.Windows.Forms.Label()
        Me.lbl4_customer = New System.Windows.Forms.Label()
        Me.lbl3_customer = New System.Windows.Forms.Label()
        Me.lbl2_customer = New System.Windows.Forms.Label()
        Me.lbl1_customer = New System.Windows.Forms.Label()
        Me.Label1_customer = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.POSMenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.lblKeyboard = New System.Windows.Forms.Label()
        Me.PictureBox2_Login_New = New System.Windows.Forms.PictureBox()
        Me.Label2_Login_New = New System.Windows.Forms.Label()
        Me.Panel2_Login_New = New System.Windows.Forms.Panel()
        Me.lblLogin_Login_New = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnAccount_2_2 = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblStatic = New System.Windows.Forms.Label()
        Me.panel_popup_right = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.lblError = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lblLogin = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.xPanel_LoginFirst.SuspendLayout()
        Me.Panel1_Login_New.SuspendLayout()
        Me.xPanel_PrinterStatus.SuspendLayout()
        Me.xPanel_Trial.SuspendLayout()
        Me.xPanel_Login.SuspendLayout()
        Me.xPanel_Options.SuspendLayout()
        Me.xPanel_Menu.SuspendLayout()
        Me.xPanel_Change.SuspendLayout()
        Me.xPanel_Pay.SuspendLayout()
        Me.xPanel_PayTable.SuspendLayout()
        Me.xPanel_Split.SuspendLayout()
        Me.xPanel_TableOptions.SuspendLayout()
        Me.xPanel_covers.SuspendLayout()
        Me.xPanel_Tap.SuspendLayout()
        Me.xPanel_Customize.SuspendLayout()
        Me.xPanel_Customer.SuspendLayout()
        Me.xPanel_Delivery.SuspendLayout()
        Me.x_Panel_popup.SuspendLayout()
        Me.xPanel_Floor.SuspendLayout()
        Me.pnlBottomRight.SuspendLayout()
        Me.xPanel_Main.SuspendLayout()
        Me.pnlGenius.SuspendLayout()
        Me.panelEmailTop.SuspendLayout()
        CType(Me.dgSplitMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgSplitSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgTableCart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgReservations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.btnEnd.Location = New System.Drawing.Point(919, 5)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(100, 40)
        Me.btnEnd.TabIndex = 0
        Me.btnEnd.Text = "End"
        Me.lbl_select_table.Font = New System.Drawing.Font("Segoe UI", 14.25!)
        Me.lbl_select_table.Location = New System.Drawing.Point(5000, 5000)
        Me.lbl_select_table.Name = "lbl_select_table"
        Me.lbl_select_table.Size = New System.Drawing.Size(300, 30)
        Me.lbl_select_table.TabIndex = 1
        Me.lbl_select_table.Text = "Select a table:"
        Me.btnPrinterLogs.Location = New System.Drawing.Point(5000, 5000)
        Me.btnPrinterLogs.Name = "btnPrinterLogs"
        Me.btnPrinterLogs.Size = New System.Drawing.Size(128, 40)
        Me.btnPrinterLogs.TabIndex = 2
        Me.btnPrinterLogs.Text = "Printer Logs"
        Me.btnLogoutFromFloor.Location = New System.Drawing.Point(5000, 5000)
        Me.btnLogoutFromFloor.Name = "btnLogoutFromFloor"
        Me.btnLogoutFromFloor.Size = New System.Drawing.Size(132, 40)
        Me.btnLogoutFromFloor.TabIndex = 3
        Me.btnLogoutFromFloor.Text = "Logout"
        Me.xPanel_LoginFirst.Controls.Add(Me.lblNumberEntered_Login_New)
        Me.xPanel_LoginFirst.Controls.Add(Me.lblWrongPass_Login_New)
        Me.xPanel_LoginFirst.Controls.Add(Me.btn_7_Login_New)
        Me.xPanel_LoginFirst.Controls.Add(Me.btn_8_Login_New)
        Me.xPanel_LoginFirst.Controls.Add(Me.btn_9_Login_New)
        Me.xPanel_LoginFirst.Controls.Add(Me.btn_4_Login_New)
        Me.xPanel_LoginFirst.Controls.Add(Me.btn_5_Login_New)
        Me.xPanel_LoginFirst.Controls.Add(Me.btn_6_Login_New)
        Me.xPanel_LoginFirst.Controls.Add(Me.btn_1_Login_New)
        Me.xPanel_LoginFirst.Controls.Add(Me.btn_2_Login_New)
        Me.xPanel_LoginFirst.Controls.Add(Me.btn_3_Login_New)
        Me.xPanel_LoginFirst.Controls.Add(Me.btnClear_Login_New)
        Me.xPanel_LoginFirst.Controls.Add(Me.btn_0_Login_New)
        Me.xPanel_LoginFirst.Controls.Add(Me.btnLogin_Login_New)
        Me.xPanel_LoginFirst.Controls.Add(Me.btnClockIn_Login_New)
        Me.xPanel_LoginFirst.Controls.Add(Me.btnClockOut_Login_New)
        Me.xPanel_LoginFirst.Controls.Add(Me.lblClock_Login_New)
        Me.xPanel_LoginFirst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanel_LoginFirst.Location = New System.Drawing.Point(460, 84)
        Me.xPanel_LoginFirst.Name = "xPanel_LoginFirst"
        Me.xPanel_LoginFirst.Size = New System.Drawing.Size(360, 530)
        Me.xPanel_LoginFirst.TabIndex = 4
        Me.Panel1_Login_New.Controls.Add(Me.lnkFacebook_Login_New)
        Me.Panel1_Login_New.Location = New System.Drawing.Point(10, 134)
        Me.Panel1_Login_New.Name = "Panel1_Login_New"
        Me.Panel1_Login_New.Size = New System.Drawing.Size(440, 60)
        Me.Panel1_Login_New.TabIndex = 5
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatus1)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatusName1)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatusLink1)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatus2)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatusName2)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatusLink2)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatus3)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatusName3)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatusLink3)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatus4)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatusName4)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatusLink4)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatus5)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatusName5)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatusLink5)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatus6)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatusName6)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatusLink6)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatus7)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatusName7)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatusLink7)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatus8)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatusName8)
        Me.xPanel_PrinterStatus.Controls.Add(Me.printerStatusLink8)
        Me.xPanel_PrinterStatus.Location = New System.Drawing.Point(5000, 5000)
        Me.xPanel_PrinterStatus.Name = "xPanel_PrinterStatus"
        Me.xPanel_PrinterStatus.Size = New System.Drawing.Size(841, 40)
        Me.xPanel_PrinterStatus.TabIndex = 6
        Me.xPanel_Trial.Controls.Add(Me.btnInformation)
        Me.xPanel_Trial.Controls.Add(Me.btnBackoffice)
        Me.xPanel_Trial.Controls.Add(Me.panel_trial_1)
        Me.xPanel_Trial.Controls.Add(Me.panel_trial_2)
        Me.xPanel_Trial.Controls.Add(Me.lnkBuyNow)
        Me.xPanel_Trial.Controls.Add(Me.btnCancel)
        Me.xPanel_Trial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanel_Trial.Location = New System.Drawing.Point(5000, 5000)
        Me.xPanel_Trial.Name = "xPanel_Trial"
        Me.xPanel_Trial.Size = New System.Drawing.Size(816, 420)
        Me.xPanel_Trial.TabIndex = 7
        Me.xPanel_Login.Controls.Add(Me.lblNumberEntered)
        Me.xPanel_Login.Controls.Add(Me.lblWrongPass)
        Me.xPanel_Login.Controls.Add(Me.btn_7_login)
        Me.xPanel_Login.Controls.Add(Me.btn_8_login)
        Me.xPanel_Login.Controls.Add(Me.btn_9_login)
        Me.xPanel_Login.Controls.Add(Me.btn_4_login)
        Me.xPanel_Login.Controls.Add(Me.btn_5_login)
        Me.xPanel_Login.Controls.Add(Me.btn_6_login)
        Me.xPanel_Login.Controls.Add(Me.btn_1_login)
        Me.xPanel_Login.Controls.Add(Me.btn_2_login)
        Me.xPanel_Login.Controls.Add(Me.btn_3_login)
        Me.xPanel_Login.Controls.Add(Me.btnClear)
        Me.xPanel_Login.Controls.Add(Me.btn_0_login)
        Me.xPanel_Login.Controls.Add(Me.btnLogin)
        Me.xPanel_Login.Controls.Add(Me.btnCancel_Login)
        Me.xPanel_Login.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanel_Login.Location = New System.Drawing.Point(5000, 5000)
        Me.xPanel_Login.Name = "xPanel_Login"
        Me.xPanel_Login.Size = New System.Drawing.Size(816, 420)
        Me.xPanel_Login.TabIndex = 8
        Me.xPanel_Options.Controls.Add(Me.btnNoSale)
        Me.xPanel_Options.Controls.Add(Me.xPanel_Menu)
        Me.xPanel_Options.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanel_Options.Location = New System.Drawing.Point(5000, 5000)
        Me.xPanel_Options.Name = "xPanel_Options"
        Me.xPanel_Options.Size = New System.Drawing.Size(470, 420)
        Me.xPanel_Options.TabIndex = 9
        Me.xPanel_Change.Controls.Add(Me.Label9)
        Me.xPanel_Change.Controls.Add(Me.lblChange)
        Me.xPanel_Change.Controls.Add(Me.btnOK)
        Me.xPanel_Change.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanel_Change.Location = New System.Drawing.Point(5000, 5000)
        Me.xPanel_Change.Name = "xPanel_Change"
        Me.xPanel_Change.Size = New System.Drawing.Size(470, 200)
        Me.xPanel_Change.TabIndex = 10
        Me.xPanel_Pay.Controls.Add(Me.Label18)
        Me.xPanel_Pay.Controls.Add(Me.txtTotal)
        Me.xPanel_Pay.Controls.Add(Me.Label21)
        Me.xPanel_Pay.Controls.Add(Me.txtAmountEntered)
        Me.xPanel_Pay.Controls.Add(Me.Label27)
        Me.xPanel_Pay.Controls.Add(Me.txtChange)
        Me.xPanel_Pay.Controls.Add(Me.lblAlreadyPaid)
        Me.xPanel_Pay.Controls.Add(Me.btn_7)
        Me.xPanel_Pay.Controls.Add(Me.btn_8)
        Me.xPanel_Pay.Controls.Add(Me.btn_9)
        Me.xPanel_Pay.Controls.Add(Me.btn_4)
        Me.xPanel_Pay.Controls.Add(Me.btn_5)
        Me.xPanel_Pay.Controls.Add(Me.btn_6)
        Me.xPanel_Pay.Controls.Add(Me.btn_1)
        Me.xPanel_Pay.Controls.Add(Me.btn_2)
        Me.xPanel_Pay.Controls.Add(Me.btn_3)
        Me.xPanel_Pay.Controls.Add(Me.btn_0)
        Me.xPanel_Pay.Controls.Add(Me.btn_Dot)
        Me.xPanel_Pay.Controls.Add(Me.btn5Dollars)
        Me.xPanel_Pay.Controls.Add(Me.btn10Dollars)
        Me.xPanel_Pay.Controls.Add(Me.btn20Dollars)
        Me.xPanel_Pay.Controls.Add(Me.btn50Dollars)
        Me.xPanel_Pay.Controls.Add(Me.btnCash)
        Me.xPanel_Pay.Controls.Add(Me.btnEftpos)
        Me.xPanel_Pay.Controls.Add(Me.btnVisa)
        Me.xPanel_Pay.Controls.Add(Me.btnMastercard)
        Me.xPanel_Pay.Controls.Add(Me.btnAmex)
        Me.xPanel_Pay.Controls.Add(Me.btnLoyalty)
        Me.xPanel_Pay.Controls.Add(Me.btnAccount)
        Me.xPanel_Pay.Controls.Add(Me.btnGiftVoucher2)
        Me.xPanel_Pay.Controls.Add(Me.btnClearLast)
        Me.xPanel_Pay.Controls.Add(Me.btnCancelPay)
        Me.xPanel_Pay.Controls.Add(Me.btnExitEftpos)
        Me.xPanel_Pay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanel_Pay.Location = New System.Drawing.Point(5000, 5000)
        Me.xPanel_Pay.Name = "xPanel_Pay"
        Me.xPanel_Pay.Size = New System.Drawing.Size(816, 470)
        Me.xPanel_Pay.TabIndex = 11
        Me.xPanel_PayTable.Controls.Add(Me.Label5)
        Me.xPanel_PayTable.Controls.Add(Me.txtTotal_2)
        Me.xPanel_PayTable.Controls.Add(Me.Label7)
        Me.xPanel_PayTable.Controls.Add(Me.txtAmountEntered_2)
        Me.xPanel_PayTable.Controls.Add(Me.Label6)
        Me.xPanel_PayTable.Controls.Add(Me.txtChange_2)
        Me.xPanel_PayTable.Controls.Add(Me.lblAlreadyPaid_2)
        Me.xPanel_PayTable.Controls.Add(Me.btn_7_2)
        Me.xPanel_PayTable.Controls.Add(Me.btn_8_2)
        Me.xPanel_PayTable.Controls.Add(Me.btn_9_2)
        Me.xPanel_PayTable.Controls.Add(Me.btn_4_2)
        Me.xPanel_PayTable.Controls.Add(Me.btn_5_2)
        Me.xPanel_PayTable.Controls.Add(Me.btn_6_2)
        Me.xPanel_PayTable.Controls.Add(Me.btn_1_2)
        Me.xPanel_PayTable.Controls.Add(Me.btn_2_2)
        Me.xPanel_PayTable.Controls.Add(Me.btn_3_2)
        Me.xPanel_PayTable.Controls.Add(Me.btn_0_2)
        Me.xPanel_PayTable.Controls.Add(Me.btn_Dot_2)
        Me.xPanel_PayTable.Controls.Add(Me.btn5Dollars_2)
        Me.xPanel_PayTable.Controls.Add(Me.btn10Dollars_2)
        Me.xPanel_PayTable.Controls.Add(Me.btn20Dollars_2)
        Me.xPanel_PayTable.Controls.Add(Me.btn50Dollars_2)
        Me.xPanel_PayTable.Controls.Add(Me.btnCash_2_2)
        Me.xPanel_PayTable.Controls.Add(Me.btnEftpos_2_2)
        Me.xPanel_PayTable.Controls.Add(Me.btnVisa_2)
        Me.xPanel_PayTable.Controls.Add(Me.btnMastercard_2)
        Me.xPanel_PayTable.Controls.Add(Me.btnAmex_2)
        Me.xPanel_PayTable.Controls.Add(Me.btnLoyalty_2)
        Me.xPanel_PayTable.Controls.Add(Me.btnPayPal_2)
        Me.xPanel_PayTable.Controls.Add(Me.btnCharity_2)
        Me.xPanel_PayTable.Controls.Add(Me.lblTotal_2_2)
        Me.xPanel_PayTable.Controls.Add(Me.btnVoucher)
        Me.xPanel_PayTable.Controls.Add(Me.btnTableAddTips)
        Me.xPanel_PayTable.Controls.Add(Me.btnSplit)
        Me.xPanel_PayTable.Controls.Add(Me.btnClearLast_2)
        Me.xPanel_PayTable.Controls.Add(Me.btnHelp)
        Me.xPanel_PayTable.Controls.Add(Me.btnCancelTablePay)
        Me.xPanel_PayTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanel_PayTable.Location = New System.Drawing.Point(5000, 5000)
        Me.xPanel_PayTable.Name = "xPanel_PayTable"
        Me.xPanel_PayTable.Size = New System.Drawing.Size(816, 470)
        Me.xPanel_PayTable.TabIndex = 12
        Me.xPanel_Split.Controls.Add(Me.dgSplitMain)
        Me.xPanel_Split.Controls.Add(Me.btnBill_1)
        Me.xPanel_Split.Controls.Add(Me.btnBill_2)
        Me.xPanel_Split.Controls.Add(Me.btnBill_3)
        Me.xPanel_Split.Controls.Add(Me.btnBill_4)
        Me.xPanel_Split.Controls.Add(Me.dgSplitSmall)
        Me.xPanel_Split.Controls.Add(Me.lblSplitOrderTotal)
        Me.xPanel_Split.Controls.Add(Me.lblSplitSelectedBill)
        Me.xPanel_Split.Controls.Add(Me.lblLocked)
        Me.xPanel_Split.Controls.Add(Me.btnCASH_Split)
        Me.xPanel_Split.Controls.Add(Me.btnEFTPOS_Split)
        Me.xPanel_Split.Controls.Add(Me.btnVisa_Split)
        Me.xPanel_Split.Controls.Add(Me.btnMasterCard_Split)
        Me.xPanel_Split.Controls.Add(Me.btnAMEX_Split)
        Me.xPanel_Split.Controls.Add(Me.Label71)
        Me.xPanel_Split.Controls.Add(Me.btnPartialPay)
        Me.xPanel_Split.Controls.Add(Me.btnPartialPayEftpos)
        Me.xPanel_Split.Controls.Add(Me.btnPartialPayVisa)
        Me.xPanel_Split.Controls.Add(Me.btnPartialPayMastercard)
        Me.xPanel_Split.Controls.Add(Me.btnPartialPayAmex)
        Me.xPanel_Split.Controls.Add(Me.btnCalculator)
        Me.xPanel_Split.Controls.Add(Me.btnCloseSplitBill)
        Me.xPanel_Split.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanel_Split.Location = New System.Drawing.Point(5000, 5000)
        Me.xPanel_Split.Name = "xPanel_Split"
        Me.xPanel_Split.Size = New System.Drawing.Size(816, 560)
        Me.xPanel_Split.TabIndex = 13
        Me.xPanel_TableOptions.Controls.Add(Me.lblTableNumber)
        Me.xPanel_TableOptions.Controls.Add(Me.lblTapNumber)
        Me.xPanel_TableOptions.Controls.Add(Me.dgTableCart)
        Me.xPanel_TableOptions.Controls.Add(Me.lblTableTotal)
        Me.xPanel_TableOptions.Controls.Add(Me.lblTips)
        Me.xPanel_TableOptions.Controls.Add(Me.lblTipsTotal)
        Me.xPanel_TableOptions.Controls.Add(Me.btnPayTableOrder)
        Me.xPanel_TableOptions.Controls.Add(Me.btnPrintBill)
        Me.xPanel_TableOptions.Controls.Add(Me.btnAddToTable)
        Me.xPanel_TableOptions.Controls.Add(Me.btnCovers)
        Me.xPanel_TableOptions.Controls.Add(Me.btnAwayMains)
        Me.xPanel_TableOptions.Controls.Add(Me.btnAwayEntree)
        Me.xPanel_TableOptions.Controls.Add(Me.btnAwayDessert)
        Me.xPanel_TableOptions.Controls.Add(Me.btnAwayLogs)
        Me.xPanel_TableOptions.Controls.Add(Me.btnMerge)
        Me.xPanel_TableOptions.Controls.Add(Me.btnAddTips)
        Me.xPanel_TableOptions.Controls.Add(Me.btnDiscountOrder)
        Me.xPanel_TableOptions.Controls.Add(Me.btnHelp2)
        Me.xPanel_TableOptions.Controls.Add(Me.btnCancelTableOptions)
        Me.xPanel_TableOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanel_TableOptions.Location = New System.Drawing.Point(5000, 5000)
        Me.xPanel_TableOptions.Name = "xPanel_TableOptions"
        Me.xPanel_TableOptions.Size = New System.Drawing.Size(816, 560)
        Me.xPanel_TableOptions.TabIndex = 14
        Me.xPanel_covers.Controls.Add(Me.Label52)
        Me.xPanel_covers.Controls.Add(Me.btn_1_covers)
        Me.xPanel_covers.Controls.Add(Me.btn_2_covers)
        Me.xPanel_covers.Controls.Add(Me.btn_3_covers)
        Me.xPanel_covers.Controls.Add(Me.btn_4_covers)
        Me.xPanel_covers.Controls.Add(Me.btn_5_covers)
        Me.xPanel_covers.Controls.Add(Me.btn_6_covers)
        Me.xPanel_covers.Controls.Add(Me.btn_7_covers)
        Me.xPanel_covers.Controls.Add(Me.btn_8_covers)
        Me.xPanel_covers.Controls.Add(Me.btn_9_covers)
        Me.xPanel_covers.Controls.Add(Me.btn_10_covers)
        Me.xPanel_covers.Controls.Add(Me.btn_11_covers)
        Me.xPanel_covers.Controls.Add(Me.btn_12_covers)
        Me.xPanel_covers.Controls.Add(Me.btn_13_covers)
        Me.xPanel_covers.Controls.Add(Me.btn_14_covers)
        Me.xPanel_covers.Controls.Add(Me.btn_15_covers)
        Me.xPanel_covers.Controls.Add(Me.btnCancel_covers)
        Me.xPanel_covers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanel_covers.Location = New System.Drawing.Point(5000, 5000)
        Me.xPanel_covers.Name = "xPanel_covers"
        Me.xPanel_covers.Size = New System.Drawing.Size(816, 355)
        Me.xPanel_covers.TabIndex = 15
        Me.xPanel_Tap.Controls.Add(Me.Label64)
        Me.xPanel_Tap.Controls.Add(Me.t_name)
        Me.xPanel_Tap.Controls.Add(Me.Label65)
        Me.xPanel_Tap.Controls.Add(Me.t_number)
        Me.xPanel_Tap.Controls.Add(Me.Label63)
        Me.xPanel_Tap.Controls.Add(Me.btnCovers_1)
        Me.xPanel_Tap.Controls.Add(Me.btnCovers_2)
        Me.xPanel_Tap.Controls.Add(Me.btnCovers_3)
        Me.xPanel_Tap.Controls.Add(Me.btnCovers_4)
        Me.xPanel_Tap.Controls.Add(Me.btnCovers_5)
        Me.xPanel_Tap.Controls.Add(Me.btnCovers_6)
        Me.xPanel_Tap.Controls.Add(Me.btnCovers_7)
        Me.xPanel_Tap.Controls.Add(Me.btnCovers_8)
        Me.xPanel_Tap.Controls.Add(Me.btnCovers_9)
        Me.xPanel_Tap.Controls.Add(Me.btnCovers_10)
        Me.xPanel_Tap.Controls.Add(Me.btnCovers_11)
        Me.xPanel_Tap.Controls.Add(Me.btnCovers_12)
        Me.xPanel_Tap.Controls.Add(Me.Button31)
        Me.xPanel_Tap.Controls.Add(Me.Button32)
        Me.xPanel_Tap.Controls.Add(Me.Button33)
        Me.xPanel_Tap.Controls.Add(Me.Button34)
        Me.xPanel_Tap.Controls.Add(Me.Button35)
        Me.xPanel_Tap.Controls.Add(Me.Button36)
        Me.xPanel_Tap.Controls.Add(Me.Button37)
        Me.xPanel_Tap.Controls.Add(Me.Button38)
        Me.xPanel_Tap.Controls.Add(Me.Button39)
        Me.xPanel_Tap.Controls.Add(Me.Button40)
        Me.xPanel_Tap.Controls.Add(Me.Button3)
        Me.xPanel_Tap.Controls.Add(Me.Button4)
        Me.xPanel_Tap.Controls.Add(Me.Button5)
        Me.xPanel_Tap.Controls.Add(Me.Button6)
        Me.xPanel_Tap.Controls.Add(Me.Button7)
        Me.xPanel_Tap.Controls.Add(Me.Button8)
        Me.xPanel_Tap.Controls.Add(Me.Button9)
        Me.xPanel_Tap.Controls.Add(Me.Button10)
        Me.xPanel_Tap.Controls.Add(Me.Button11)
        Me.xPanel_Tap.Controls.Add(Me.Button12)
        Me.xPanel_Tap.Controls.Add(Me.Button13)
        Me.xPanel_Tap.Controls.Add(Me.Button14)
        Me.xPanel_Tap.Controls.Add(Me.Button15)
        Me.xPanel_Tap.Controls.Add(Me.Button16)
        Me.xPanel_Tap.Controls.Add(Me.Button17)
        Me.xPanel_Tap.Controls.Add(Me.Button18)
        Me.xPanel_Tap.Controls.Add(Me.Button19)
        Me.xPanel_Tap.Controls.Add(Me.Button20)
        Me.xPanel_Tap.Controls.Add(Me.Button21)
        Me.xPanel_Tap.Controls.Add(Me.Button22)
        Me.xPanel_Tap.Controls.Add(Me.Button23)
        Me.xPanel_Tap.Controls.Add(Me.Button24)
        Me.xPanel_Tap.Controls.Add(Me.Button25)
        Me.xPanel_Tap.Controls.Add(Me.Button26)
        Me.xPanel_Tap.Controls.Add(Me.Button27)
        Me.xPanel_Tap.Controls.Add(Me.Button28)
        Me.xPanel_Tap.Controls.Add(Me.Button1)
        Me.xPanel_Tap.Controls.Add(Me.Button41)
        Me.xPanel_Tap.Controls.Add(Me.btnGo)
        Me.xPanel_Tap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanel_Tap.Location = New System.Drawing.Point(5000, 5000)
        Me.xPanel_Tap.Name = "xPanel_Tap"
        Me.xPanel_Tap.Size = New System.Drawing.Size(816, 460)
        Me.xPanel_Tap.TabIndex = 16
        Me.xPanel_Customize.Controls.Add(Me.t_old_description)
        Me.xPanel_Customize.Controls.Add(Me.customize_t_product)
        Me.xPanel_Customize.Controls.Add(Me.lblCost)
        Me.xPanel_Customize.Controls.Add(Me.customize_lnkLong)
        Me.xPanel_Customize.Controls.Add(Me.Label69)
        Me.xPanel_Customize.Controls.Add(Me.t_qty)
        Me.xPanel_Customize.Controls.Add(Me.customize_t_sellingPrice)
        Me.xPanel_Customize.Controls.Add(Me.customize_btn_1)
        Me.xPanel_Customize.Controls.Add(Me.customize_btn_2)
        Me.xPanel_Customize.Controls.Add(Me.customize_btn_3)
        Me.xPanel_Customize.Controls.Add(Me.customize_btn_4)
        Me.xPanel_Customize.Controls.Add(Me.customize_btn_5)
        Me.xPanel_Customize.Controls.Add(Me.customize_btn_6)
        Me.xPanel_Customize.Controls.Add(Me.customize_btn_7)
        Me.xPanel_Customize.Controls.Add(Me.customize_btn_8)
        Me.xPanel_Customize.Controls.Add(Me.customize_btn_9)
        Me.xPanel_Customize.Controls.Add(Me.btn_P1)
        Me.xPanel_Customize.Controls.Add(Me.btn_P2)
        Me.xPanel_Customize.Controls.Add(Me.btn_P3)
        Me.xPanel_Customize.Controls.Add(Me.btn_P4)
        Me.xPanel_Customize.Controls.Add(Me.btn_P5)
        Me.xPanel_Customize.Controls.Add(Me.btn_P6)
        Me.xPanel_Customize.Controls.Add(Me.btn_P7)
        Me.xPanel_Customize.Controls.Add(Me.btn_P8)
        Me.xPanel_Customize.Controls.Add(Me.btn_P9)
        Me.xPanel_Customize.Controls.Add(Me.btn_P10)
        Me.xPanel_Customize.Controls.Add(Me.btn_P11)
        Me.xPanel_Customize.Controls.Add(Me.btn_P12)
        Me.xPanel_Customize.Controls.Add(Me.btn_P13)
        Me.xPanel_Customize.Controls.Add(Me.btn_P14)
        Me.xPanel_Customize.Controls.Add(Me.btn_P15)
        Me.xPanel_Customize.Controls.Add(Me.btn_P16)
        Me.xPanel_Customize.Controls.Add(Me.btn_P17)
        Me.xPanel_Customize.Controls.Add(Me.btn_P18)
        Me.xPanel_Customize.Controls.Add(Me.btn_P19)
        Me.xPanel_Customize.Controls.Add(Me.btn_P20)
        Me.xPanel_Customize.Controls.Add(Me.btn_main)
        Me.xPanel_Customize.Controls.Add(Me.btn_desserts)
        Me.xPanel_Customize.Controls.Add(Me.customize_btnFree)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button31)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button32)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button33)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button34)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button35)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button36)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button37)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button38)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button39)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button40)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button3)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button4)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button5)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button6)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button7)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button8)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button9)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button10)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button11)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button12)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button13)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button14)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button15)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button16)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button17)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button18)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button19)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button20)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button21)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button22)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button23)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button24)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button25)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button26)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button27)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button28)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button1)
        Me.xPanel_Customize.Controls.Add(Me.customize_Button41)
        Me.xPanel_Customize.Controls.Add(Me.customize_btnOK)
        Me.xPanel_Customize.Controls.Add(Me.customize_btnDelete)
        Me.xPanel_Customize.Controls.Add(Me.customize_btnCancel)
        Me.xPanel_Customize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanel_Customize.Location = New System.Drawing.Point(5000, 5000)
        Me.xPanel_Customize.Name = "xPanel_Customize"
        Me.xPanel_Customize.Size = New System.Drawing.Size(816, 640)
        Me.xPanel_Customize.TabIndex = 17
        Me.xPanel_Customer.Controls.Add(Me.cboSearchOption_customer)
        Me.xPanel_Customer.Controls.Add(Me.Label2_customer)
        Me.xPanel_Customer.Controls.Add(Me.t_search_customer)
        Me.xPanel_Customer.Controls.Add(Me.btnSearch_customer)
        Me.xPanel_Customer.Controls.Add(Me.dgSearchResults)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button31)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button32)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button33)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button34)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button35)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button36)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button37)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button38)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button39)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button40)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button3)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button4)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button5)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button6)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button7)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button8)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button9)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button10)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button11)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button12)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button13)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button14)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button15)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button16)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button17)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button18)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button19)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button20)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button21)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button22)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button23)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button24)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button25)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button26)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button27)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button28)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button1)
        Me.xPanel_Customer.Controls.Add(Me.customer_Button41)
        Me.xPanel_Customer.Controls.Add(Me.btnSave_customer)
        Me.xPanel_Customer.Controls.Add(Me.btnCancel_customer)
        Me.xPanel_Customer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanel_Customer.Location = New System.Drawing.Point(5000, 5000)
        Me.xPanel_Customer.Name = "xPanel_Customer"
        Me.xPanel_Customer.Size = New System.Drawing.Size(816, 640)
        Me.xPanel_Customer.TabIndex = 18
        Me.xPanel_Delivery.Controls.Add(Me.rd1_delivery)
        Me.xPanel_Delivery.Controls.Add(Me.rd2_delivery)
        Me.xPanel_Delivery.Controls.Add(Me.rd3_delivery)
        Me.xPanel_Delivery.Controls.Add(Me.rd4_delivery)
        Me.xPanel_Delivery.Controls.Add(Me.lbl1_delivery)
        Me.xPanel_Delivery.Controls.Add(Me.t_address1_delivery)
        Me.xPanel_Delivery.Controls.Add(Me.Label1_delivery)
        Me.xPanel_Delivery.Controls.Add(Me.t_address4_delivery)
        Me.xPanel_Delivery.Controls.Add(Me.Label2_delivery)
        Me.xPanel_Delivery.Controls.Add(Me.t_address2_delivery)
        Me.xPanel_Delivery.Controls.Add(Me.Label3_delivery)
        Me.xPanel_Delivery.Controls.Add(Me.t_address3_delivery)
        Me.xPanel_Delivery.Controls.Add(Me.lblDriver_delivery)
        Me.xPanel_Delivery.Controls.Add(Me.cboStaff_delivery)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button31)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button32)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button33)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button34)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button35)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button36)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button37)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button38)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button39)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button40)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button3)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button4)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button5)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button6)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button7)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button8)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button9)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button10)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button11)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button12)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button13)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button14)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button15)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button16)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button17)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button18)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button19)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button20)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button21)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button22)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button23)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button24)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button25)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button26)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button27)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button28)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button1)
        Me.xPanel_Delivery.Controls.Add(Me.delivery_Button41)
        Me.xPanel_Delivery.Controls.Add(Me.Button105)
        Me.xPanel_Delivery.Controls.Add(Me.Button104)
        Me.xPanel_Delivery.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanel_Delivery.Location = New System.Drawing.Point(5000, 5000)
        Me.xPanel_Delivery.Name = "xPanel_Delivery"
        Me.xPanel_Delivery.Size = New System.Drawing.Size(816, 560)
        Me.xPanel_Delivery.TabIndex = 19
        Me.x_Panel_popup.Controls.Add(Me.lblSelect)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_1)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_2)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_3)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_4)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_5)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_6)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_7)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_8)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_9)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_10)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_11)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_12)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_13)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_14)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_15)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_16)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_17)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_18)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_19)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_20)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_21)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_22)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_23)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_24)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_25)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_26)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_27)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_28)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_29)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_30)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_31)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_32)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_33)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_34)
        Me.x_Panel_popup.Controls.Add(Me.x_btn_pro_35)
        Me.x_Panel_popup.Controls.Add(Me.lblProduct)
        Me.x_Panel_popup.Controls.Add(Me.lblOriginal)
        Me.x_Panel_popup.Controls.Add(Me.lblExtras)
        Me.x_Panel_popup.Controls.Add(Me.lblExtraCharges)
        Me.x_Panel_popup.Controls.Add(Me.lblInnerTotal)
        Me.x_Panel_popup.Controls.Add(Me.btnPopupBack)
        Me.x_Panel_popup.Controls.Add(Me.btnRestart)
        Me.x_Panel_popup.Controls.Add(Me.btnSkip)
        Me.x_Panel_popup.Controls.Add(Me.btnSkipAll)
        Me.x_Panel_popup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.x_Panel_popup.Location = New System.Drawing.Point(5000, 5000)
        Me.x_Panel_popup.Name = "x_Panel_popup"
        Me.x_Panel_popup.Size = New System.Drawing.Size(930, 600)
        Me.x_Panel_popup.TabIndex = 20
        Me.xPanel_Floor.Controls.Add(Me.tbl101)
        Me.xPanel_Floor.Controls.Add(Me.tbl102)
        Me.xPanel_Floor.Controls.Add(Me.tbl103)
        Me.xPanel_Floor.Controls.Add(Me.tbl104)
        Me.xPanel_Floor.Controls.Add(Me.tbl105)
        Me.xPanel_Floor.Controls.Add(Me.tbl106)
        Me.xPanel_Floor.Controls.Add(Me.tbl107)
        Me.xPanel_Floor.Controls.Add(Me.tbl108)
        Me.xPanel_Floor.Controls.Add(Me.tbl109)
        Me.xPanel_Floor.Controls.Add(Me.tbl110)
        Me.xPanel_Floor.Controls.Add(Me.tbl111)
        Me.xPanel_Floor.Controls.Add(Me.tbl112)
        Me.xPanel_Floor.Controls.Add(Me.tbl113)
        Me.xPanel_Floor.Controls.Add(Me.tbl114)
        Me.xPanel_Floor.Controls.Add(Me.tbl115)
        Me.xPanel_Floor.Controls.Add(Me.tbl116)
        Me.xPanel_Floor.Controls.Add(Me.tbl117)
        Me.xPanel_Floor.Controls.Add(Me.tbl118)
        Me.xPanel_Floor.Controls.Add(Me.tbl119)
        Me.xPanel_Floor.Controls.Add(Me.tbl120)
        Me.xPanel_Floor.Controls.Add(Me.tbl121)
        Me.xPanel_Floor.Controls.Add(Me.tbl122)
        Me.xPanel_Floor.Controls.Add(Me.tbl123)
        Me.xPanel_Floor.Controls.Add(Me.tbl124)
        Me.xPanel_Floor.Controls.Add(Me.tbl125)
        Me.xPanel_Floor.Controls.Add(Me.tbl126)
        Me.xPanel_Floor.Controls.Add(Me.tbl127)
        Me.xPanel_Floor.Controls.Add(Me.tbl128)
        Me.xPanel_Floor.Controls.Add(Me.tbl129)
        Me.xPanel_Floor.Controls.Add(Me.tbl130)
        Me.xPanel_Floor.Controls.Add(Me.tbl131)
        Me.xPanel_Floor.Controls.Add(Me.tbl132)
        Me.xPanel_Floor.Controls.Add(Me.tbl133)
        Me.xPanel_Floor.Controls.Add(Me.tbl134)
        Me.xPanel_Floor.Controls.Add(Me.tbl135)
        Me.xPanel_Floor.Controls.Add(Me.tbl136)
        Me.xPanel_Floor.Controls.Add(Me.tbl137)
        Me.xPanel_Floor.Controls.Add(Me.tbl138)
        Me.xPanel_Floor.Controls.Add(Me.tbl139)
        Me.xPanel_Floor.Controls.Add(Me.tbl140)
        Me.xPanel_Floor.Controls.Add(Me.tbl141)
        Me.xPanel_Floor.Controls.Add(Me.tbl142)
        Me.xPanel_Floor.Controls.Add(Me.tbl143)
        Me.xPanel_Floor.Controls.Add(Me.tbl144)
        Me.xPanel_Floor.Controls.Add(Me.tbl145)
        Me.xPanel_Floor.Controls.Add(Me.tbl146)
        Me.xPanel_Floor.Controls.Add(Me.tbl147)
        Me.xPanel_Floor.Controls.Add(Me.tbl148)
        Me.xPanel_Floor.Controls.Add(Me.tbl149)
        Me.xPanel_Floor.Controls.Add(Me.tbl150)
        Me.xPanel_Floor.Controls.Add(Me.tbl1)
        Me.xPanel_Floor.Controls.Add(Me.tbl2)
        Me.xPanel_Floor.Controls.Add(Me.tbl3)
        Me.xPanel_Floor.Controls.Add(Me.tbl4)
        Me.xPanel_Floor.Controls.Add(Me.tbl5)
        Me.xPanel_Floor.Controls.Add(Me.tbl6)
        Me.xPanel_Floor.Controls.Add(Me.tbl7)
        Me.xPanel_Floor.Controls.Add(Me.tbl8)
        Me.xPanel_Floor.Controls.Add(Me.tbl9)
        Me.xPanel_Floor.Controls.Add(Me.tbl10)
        Me.xPanel_Floor.Controls.Add(Me.tbl11)
        Me.xPanel_Floor.Controls.Add(Me.tbl12)
        Me.xPanel_Floor.Controls.Add(Me.tbl13)
        Me.xPanel_Floor.Controls.Add(Me.tbl14)
        Me.xPanel_Floor.Controls.Add(Me.tbl15)
        Me.xPanel_Floor.Controls.Add(Me.tbl16)
        Me.xPanel_Floor.Controls.Add(Me.tbl17)
        Me.xPanel_Floor.Controls.Add(Me.tbl18)
        Me.xPanel_Floor.Controls.Add(Me.tbl19)
        Me.xPanel_Floor.Controls.Add(Me.tbl20)
        Me.xPanel_Floor.Controls.Add(Me.tbl21)
        Me.xPanel_Floor.Controls.Add(Me.tbl22)
        Me.xPanel_Floor.Controls.Add(Me.tbl23)
        Me.xPanel_Floor.Controls.Add(Me.tbl24)
        Me.xPanel_Floor.Controls.Add(Me.tbl25)
        Me.xPanel_Floor.Controls.Add(Me.tbl26)
        Me.xPanel_Floor.Controls.Add(Me.tbl27)
        Me.xPanel_Floor.Controls.Add(Me.tbl28)
        Me.xPanel_Floor.Controls.Add(Me.tbl29)
        Me.xPanel_Floor.Controls.Add(Me.tbl30)
        Me.xPanel_Floor.Controls.Add(Me.tbl31)
        Me.xPanel_Floor.Controls.Add(Me.tbl32)
        Me.xPanel_Floor.Controls.Add(Me.tbl33)
        Me.xPanel_Floor.Controls.Add(Me.tbl34)
        Me.xPanel_Floor.Controls.Add(Me.tbl35)
        Me.xPanel_Floor.Controls.Add(Me.tbl36)
        Me.xPanel_Floor.Controls.Add(Me.tbl37)
        Me.xPanel_Floor.Controls.Add(Me.tbl38)
        Me.xPanel_Floor.Controls.Add(Me.tbl39)
        Me.xPanel_Floor.Controls.Add(Me.tbl40)
        Me.xPanel_Floor.Controls.Add(Me.tbl41)
        Me.xPanel_Floor.Controls.Add(Me.tbl42)
        Me.xPanel_Floor.Controls.Add(Me.tbl43)
        Me.xPanel_Floor.Controls.Add(Me.tbl44)
        Me.xPanel_Floor.Controls.Add(Me.tbl45)
        Me.xPanel_Floor.Controls.Add(Me.tbl46)
        Me.xPanel_Floor.Controls.Add(Me.tbl47)
        Me.xPanel_Floor.Controls.Add(Me.tbl48)
        Me.xPanel_Floor.Controls.Add(Me.tbl49)
        Me.xPanel_Floor.Controls.Add(Me.tbl50)
        Me.xPanel_Floor.Controls.Add(Me.lnkAddReservation)
        Me.xPanel_Floor.Controls.Add(Me.lnkSearchBookings)
        Me.xPanel_Floor.Controls.Add(Me.lnkUnprintedOrders)
        Me.xPanel_Floor.Controls.Add(Me.dgReservations)
        Me.xPanel_Floor.Controls.Add(Me.lblReservation1)
        Me.xPanel_Floor.Controls.Add(Me.lblReservation2)
        Me.xPanel_Floor.Controls.Add(Me.lblReservation3)
        Me.xPanel_Floor.Controls.Add(Me.btn1)
        Me.xPanel_Floor.Controls.Add(Me.btn2)
        Me.xPanel_Floor.Controls.Add(Me.btn3)
        Me.xPanel_Floor.Controls.Add(Me.btn4)
        Me.xPanel_Floor.Controls.Add(Me.btn5)
        Me.xPanel_Floor.Controls.Add(Me.btnGetTakeaway)
        Me.xPanel_Floor.Controls.Add(Me.btnPayTakeaway)
        Me.xPanel_Floor.Controls.Add(Me.btnRefresh)
        Me.xPanel_Floor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanel_Floor.Location = New System.Drawing.Point(5000, 5000)
        Me.xPanel_Floor.Name = "xPanel_Floor"
        Me.xPanel_Floor.Size = New System.Drawing.Size(974, 500)
        Me.xPanel_Floor.TabIndex = 21
        Me.pnlBottomRight.Controls.Add(Me.lblTotal_2)
        Me.pnlBottomRight.Controls.Add(Me.btn_show_options)
        Me.pnlBottomRight.Controls.Add(Me.btn_show_pay)
        Me.pnlBottomRight.Location = New System.Drawing.Point(450, 625)
        Me.pnlBottomRight.Name = "pnlBottomRight"
        Me.pnlBottomRight.Size = New System.Drawing.Size(564, 100)
        Me.pnlBottomRight.TabIndex = 22
        Me.pnlBottomRight.Visible = False
        Me.xPanel_Main.Controls.Add(Me.pnlGenius)
        Me.xPanel_Main.Controls.Add(Me.btn_cat_1)
        Me.xPanel_Main.Controls.Add(Me.btn_cat_2)
        Me.xPanel_Main.Controls.Add(Me.btn_cat_3)
        Me.xPanel_Main.Controls.Add(Me.btn_cat_4)
        Me.xPanel_Main.Controls.Add(Me.btn_cat_5)
        Me.xPanel_Main.Controls.Add(Me.btn_cat_6)
        Me.xPanel_Main.Controls.Add(Me.btn_left_cat_1)
        Me.xPanel_Main.Controls.Add(Me.btn_left_cat_2)
        Me.xPanel_Main.Controls.Add(Me.btn_left_cat_3)
        Me.xPanel_Main.Controls.Add(Me.btn_left_cat_4)
        Me.xPanel_Main.Controls.Add(Me.btnBarcodeSearch)
        Me.xPanel_Main.Controls.Add(Me.btnAppend)
        Me.xPanel_Main.Controls.Add(Me.btnAddDiscount)
        Me.xPanel_Main.Controls.Add(Me.txtDiscount)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_1)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_2)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_3)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_4)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_5)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_6)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_7)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_8)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_9)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_10)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_11)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_12)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_13)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_14)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_15)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_16)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_17)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_18)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_19)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_20)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_21)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_22)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_23)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_24)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_25)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_26)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_27)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_28)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_29)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_30)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_31)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_32)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_33)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_34)
        Me.xPanel_Main.Controls.Add(Me.btn_pro_35)
        Me.xPanel_Main.Controls.Add(Me.btnFirstPage)
        Me.xPanel_Main.Controls.Add(Me.btnNextPage)
        Me.xPanel_Main.Controls.Add(Me.btnDelivery)
        Me.xPanel_Main.Controls.Add(Me.btnMyCustomer)
        Me.xPanel_Main.Controls.Add(Me.btnReprint)
        Me.xPanel_Main.Controls.Add(Me.panelEmailTop)
        Me.xPanel_Main.Controls.Add(Me.lblCartEmpty)
        Me.xPanel_Main.Controls.Add(Me.btn_delete_1)
        Me.xPanel_Main.Controls.Add(Me.btn_delete_2)
        Me.xPanel_Main.Controls.Add(Me.btn_delete_3)
        Me.xPanel_Main.Controls.Add(Me.btn_delete_4)
        Me.xPanel_Main.Controls.Add(Me.btn_delete_5)
        Me.xPanel_Main.Controls.Add(Me.btn_delete_6)
        Me.xPanel_Main.Controls.Add(Me.btn_delete_7)
        Me.xPanel_Main.Controls.Add(Me.btn_delete_8)
        Me.xPanel_Main.Controls.Add(Me.btn_delete_9)
        Me.xPanel_Main.Controls.Add(Me.btn_delete_10)
        Me.xPanel_Main.Controls.Add(Me.btn_delete_11)
        Me.xPanel_Main.Controls.Add(Me.btn_delete_12)
        Me.xPanel_Main.Controls.Add(Me.dgCart)
        Me.xPanel_Main.Controls.Add(Me.lblTot)
        Me.xPanel_Main.Controls.Add(Me.lblTotal)
        Me.xPanel_Main.Controls.Add(Me.lblLastOrder)
        Me.xPanel_Main.Controls.Add(Me.lblLastOrderTotal)
        Me.xPanel_Main.Controls.Add(Me.btnDeleteItem)
        Me.xPanel_Main.Controls.Add(Me.btnAppendTakeaway)
        Me.xPanel_Main.Controls.Add(Me.btn_print_half_way)
        Me.xPanel_Main.Controls.Add(Me.btnSendThenPay)
        Me.xPanel_Main.Controls.Add(Me.btnCash_2)
        Me.xPanel_Main.Controls.Add(Me.btnEftpos_2)
        Me.xPanel_Main.Controls.Add(Me.btnAccount_2)
        Me.xPanel_Main.Controls.Add(Me.btnShowFloor)
        Me.xPanel_Main.Controls.Add(Me.btnPayTake)
        Me.xPanel_Main.Controls.Add(Me.btnClearSale)
        Me.xPanel_Main.Controls.Add(Me.btnSearchCustomersTable)
        Me.xPanel_Main.Controls.Add(Me.btnPreview)
        Me.xPanel_Main.Controls.Add(Me.lblCustomersTable)
        Me.xPanel_Main.Controls.Add(Me.printerStatus_Main)
        Me.xPanel_Main.Controls.Add(Me.printerName_Main)
        Me.xPanel_Main.Controls.Add(Me.printerLink_Main)
        Me.xPanel_Main.Location = New System.Drawing.Point(10, 10)
        Me.xPanel_Main.Name = "xPanel_Main"
        Me.xPanel_Main.Size = New System.Drawing.Size(1000, 718)
        Me.xPanel_Main.TabIndex = 23
        Me.xPanel_Main.Visible = False
        Me.lblNumberEntered_Login_New.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumberEntered_Login_New.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.lblNumberEntered_Login_New.Location = New System.Drawing.Point(20, 15)
        Me.lblNumberEntered_Login_New.Name = "lblNumberEntered_Login_New"
        Me.lblNumberEntered_Login_New.Size = New System.Drawing.Size(320, 45)
        Me.lblNumberEntered_Login_New.TabIndex = 0
        Me.lblWrongPass_Login_New.ForeColor = System.Drawing.Color.Red
        Me.lblWrongPass_Login_New.Location = New System.Drawing.Point(20, 62)
        Me.lblWrongPass_Login_New.Name = "lblWrongPass_Login_New"
        Me.lblWrongPass_Login_New.Size = New System.Drawing.Size(320, 22)
        Me.lblWrongPass_Login_New.TabIndex = 1
        Me.lblWrongPass_Login_New.Text = "Wrong PIN, please try again."
        Me.lblWrongPass_Login_New.Visible = False
        Me.btn_7_Login_New.Location = New System.Drawing.Point(20, 90)
        Me.btn_7_Login_New.Name = "btn_7_Login_New"
        Me.btn_7_Login_New.Size = New System.Drawing.Size(105, 70)
        Me.btn_7_Login_New.TabIndex = 2
        Me.btn_7_Login_New.Text = "7"
        Me.btn_8_Login_New.Location = New System.Drawing.Point(130, 90)
        Me.btn_8_Login_New.Name = "btn_8_Login_New"
        Me.btn_8_Login_New.Size = New System.Drawing.Size(105, 70)
        Me.btn_8_Login_New.TabIndex = 3
        Me.btn_8_Login_New.Text = "8"
        Me.btn_9_Login_New.Location = New System.Drawing.Point(240, 90)
        Me.btn_9_Login_New.Name = "btn_9_Login_New"
        Me.btn_9_Login_New.Size = New System.Drawing.Size(105, 70)
        Me.btn_9_Login_New.TabIndex = 4
        Me.btn_9_Login_New.Text = "9"
        Me.btn_4_Login_New.Location = New System.Drawing.Point(20, 165)
        Me.btn_4_Login_New.Name = "btn_4_Login_New"
        Me.btn_4_Login_New.Size = New System.Drawing.Size(105, 70)
        Me.btn_4_Login_New.TabIndex = 5
        Me.btn_4_Login_New.Text = "4"
        Me.btn_5_Login_New.Location = New System.Drawing.Point(130, 165)
        Me.btn_5_Login_New.Name = "btn_5_Login_New"
        Me.btn_5_Login_New.Size = New System.Drawing.Size(105, 70)
        Me.btn_5_Login_New.TabIndex = 6
        Me.btn_5_Login_New.Text = "5"
        Me.btn_6_Login_New.Location = New System.Drawing.Point(240, 165)
        Me.btn_6_Login_New.Name = "btn_6_Login_New"
        Me.btn_6_Login_New.Size = New System.Drawing.Size(105, 70)
        Me.btn_6_Login_New.TabIndex = 7
        Me.btn_6_Login_New.Text = "6"
        Me.btn_1_Login_New.Location = New System.Drawing.Point(20, 240)
        Me.btn_1_Login_New.Name = "btn_1_Login_New"
        Me.btn_1_Login_New.Size = New System.Drawing.Size(105, 70)
        Me.btn_1_Login_New.TabIndex = 8
        Me.btn_1_Login_New.Text = "1"
        Me.btn_2_Login_New.Location = New System.Drawing.Point(130, 240)
        Me.btn_2_Login_New.Name = "btn_2_Login_New"
        Me.btn_2_Login_New.Size = New System.Drawing.Size(105, 70)
        Me.btn_2_Login_New.TabIndex = 9
        Me.btn_2_Login_New.Text = "2"
        Me.btn_3_Login_New.Location = New System.Drawing.Point(240, 240)
        Me.btn_3_Login_New.Name = "btn_3_Login_New"
        Me.btn_3_Login_New.Size = New System.Drawing.Size(105, 70)
        Me.btn_3_Login_New.TabIndex = 10
        Me.btn_3_Login_New.Text = "3"
        Me.btnClear_Login_New.Location = New System.Drawing.Point(20, 315)
        Me.btnClear_Login_New.Name = "btnClear_Login_New"
        Me.btnClear_Login_New.Size = New System.Drawing.Size(105, 70)
        Me.btnClear_Login_New.TabIndex = 11
        Me.btnClear_Login_New.Text = "Clear"
        Me.btn_0_Login_New.Location = New System.Drawing.Point(130, 315)
        Me.btn_0_Login_New.Name = "btn_0_Login_New"
        Me.btn_0_Login_New.Size = New System.Drawing.Size(105, 70)
        Me.btn_0_Login_New.TabIndex = 12
        Me.btn_0_Login_New.Text = "0"
        Me.btnLogin_Login_New.Location = New System.Drawing.Point(240, 315)
        Me.btnLogin_Login_New.Name = "btnLogin_Login_New"
        Me.btnLogin_Login_New.Size = New System.Drawing.Size(105, 70)
        Me.btnLogin_Login_New.TabIndex = 13
        Me.btnLogin_Login_New.Text = "Login"
        Me.btnClockIn_Login_New.Location = New System.Drawing.Point(20, 395)
        Me.btnClockIn_Login_New.Name = "btnClockIn_Login_New"
        Me.btnClockIn_Login_New.Size = New System.Drawing.Size(157, 60)
        Me.btnClockIn_Login_New.TabIndex = 14
        Me.btnClockIn_Login_New.Text = "Clock In"
        Me.btnClockOut_Login_New.Location = New System.Drawing.Point(183, 395)
        Me.btnClockOut_Login_New.Name = "btnClockOut_Login_New"
        Me.btnClockOut_Login_New.Size = New System.Drawing.Size(157, 60)
        Me.btnClockOut_Login_New.TabIndex = 15
        Me.btnClockOut_Login_New.Text = "Clock Out"
        Me.lblClock_Login_New.Location = New System.Drawing.Point(20, 460)
        Me.lblClock_Login_New.Name = "lblClock_Login_New"
        Me.lblClock_Login_New.Size = New System.Drawing.Size(320, 60)
        Me.lblClock_Login_New.TabIndex = 16
        Me.lnkFacebook_Login_New.Location = New System.Drawing.Point(10, 20)
        Me.lnkFacebook_Login_New.Name = "lnkFacebook_Login_New"
        Me.lnkFacebook_Login_New.Size = New System.Drawing.Size(300, 22)
        Me.lnkFacebook_Login_New.TabIndex = 0
        Me.lnkFacebook_Login_New.Text = "Find us on Facebook"
        Me.printerStatus1.Location = New System.Drawing.Point(0, 2)
        Me.printerStatus1.Name = "printerStatus1"
        Me.printerStatus1.Size = New System.Drawing.Size(20, 20)
        Me.printerStatus1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.printerStatus1.TabIndex = 0
        Me.printerStatusName1.Location = New System.Drawing.Point(22, 2)
        Me.printerStatusName1.Name = "printerStatusName1"
        Me.printerStatusName1.Size = New System.Drawing.Size(80, 18)
        Me.printerStatusName1.TabIndex = 1
        Me.printerStatusName1.Text = "Printer 1"
        Me.printerStatusLink1.Location = New System.Drawing.Point(22, 20)
        Me.printerStatusLink1.Name = "printerStatusLink1"
        Me.printerStatusLink1.Size = New System.Drawing.Size(80, 18)
        Me.printerStatusLink1.TabIndex = 2
        Me.printerStatusLink1.Text = "0 in queue"
        Me.printerStatus2.Location = New System.Drawing.Point(105, 2)
        Me.printerStatus2.Name = "printerStatus2"
        Me.printerStatus2.Size = New System.Drawing.Size(20, 20)
        Me.printerStatus2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.printerStatus2.TabIndex = 3
        Me.printerStatusName2.Location = New System.Drawing.Point(127, 2)
        Me.printerStatusName2.Name = "printerStatusName2"
        Me.printerStatusName2.Size = New System.Drawing.Size(80, 18)
        Me.printerStatusName2.TabIndex = 4
        Me.printerStatusName2.Text = "Printer 2"
        Me.printerStatusLink2.Location = New System.Drawing.Point(127, 20)
        Me.printerStatusLink2.Name = "printerStatusLink2"
        Me.printerStatusLink2.Size = New System.Drawing.Size(80, 18)
        Me.printerStatusLink2.TabIndex = 5
        Me.printerStatusLink2.Text = "0 in queue"
        Me.printerStatus3.Location = New System.Drawing.Point(210, 2)
        Me.printerStatus3.Name = "printerStatus3"
        Me.printerStatus3.Size = New System.Drawing.Size(20, 20)
        Me.printerStatus3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.printerStatus3.TabIndex = 6
        Me.printerStatusName3.Location = New System.Drawing.Point(232, 2)
        Me.printerStatusName3.Name = "printerStatusName3"
        Me.printerStatusName3.Size = New System.Drawing.Size(80, 18)
        Me.printerStatusName3.TabIndex = 7
        Me.printerStatusName3.Text = "Printer 3"
        Me.printerStatusLink3.Location = New System.Drawing.Point(232, 20)
        Me.printerStatusLink3.Name = "printerStatusLink3"
        Me.printerStatusLink3.Size = New System.Drawing.Size(80, 18)
        Me.printerStatusLink3.TabIndex = 8
        Me.printerStatusLink3.Text = "0 in queue"
        Me.printerStatus4.Location = New System.Drawing.Point(315, 2)
        Me.printerStatus4.Name = "printerStatus4"
        Me.printerStatus4.Size = New System.Drawing.Size(20, 20)
        Me.printerStatus4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.printerStatus4.TabIndex = 9
        Me.printerStatusName4.Location = New System.Drawing.Point(337, 2)
        Me.printerStatusName4.Name = "printerStatusName4"
        Me.printerStatusName4.Size = New System.Drawing.Size(80, 18)
        Me.printerStatusName4.TabIndex = 10
        Me.printerStatusName4.Text = "Printer 4"
        Me.printerStatusLink4.Location = New System.Drawing.Point(337, 20)
        Me.printerStatusLink4.Name = "printerStatusLink4"
        Me.printerStatusLink4.Size = New System.Drawing.Size(80, 18)
        Me.printerStatusLink4.TabIndex = 11
        Me.printerStatusLink4.Text = "0 in queue"
        Me.printerStatus5.Location = New System.Drawing.Point(420, 2)
        Me.printerStatus5.Name = "printerStatus5"
        Me.printerStatus5.Size = New System.Drawing.Size(20, 20)
        Me.printerStatus5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.printerStatus5.TabIndex = 12
        Me.printerStatusName5.Location = New System.Drawing.Point(442, 2)
        Me.printerStatusName5.Name = "printerStatusName5"
        Me.printerStatusName5.Size = New System.Drawing.Size(80, 18)
        Me.printerStatusName5.TabIndex = 13
        Me.printerStatusName5.Text = "Printer 5"
        Me.printerStatusLink5.Location = New System.Drawing.Point(442, 20)
        Me.printerStatusLink5.Name = "printerStatusLink5"
        Me.printerStatusLink5.Size = New System.Drawing.Size(80, 18)
        Me.printerStatusLink5.TabIndex = 14
        Me.printerStatusLink5.Text = "0 in queue"
        Me.printerStatus6.Location = New System.Drawing.Point(525, 2)
        Me.printerStatus6.Name = "printerStatus6"
        Me.printerStatus6.Size = New System.Drawing.Size(20, 20)
        Me.printerStatus6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.printerStatus6.TabIndex = 15
        Me.printerStatusName6.Location = New System.Drawing.Point(547, 2)
        Me.printerStatusName6.Name = "printerStatusName6"
        Me.printerStatusName6.Size = New System.Drawing.Size(80, 18)
        Me.printerStatusName6.TabIndex = 16
        Me.printerStatusName6.Text = "Printer 6"
        Me.printerStatusLink6.Location = New System.Drawing.Point(547, 20)
        Me.printerStatusLink6.Name = "printerStatusLink6"
        Me.printerStatusLink6.Size = New System.Drawing.Size(80, 18)
        Me.printerStatusLink6.TabIndex = 17
        Me.printerStatusLink6.Text = "0 in queue"
        Me.printerStatus7.Location = New System.Drawing.Point(630, 2)
        Me.printerStatus7.Name = "printerStatus7"
        Me.printerStatus7.Size = New System.Drawing.Size(20, 20)
        Me.printerStatus7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.printerStatus7.TabIndex = 18
        Me.printerStatusName7.Location = New System.Drawing.Point(652, 2)
        Me.printerStatusName7.Name = "printerStatusName7"
        Me.printerStatusName7.Size = New System.Drawing.Size(80, 18)
        Me.printerStatusName7.TabIndex = 19
        Me.printerStatusName7.Text = "Printer 7"
        Me.printerStatusLink7.Location = New System.Drawing.Point(652, 20)
        Me.printerStatusLink7.Name = "printerStatusLink7"
        Me.printerStatusLink7.Size = New System.Drawing.Size(80, 18)
        Me.printerStatusLink7.TabIndex = 20
        Me.printerStatusLink7.Text = "0 in queue"
        Me.printerStatus8.Location = New System.Drawing.Point(735, 2)
        Me.printerStatus8.Name = "printerStatus8"
        Me.printerStatus8.Size = New System.Drawing.Size(20, 20)
        Me.printerStatus8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.printerStatus8.TabIndex = 21
        Me.printerStatusName8.Location = New System.Drawing.Point(757, 2)
        Me.printerStatusName8.Name = "printerStatusName8"
        Me.printerStatusName8.Size = New System.Drawing.Size(80, 18)
        Me.printerStatusName8.TabIndex = 22
        Me.printerStatusName8.Text = "Printer 8"
        Me.printerStatusLink8.Location = New System.Drawing.Point(757, 20)
        Me.printerStatusLink8.Name = "printerStatusLink8"
        Me.printerStatusLink8.Size = New System.Drawing.Size(80, 18)
        Me.printerStatusLink8.TabIndex = 23
        Me.printerStatusLink8.Text = "0 in queue"
        Me.btnInformation.Location = New System.Drawing.Point(20, 20)
        Me.btnInformation.Name = "btnInformation"
        Me.btnInformation.Size = New System.Drawing.Size(180, 50)
        Me.btnInformation.TabIndex = 0
        Me.btnInformation.Text = "Information"
        Me.btnBackoffice.Location = New System.Drawing.Point(210, 20)
        Me.btnBackoffice.Name = "btnBackoffice"
        Me.btnBackoffice.Size = New System.Drawing.Size(180, 50)
        Me.btnBackoffice.TabIndex = 1
        Me.btnBackoffice.Text = "BackOffice"
        Me.panel_trial_1.Location = New System.Drawing.Point(20, 85)
        Me.panel_trial_1.Multiline = True
        Me.panel_trial_1.Name = "panel_trial_1"
        Me.panel_trial_1.ReadOnly = True
        Me.panel_trial_1.Size = New System.Drawing.Size(776, 120)
        Me.panel_trial_1.TabIndex = 2
        Me.panel_trial_1.Text = "Please note that this ""free"" version uses an online database. It is much slower than the live/activated version."
        Me.panel_trial_2.Location = New System.Drawing.Point(20, 215)
        Me.panel_trial_2.Multiline = True
        Me.panel_trial_2.Name = "panel_trial_2"
        Me.panel_trial_2.ReadOnly = True
        Me.panel_trial_2.Size = New System.Drawing.Size(776, 80)
        Me.panel_trial_2.TabIndex = 3
        Me.panel_trial_2.Text = "Activate the software to use your own local database."
        Me.lnkBuyNow.Location = New System.Drawing.Point(20, 305)
        Me.lnkBuyNow.Name = "lnkBuyNow"
        Me.lnkBuyNow.Size = New System.Drawing.Size(200, 22)
        Me.lnkBuyNow.TabIndex = 4
        Me.lnkBuyNow.Text = "Buy Now"
        Me.btnCancel.Location = New System.Drawing.Point(606, 350)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(190, 50)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Continue"
        Me.lblNumberEntered.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumberEntered.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.lblNumberEntered.Location = New System.Drawing.Point(233, 15)
        Me.lblNumberEntered.Name = "lblNumberEntered"
        Me.lblNumberEntered.Size = New System.Drawing.Size(350, 45)
        Me.lblNumberEntered.TabIndex = 0
        Me.lblWrongPass.ForeColor = System.Drawing.Color.Red
        Me.lblWrongPass.Location = New System.Drawing.Point(233, 62)
        Me.lblWrongPass.Name = "lblWrongPass"
        Me.lblWrongPass.Size = New System.Drawing.Size(350, 22)
        Me.lblWrongPass.TabIndex = 1
        Me.lblWrongPass.Text = "Wrong PIN, please try again."
        Me.lblWrongPass.Visible = False
        Me.btn_7_login.Location = New System.Drawing.Point(233, 90)
        Me.btn_7_login.Name = "btn_7_login"
        Me.btn_7_login.Size = New System.Drawing.Size(112, 70)
        Me.btn_7_login.TabIndex = 2
        Me.btn_7_login.Text = "7"
        Me.btn_8_login.Location = New System.Drawing.Point(350, 90)
        Me.btn_8_login.Name = "btn_8_login"
        Me.btn_8_login.Size = New System.Drawing.Size(112, 70)
        Me.btn_8_login.TabIndex = 3
        Me.btn_8_login.Text = "8"
        Me.btn_9_login.Location = New System.Drawing.Point(467, 90)
        Me.btn_9_login.Name = "btn_9_login"
        Me.btn_9_login.Size = New System.Drawing.Size(112, 70)
        Me.btn_9_login.TabIndex = 4
        Me.btn_9_login.Text = "9"
        Me.btn_4_login.Location = New System.Drawing.Point(233, 165)
        Me.btn_4_login.Name = "btn_4_login"
        Me.btn_4_login.Size = New System.Drawing.Size(112, 70)
        Me.btn_4_login.TabIndex = 5
        Me.btn_4_login.Text = "4"
        Me.btn_5_login.Location = New System.Drawing.Point(350, 165)
        Me.btn_5_login.Name = "btn_5_login"
        Me.btn_5_login.Size = New System.Drawing.Size(112, 70)
        Me.btn_5_login.TabIndex = 6
        Me.btn_5_login.Text = "5"
        Me.btn_6_login.Location = New System.Drawing.Point(467, 165)
        Me.btn_6_login.Name = "btn_6_login"
        Me.btn_6_login.Size = New System.Drawing.Size(112, 70)
        Me.btn_6_login.TabIndex = 7
        Me.btn_6_login.Text = "6"
        Me.btn_1_login.Location = New System.Drawing.Point(233, 240)
        Me.btn_1_login.Name = "btn_1_login"
        Me.btn_1_login.Size = New System.Drawing.Size(112, 70)
        Me.btn_1_login.TabIndex = 8
        Me.btn_1_login.Text = "1"
        Me.btn_2_login.Location = New System.Drawing.Point(350, 240)
        Me.btn_2_login.Name = "btn_2_login"
        Me.btn_2_login.Size = New System.Drawing.Size(112, 70)
        Me.btn_2_login.TabIndex = 9
        Me.btn_2_login.Text = "2"
        Me.btn_3_login.Location = New System.Drawing.Point(467, 240)
        Me.btn_3_login.Name = "btn_3_login"
        Me.btn_3_login.Size = New System.Drawing.Size(112, 70)
        Me.btn_3_login.TabIndex = 10
        Me.btn_3_login.Text = "3"
        Me.btnClear.Location = New System.Drawing.Point(233, 315)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(112, 70)
        Me.btnClear.TabIndex = 11
        Me.btnClear.Text = "Clear"
        Me.btn_0_login.Location = New System.Drawing.Point(350, 315)
        Me.btn_0_login.Name = "btn_0_login"
        Me.btn_0_login.Size = New System.Drawing.Size(112, 70)
        Me.btn_0_login.TabIndex = 12
        Me.btn_0_login.Text = "0"
        Me.btnLogin.Location = New System.Drawing.Point(467, 315)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(112, 70)
        Me.btnLogin.TabIndex = 13
        Me.btnLogin.Text = "Login"
        Me.btnCancel_Login.Location = New System.Drawing.Point(606, 355)
        Me.btnCancel_Login.Name = "btnCancel_Login"
        Me.btnCancel_Login.Size = New System.Drawing.Size(190, 50)
        Me.btnCancel_Login.TabIndex = 14
        Me.btnCancel_Login.Text = "Cancel"
        Me.btnNoSale.Location = New System.Drawing.Point(10, 10)
        Me.btnNoSale.Name = "btnNoSale"
        Me.btnNoSale.Size = New System.Drawing.Size(448, 60)
        Me.btnNoSale.TabIndex = 0
        Me.btnNoSale.Text = "No Sale"
        Me.xPanel_Menu.Controls.Add(Me.btnViewOrder)
        Me.xPanel_Menu.Controls.Add(Me.btnMergeOrder)
        Me.xPanel_Menu.Controls.Add(Me.btnReCallOrder)
        Me.xPanel_Menu.Controls.Add(Me.btnReprintTable)
        Me.xPanel_Menu.Controls.Add(Me.btnDeleteOrder)
        Me.xPanel_Menu.Controls.Add(Me.btnTillReport)
        Me.xPanel_Menu.Controls.Add(Me.btnTillExpenses)
        Me.xPanel_Menu.Controls.Add(Me.btnPOSOptions)
        Me.xPanel_Menu.Controls.Add(Me.btnUpdatePOS)
        Me.xPanel_Menu.Controls.Add(Me.btnActivateSoftware)
        Me.xPanel_Menu.Location = New System.Drawing.Point(0, 80)
        Me.xPanel_Menu.Name = "xPanel_Menu"
        Me.xPanel_Menu.Size = New System.Drawing.Size(468, 330)
        Me.xPanel_Menu.TabIndex = 1
        Me.btnViewOrder.Location = New System.Drawing.Point(10, 5)
        Me.btnViewOrder.Name = "btnViewOrder"
        Me.btnViewOrder.Size = New System.Drawing.Size(221, 58)
        Me.btnViewOrder.TabIndex = 0
        Me.btnViewOrder.Text = "View Orders"
        Me.btnMergeOrder.Location = New System.Drawing.Point(237, 5)
        Me.btnMergeOrder.Name = "btnMergeOrder"
        Me.btnMergeOrder.Size = New System.Drawing.Size(221, 58)
        Me.btnMergeOrder.TabIndex = 1
        Me.btnMergeOrder.Text = "Merge Orders"
        Me.btnReCallOrder.Location = New System.Drawing.Point(10, 69)
        Me.btnReCallOrder.Name = "btnReCallOrder"
        Me.btnReCallOrder.Size = New System.Drawing.Size(221, 58)
        Me.btnReCallOrder.TabIndex = 2
        Me.btnReCallOrder.Text = "Recall Order"
        Me.btnReprintTable.Location = New System.Drawing.Point(237, 69)
        Me.btnReprintTable.Name = "btnReprintTable"
        Me.btnReprintTable.Size = New System.Drawing.Size(221, 58)
        Me.btnReprintTable.TabIndex = 3
        Me.btnReprintTable.Text = "Reprint Table"
        Me.btnDeleteOrder.Location = New System.Drawing.Point(10, 133)
        Me.btnDeleteOrder.Name = "btnDeleteOrder"
        Me.btnDeleteOrder.Size = New System.Drawing.Size(221, 58)
        Me.btnDeleteOrder.TabIndex = 4
        Me.btnDeleteOrder.Text = "Delete Order"
        Me.btnTillReport.Location = New System.Drawing.Point(237, 133)
        Me.btnTillReport.Name = "btnTillReport"
        Me.btnTillReport.Size = New System.Drawing.Size(221, 58)
        Me.btnTillReport.TabIndex = 5
        Me.btnTillReport.Text = "Till Report"
        Me.btnTillExpenses.Location = New System.Drawing.Point(10, 197)
        Me.btnTillExpenses.Name = "btnTillExpenses"
        Me.btnTillExpenses.Size = New System.Drawing.Size(221, 58)
        Me.btnTillExpenses.TabIndex = 6
        Me.btnTillExpenses.Text = "Till Expenses"
        Me.btnPOSOptions.Location = New System.Drawing.Point(237, 197)
        Me.btnPOSOptions.Name = "btnPOSOptions"
        Me.btnPOSOptions.Size = New System.Drawing.Size(221, 58)
        Me.btnPOSOptions.TabIndex = 7
        Me.btnPOSOptions.Text = "POS Options"
        Me.btnUpdatePOS.Location = New System.Drawing.Point(10, 261)
        Me.btnUpdatePOS.Name = "btnUpdatePOS"
        Me.btnUpdatePOS.Size = New System.Drawing.Size(221, 58)
        Me.btnUpdatePOS.TabIndex = 8
        Me.btnUpdatePOS.Text = "Update POS"
        Me.btnActivateSoftware.Location = New System.Drawing.Point(237, 261)
        Me.btnActivateSoftware.Name = "btnActivateSoftware"
        Me.btnActivateSoftware.Size = New System.Drawing.Size(221, 58)
        Me.btnActivateSoftware.TabIndex = 9
        Me.btnActivateSoftware.Text = "Activate Software"
        Me.Label9.Location = New System.Drawing.Point(20, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(200, 30)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Change:"
        Me.lblChange.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.lblChange.Location = New System.Drawing.Point(20, 55)
        Me.lblChange.Name = "lblChange"
        Me.lblChange.Size = New System.Drawing.Size(430, 50)
        Me.lblChange.TabIndex = 1
        Me.lblChange.Text = "$0.00"
        Me.btnOK.Location = New System.Drawing.Point(300, 130)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(150, 50)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.Label18.Location = New System.Drawing.Point(20, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(110, 30)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Total:"
        Me.txtTotal.Location = New System.Drawing.Point(135, 15)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(150, 30)
        Me.txtTotal.TabIndex = 1
        Me.txtTotal.Text = "$0.00"
        Me.Label21.Location = New System.Drawing.Point(20, 50)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(110, 30)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Amount:"
        Me.txtAmountEntered.Location = New System.Drawing.Point(135, 50)
        Me.txtAmountEntered.Name = "txtAmountEntered"
        Me.txtAmountEntered.ReadOnly = True
        Me.txtAmountEntered.Size = New System.Drawing.Size(150, 30)
        Me.txtAmountEntered.TabIndex = 3
        Me.Label27.Location = New System.Drawing.Point(20, 85)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(110, 30)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Change:"
        Me.txtChange.Location = New System.Drawing.Point(135, 85)
        Me.txtChange.Name = "txtChange"
        Me.txtChange.ReadOnly = True
        Me.txtChange.Size = New System.Drawing.Size(150, 30)
        Me.txtChange.TabIndex = 5
        Me.lblAlreadyPaid.Location = New System.Drawing.Point(20, 125)
        Me.lblAlreadyPaid.Multiline = True
        Me.lblAlreadyPaid.Name = "lblAlreadyPaid"
        Me.lblAlreadyPaid.ReadOnly = True
        Me.lblAlreadyPaid.Size = New System.Drawing.Size(265, 140)
        Me.lblAlreadyPaid.TabIndex = 6
        Me.btn_7.Location = New System.Drawing.Point(300, 15)
        Me.btn_7.Name = "btn_7"
        Me.btn_7.Size = New System.Drawing.Size(80, 60)
        Me.btn_7.TabIndex = 7
        Me.btn_7.Text = "7"
        Me.btn_8.Location = New System.Drawing.Point(385, 15)
        Me.btn_8.Name = "btn_8"
        Me.btn_8.Size = New System.Drawing.Size(80, 60)
        Me.btn_8.TabIndex = 8
        Me.btn_8.Text = "8"
        Me.btn_9.Location = New System.Drawing.Point(470, 15)
        Me.btn_9.Name = "btn_9"
        Me.btn_9.Size = New System.Drawing.Size(80, 60)
        Me.btn_9.TabIndex = 9
        Me.btn_9.Text = "9"
        Me.btn_4.Location = New System.Drawing.Point(300, 80)
        Me.btn_4.Name = "btn_4"
        Me.btn_4.Size = New System.Drawing.Size(80, 60)
        Me.btn_4.TabIndex = 10
        Me.btn_4.Text = "4"
        Me.btn_5.Location = New System.Drawing.Point(385, 80)
        Me.btn_5.Name = "btn_5"
        Me.btn_5.Size = New System.Drawing.Size(80, 60)
        Me.btn_5.TabIndex = 11
        Me.btn_5.Text = "5"
        Me.btn_6.Location = New System.Drawing.Point(470, 80)
        Me.btn_6.Name = "btn_6"
        Me.btn_6.Size = New System.Drawing.Size(80, 60)
        Me.btn_6.TabIndex = 12
        Me.btn_6.Text = "6"
        Me.btn_1.Location = New System.Drawing.Point(300, 145)
        Me.btn_1.Name = "btn_1"
        Me.btn_1.Size = New System.Drawing.Size(80, 60)
        Me.btn_1.TabIndex = 13
        Me.btn_1.Text = "1"
        Me.btn_2.Location = New System.Drawing.Point(385, 145)
        Me.btn_2.Name = "btn_2"
        Me.btn_2.Size = New System.Drawing.Size(80, 60)
        Me.btn_2.TabIndex = 14
        Me.btn_2.Text = "2"
        Me.btn_3.Location = New System.Drawing.Point(470, 145)
        Me.btn_3.Name = "btn_3"
        Me.btn_3.Size = New System.Drawing.Size(80, 60)
        Me.btn_3.TabIndex = 15
        Me.btn_3.Text = "3"
        Me.btn_0.Location = New System.Drawing.Point(300, 210)
        Me.btn_0.Name = "btn_0"
        Me.btn_0.Size = New System.Drawing.Size(165, 60)
        Me.btn_0.TabIndex = 16
        Me.btn_0.Text = "0"
        Me.btn_Dot.Location = New System.Drawing.Point(470, 210)
        Me.btn_Dot.Name = "btn_Dot"
        Me.btn_Dot.Size = New System.Drawing.Size(80, 60)
        Me.btn_Dot.TabIndex = 17
        Me.btn_Dot.Text = "."
        Me.btn5Dollars.Location = New System.Drawing.Point(560, 15)
        Me.btn5Dollars.Name = "btn5Dollars"
        Me.btn5Dollars.Size = New System.Drawing.Size(110, 60)
        Me.btn5Dollars.TabIndex = 18
        Me.btn5Dollars.Text = "$5"
        Me.btn10Dollars.Location = New System.Drawing.Point(560, 80)
        Me.btn10Dollars.Name = "btn10Dollars"
        Me.btn10Dollars.Size = New System.Drawing.Size(110, 60)
        Me.btn10Dollars.TabIndex = 19
        Me.btn10Dollars.Text = "$10"
        Me.btn20Dollars.Location = New System.Drawing.Point(560, 145)
        Me.btn20Dollars.Name = "btn20Dollars"
        Me.btn20Dollars.Size = New System.Drawing.Size(110, 60)
        Me.btn20Dollars.TabIndex = 20
        Me.btn20Dollars.Text = "$20"
        Me.btn50Dollars.Location = New System.Drawing.Point(560, 210)
        Me.btn50Dollars.Name = "btn50Dollars"
        Me.btn50Dollars.Size = New System.Drawing.Size(110, 60)
        Me.btn50Dollars.TabIndex = 21
        Me.btn50Dollars.Text = "$50"
        Me.btnCash.Location = New System.Drawing.Point(20, 280)
        Me.btnCash.Name = "btnCash"
        Me.btnCash.Size = New System.Drawing.Size(120, 70)
        Me.btnCash.TabIndex = 22
        Me.btnCash.Text = "Cash"
        Me.btnEftpos.Location = New System.Drawing.Point(145, 280)
        Me.btnEftpos.Name = "btnEftpos"
        Me.btnEftpos.Size = New System.Drawing.Size(120, 70)
        Me.btnEftpos.TabIndex = 23
        Me.btnEftpos.Text = "Eftpos"
        Me.btnVisa.Location = New System.Drawing.Point(270, 280)
        Me.btnVisa.Name = "btnVisa"
        Me.btnVisa.Size = New System.Drawing.Size(120, 70)
        Me.btnVisa.TabIndex = 24
        Me.btnVisa.Text = "Visa"
        Me.btnMastercard.Location = New System.Drawing.Point(395, 280)
        Me.btnMastercard.Name = "btnMastercard"
        Me.btnMastercard.Size = New System.Drawing.Size(120, 70)
        Me.btnMastercard.TabIndex = 25
        Me.btnMastercard.Text = "MasterCard"
        Me.btnAmex.Location = New System.Drawing.Point(520, 280)
        Me.btnAmex.Name = "btnAmex"
        Me.btnAmex.Size = New System.Drawing.Size(120, 70)
        Me.btnAmex.TabIndex = 26
        Me.btnAmex.Text = "Amex"
        Me.btnLoyalty.Location = New System.Drawing.Point(645, 280)
        Me.btnLoyalty.Name = "btnLoyalty"
        Me.btnLoyalty.Size = New System.Drawing.Size(150, 70)
        Me.btnLoyalty.TabIndex = 27
        Me.btnLoyalty.Text = "Account"
        Me.btnAccount.Location = New System.Drawing.Point(20, 360)
        Me.btnAccount.Name = "btnAccount"
        Me.btnAccount.Size = New System.Drawing.Size(120, 70)
        Me.btnAccount.TabIndex = 28
        Me.btnAccount.Text = "Pay Later"
        Me.btnGiftVoucher2.Location = New System.Drawing.Point(145, 360)
        Me.btnGiftVoucher2.Name = "btnGiftVoucher2"
        Me.btnGiftVoucher2.Size = New System.Drawing.Size(120, 70)
        Me.btnGiftVoucher2.TabIndex = 29
        Me.btnGiftVoucher2.Text = "Gift Voucher"
        Me.btnClearLast.Location = New System.Drawing.Point(270, 360)
        Me.btnClearLast.Name = "btnClearLast"
        Me.btnClearLast.Size = New System.Drawing.Size(120, 70)
        Me.btnClearLast.TabIndex = 30
        Me.btnClearLast.Text = "Clear Last"
        Me.btnCancelPay.Location = New System.Drawing.Point(395, 360)
        Me.btnCancelPay.Name = "btnCancelPay"
        Me.btnCancelPay.Size = New System.Drawing.Size(120, 70)
        Me.btnCancelPay.TabIndex = 31
        Me.btnCancelPay.Text = "Cancel"
        Me.btnExitEftpos.Location = New System.Drawing.Point(520, 360)
        Me.btnExitEftpos.Name = "btnExitEftpos"
        Me.btnExitEftpos.Size = New System.Drawing.Size(120, 70)
        Me.btnExitEftpos.TabIndex = 32
        Me.btnExitEftpos.Text = "Exit Eftpos"
        Me.btnExitEftpos.Visible = False
        Me.Label5.Location = New System.Drawing.Point(20, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 30)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Total:"
        Me.txtTotal_2.Location = New System.Drawing.Point(135, 15)
        Me.txtTotal_2.Name = "txtTotal_2"
        Me.txtTotal_2.ReadOnly = True
        Me.txtTotal_2.Size = New System.Drawing.Size(150, 30)
        Me.txtTotal_2.TabIndex = 1
        Me.txtTotal_2.Text = "$0.00"
        Me.Label7.Location = New System.Drawing.Point(20, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 30)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Amount:"
        Me.txtAmountEntered_2.Location = New System.Drawing.Point(135, 50)
        Me.txtAmountEntered_2.Name = "txtAmountEntered_2"
        Me.txtAmountEntered_2.ReadOnly = True
        Me.txtAmountEntered_2.Size = New System.Drawing.Size(150, 30)
        Me.txtAmountEntered_2.TabIndex = 3
        Me.Label6.Location = New System.Drawing.Point(20, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 30)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Change:"
        Me.txtChange_2.Location = New System.Drawing.Point(135, 85)
        Me.txtChange_2.Name = "txtChange_2"
        Me.txtChange_2.ReadOnly = True
        Me.txtChange_2.Size = New System.Drawing.Size(150, 30)
        Me.txtChange_2.TabIndex = 5
        Me.lblAlreadyPaid_2.Location = New System.Drawing.Point(20, 125)
        Me.lblAlreadyPaid_2.Multiline = True
        Me.lblAlreadyPaid_2.Name = "lblAlreadyPaid_2"
        Me.lblAlreadyPaid_2.ReadOnly = True
        Me.lblAlreadyPaid_2.Size = New System.Drawing.Size(265, 140)
        Me.lblAlreadyPaid_2.TabIndex = 6
        Me.btn_7_2.Location = New System.Drawing.Point(300, 15)
        Me.btn_7_2.Name = "btn_7_2"
        Me.btn_7_2.Size = New System.Drawing.Size(80, 60)
        Me.btn_7_2.TabIndex = 7
        Me.btn_7_2.Text = "7"
        Me.btn_8_2.Location = New System.Drawing.Point(385, 15)
        Me.btn_8_2.Name = "btn_8_2"
        Me.btn_8_2.Size = New System.Drawing.Size(80, 60)
        Me.btn_8_2.TabIndex = 8
        Me.btn_8_2.Text = "8"
        Me.btn_9_2.Location = New System.Drawing.Point(470, 15)
        Me.btn_9_2.Name = "btn_9_2"
        Me.btn_9_2.Size = New System.Drawing.Size(80, 60)
        Me.btn_9_2.TabIndex = 9
        Me.btn_9_2.Text = "9"
        Me.btn_4_2.Location = New System.Drawing.Point(300, 80)
        Me.btn_4_2.Name = "btn_4_2"
        Me.btn_4_2.Size = New System.Drawing.Size(80, 60)
        Me.btn_4_2.TabIndex = 10
        Me.btn_4_2.Text = "4"
        Me.btn_5_2.Location = New System.Drawing.Point(385, 80)
        Me.btn_5_2.Name = "btn_5_2"
        Me.btn_5_2.Size = New System.Drawing.Size(80, 60)
        Me.btn_5_2.TabIndex = 11
        Me.btn_5_2.Text = "5"
        Me.btn_6_2.Location = New System.Drawing.Point(470, 80)
        Me.btn_6_2.Name = "btn_6_2"
        Me.btn_6_2.Size = New System.Drawing.Size(80, 60)
        Me.btn_6_2.TabIndex = 12
        Me.btn_6_2.Text = "6"
        Me.btn_1_2.Location = New System.Drawing.Point(300, 145)
        Me.btn_1_2.Name = "btn_1_2"
        Me.btn_1_2.Size = New System.Drawing.Size(80, 60)
        Me.btn_1_2.TabIndex = 13
        Me.btn_1_2.Text = "1"
        Me.btn_2_2.Location = New System.Drawing.Point(385, 145)
        Me.btn_2_2.Name = "btn_2_2"
        Me.btn_2_2.Size = New System.Drawing.Size(80, 60)
        Me.btn_2_2.TabIndex = 14
        Me.btn_2_2.Text = "2"
        Me.btn_3_2.Location = New System.Drawing.Point(470, 145)
        Me.btn_3_2.Name = "btn_3_2"
        Me.btn_3_2.Size = New System.Drawing.Size(80, 60)
        Me.btn_3_2.TabIndex = 15
        Me.btn_3_2.Text = "3"
        Me.btn_0_2.Location = New System.Drawing.Point(300, 210)
        Me.btn_0_2.Name = "btn_0_2"
        Me.btn_0_2.Size = New System.Drawing.Size(165, 60)
        Me.btn_0_2.TabIndex = 16
        Me.btn_0_2.Text = "0"
        Me.btn_Dot_2.Location = New System.Drawing.Point(470, 210)
        Me.btn_Dot_2.Name = "btn_Dot_2"
        Me.btn_Dot_2.Size = New System.Drawing.Size(80, 60)
        Me.btn_Dot_2.TabIndex = 17
        Me.btn_Dot_2.Text = "."
        Me.btn5Dollars_2.Location = New System.Drawing.Point(560, 15)
        Me.btn5Dollars_2.Name = "btn5Dollars_2"
        Me.btn5Dollars_2.Size = New System.Drawing.Size(110, 60)
        Me.btn5Dollars_2.TabIndex = 18
        Me.btn5Dollars_2.Text = "$5"
        Me.btn10Dollars_2.Location = New System.Drawing.Point(560, 80)
        Me.btn10Dollars_2.Name = "btn10Dollars_2"
        Me.btn10Dollars_2.Size = New System.Drawing.Size(110, 60)
        Me.btn10Dollars_2.TabIndex = 19
        Me.btn10Dollars_2.Text = "$10"
        Me.btn20Dollars_2.Location = New System.Drawing.Point(560, 145)
        Me.btn20Dollars_2.Name = "btn20Dollars_2"
        Me.btn20Dollars_2.Size = New System.Drawing.Size(110, 60)
        Me.btn20Dollars_2.TabIndex = 20
        Me.btn20Dollars_2.Text = "$20"
        Me.btn50Dollars_2.Location = New System.Drawing.Point(560, 210)
        Me.btn50Dollars_2.Name = "btn50Dollars_2"
        Me.btn50Dollars_2.Size = New System.Drawing.Size(110, 60)
        Me.btn50Dollars_2.TabIndex = 21
        Me.btn50Dollars_2.Text = "$50"
        Me.btnCash_2_2.Location = New System.Drawing.Point(20, 280)
        Me.btnCash_2_2.Name = "btnCash_2_2"
        Me.btnCash_2_2.Size = New System.Drawing.Size(120, 70)
        Me.btnCash_2_2.TabIndex = 22
        Me.btnCash_2_2.Text = "Cash"
        Me.btnEftpos_2_2.Location = New System.Drawing.Point(145, 280)
        Me.btnEftpos_2_2.Name = "btnEftpos_2_2"
        Me.btnEftpos_2_2.Size = New System.Drawing.Size(120, 70)
        Me.btnEftpos_2_2.TabIndex = 23
        Me.btnEftpos_2_2.Text = "Eftpos"
        Me.btnVisa_2.Location = New System.Drawing.Point(270, 280)
        Me.btnVisa_2.Name = "btnVisa_2"
        Me.btnVisa_2.Size = New System.Drawing.Size(120, 70)
        Me.btnVisa_2.TabIndex = 24
        Me.btnVisa_2.Text = "Visa"
        Me.btnMastercard_2.Location = New System.Drawing.Point(395, 280)
        Me.btnMastercard_2.Name = "btnMastercard_2"
        Me.btnMastercard_2.Size = New System.Drawing.Size(120, 70)
        Me.btnMastercard_2.TabIndex = 25
        Me.btnMastercard_2.Text = "MasterCard"
        Me.btnAmex_2.Location = New System.Drawing.Point(520, 280)
        Me.btnAmex_2.Name = "btnAmex_2"
        Me.btnAmex_2.Size = New System.Drawing.Size(120, 70)
        Me.btnAmex_2.TabIndex = 26
        Me.btnAmex_2.Text = "Amex"
        Me.btnLoyalty_2.Location = New System.Drawing.Point(645, 280)
        Me.btnLoyalty_2.Name = "btnLoyalty_2"
        Me.btnLoyalty_2.Size = New System.Drawing.Size(150, 70)
        Me.btnLoyalty_2.TabIndex = 27
        Me.btnLoyalty_2.Text = "Account"
        Me.btnPayPal_2.Location = New System.Drawing.Point(680, 145)
        Me.btnPayPal_2.Name = "btnPayPal_2"
        Me.btnPayPal_2.Size = New System.Drawing.Size(120, 60)
        Me.btnPayPal_2.TabIndex = 35
        Me.btnPayPal_2.Text = "PayPal"
        Me.btnCharity_2.Location = New System.Drawing.Point(680, 210)
        Me.btnCharity_2.Name = "btnCharity_2"
        Me.btnCharity_2.Size = New System.Drawing.Size(120, 60)
        Me.btnCharity_2.TabIndex = 36
        Me.btnCharity_2.Text = "Charity"
        Me.lblTotal_2_2.Location = New System.Drawing.Point(680, 15)
        Me.lblTotal_2_2.Name = "lblTotal_2_2"
        Me.lblTotal_2_2.Size = New System.Drawing.Size(120, 30)
        Me.lblTotal_2_2.TabIndex = 28
        Me.lblTotal_2_2.Text = "$0.00"
        Me.btnVoucher.Location = New System.Drawing.Point(20, 360)
        Me.btnVoucher.Name = "btnVoucher"
        Me.btnVoucher.Size = New System.Drawing.Size(120, 70)
        Me.btnVoucher.TabIndex = 29
        Me.btnVoucher.Text = "Gift Voucher"
        Me.btnTableAddTips.Location = New System.Drawing.Point(145, 360)
        Me.btnTableAddTips.Name = "btnTableAddTips"
        Me.btnTableAddTips.Size = New System.Drawing.Size(120, 70)
        Me.btnTableAddTips.TabIndex = 30
        Me.btnTableAddTips.Text = "Add Tips"
        Me.btnSplit.Location = New System.Drawing.Point(270, 360)
        Me.btnSplit.Name = "btnSplit"
        Me.btnSplit.Size = New System.Drawing.Size(120, 70)
        Me.btnSplit.TabIndex = 31
        Me.btnSplit.Text = "Split Bill"
        Me.btnClearLast_2.Location = New System.Drawing.Point(395, 360)
        Me.btnClearLast_2.Name = "btnClearLast_2"
        Me.btnClearLast_2.Size = New System.Drawing.Size(120, 70)
        Me.btnClearLast_2.TabIndex = 32
        Me.btnClearLast_2.Text = "Clear Last"
        Me.btnHelp.Location = New System.Drawing.Point(520, 360)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(120, 70)
        Me.btnHelp.TabIndex = 33
        Me.btnHelp.Text = "Help"
        Me.btnCancelTablePay.Location = New System.Drawing.Point(645, 360)
        Me.btnCancelTablePay.Name = "btnCancelTablePay"
        Me.btnCancelTablePay.Size = New System.Drawing.Size(120, 70)
        Me.btnCancelTablePay.TabIndex = 34
        Me.btnCancelTablePay.Text = "Cancel"
        Me.dgSplitMain.AllowUserToAddRows = False
        Me.dgSplitMain.AllowUserToDeleteRows = False
        Me.dgSplitMain.ColumnHeadersVisible = False
        Me.dgSplitMain.Location = New System.Drawing.Point(10, 10)
        Me.dgSplitMain.Name = "dgSplitMain"
        Me.dgSplitMain.ReadOnly = True
        Me.dgSplitMain.RowHeadersVisible = False
        Me.dgSplitMain.RowTemplate.Height = 30
        Me.dgSplitMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSplitMain.Size = New System.Drawing.Size(390, 300)
        Me.dgSplitMain.TabIndex = 0
        Me.btnBill_1.ForeColor = System.Drawing.Color.White
        Me.btnBill_1.Location = New System.Drawing.Point(415, 10)
        Me.btnBill_1.Name = "btnBill_1"
        Me.btnBill_1.Size = New System.Drawing.Size(94, 45)
        Me.btnBill_1.TabIndex = 1
        Me.btnBill_1.Text = "Bill 1"
        Me.btnBill_2.ForeColor = System.Drawing.Color.White
        Me.btnBill_2.Location = New System.Drawing.Point(513, 10)
        Me.btnBill_2.Name = "btnBill_2"
        Me.btnBill_2.Size = New System.Drawing.Size(94, 45)
        Me.btnBill_2.TabIndex = 2
        Me.btnBill_2.Text = "Bill 2"
        Me.btnBill_3.ForeColor = System.Drawing.Color.White
        Me.btnBill_3.Location = New System.Drawing.Point(611, 10)
        Me.btnBill_3.Name = "btnBill_3"
        Me.btnBill_3.Size = New System.Drawing.Size(94, 45)
        Me.btnBill_3.TabIndex = 3
        Me.btnBill_3.Text = "Bill 3"
        Me.btnBill_4.ForeColor = System.Drawing.Color.White
        Me.btnBill_4.Location = New System.Drawing.Point(709, 10)
        Me.btnBill_4.Name = "btnBill_4"
        Me.btnBill_4.Size = New System.Drawing.Size(94, 45)
        Me.btnBill_4.TabIndex = 4
        Me.btnBill_4.Text = "Bill 4"
        Me.dgSplitSmall.AllowUserToAddRows = False
        Me.dgSplitSmall.AllowUserToDeleteRows = False
        Me.dgSplitSmall.ColumnHeadersVisible = False
        Me.dgSplitSmall.Location = New System.Drawing.Point(415, 60)
        Me.dgSplitSmall.Name = "dgSplitSmall"
        Me.dgSplitSmall.ReadOnly = True
        Me.dgSplitSmall.RowHeadersVisible = False
        Me.dgSplitSmall.RowTemplate.Height = 30
        Me.dgSplitSmall.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSplitSmall.Size = New System.Drawing.Size(390, 250)
        Me.dgSplitSmall.TabIndex = 5
        Me.lblSplitOrderTotal.Location = New System.Drawing.Point(10, 318)
        Me.lblSplitOrderTotal.Name = "lblSplitOrderTotal"
        Me.lblSplitOrderTotal.Size = New System.Drawing.Size(190, 30)
        Me.lblSplitOrderTotal.TabIndex = 6
        Me.lblSplitOrderTotal.Text = "$0.00"
        Me.lblSplitSelectedBill.Location = New System.Drawing.Point(415, 318)
        Me.lblSplitSelectedBill.Name = "lblSplitSelectedBill"
        Me.lblSplitSelectedBill.Size = New System.Drawing.Size(190, 30)
        Me.lblSplitSelectedBill.TabIndex = 7
        Me.lblSplitSelectedBill.Text = "$0.00"
        Me.lblLocked.ForeColor = System.Drawing.Color.Red
        Me.lblLocked.Location = New System.Drawing.Point(615, 318)
        Me.lblLocked.Name = "lblLocked"
        Me.lblLocked.Size = New System.Drawing.Size(190, 30)
        Me.lblLocked.TabIndex = 8
        Me.lblLocked.Text = "Locked"
        Me.lblLocked.Visible = False
        Me.btnCASH_Split.Location = New System.Drawing.Point(10, 355)
        Me.btnCASH_Split.Name = "btnCASH_Split"
        Me.btnCASH_Split.Size = New System.Drawing.Size(150, 60)
        Me.btnCASH_Split.TabIndex = 9
        Me.btnCASH_Split.Text = "Cash"
        Me.btnEFTPOS_Split.Location = New System.Drawing.Point(168, 355)
        Me.btnEFTPOS_Split.Name = "btnEFTPOS_Split"
        Me.btnEFTPOS_Split.Size = New System.Drawing.Size(150, 60)
        Me.btnEFTPOS_Split.TabIndex = 10
        Me.btnEFTPOS_Split.Text = "Eftpos"
        Me.btnVisa_Split.Location = New System.Drawing.Point(326, 355)
        Me.btnVisa_Split.Name = "btnVisa_Split"
        Me.btnVisa_Split.Size = New System.Drawing.Size(150, 60)
        Me.btnVisa_Split.TabIndex = 11
        Me.btnVisa_Split.Text = "Visa"
        Me.btnMasterCard_Split.Location = New System.Drawing.Point(484, 355)
        Me.btnMasterCard_Split.Name = "btnMasterCard_Split"
        Me.btnMasterCard_Split.Size = New System.Drawing.Size(150, 60)
        Me.btnMasterCard_Split.TabIndex = 12
        Me.btnMasterCard_Split.Text = "MasterCard"
        Me.btnAMEX_Split.Location = New System.Drawing.Point(642, 355)
        Me.btnAMEX_Split.Name = "btnAMEX_Split"
        Me.btnAMEX_Split.Size = New System.Drawing.Size(150, 60)
        Me.btnAMEX_Split.TabIndex = 13
        Me.btnAMEX_Split.Text = "Amex"
        Me.Label71.Location = New System.Drawing.Point(10, 430)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(110, 25)
        Me.Label71.TabIndex = 14
        Me.Label71.Text = "Partial pay:"
        Me.Label71.Visible = False
        Me.btnPartialPay.Location = New System.Drawing.Point(125, 420)
        Me.btnPartialPay.Name = "btnPartialPay"
        Me.btnPartialPay.Size = New System.Drawing.Size(130, 50)
        Me.btnPartialPay.TabIndex = 15
        Me.btnPartialPay.Text = "Cash"
        Me.btnPartialPay.Visible = False
        Me.btnPartialPayEftpos.Location = New System.Drawing.Point(260, 420)
        Me.btnPartialPayEftpos.Name = "btnPartialPayEftpos"
        Me.btnPartialPayEftpos.Size = New System.Drawing.Size(130, 50)
        Me.btnPartialPayEftpos.TabIndex = 16
        Me.btnPartialPayEftpos.Text = "Eftpos"
        Me.btnPartialPayEftpos.Visible = False
        Me.btnPartialPayVisa.Location = New System.Drawing.Point(395, 420)
        Me.btnPartialPayVisa.Name = "btnPartialPayVisa"
        Me.btnPartialPayVisa.Size = New System.Drawing.Size(130, 50)
        Me.btnPartialPayVisa.TabIndex = 17
        Me.btnPartialPayVisa.Text = "Visa"
        Me.btnPartialPayVisa.Visible = False
        Me.btnPartialPayMastercard.Location = New System.Drawing.Point(530, 420)
        Me.btnPartialPayMastercard.Name = "btnPartialPayMastercard"
        Me.btnPartialPayMastercard.Size = New System.Drawing.Size(130, 50)
        Me.btnPartialPayMastercard.TabIndex = 18
        Me.btnPartialPayMastercard.Text = "MasterCard"
        Me.btnPartialPayMastercard.Visible = False
        Me.btnPartialPayAmex.Location = New System.Drawing.Point(665, 420)
        Me.btnPartialPayAmex.Name = "btnPartialPayAmex"
        Me.btnPartialPayAmex.Size = New System.Drawing.Size(130, 50)
        Me.btnPartialPayAmex.TabIndex = 19
        Me.btnPartialPayAmex.Text = "Amex"
        Me.btnPartialPayAmex.Visible = False
        Me.btnCalculator.Location = New System.Drawing.Point(10, 490)
        Me.btnCalculator.Name = "btnCalculator"
        Me.btnCalculator.Size = New System.Drawing.Size(150, 55)
        Me.btnCalculator.TabIndex = 20
        Me.btnCalculator.Text = "Calculator"
        Me.btnCloseSplitBill.Location = New System.Drawing.Point(646, 490)
        Me.btnCloseSplitBill.Name = "btnCloseSplitBill"
        Me.btnCloseSplitBill.Size = New System.Drawing.Size(160, 55)
        Me.btnCloseSplitBill.TabIndex = 21
        Me.btnCloseSplitBill.Text = "Close"
        Me.lblTableNumber.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.lblTableNumber.Location = New System.Drawing.Point(10, 10)
        Me.lblTableNumber.Name = "lblTableNumber"
        Me.lblTableNumber.Size = New System.Drawing.Size(300, 35)
        Me.lblTableNumber.TabIndex = 0
        Me.lblTableNumber.Text = "TABLE:"
        Me.lblTapNumber.Location = New System.Drawing.Point(320, 10)
        Me.lblTapNumber.Name = "lblTapNumber"
        Me.lblTapNumber.Size = New System.Drawing.Size(200, 35)
        Me.lblTapNumber.TabIndex = 1
        Me.dgTableCart.AllowUserToAddRows = False
        Me.dgTableCart.AllowUserToDeleteRows = False
        Me.dgTableCart.ColumnHeadersVisible = False
        Me.dgTableCart.Location = New System.Drawing.Point(10, 55)
        Me.dgTableCart.Name = "dgTableCart"
        Me.dgTableCart.ReadOnly = True
        Me.dgTableCart.RowHeadersVisible = False
        Me.dgTableCart.RowTemplate.Height = 30
        Me.dgTableCart.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgTableCart.Size = New System.Drawing.Size(400, 400)
        Me.dgTableCart.TabIndex = 2
        Me.lblTableTotal.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.lblTableTotal.Location = New System.Drawing.Point(10, 462)
        Me.lblTableTotal.Name = "lblTableTotal"
        Me.lblTableTotal.Size = New System.Drawing.Size(200, 35)
        Me.lblTableTotal.TabIndex = 3
        Me.lblTableTotal.Text = "$0.00"
        Me.lblTips.Location = New System.Drawing.Point(220, 468)
        Me.lblTips.Name = "lblTips"
        Me.lblTips.Size = New System.Drawing.Size(50, 25)
        Me.lblTips.TabIndex = 4
        Me.lblTips.Text = "Tips:"
        Me.lblTips.Visible = False
        Me.lblTipsTotal.Location = New System.Drawing.Point(275, 468)
        Me.lblTipsTotal.Name = "lblTipsTotal"
        Me.lblTipsTotal.Size = New System.Drawing.Size(135, 25)
        Me.lblTipsTotal.TabIndex = 5
        Me.lblTipsTotal.Visible = False
        Me.btnPayTableOrder.Location = New System.Drawing.Point(425, 55)
        Me.btnPayTableOrder.Name = "btnPayTableOrder"
        Me.btnPayTableOrder.Size = New System.Drawing.Size(124, 124)
        Me.btnPayTableOrder.TabIndex = 6
        Me.btnPayTableOrder.Text = "Pay"
        Me.btnPrintBill.Location = New System.Drawing.Point(555, 55)
        Me.btnPrintBill.Name = "btnPrintBill"
        Me.btnPrintBill.Size = New System.Drawing.Size(128, 128)
        Me.btnPrintBill.TabIndex = 7
        Me.btnPrintBill.Text = "Print Bill"
        Me.btnAddToTable.Location = New System.Drawing.Point(689, 55)
        Me.btnAddToTable.Name = "btnAddToTable"
        Me.btnAddToTable.Size = New System.Drawing.Size(115, 124)
        Me.btnAddToTable.TabIndex = 8
        Me.btnAddToTable.Text = "Add to Table"
        Me.btnCovers.Location = New System.Drawing.Point(425, 195)
        Me.btnCovers.Name = "btnCovers"
        Me.btnCovers.Size = New System.Drawing.Size(122, 60)
        Me.btnCovers.TabIndex = 9
        Me.btnCovers.Text = "Covers: 0"
        Me.btnAwayMains.Location = New System.Drawing.Point(553, 195)
        Me.btnAwayMains.Name = "btnAwayMains"
        Me.btnAwayMains.Size = New System.Drawing.Size(122, 60)
        Me.btnAwayMains.TabIndex = 10
        Me.btnAwayMains.Text = "Mains Away"
        Me.btnAwayEntree.Location = New System.Drawing.Point(681, 195)
        Me.btnAwayEntree.Name = "btnAwayEntree"
        Me.btnAwayEntree.Size = New System.Drawing.Size(122, 60)
        Me.btnAwayEntree.TabIndex = 11
        Me.btnAwayEntree.Text = "Entree Away"
        Me.btnAwayDessert.Location = New System.Drawing.Point(425, 261)
        Me.btnAwayDessert.Name = "btnAwayDessert"
        Me.btnAwayDessert.Size = New System.Drawing.Size(122, 60)
        Me.btnAwayDessert.TabIndex = 12
        Me.btnAwayDessert.Text = "Dessert Away"
        Me.btnAwayLogs.Location = New System.Drawing.Point(553, 261)
        Me.btnAwayLogs.Name = "btnAwayLogs"
        Me.btnAwayLogs.Size = New System.Drawing.Size(122, 60)
        Me.btnAwayLogs.TabIndex = 13
        Me.btnAwayLogs.Text = "Away Logs"
        Me.btnMerge.Location = New System.Drawing.Point(681, 261)
        Me.btnMerge.Name = "btnMerge"
        Me.btnMerge.Size = New System.Drawing.Size(122, 60)
        Me.btnMerge.TabIndex = 14
        Me.btnMerge.Text = "Merge"
        Me.btnAddTips.Location = New System.Drawing.Point(425, 327)
        Me.btnAddTips.Name = "btnAddTips"
        Me.btnAddTips.Size = New System.Drawing.Size(122, 60)
        Me.btnAddTips.TabIndex = 15
        Me.btnAddTips.Text = "Add Tips"
        Me.btnDiscountOrder.Location = New System.Drawing.Point(553, 327)
        Me.btnDiscountOrder.Name = "btnDiscountOrder"
        Me.btnDiscountOrder.Size = New System.Drawing.Size(122, 60)
        Me.btnDiscountOrder.TabIndex = 16
        Me.btnDiscountOrder.Text = "Discount"
        Me.btnHelp2.Location = New System.Drawing.Point(681, 327)
        Me.btnHelp2.Name = "btnHelp2"
        Me.btnHelp2.Size = New System.Drawing.Size(122, 60)
        Me.btnHelp2.TabIndex = 17
        Me.btnHelp2.Text = "Help"
        Me.btnCancelTableOptions.Location = New System.Drawing.Point(425, 495)
        Me.btnCancelTableOptions.Name = "btnCancelTableOptions"
        Me.btnCancelTableOptions.Size = New System.Drawing.Size(379, 55)
        Me.btnCancelTableOptions.TabIndex = 18
        Me.btnCancelTableOptions.Text = "Back"
        Me.Label52.Location = New System.Drawing.Point(20, 10)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(300, 25)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "Number of covers:"
        Me.btn_1_covers.Location = New System.Drawing.Point(20, 40)
        Me.btn_1_covers.Name = "btn_1_covers"
        Me.btn_1_covers.Size = New System.Drawing.Size(148, 70)
        Me.btn_1_covers.TabIndex = 1
        Me.btn_1_covers.Text = "1"
        Me.btn_2_covers.Location = New System.Drawing.Point(175, 40)
        Me.btn_2_covers.Name = "btn_2_covers"
        Me.btn_2_covers.Size = New System.Drawing.Size(148, 70)
        Me.btn_2_covers.TabIndex = 2
        Me.btn_2_covers.Text = "2"
        Me.btn_3_covers.Location = New System.Drawing.Point(330, 40)
        Me.btn_3_covers.Name = "btn_3_covers"
        Me.btn_3_covers.Size = New System.Drawing.Size(148, 70)
        Me.btn_3_covers.TabIndex = 3
        Me.btn_3_covers.Text = "3"
        Me.btn_4_covers.Location = New System.Drawing.Point(485, 40)
        Me.btn_4_covers.Name = "btn_4_covers"
        Me.btn_4_covers.Size = New System.Drawing.Size(148, 70)
        Me.btn_4_covers.TabIndex = 4
        Me.btn_4_covers.Text = "4"
        Me.btn_5_covers.Location = New System.Drawing.Point(640, 40)
        Me.btn_5_covers.Name = "btn_5_covers"
        Me.btn_5_covers.Size = New System.Drawing.Size(148, 70)
        Me.btn_5_covers.TabIndex = 5
        Me.btn_5_covers.Text = "5"
        Me.btn_6_covers.Location = New System.Drawing.Point(20, 115)
        Me.btn_6_covers.Name = "btn_6_covers"
        Me.btn_6_covers.Size = New System.Drawing.Size(148, 70)
        Me.btn_6_covers.TabIndex = 6
        Me.btn_6_covers.Text = "6"
        Me.btn_7_covers.Location = New System.Drawing.Point(175, 115)
        Me.btn_7_covers.Name = "btn_7_covers"
        Me.btn_7_covers.Size = New System.Drawing.Size(148, 70)
        Me.btn_7_covers.TabIndex = 7
        Me.btn_7_covers.Text = "7"
        Me.btn_8_covers.Location = New System.Drawing.Point(330, 115)
        Me.btn_8_covers.Name = "btn_8_covers"
        Me.btn_8_covers.Size = New System.Drawing.Size(148, 70)
        Me.btn_8_covers.TabIndex = 8
        Me.btn_8_covers.Text = "8"
        Me.btn_9_covers.Location = New System.Drawing.Point(485, 115)
        Me.btn_9_covers.Name = "btn_9_covers"
        Me.btn_9_covers.Size = New System.Drawing.Size(148, 70)
        Me.btn_9_covers.TabIndex = 9
        Me.btn_9_covers.Text = "9"
        Me.btn_10_covers.Location = New System.Drawing.Point(640, 115)
        Me.btn_10_covers.Name = "btn_10_covers"
        Me.btn_10_covers.Size = New System.Drawing.Size(148, 70)
        Me.btn_10_covers.TabIndex = 10
        Me.btn_10_covers.Text = "10"
        Me.btn_11_covers.Location = New System.Drawing.Point(20, 190)
        Me.btn_11_covers.Name = "btn_11_covers"
        Me.btn_11_covers.Size = New System.Drawing.Size(148, 70)
        Me.btn_11_covers.TabIndex = 11
        Me.btn_11_covers.Text = "11"
        Me.btn_12_covers.Location = New System.Drawing.Point(175, 190)
        Me.btn_12_covers.Name = "btn_12_covers"
        Me.btn_12_covers.Size = New System.Drawing.Size(148, 70)
        Me.btn_12_covers.TabIndex = 12
        Me.btn_12_covers.Text = "12"
        Me.btn_13_covers.Location = New System.Drawing.Point(330, 190)
        Me.btn_13_covers.Name = "btn_13_covers"
        Me.btn_13_covers.Size = New System.Drawing.Size(148, 70)
        Me.btn_13_covers.TabIndex = 13
        Me.btn_13_covers.Text = "13"
        Me.btn_14_covers.Location = New System.Drawing.Point(485, 190)
        Me.btn_14_covers.Name = "btn_14_covers"
        Me.btn_14_covers.Size = New System.Drawing.Size(148, 70)
        Me.btn_14_covers.TabIndex = 14
        Me.btn_14_covers.Text = "14"
        Me.btn_15_covers.Location = New System.Drawing.Point(640, 190)
        Me.btn_15_covers.Name = "btn_15_covers"
        Me.btn_15_covers.Size = New System.Drawing.Size(148, 70)
        Me.btn_15_covers.TabIndex = 15
        Me.btn_15_covers.Text = "15"
        Me.btnCancel_covers.Location = New System.Drawing.Point(20, 270)
        Me.btnCancel_covers.Name = "btnCancel_covers"
        Me.btnCancel_covers.Size = New System.Drawing.Size(148, 70)
        Me.btnCancel_covers.TabIndex = 16
        Me.btnCancel_covers.Text = "Cancel"
        Me.Label64.Location = New System.Drawing.Point(20, 15)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(80, 30)
        Me.Label64.TabIndex = 0
        Me.Label64.Text = "Name:"
        Me.t_name.Location = New System.Drawing.Point(100, 15)
        Me.t_name.Name = "t_name"
        Me.t_name.Size = New System.Drawing.Size(300, 30)
        Me.t_name.TabIndex = 1
        Me.Label65.Location = New System.Drawing.Point(420, 15)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(80, 30)
        Me.Label65.TabIndex = 2
        Me.Label65.Text = "Number:"
        Me.t_number.Location = New System.Drawing.Point(500, 15)
        Me.t_number.Name = "t_number"
        Me.t_number.Size = New System.Drawing.Size(296, 30)
        Me.t_number.TabIndex = 3
        Me.Label63.Location = New System.Drawing.Point(20, 65)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(80, 25)
        Me.Label63.TabIndex = 4
        Me.Label63.Text = "Covers:"
        Me.btnCovers_1.Location = New System.Drawing.Point(100, 55)
        Me.btnCovers_1.Name = "btnCovers_1"
        Me.btnCovers_1.Size = New System.Drawing.Size(55, 45)
        Me.btnCovers_1.TabIndex = 5
        Me.btnCovers_1.Text = "1"
        Me.btnCovers_2.Location = New System.Drawing.Point(158, 55)
        Me.btnCovers_2.Name = "btnCovers_2"
        Me.btnCovers_2.Size = New System.Drawing.Size(55, 45)
        Me.btnCovers_2.TabIndex = 6
        Me.btnCovers_2.Text = "2"
        Me.btnCovers_3.Location = New System.Drawing.Point(216, 55)
        Me.btnCovers_3.Name = "btnCovers_3"
        Me.btnCovers_3.Size = New System.Drawing.Size(55, 45)
        Me.btnCovers_3.TabIndex = 7
        Me.btnCovers_3.Text = "3"
        Me.btnCovers_4.Location = New System.Drawing.Point(274, 55)
        Me.btnCovers_4.Name = "btnCovers_4"
        Me.btnCovers_4.Size = New System.Drawing.Size(55, 45)
        Me.btnCovers_4.TabIndex = 8
        Me.btnCovers_4.Text = "4"
        Me.btnCovers_5.Location = New System.Drawing.Point(332, 55)
        Me.btnCovers_5.Name = "btnCovers_5"
        Me.btnCovers_5.Size = New System.Drawing.Size(55, 45)
        Me.btnCovers_5.TabIndex = 9
        Me.btnCovers_5.Text = "5"
        Me.btnCovers_6.Location = New System.Drawing.Point(390, 55)
        Me.btnCovers_6.Name = "btnCovers_6"
        Me.btnCovers_6.Size = New System.Drawing.Size(55, 45)
        Me.btnCovers_6.TabIndex = 10
        Me.btnCovers_6.Text = "6"
        Me.btnCovers_7.Location = New System.Drawing.Point(448, 55)
        Me.btnCovers_7.Name = "btnCovers_7"
        Me.btnCovers_7.Size = New System.Drawing.Size(55, 45)
        Me.btnCovers_7.TabIndex = 11
        Me.btnCovers_7.Text = "7"
        Me.btnCovers_8.Location = New System.Drawing.Point(506, 55)
        Me.btnCovers_8.Name = "btnCovers_8"
        Me.btnCovers_8.Size = New System.Drawing.Size(55, 45)
        Me.btnCovers_8.TabIndex = 12
        Me.btnCovers_8.Text = "8"
        Me.btnCovers_9.Location = New System.Drawing.Point(564, 55)
        Me.btnCovers_9.Name = "btnCovers_9"
        Me.btnCovers_9.Size = New System.Drawing.Size(55, 45)
        Me.btnCovers_9.TabIndex = 13
        Me.btnCovers_9.Text = "9"
        Me.btnCovers_10.Location = New System.Drawing.Point(622, 55)
        Me.btnCovers_10.Name = "btnCovers_10"
        Me.btnCovers_10.Size = New System.Drawing.Size(55, 45)
        Me.btnCovers_10.TabIndex = 14
        Me.btnCovers_10.Text = "10"
        Me.btnCovers_11.Location = New System.Drawing.Point(680, 55)
        Me.btnCovers_11.Name = "btnCovers_11"
        Me.btnCovers_11.Size = New System.Drawing.Size(55, 45)
        Me.btnCovers_11.TabIndex = 15
        Me.btnCovers_11.Text = "11"
        Me.btnCovers_12.Location = New System.Drawing.Point(738, 55)
        Me.btnCovers_12.Name = "btnCovers_12"
        Me.btnCovers_12.Size = New System.Drawing.Size(55, 45)
        Me.btnCovers_12.TabIndex = 16
        Me.btnCovers_12.Text = "12"
        Me.Button31.Location = New System.Drawing.Point(20, 110)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(58, 45)
        Me.Button31.TabIndex = 17
        Me.Button31.Text = "1"
        Me.Button32.Location = New System.Drawing.Point(80, 110)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(58, 45)
        Me.Button32.TabIndex = 18
        Me.Button32.Text = "2"
        Me.Button33.Location = New System.Drawing.Point(140, 110)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(58, 45)
        Me.Button33.TabIndex = 19
        Me.Button33.Text = "3"
        Me.Button34.Location = New System.Drawing.Point(200, 110)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(58, 45)
        Me.Button34.TabIndex = 20
        Me.Button34.Text = "4"
        Me.Button35.Location = New System.Drawing.Point(260, 110)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(58, 45)
        Me.Button35.TabIndex = 21
        Me.Button35.Text = "5"
        Me.Button36.Location = New System.Drawing.Point(320, 110)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(58, 45)
        Me.Button36.TabIndex = 22
        Me.Button36.Text = "6"
        Me.Button37.Location = New System.Drawing.Point(380, 110)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(58, 45)
        Me.Button37.TabIndex = 23
        Me.Button37.Text = "7"
        Me.Button38.Location = New System.Drawing.Point(440, 110)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(58, 45)
        Me.Button38.TabIndex = 24
        Me.Button38.Text = "8"
        Me.Button39.Location = New System.Drawing.Point(500, 110)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(58, 45)
        Me.Button39.TabIndex = 25
        Me.Button39.Text = "9"
        Me.Button40.Location = New System.Drawing.Point(560, 110)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(58, 45)
        Me.Button40.TabIndex = 26
        Me.Button40.Text = "0"
        Me.Button3.Location = New System.Drawing.Point(20, 160)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(58, 45)
        Me.Button3.TabIndex = 27
        Me.Button3.Text = "Q"
        Me.Button4.Location = New System.Drawing.Point(80, 160)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(58, 45)
        Me.Button4.TabIndex = 28
        Me.Button4.Text = "W"
        Me.Button5.Location = New System.Drawing.Point(140, 160)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(58, 45)
        Me.Button5.TabIndex = 29
        Me.Button5.Text = "E"
        Me.Button6.Location = New System.Drawing.Point(200, 160)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(58, 45)
        Me.Button6.TabIndex = 30
        Me.Button6.Text = "R"
        Me.Button7.Location = New System.Drawing.Point(260, 160)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(58, 45)
        Me.Button7.TabIndex = 31
        Me.Button7.Text = "T"
        Me.Button8.Location = New System.Drawing.Point(320, 160)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(58, 45)
        Me.Button8.TabIndex = 32
        Me.Button8.Text = "Y"
        Me.Button9.Location = New System.Drawing.Point(380, 160)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(58, 45)
        Me.Button9.TabIndex = 33
        Me.Button9.Text = "U"
        Me.Button10.Location = New System.Drawing.Point(440, 160)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(58, 45)
        Me.Button10.TabIndex = 34
        Me.Button10.Text = "I"
        Me.Button11.Location = New System.Drawing.Point(500, 160)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(58, 45)
        Me.Button11.TabIndex = 35
        Me.Button11.Text = "O"
        Me.Button12.Location = New System.Drawing.Point(560, 160)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(58, 45)
        Me.Button12.TabIndex = 36
        Me.Button12.Text = "P"
        Me.Button13.Location = New System.Drawing.Point(50, 210)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(58, 45)
        Me.Button13.TabIndex = 37
        Me.Button13.Text = "A"
        Me.Button14.Location = New System.Drawing.Point(110, 210)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(58, 45)
        Me.Button14.TabIndex = 38
        Me.Button14.Text = "S"
        Me.Button15.Location = New System.Drawing.Point(170, 210)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(58, 45)
        Me.Button15.TabIndex = 39
        Me.Button15.Text = "D"
        Me.Button16.Location = New System.Drawing.Point(230, 210)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(58, 45)
        Me.Button16.TabIndex = 40
        Me.Button16.Text = "F"
        Me.Button17.Location = New System.Drawing.Point(290, 210)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(58, 45)
        Me.Button17.TabIndex = 41
        Me.Button17.Text = "G"
        Me.Button18.Location = New System.Drawing.Point(350, 210)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(58, 45)
        Me.Button18.TabIndex = 42
        Me.Button18.Text = "H"
        Me.Button19.Location = New System.Drawing.Point(410, 210)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(58, 45)
        Me.Button19.TabIndex = 43
        Me.Button19.Text = "J"
        Me.Button20.Location = New System.Drawing.Point(470, 210)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(58, 45)
        Me.Button20.TabIndex = 44
        Me.Button20.Text = "K"
        Me.Button21.Location = New System.Drawing.Point(530, 210)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(58, 45)
        Me.Button21.TabIndex = 45
        Me.Button21.Text = "L"
        Me.Button22.Location = New System.Drawing.Point(80, 260)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(58, 45)
        Me.Button22.TabIndex = 46
        Me.Button22.Text = "Z"
        Me.Button23.Location = New System.Drawing.Point(140, 260)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(58, 45)
        Me.Button23.TabIndex = 47
        Me.Button23.Text = "X"
        Me.Button24.Location = New System.Drawing.Point(200, 260)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(58, 45)
        Me.Button24.TabIndex = 48
        Me.Button24.Text = "C"
        Me.Button25.Location = New System.Drawing.Point(260, 260)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(58, 45)
        Me.Button25.TabIndex = 49
        Me.Button25.Text = "V"
        Me.Button26.Location = New System.Drawing.Point(320, 260)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(58, 45)
        Me.Button26.TabIndex = 50
        Me.Button26.Text = "B"
        Me.Button27.Location = New System.Drawing.Point(380, 260)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(58, 45)
        Me.Button27.TabIndex = 51
        Me.Button27.Text = "N"
        Me.Button28.Location = New System.Drawing.Point(440, 260)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(58, 45)
        Me.Button28.TabIndex = 52
        Me.Button28.Text = "M"
        Me.Button1.Location = New System.Drawing.Point(170, 310)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(300, 45)
        Me.Button1.TabIndex = 53
        Me.Button1.Text = "SPACE"
        Me.Button41.Location = New System.Drawing.Point(500, 260)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(118, 45)
        Me.Button41.TabIndex = 54
        Me.Button41.Text = "&Backspace"
        Me.btnGo.Location = New System.Drawing.Point(636, 355)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(160, 90)
        Me.btnGo.TabIndex = 55
        Me.btnGo.Text = "Go"
        Me.t_old_description.Location = New System.Drawing.Point(20, 15)
        Me.t_old_description.Multiline = True
        Me.t_old_description.Name = "t_old_description"
        Me.t_old_description.ReadOnly = True
        Me.t_old_description.Size = New System.Drawing.Size(500, 50)
        Me.t_old_description.TabIndex = 0
        Me.customize_t_product.Location = New System.Drawing.Point(20, 70)
        Me.customize_t_product.Name = "customize_t_product"
        Me.customize_t_product.Size = New System.Drawing.Size(500, 30)
        Me.customize_t_product.TabIndex = 1
        Me.lblCost.Location = New System.Drawing.Point(540, 15)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(150, 25)
        Me.lblCost.TabIndex = 2
        Me.customize_lnkLong.Location = New System.Drawing.Point(540, 45)
        Me.customize_lnkLong.Name = "customize_lnkLong"
        Me.customize_lnkLong.Size = New System.Drawing.Size(150, 22)
        Me.customize_lnkLong.TabIndex = 3
        Me.customize_lnkLong.Text = "Long Description"
        Me.Label69.Location = New System.Drawing.Point(540, 75)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(40, 25)
        Me.Label69.TabIndex = 4
        Me.Label69.Text = "Qty:"
        Me.t_qty.Location = New System.Drawing.Point(580, 72)
        Me.t_qty.Name = "t_qty"
        Me.t_qty.Size = New System.Drawing.Size(60, 30)
        Me.t_qty.TabIndex = 5
        Me.t_qty.Text = "1"
        Me.customize_t_sellingPrice.Location = New System.Drawing.Point(650, 72)
        Me.customize_t_sellingPrice.Name = "customize_t_sellingPrice"
        Me.customize_t_sellingPrice.Size = New System.Drawing.Size(146, 30)
        Me.customize_t_sellingPrice.TabIndex = 6
        Me.customize_t_sellingPrice.Text = "0"
        Me.customize_btn_1.Location = New System.Drawing.Point(20, 110)
        Me.customize_btn_1.Name = "customize_btn_1"
        Me.customize_btn_1.Size = New System.Drawing.Size(80, 40)
        Me.customize_btn_1.TabIndex = 7
        Me.customize_btn_1.Text = "1"
        Me.customize_btn_2.Location = New System.Drawing.Point(105, 110)
        Me.customize_btn_2.Name = "customize_btn_2"
        Me.customize_btn_2.Size = New System.Drawing.Size(80, 40)
        Me.customize_btn_2.TabIndex = 8
        Me.customize_btn_2.Text = "2"
        Me.customize_btn_3.Location = New System.Drawing.Point(190, 110)
        Me.customize_btn_3.Name = "customize_btn_3"
        Me.customize_btn_3.Size = New System.Drawing.Size(80, 40)
        Me.customize_btn_3.TabIndex = 9
        Me.customize_btn_3.Text = "3"
        Me.customize_btn_4.Location = New System.Drawing.Point(275, 110)
        Me.customize_btn_4.Name = "customize_btn_4"
        Me.customize_btn_4.Size = New System.Drawing.Size(80, 40)
        Me.customize_btn_4.TabIndex = 10
        Me.customize_btn_4.Text = "4"
        Me.customize_btn_5.Location = New System.Drawing.Point(360, 110)
        Me.customize_btn_5.Name = "customize_btn_5"
        Me.customize_btn_5.Size = New System.Drawing.Size(80, 40)
        Me.customize_btn_5.TabIndex = 11
        Me.customize_btn_5.Text = "5"
        Me.customize_btn_6.Location = New System.Drawing.Point(445, 110)
        Me.customize_btn_6.Name = "customize_btn_6"
        Me.customize_btn_6.Size = New System.Drawing.Size(80, 40)
        Me.customize_btn_6.TabIndex = 12
        Me.customize_btn_6.Text = "6"
        Me.customize_btn_7.Location = New System.Drawing.Point(530, 110)
        Me.customize_btn_7.Name = "customize_btn_7"
        Me.customize_btn_7.Size = New System.Drawing.Size(80, 40)
        Me.customize_btn_7.TabIndex = 13
        Me.customize_btn_7.Text = "7"
        Me.customize_btn_8.Location = New System.Drawing.Point(615, 110)
        Me.customize_btn_8.Name = "customize_btn_8"
        Me.customize_btn_8.Size = New System.Drawing.Size(80, 40)
        Me.customize_btn_8.TabIndex = 14
        Me.customize_btn_8.Text = "8"
        Me.customize_btn_9.Location = New System.Drawing.Point(700, 110)
        Me.customize_btn_9.Name = "customize_btn_9"
        Me.customize_btn_9.Size = New System.Drawing.Size(80, 40)
        Me.customize_btn_9.TabIndex = 15
        Me.customize_btn_9.Text = "9"
        Me.btn_P1.Location = New System.Drawing.Point(20, 160)
        Me.btn_P1.Name = "btn_P1"
        Me.btn_P1.Size = New System.Drawing.Size(72, 36)
        Me.btn_P1.TabIndex = 16
        Me.btn_P1.Text = "P1"
        Me.btn_P2.Location = New System.Drawing.Point(98, 160)
        Me.btn_P2.Name = "btn_P2"
        Me.btn_P2.Size = New System.Drawing.Size(72, 36)
        Me.btn_P2.TabIndex = 17
        Me.btn_P2.Text = "P2"
        Me.btn_P3.Location = New System.Drawing.Point(176, 160)
        Me.btn_P3.Name = "btn_P3"
        Me.btn_P3.Size = New System.Drawing.Size(72, 36)
        Me.btn_P3.TabIndex = 18
        Me.btn_P3.Text = "P3"
        Me.btn_P4.Location = New System.Drawing.Point(254, 160)
        Me.btn_P4.Name = "btn_P4"
        Me.btn_P4.Size = New System.Drawing.Size(72, 36)
        Me.btn_P4.TabIndex = 19
        Me.btn_P4.Text = "P4"
        Me.btn_P5.Location = New System.Drawing.Point(332, 160)
        Me.btn_P5.Name = "btn_P5"
        Me.btn_P5.Size = New System.Drawing.Size(72, 36)
        Me.btn_P5.TabIndex = 20
        Me.btn_P5.Text = "P5"
        Me.btn_P6.Location = New System.Drawing.Point(410, 160)
        Me.btn_P6.Name = "btn_P6"
        Me.btn_P6.Size = New System.Drawing.Size(72, 36)
        Me.btn_P6.TabIndex = 21
        Me.btn_P6.Text = "P6"
        Me.btn_P7.Location = New System.Drawing.Point(488, 160)
        Me.btn_P7.Name = "btn_P7"
        Me.btn_P7.Size = New System.Drawing.Size(72, 36)
        Me.btn_P7.TabIndex = 22
        Me.btn_P7.Text = "P7"
        Me.btn_P8.Location = New System.Drawing.Point(566, 160)
        Me.btn_P8.Name = "btn_P8"
        Me.btn_P8.Size = New System.Drawing.Size(72, 36)
        Me.btn_P8.TabIndex = 23
        Me.btn_P8.Text = "P8"
        Me.btn_P9.Location = New System.Drawing.Point(644, 160)
        Me.btn_P9.Name = "btn_P9"
        Me.btn_P9.Size = New System.Drawing.Size(72, 36)
        Me.btn_P9.TabIndex = 24
        Me.btn_P9.Text = "P9"
        Me.btn_P10.Location = New System.Drawing.Point(722, 160)
        Me.btn_P10.Name = "btn_P10"
        Me.btn_P10.Size = New System.Drawing.Size(72, 36)
        Me.btn_P10.TabIndex = 25
        Me.btn_P10.Text = "P10"
        Me.btn_P11.Location = New System.Drawing.Point(20, 200)
        Me.btn_P11.Name = "btn_P11"
        Me.btn_P11.Size = New System.Drawing.Size(72, 36)
        Me.btn_P11.TabIndex = 26
        Me.btn_P11.Text = "P11"
        Me.btn_P12.Location = New System.Drawing.Point(98, 200)
        Me.btn_P12.Name = "btn_P12"
        Me.btn_P12.Size = New System.Drawing.Size(72, 36)
        Me.btn_P12.TabIndex = 27
        Me.btn_P12.Text = "P12"
        Me.btn_P13.Location = New System.Drawing.Point(176, 200)
        Me.btn_P13.Name = "btn_P13"
        Me.btn_P13.Size = New System.Drawing.Size(72, 36)
        Me.btn_P13.TabIndex = 28
        Me.btn_P13.Text = "P13"
        Me.btn_P14.Location = New System.Drawing.Point(254, 200)
        Me.btn_P14.Name = "btn_P14"
        Me.btn_P14.Size = New System.Drawing.Size(72, 36)
        Me.btn_P14.TabIndex = 29
        Me.btn_P14.Text = "P14"
        Me.btn_P15.Location = New System.Drawing.Point(332, 200)
        Me.btn_P15.Name = "btn_P15"
        Me.btn_P15.Size = New System.Drawing.Size(72, 36)
        Me.btn_P15.TabIndex = 30
        Me.btn_P15.Text = "P15"
        Me.btn_P16.Location = New System.Drawing.Point(410, 200)
        Me.btn_P16.Name = "btn_P16"
        Me.btn_P16.Size = New System.Drawing.Size(72, 36)
        Me.btn_P16.TabIndex = 31
        Me.btn_P16.Text = "P16"
        Me.btn_P17.Location = New System.Drawing.Point(488, 200)
        Me.btn_P17.Name = "btn_P17"
        Me.btn_P17.Size = New System.Drawing.Size(72, 36)
        Me.btn_P17.TabIndex = 32
        Me.btn_P17.Text = "P17"
        Me.btn_P18.Location = New System.Drawing.Point(566, 200)
        Me.btn_P18.Name = "btn_P18"
        Me.btn_P18.Size = New System.Drawing.Size(72, 36)
        Me.btn_P18.TabIndex = 33
        Me.btn_P18.Text = "P18"
        Me.btn_P19.Location = New System.Drawing.Point(644, 200)
        Me.btn_P19.Name = "btn_P19"
        Me.btn_P19.Size = New System.Drawing.Size(72, 36)
        Me.btn_P19.TabIndex = 34
        Me.btn_P19.Text = "P19"
        Me.btn_P20.Location = New System.Drawing.Point(722, 200)
        Me.btn_P20.Name = "btn_P20"
        Me.btn_P20.Size = New System.Drawing.Size(72, 36)
        Me.btn_P20.TabIndex = 35
        Me.btn_P20.Text = "P20"
        Me.btn_main.ForeColor = System.Drawing.Color.White
        Me.btn_main.Location = New System.Drawing.Point(20, 245)
        Me.btn_main.Name = "btn_main"
        Me.btn_main.Size = New System.Drawing.Size(150, 40)
        Me.btn_main.TabIndex = 36
        Me.btn_main.Text = "Main"
        Me.btn_desserts.ForeColor = System.Drawing.Color.White
        Me.btn_desserts.Location = New System.Drawing.Point(175, 245)
        Me.btn_desserts.Name = "btn_desserts"
        Me.btn_desserts.Size = New System.Drawing.Size(150, 40)
        Me.btn_desserts.TabIndex = 37
        Me.btn_desserts.Text = "Dessert"
        Me.customize_btnFree.Location = New System.Drawing.Point(330, 245)
        Me.customize_btnFree.Name = "customize_btnFree"
        Me.customize_btnFree.Size = New System.Drawing.Size(150, 40)
        Me.customize_btnFree.TabIndex = 38
        Me.customize_btnFree.Text = "Free"
        Me.customize_Button31.Location = New System.Drawing.Point(20, 300)
        Me.customize_Button31.Name = "customize_Button31"
        Me.customize_Button31.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button31.TabIndex = 39
        Me.customize_Button31.Text = "1"
        Me.customize_Button32.Location = New System.Drawing.Point(80, 300)
        Me.customize_Button32.Name = "customize_Button32"
        Me.customize_Button32.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button32.TabIndex = 40
        Me.customize_Button32.Text = "2"
        Me.customize_Button33.Location = New System.Drawing.Point(140, 300)
        Me.customize_Button33.Name = "customize_Button33"
        Me.customize_Button33.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button33.TabIndex = 41
        Me.customize_Button33.Text = "3"
        Me.customize_Button34.Location = New System.Drawing.Point(200, 300)
        Me.customize_Button34.Name = "customize_Button34"
        Me.customize_Button34.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button34.TabIndex = 42
        Me.customize_Button34.Text = "4"
        Me.customize_Button35.Location = New System.Drawing.Point(260, 300)
        Me.customize_Button35.Name = "customize_Button35"
        Me.customize_Button35.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button35.TabIndex = 43
        Me.customize_Button35.Text = "5"
        Me.customize_Button36.Location = New System.Drawing.Point(320, 300)
        Me.customize_Button36.Name = "customize_Button36"
        Me.customize_Button36.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button36.TabIndex = 44
        Me.customize_Button36.Text = "6"
        Me.customize_Button37.Location = New System.Drawing.Point(380, 300)
        Me.customize_Button37.Name = "customize_Button37"
        Me.customize_Button37.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button37.TabIndex = 45
        Me.customize_Button37.Text = "7"
        Me.customize_Button38.Location = New System.Drawing.Point(440, 300)
        Me.customize_Button38.Name = "customize_Button38"
        Me.customize_Button38.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button38.TabIndex = 46
        Me.customize_Button38.Text = "8"
        Me.customize_Button39.Location = New System.Drawing.Point(500, 300)
        Me.customize_Button39.Name = "customize_Button39"
        Me.customize_Button39.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button39.TabIndex = 47
        Me.customize_Button39.Text = "9"
        Me.customize_Button40.Location = New System.Drawing.Point(560, 300)
        Me.customize_Button40.Name = "customize_Button40"
        Me.customize_Button40.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button40.TabIndex = 48
        Me.customize_Button40.Text = "0"
        Me.customize_Button3.Location = New System.Drawing.Point(20, 350)
        Me.customize_Button3.Name = "customize_Button3"
        Me.customize_Button3.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button3.TabIndex = 49
        Me.customize_Button3.Text = "Q"
        Me.customize_Button4.Location = New System.Drawing.Point(80, 350)
        Me.customize_Button4.Name = "customize_Button4"
        Me.customize_Button4.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button4.TabIndex = 50
        Me.customize_Button4.Text = "W"
        Me.customize_Button5.Location = New System.Drawing.Point(140, 350)
        Me.customize_Button5.Name = "customize_Button5"
        Me.customize_Button5.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button5.TabIndex = 51
        Me.customize_Button5.Text = "E"
        Me.customize_Button6.Location = New System.Drawing.Point(200, 350)
        Me.customize_Button6.Name = "customize_Button6"
        Me.customize_Button6.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button6.TabIndex = 52
        Me.customize_Button6.Text = "R"
        Me.customize_Button7.Location = New System.Drawing.Point(260, 350)
        Me.customize_Button7.Name = "customize_Button7"
        Me.customize_Button7.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button7.TabIndex = 53
        Me.customize_Button7.Text = "T"
        Me.customize_Button8.Location = New System.Drawing.Point(320, 350)
        Me.customize_Button8.Name = "customize_Button8"
        Me.customize_Button8.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button8.TabIndex = 54
        Me.customize_Button8.Text = "Y"
        Me.customize_Button9.Location = New System.Drawing.Point(380, 350)
        Me.customize_Button9.Name = "customize_Button9"
        Me.customize_Button9.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button9.TabIndex = 55
        Me.customize_Button9.Text = "U"
        Me.customize_Button10.Location = New System.Drawing.Point(440, 350)
        Me.customize_Button10.Name = "customize_Button10"
        Me.customize_Button10.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button10.TabIndex = 56
        Me.customize_Button10.Text = "I"
        Me.customize_Button11.Location = New System.Drawing.Point(500, 350)
        Me.customize_Button11.Name = "customize_Button11"
        Me.customize_Button11.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button11.TabIndex = 57
        Me.customize_Button11.Text = "O"
        Me.customize_Button12.Location = New System.Drawing.Point(560, 350)
        Me.customize_Button12.Name = "customize_Button12"
        Me.customize_Button12.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button12.TabIndex = 58
        Me.customize_Button12.Text = "P"
        Me.customize_Button13.Location = New System.Drawing.Point(50, 400)
        Me.customize_Button13.Name = "customize_Button13"
        Me.customize_Button13.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button13.TabIndex = 59
        Me.customize_Button13.Text = "A"
        Me.customize_Button14.Location = New System.Drawing.Point(110, 400)
        Me.customize_Button14.Name = "customize_Button14"
        Me.customize_Button14.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button14.TabIndex = 60
        Me.customize_Button14.Text = "S"
        Me.customize_Button15.Location = New System.Drawing.Point(170, 400)
        Me.customize_Button15.Name = "customize_Button15"
        Me.customize_Button15.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button15.TabIndex = 61
        Me.customize_Button15.Text = "D"
        Me.customize_Button16.Location = New System.Drawing.Point(230, 400)
        Me.customize_Button16.Name = "customize_Button16"
        Me.customize_Button16.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button16.TabIndex = 62
        Me.customize_Button16.Text = "F"
        Me.customize_Button17.Location = New System.Drawing.Point(290, 400)
        Me.customize_Button17.Name = "customize_Button17"
        Me.customize_Button17.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button17.TabIndex = 63
        Me.customize_Button17.Text = "G"
        Me.customize_Button18.Location = New System.Drawing.Point(350, 400)
        Me.customize_Button18.Name = "customize_Button18"
        Me.customize_Button18.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button18.TabIndex = 64
        Me.customize_Button18.Text = "H"
        Me.customize_Button19.Location = New System.Drawing.Point(410, 400)
        Me.customize_Button19.Name = "customize_Button19"
        Me.customize_Button19.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button19.TabIndex = 65
        Me.customize_Button19.Text = "J"
        Me.customize_Button20.Location = New System.Drawing.Point(470, 400)
        Me.customize_Button20.Name = "customize_Button20"
        Me.customize_Button20.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button20.TabIndex = 66
        Me.customize_Button20.Text = "K"
        Me.customize_Button21.Location = New System.Drawing.Point(530, 400)
        Me.customize_Button21.Name = "customize_Button21"
        Me.customize_Button21.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button21.TabIndex = 67
        Me.customize_Button21.Text = "L"
        Me.customize_Button22.Location = New System.Drawing.Point(80, 450)
        Me.customize_Button22.Name = "customize_Button22"
        Me.customize_Button22.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button22.TabIndex = 68
        Me.customize_Button22.Text = "Z"
        Me.customize_Button23.Location = New System.Drawing.Point(140, 450)
        Me.customize_Button23.Name = "customize_Button23"
        Me.customize_Button23.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button23.TabIndex = 69
        Me.customize_Button23.Text = "X"
        Me.customize_Button24.Location = New System.Drawing.Point(200, 450)
        Me.customize_Button24.Name = "customize_Button24"
        Me.customize_Button24.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button24.TabIndex = 70
        Me.customize_Button24.Text = "C"
        Me.customize_Button25.Location = New System.Drawing.Point(260, 450)
        Me.customize_Button25.Name = "customize_Button25"
        Me.customize_Button25.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button25.TabIndex = 71
        Me.customize_Button25.Text = "V"
        Me.customize_Button26.Location = New System.Drawing.Point(320, 450)
        Me.customize_Button26.Name = "customize_Button26"
        Me.customize_Button26.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button26.TabIndex = 72
        Me.customize_Button26.Text = "B"
        Me.customize_Button27.Location = New System.Drawing.Point(380, 450)
        Me.customize_Button27.Name = "customize_Button27"
        Me.customize_Button27.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button27.TabIndex = 73
        Me.customize_Button27.Text = "N"
        Me.customize_Button28.Location = New System.Drawing.Point(440, 450)
        Me.customize_Button28.Name = "customize_Button28"
        Me.customize_Button28.Size = New System.Drawing.Size(58, 45)
        Me.customize_Button28.TabIndex = 74
        Me.customize_Button28.Text = "M"
        Me.customize_Button1.Location = New System.Drawing.Point(170, 500)
        Me.customize_Button1.Name = "customize_Button1"
        Me.customize_Button1.Size = New System.Drawing.Size(300, 45)
        Me.customize_Button1.TabIndex = 75
        Me.customize_Button1.Text = "SPACE"
        Me.customize_Button41.Location = New System.Drawing.Point(500, 450)
        Me.customize_Button41.Name = "customize_Button41"
        Me.customize_Button41.Size = New System.Drawing.Size(118, 45)
        Me.customize_Button41.TabIndex = 76
        Me.customize_Button41.Text = "&Backspace"
        Me.customize_btnOK.Location = New System.Drawing.Point(20, 570)
        Me.customize_btnOK.Name = "customize_btnOK"
        Me.customize_btnOK.Size = New System.Drawing.Size(250, 55)
        Me.customize_btnOK.TabIndex = 77
        Me.customize_btnOK.Text = "OK"
        Me.customize_btnDelete.Location = New System.Drawing.Point(283, 570)
        Me.customize_btnDelete.Name = "customize_btnDelete"
        Me.customize_btnDelete.Size = New System.Drawing.Size(250, 55)
        Me.customize_btnDelete.TabIndex = 78
        Me.customize_btnDelete.Text = "Delete"
        Me.customize_btnCancel.Location = New System.Drawing.Point(546, 570)
        Me.customize_btnCancel.Name = "customize_btnCancel"
        Me.customize_btnCancel.Size = New System.Drawing.Size(250, 55)
        Me.customize_btnCancel.TabIndex = 79
        Me.customize_btnCancel.Text = "Cancel"
        Me.cboSearchOption_customer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchOption_customer.Items.AddRange(New Object() {"Name / Phone Number", "Loyalty Card Number", "customer ID", "Show All"})
        Me.cboSearchOption_customer.Location = New System.Drawing.Point(20, 15)
        Me.cboSearchOption_customer.Name = "cboSearchOption_customer"
        Me.cboSearchOption_customer.Size = New System.Drawing.Size(220, 30)
        Me.cboSearchOption_customer.TabIndex = 0
        Me.Label2_customer.Location = New System.Drawing.Point(255, 18)
        Me.Label2_customer.Name = "Label2_customer"
        Me.Label2_customer.Size = New System.Drawing.Size(60, 25)
        Me.Label2_customer.TabIndex = 1
        Me.Label2_customer.Text = "Search:"
        Me.t_search_customer.Location = New System.Drawing.Point(320, 15)
        Me.t_search_customer.Name = "t_search_customer"
        Me.t_search_customer.Size = New System.Drawing.Size(330, 30)
        Me.t_search_customer.TabIndex = 2
        Me.btnSearch_customer.Location = New System.Drawing.Point(660, 12)
        Me.btnSearch_customer.Name = "btnSearch_customer"
        Me.btnSearch_customer.Size = New System.Drawing.Size(136, 36)
        Me.btnSearch_customer.TabIndex = 3
        Me.btnSearch_customer.Text = "Search"
        Me.dgSearchResults.AllowUserToAddRows = False
        Me.dgSearchResults.AllowUserToDeleteRows = False
        Me.dgSearchResults.ColumnHeadersVisible = False
        Me.dgSearchResults.Location = New System.Drawing.Point(20, 55)
        Me.dgSearchResults.Name = "dgSearchResults"
        Me.dgSearchResults.ReadOnly = True
        Me.dgSearchResults.RowHeadersVisible = False
        Me.dgSearchResults.RowTemplate.Height = 30
        Me.dgSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSearchResults.Size = New System.Drawing.Size(776, 250)
        Me.dgSearchResults.TabIndex = 4
        Me.customer_Button31.Location = New System.Drawing.Point(20, 315)
        Me.customer_Button31.Name = "customer_Button31"
        Me.customer_Button31.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button31.TabIndex = 5
        Me.customer_Button31.Text = "1"
        Me.customer_Button32.Location = New System.Drawing.Point(80, 315)
        Me.customer_Button32.Name = "customer_Button32"
        Me.customer_Button32.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button32.TabIndex = 6
        Me.customer_Button32.Text = "2"
        Me.customer_Button33.Location = New System.Drawing.Point(140, 315)
        Me.customer_Button33.Name = "customer_Button33"
        Me.customer_Button33.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button33.TabIndex = 7
        Me.customer_Button33.Text = "3"
        Me.customer_Button34.Location = New System.Drawing.Point(200, 315)
        Me.customer_Button34.Name = "customer_Button34"
        Me.customer_Button34.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button34.TabIndex = 8
        Me.customer_Button34.Text = "4"
        Me.customer_Button35.Location = New System.Drawing.Point(260, 315)
        Me.customer_Button35.Name = "customer_Button35"
        Me.customer_Button35.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button35.TabIndex = 9
        Me.customer_Button35.Text = "5"
        Me.customer_Button36.Location = New System.Drawing.Point(320, 315)
        Me.customer_Button36.Name = "customer_Button36"
        Me.customer_Button36.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button36.TabIndex = 10
        Me.customer_Button36.Text = "6"
        Me.customer_Button37.Location = New System.Drawing.Point(380, 315)
        Me.customer_Button37.Name = "customer_Button37"
        Me.customer_Button37.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button37.TabIndex = 11
        Me.customer_Button37.Text = "7"
        Me.customer_Button38.Location = New System.Drawing.Point(440, 315)
        Me.customer_Button38.Name = "customer_Button38"
        Me.customer_Button38.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button38.TabIndex = 12
        Me.customer_Button38.Text = "8"
        Me.customer_Button39.Location = New System.Drawing.Point(500, 315)
        Me.customer_Button39.Name = "customer_Button39"
        Me.customer_Button39.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button39.TabIndex = 13
        Me.customer_Button39.Text = "9"
        Me.customer_Button40.Location = New System.Drawing.Point(560, 315)
        Me.customer_Button40.Name = "customer_Button40"
        Me.customer_Button40.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button40.TabIndex = 14
        Me.customer_Button40.Text = "0"
        Me.customer_Button3.Location = New System.Drawing.Point(20, 365)
        Me.customer_Button3.Name = "customer_Button3"
        Me.customer_Button3.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button3.TabIndex = 15
        Me.customer_Button3.Text = "Q"
        Me.customer_Button4.Location = New System.Drawing.Point(80, 365)
        Me.customer_Button4.Name = "customer_Button4"
        Me.customer_Button4.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button4.TabIndex = 16
        Me.customer_Button4.Text = "W"
        Me.customer_Button5.Location = New System.Drawing.Point(140, 365)
        Me.customer_Button5.Name = "customer_Button5"
        Me.customer_Button5.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button5.TabIndex = 17
        Me.customer_Button5.Text = "E"
        Me.customer_Button6.Location = New System.Drawing.Point(200, 365)
        Me.customer_Button6.Name = "customer_Button6"
        Me.customer_Button6.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button6.TabIndex = 18
        Me.customer_Button6.Text = "R"
        Me.customer_Button7.Location = New System.Drawing.Point(260, 365)
        Me.customer_Button7.Name = "customer_Button7"
        Me.customer_Button7.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button7.TabIndex = 19
        Me.customer_Button7.Text = "T"
        Me.customer_Button8.Location = New System.Drawing.Point(320, 365)
        Me.customer_Button8.Name = "customer_Button8"
        Me.customer_Button8.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button8.TabIndex = 20
        Me.customer_Button8.Text = "Y"
        Me.customer_Button9.Location = New System.Drawing.Point(380, 365)
        Me.customer_Button9.Name = "customer_Button9"
        Me.customer_Button9.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button9.TabIndex = 21
        Me.customer_Button9.Text = "U"
        Me.customer_Button10.Location = New System.Drawing.Point(440, 365)
        Me.customer_Button10.Name = "customer_Button10"
        Me.customer_Button10.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button10.TabIndex = 22
        Me.customer_Button10.Text = "I"
        Me.customer_Button11.Location = New System.Drawing.Point(500, 365)
        Me.customer_Button11.Name = "customer_Button11"
        Me.customer_Button11.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button11.TabIndex = 23
        Me.customer_Button11.Text = "O"
        Me.customer_Button12.Location = New System.Drawing.Point(560, 365)
        Me.customer_Button12.Name = "customer_Button12"
        Me.customer_Button12.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button12.TabIndex = 24
        Me.customer_Button12.Text = "P"
        Me.customer_Button13.Location = New System.Drawing.Point(50, 415)
        Me.customer_Button13.Name = "customer_Button13"
        Me.customer_Button13.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button13.TabIndex = 25
        Me.customer_Button13.Text = "A"
        Me.customer_Button14.Location = New System.Drawing.Point(110, 415)
        Me.customer_Button14.Name = "customer_Button14"
        Me.customer_Button14.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button14.TabIndex = 26
        Me.customer_Button14.Text = "S"
        Me.customer_Button15.Location = New System.Drawing.Point(170, 415)
        Me.customer_Button15.Name = "customer_Button15"
        Me.customer_Button15.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button15.TabIndex = 27
        Me.customer_Button15.Text = "D"
        Me.customer_Button16.Location = New System.Drawing.Point(230, 415)
        Me.customer_Button16.Name = "customer_Button16"
        Me.customer_Button16.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button16.TabIndex = 28
        Me.customer_Button16.Text = "F"
        Me.customer_Button17.Location = New System.Drawing.Point(290, 415)
        Me.customer_Button17.Name = "customer_Button17"
        Me.customer_Button17.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button17.TabIndex = 29
        Me.customer_Button17.Text = "G"
        Me.customer_Button18.Location = New System.Drawing.Point(350, 415)
        Me.customer_Button18.Name = "customer_Button18"
        Me.customer_Button18.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button18.TabIndex = 30
        Me.customer_Button18.Text = "H"
        Me.customer_Button19.Location = New System.Drawing.Point(410, 415)
        Me.customer_Button19.Name = "customer_Button19"
        Me.customer_Button19.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button19.TabIndex = 31
        Me.customer_Button19.Text = "J"
        Me.customer_Button20.Location = New System.Drawing.Point(470, 415)
        Me.customer_Button20.Name = "customer_Button20"
        Me.customer_Button20.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button20.TabIndex = 32
        Me.customer_Button20.Text = "K"
        Me.customer_Button21.Location = New System.Drawing.Point(530, 415)
        Me.customer_Button21.Name = "customer_Button21"
        Me.customer_Button21.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button21.TabIndex = 33
        Me.customer_Button21.Text = "L"
        Me.customer_Button22.Location = New System.Drawing.Point(80, 465)
        Me.customer_Button22.Name = "customer_Button22"
        Me.customer_Button22.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button22.TabIndex = 34
        Me.customer_Button22.Text = "Z"
        Me.customer_Button23.Location = New System.Drawing.Point(140, 465)
        Me.customer_Button23.Name = "customer_Button23"
        Me.customer_Button23.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button23.TabIndex = 35
        Me.customer_Button23.Text = "X"
        Me.customer_Button24.Location = New System.Drawing.Point(200, 465)
        Me.customer_Button24.Name = "customer_Button24"
        Me.customer_Button24.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button24.TabIndex = 36
        Me.customer_Button24.Text = "C"
        Me.customer_Button25.Location = New System.Drawing.Point(260, 465)
        Me.customer_Button25.Name = "customer_Button25"
        Me.customer_Button25.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button25.TabIndex = 37
        Me.customer_Button25.Text = "V"
        Me.customer_Button26.Location = New System.Drawing.Point(320, 465)
        Me.customer_Button26.Name = "customer_Button26"
        Me.customer_Button26.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button26.TabIndex = 38
        Me.customer_Button26.Text = "B"
        Me.customer_Button27.Location = New System.Drawing.Point(380, 465)
        Me.customer_Button27.Name = "customer_Button27"
        Me.customer_Button27.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button27.TabIndex = 39
        Me.customer_Button27.Text = "N"
        Me.customer_Button28.Location = New System.Drawing.Point(440, 465)
        Me.customer_Button28.Name = "customer_Button28"
        Me.customer_Button28.Size = New System.Drawing.Size(58, 45)
        Me.customer_Button28.TabIndex = 40
        Me.customer_Button28.Text = "M"
        Me.customer_Button1.Location = New System.Drawing.Point(170, 515)
        Me.customer_Button1.Name = "customer_Button1"
        Me.customer_Button1.Size = New System.Drawing.Size(300, 45)
        Me.customer_Button1.TabIndex = 41
        Me.customer_Button1.Text = "SPACE"
        Me.customer_Button41.Location = New System.Drawing.Point(500, 465)
        Me.customer_Button41.Name = "customer_Button41"
        Me.customer_Button41.Size = New System.Drawing.Size(118, 45)
        Me.customer_Button41.TabIndex = 42
        Me.customer_Button41.Text = "&Backspace"
        Me.btnSave_customer.Location = New System.Drawing.Point(20, 575)
        Me.btnSave_customer.Name = "btnSave_customer"
        Me.btnSave_customer.Size = New System.Drawing.Size(380, 55)
        Me.btnSave_customer.TabIndex = 43
        Me.btnSave_customer.Text = "Select"
        Me.btnCancel_customer.Location = New System.Drawing.Point(416, 575)
        Me.btnCancel_customer.Name = "btnCancel_customer"
        Me.btnCancel_customer.Size = New System.Drawing.Size(380, 55)
        Me.btnCancel_customer.TabIndex = 44
        Me.btnCancel_customer.Text = "Cancel"
        Me.rd1_delivery.Location = New System.Drawing.Point(20, 10)
        Me.rd1_delivery.Name = "rd1_delivery"
        Me.rd1_delivery.Size = New System.Drawing.Size(150, 30)
        Me.rd1_delivery.TabIndex = 0
        Me.rd1_delivery.Text = "Name"
        Me.rd2_delivery.Location = New System.Drawing.Point(180, 10)
        Me.rd2_delivery.Name = "rd2_delivery"
        Me.rd2_delivery.Size = New System.Drawing.Size(150, 30)
        Me.rd2_delivery.TabIndex = 1
        Me.rd2_delivery.Text = "Pick Up"
        Me.rd3_delivery.Location = New System.Drawing.Point(340, 10)
        Me.rd3_delivery.Name = "rd3_delivery"
        Me.rd3_delivery.Size = New System.Drawing.Size(150, 30)
        Me.rd3_delivery.TabIndex = 2
        Me.rd3_delivery.Text = "Delivery"
        Me.rd4_delivery.Location = New System.Drawing.Point(500, 10)
        Me.rd4_delivery.Name = "rd4_delivery"
        Me.rd4_delivery.Size = New System.Drawing.Size(150, 30)
        Me.rd4_delivery.TabIndex = 3
        Me.rd4_delivery.Text = "Takeaway"
        Me.lbl1_delivery.Location = New System.Drawing.Point(20, 48)
        Me.lbl1_delivery.Name = "lbl1_delivery"
        Me.lbl1_delivery.Size = New System.Drawing.Size(130, 25)
        Me.lbl1_delivery.TabIndex = 4
        Me.lbl1_delivery.Text = "Address:"
        Me.t_address1_delivery.Location = New System.Drawing.Point(150, 45)
        Me.t_address1_delivery.Name = "t_address1_delivery"
        Me.t_address1_delivery.Size = New System.Drawing.Size(450, 30)
        Me.t_address1_delivery.TabIndex = 5
        Me.Label1_delivery.Location = New System.Drawing.Point(20, 83)
        Me.Label1_delivery.Name = "Label1_delivery"
        Me.Label1_delivery.Size = New System.Drawing.Size(130, 25)
        Me.Label1_delivery.TabIndex = 6
        Me.Label1_delivery.Text = "Note:"
        Me.t_address4_delivery.Location = New System.Drawing.Point(150, 80)
        Me.t_address4_delivery.Name = "t_address4_delivery"
        Me.t_address4_delivery.Size = New System.Drawing.Size(450, 30)
        Me.t_address4_delivery.TabIndex = 7
        Me.Label2_delivery.Location = New System.Drawing.Point(20, 118)
        Me.Label2_delivery.Name = "Label2_delivery"
        Me.Label2_delivery.Size = New System.Drawing.Size(130, 25)
        Me.Label2_delivery.TabIndex = 8
        Me.Label2_delivery.Text = "Suburb:"
        Me.t_address2_delivery.Location = New System.Drawing.Point(150, 115)
        Me.t_address2_delivery.Name = "t_address2_delivery"
        Me.t_address2_delivery.Size = New System.Drawing.Size(450, 30)
        Me.t_address2_delivery.TabIndex = 9
        Me.Label3_delivery.Location = New System.Drawing.Point(20, 153)
        Me.Label3_delivery.Name = "Label3_delivery"
        Me.Label3_delivery.Size = New System.Drawing.Size(130, 25)
        Me.Label3_delivery.TabIndex = 10
        Me.Label3_delivery.Text = "Phone:"
        Me.t_address3_delivery.Location = New System.Drawing.Point(150, 150)
        Me.t_address3_delivery.Name = "t_address3_delivery"
        Me.t_address3_delivery.Size = New System.Drawing.Size(450, 30)
        Me.t_address3_delivery.TabIndex = 11
        Me.lblDriver_delivery.Location = New System.Drawing.Point(20, 188)
        Me.lblDriver_delivery.Name = "lblDriver_delivery"
        Me.lblDriver_delivery.Size = New System.Drawing.Size(130, 25)
        Me.lblDriver_delivery.TabIndex = 12
        Me.lblDriver_delivery.Text = "Driver:"
        Me.cboStaff_delivery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStaff_delivery.Location = New System.Drawing.Point(150, 185)
        Me.cboStaff_delivery.Name = "cboStaff_delivery"
        Me.cboStaff_delivery.Size = New System.Drawing.Size(250, 30)
        Me.cboStaff_delivery.TabIndex = 13
        Me.delivery_Button31.Location = New System.Drawing.Point(20, 225)
        Me.delivery_Button31.Name = "delivery_Button31"
        Me.delivery_Button31.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button31.TabIndex = 14
        Me.delivery_Button31.Text = "1"
        Me.delivery_Button32.Location = New System.Drawing.Point(80, 225)
        Me.delivery_Button32.Name = "delivery_Button32"
        Me.delivery_Button32.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button32.TabIndex = 15
        Me.delivery_Button32.Text = "2"
        Me.delivery_Button33.Location = New System.Drawing.Point(140, 225)
        Me.delivery_Button33.Name = "delivery_Button33"
        Me.delivery_Button33.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button33.TabIndex = 16
        Me.delivery_Button33.Text = "3"
        Me.delivery_Button34.Location = New System.Drawing.Point(200, 225)
        Me.delivery_Button34.Name = "delivery_Button34"
        Me.delivery_Button34.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button34.TabIndex = 17
        Me.delivery_Button34.Text = "4"
        Me.delivery_Button35.Location = New System.Drawing.Point(260, 225)
        Me.delivery_Button35.Name = "delivery_Button35"
        Me.delivery_Button35.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button35.TabIndex = 18
        Me.delivery_Button35.Text = "5"
        Me.delivery_Button36.Location = New System.Drawing.Point(320, 225)
        Me.delivery_Button36.Name = "delivery_Button36"
        Me.delivery_Button36.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button36.TabIndex = 19
        Me.delivery_Button36.Text = "6"
        Me.delivery_Button37.Location = New System.Drawing.Point(380, 225)
        Me.delivery_Button37.Name = "delivery_Button37"
        Me.delivery_Button37.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button37.TabIndex = 20
        Me.delivery_Button37.Text = "7"
        Me.delivery_Button38.Location = New System.Drawing.Point(440, 225)
        Me.delivery_Button38.Name = "delivery_Button38"
        Me.delivery_Button38.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button38.TabIndex = 21
        Me.delivery_Button38.Text = "8"
        Me.delivery_Button39.Location = New System.Drawing.Point(500, 225)
        Me.delivery_Button39.Name = "delivery_Button39"
        Me.delivery_Button39.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button39.TabIndex = 22
        Me.delivery_Button39.Text = "9"
        Me.delivery_Button40.Location = New System.Drawing.Point(560, 225)
        Me.delivery_Button40.Name = "delivery_Button40"
        Me.delivery_Button40.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button40.TabIndex = 23
        Me.delivery_Button40.Text = "0"
        Me.delivery_Button3.Location = New System.Drawing.Point(20, 275)
        Me.delivery_Button3.Name = "delivery_Button3"
        Me.delivery_Button3.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button3.TabIndex = 24
        Me.delivery_Button3.Text = "Q"
        Me.delivery_Button4.Location = New System.Drawing.Point(80, 275)
        Me.delivery_Button4.Name = "delivery_Button4"
        Me.delivery_Button4.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button4.TabIndex = 25
        Me.delivery_Button4.Text = "W"
        Me.delivery_Button5.Location = New System.Drawing.Point(140, 275)
        Me.delivery_Button5.Name = "delivery_Button5"
        Me.delivery_Button5.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button5.TabIndex = 26
        Me.delivery_Button5.Text = "E"
        Me.delivery_Button6.Location = New System.Drawing.Point(200, 275)
        Me.delivery_Button6.Name = "delivery_Button6"
        Me.delivery_Button6.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button6.TabIndex = 27
        Me.delivery_Button6.Text = "R"
        Me.delivery_Button7.Location = New System.Drawing.Point(260, 275)
        Me.delivery_Button7.Name = "delivery_Button7"
        Me.delivery_Button7.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button7.TabIndex = 28
        Me.delivery_Button7.Text = "T"
        Me.delivery_Button8.Location = New System.Drawing.Point(320, 275)
        Me.delivery_Button8.Name = "delivery_Button8"
        Me.delivery_Button8.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button8.TabIndex = 29
        Me.delivery_Button8.Text = "Y"
        Me.delivery_Button9.Location = New System.Drawing.Point(380, 275)
        Me.delivery_Button9.Name = "delivery_Button9"
        Me.delivery_Button9.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button9.TabIndex = 30
        Me.delivery_Button9.Text = "U"
        Me.delivery_Button10.Location = New System.Drawing.Point(440, 275)
        Me.delivery_Button10.Name = "delivery_Button10"
        Me.delivery_Button10.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button10.TabIndex = 31
        Me.delivery_Button10.Text = "I"
        Me.delivery_Button11.Location = New System.Drawing.Point(500, 275)
        Me.delivery_Button11.Name = "delivery_Button11"
        Me.delivery_Button11.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button11.TabIndex = 32
        Me.delivery_Button11.Text = "O"
        Me.delivery_Button12.Location = New System.Drawing.Point(560, 275)
        Me.delivery_Button12.Name = "delivery_Button12"
        Me.delivery_Button12.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button12.TabIndex = 33
        Me.delivery_Button12.Text = "P"
        Me.delivery_Button13.Location = New System.Drawing.Point(50, 325)
        Me.delivery_Button13.Name = "delivery_Button13"
        Me.delivery_Button13.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button13.TabIndex = 34
        Me.delivery_Button13.Text = "A"
        Me.delivery_Button14.Location = New System.Drawing.Point(110, 325)
        Me.delivery_Button14.Name = "delivery_Button14"
        Me.delivery_Button14.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button14.TabIndex = 35
        Me.delivery_Button14.Text = "S"
        Me.delivery_Button15.Location = New System.Drawing.Point(170, 325)
        Me.delivery_Button15.Name = "delivery_Button15"
        Me.delivery_Button15.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button15.TabIndex = 36
        Me.delivery_Button15.Text = "D"
        Me.delivery_Button16.Location = New System.Drawing.Point(230, 325)
        Me.delivery_Button16.Name = "delivery_Button16"
        Me.delivery_Button16.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button16.TabIndex = 37
        Me.delivery_Button16.Text = "F"
        Me.delivery_Button17.Location = New System.Drawing.Point(290, 325)
        Me.delivery_Button17.Name = "delivery_Button17"
        Me.delivery_Button17.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button17.TabIndex = 38
        Me.delivery_Button17.Text = "G"
        Me.delivery_Button18.Location = New System.Drawing.Point(350, 325)
        Me.delivery_Button18.Name = "delivery_Button18"
        Me.delivery_Button18.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button18.TabIndex = 39
        Me.delivery_Button18.Text = "H"
        Me.delivery_Button19.Location = New System.Drawing.Point(410, 325)
        Me.delivery_Button19.Name = "delivery_Button19"
        Me.delivery_Button19.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button19.TabIndex = 40
        Me.delivery_Button19.Text = "J"
        Me.delivery_Button20.Location = New System.Drawing.Point(470, 325)
        Me.delivery_Button20.Name = "delivery_Button20"
        Me.delivery_Button20.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button20.TabIndex = 41
        Me.delivery_Button20.Text = "K"
        Me.delivery_Button21.Location = New System.Drawing.Point(530, 325)
        Me.delivery_Button21.Name = "delivery_Button21"
        Me.delivery_Button21.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button21.TabIndex = 42
        Me.delivery_Button21.Text = "L"
        Me.delivery_Button22.Location = New System.Drawing.Point(80, 375)
        Me.delivery_Button22.Name = "delivery_Button22"
        Me.delivery_Button22.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button22.TabIndex = 43
        Me.delivery_Button22.Text = "Z"
        Me.delivery_Button23.Location = New System.Drawing.Point(140, 375)
        Me.delivery_Button23.Name = "delivery_Button23"
        Me.delivery_Button23.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button23.TabIndex = 44
        Me.delivery_Button23.Text = "X"
        Me.delivery_Button24.Location = New System.Drawing.Point(200, 375)
        Me.delivery_Button24.Name = "delivery_Button24"
        Me.delivery_Button24.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button24.TabIndex = 45
        Me.delivery_Button24.Text = "C"
        Me.delivery_Button25.Location = New System.Drawing.Point(260, 375)
        Me.delivery_Button25.Name = "delivery_Button25"
        Me.delivery_Button25.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button25.TabIndex = 46
        Me.delivery_Button25.Text = "V"
        Me.delivery_Button26.Location = New System.Drawing.Point(320, 375)
        Me.delivery_Button26.Name = "delivery_Button26"
        Me.delivery_Button26.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button26.TabIndex = 47
        Me.delivery_Button26.Text = "B"
        Me.delivery_Button27.Location = New System.Drawing.Point(380, 375)
        Me.delivery_Button27.Name = "delivery_Button27"
        Me.delivery_Button27.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button27.TabIndex = 48
        Me.delivery_Button27.Text = "N"
        Me.delivery_Button28.Location = New System.Drawing.Point(440, 375)
        Me.delivery_Button28.Name = "delivery_Button28"
        Me.delivery_Button28.Size = New System.Drawing.Size(58, 45)
        Me.delivery_Button28.TabIndex = 49
        Me.delivery_Button28.Text = "M"
        Me.delivery_Button1.Location = New System.Drawing.Point(170, 425)
        Me.delivery_Button1.Name = "delivery_Button1"
        Me.delivery_Button1.Size = New System.Drawing.Size(300, 45)
        Me.delivery_Button1.TabIndex = 50
        Me.delivery_Button1.Text = "SPACE"
        Me.delivery_Button41.Location = New System.Drawing.Point(500, 375)
        Me.delivery_Button41.Name = "delivery_Button41"
        Me.delivery_Button41.Size = New System.Drawing.Size(118, 45)
        Me.delivery_Button41.TabIndex = 51
        Me.delivery_Button41.Text = "&Backspace"
        Me.Button105.Location = New System.Drawing.Point(20, 485)
        Me.Button105.Name = "Button105"
        Me.Button105.Size = New System.Drawing.Size(380, 60)
        Me.Button105.TabIndex = 52
        Me.Button105.Text = "OK"
        Me.Button104.Location = New System.Drawing.Point(416, 485)
        Me.Button104.Name = "Button104"
        Me.Button104.Size = New System.Drawing.Size(380, 60)
        Me.Button104.TabIndex = 53
        Me.Button104.Text = "Cancel"
        Me.lblSelect.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.lblSelect.Location = New System.Drawing.Point(10, 10)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.Size = New System.Drawing.Size(660, 30)
        Me.lblSelect.TabIndex = 0
        Me.x_btn_pro_1.Location = New System.Drawing.Point(10, 45)
        Me.x_btn_pro_1.Name = "x_btn_pro_1"
        Me.x_btn_pro_1.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_1.TabIndex = 1
        Me.x_btn_pro_2.Location = New System.Drawing.Point(142, 45)
        Me.x_btn_pro_2.Name = "x_btn_pro_2"
        Me.x_btn_pro_2.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_2.TabIndex = 2
        Me.x_btn_pro_3.Location = New System.Drawing.Point(274, 45)
        Me.x_btn_pro_3.Name = "x_btn_pro_3"
        Me.x_btn_pro_3.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_3.TabIndex = 3
        Me.x_btn_pro_4.Location = New System.Drawing.Point(406, 45)
        Me.x_btn_pro_4.Name = "x_btn_pro_4"
        Me.x_btn_pro_4.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_4.TabIndex = 4
        Me.x_btn_pro_5.Location = New System.Drawing.Point(538, 45)
        Me.x_btn_pro_5.Name = "x_btn_pro_5"
        Me.x_btn_pro_5.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_5.TabIndex = 5
        Me.x_btn_pro_6.Location = New System.Drawing.Point(10, 120)
        Me.x_btn_pro_6.Name = "x_btn_pro_6"
        Me.x_btn_pro_6.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_6.TabIndex = 6
        Me.x_btn_pro_7.Location = New System.Drawing.Point(142, 120)
        Me.x_btn_pro_7.Name = "x_btn_pro_7"
        Me.x_btn_pro_7.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_7.TabIndex = 7
        Me.x_btn_pro_8.Location = New System.Drawing.Point(274, 120)
        Me.x_btn_pro_8.Name = "x_btn_pro_8"
        Me.x_btn_pro_8.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_8.TabIndex = 8
        Me.x_btn_pro_9.Location = New System.Drawing.Point(406, 120)
        Me.x_btn_pro_9.Name = "x_btn_pro_9"
        Me.x_btn_pro_9.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_9.TabIndex = 9
        Me.x_btn_pro_10.Location = New System.Drawing.Point(538, 120)
        Me.x_btn_pro_10.Name = "x_btn_pro_10"
        Me.x_btn_pro_10.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_10.TabIndex = 10
        Me.x_btn_pro_11.Location = New System.Drawing.Point(10, 195)
        Me.x_btn_pro_11.Name = "x_btn_pro_11"
        Me.x_btn_pro_11.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_11.TabIndex = 11
        Me.x_btn_pro_12.Location = New System.Drawing.Point(142, 195)
        Me.x_btn_pro_12.Name = "x_btn_pro_12"
        Me.x_btn_pro_12.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_12.TabIndex = 12
        Me.x_btn_pro_13.Location = New System.Drawing.Point(274, 195)
        Me.x_btn_pro_13.Name = "x_btn_pro_13"
        Me.x_btn_pro_13.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_13.TabIndex = 13
        Me.x_btn_pro_14.Location = New System.Drawing.Point(406, 195)
        Me.x_btn_pro_14.Name = "x_btn_pro_14"
        Me.x_btn_pro_14.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_14.TabIndex = 14
        Me.x_btn_pro_15.Location = New System.Drawing.Point(538, 195)
        Me.x_btn_pro_15.Name = "x_btn_pro_15"
        Me.x_btn_pro_15.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_15.TabIndex = 15
        Me.x_btn_pro_16.Location = New System.Drawing.Point(10, 270)
        Me.x_btn_pro_16.Name = "x_btn_pro_16"
        Me.x_btn_pro_16.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_16.TabIndex = 16
        Me.x_btn_pro_17.Location = New System.Drawing.Point(142, 270)
        Me.x_btn_pro_17.Name = "x_btn_pro_17"
        Me.x_btn_pro_17.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_17.TabIndex = 17
        Me.x_btn_pro_18.Location = New System.Drawing.Point(274, 270)
        Me.x_btn_pro_18.Name = "x_btn_pro_18"
        Me.x_btn_pro_18.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_18.TabIndex = 18
        Me.x_btn_pro_19.Location = New System.Drawing.Point(406, 270)
        Me.x_btn_pro_19.Name = "x_btn_pro_19"
        Me.x_btn_pro_19.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_19.TabIndex = 19
        Me.x_btn_pro_20.Location = New System.Drawing.Point(538, 270)
        Me.x_btn_pro_20.Name = "x_btn_pro_20"
        Me.x_btn_pro_20.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_20.TabIndex = 20
        Me.x_btn_pro_21.Location = New System.Drawing.Point(10, 345)
        Me.x_btn_pro_21.Name = "x_btn_pro_21"
        Me.x_btn_pro_21.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_21.TabIndex = 21
        Me.x_btn_pro_22.Location = New System.Drawing.Point(142, 345)
        Me.x_btn_pro_22.Name = "x_btn_pro_22"
        Me.x_btn_pro_22.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_22.TabIndex = 22
        Me.x_btn_pro_23.Location = New System.Drawing.Point(274, 345)
        Me.x_btn_pro_23.Name = "x_btn_pro_23"
        Me.x_btn_pro_23.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_23.TabIndex = 23
        Me.x_btn_pro_24.Location = New System.Drawing.Point(406, 345)
        Me.x_btn_pro_24.Name = "x_btn_pro_24"
        Me.x_btn_pro_24.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_24.TabIndex = 24
        Me.x_btn_pro_25.Location = New System.Drawing.Point(538, 345)
        Me.x_btn_pro_25.Name = "x_btn_pro_25"
        Me.x_btn_pro_25.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_25.TabIndex = 25
        Me.x_btn_pro_26.Location = New System.Drawing.Point(10, 420)
        Me.x_btn_pro_26.Name = "x_btn_pro_26"
        Me.x_btn_pro_26.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_26.TabIndex = 26
        Me.x_btn_pro_27.Location = New System.Drawing.Point(142, 420)
        Me.x_btn_pro_27.Name = "x_btn_pro_27"
        Me.x_btn_pro_27.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_27.TabIndex = 27
        Me.x_btn_pro_28.Location = New System.Drawing.Point(274, 420)
        Me.x_btn_pro_28.Name = "x_btn_pro_28"
        Me.x_btn_pro_28.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_28.TabIndex = 28
        Me.x_btn_pro_29.Location = New System.Drawing.Point(406, 420)
        Me.x_btn_pro_29.Name = "x_btn_pro_29"
        Me.x_btn_pro_29.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_29.TabIndex = 29
        Me.x_btn_pro_30.Location = New System.Drawing.Point(538, 420)
        Me.x_btn_pro_30.Name = "x_btn_pro_30"
        Me.x_btn_pro_30.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_30.TabIndex = 30
        Me.x_btn_pro_31.Location = New System.Drawing.Point(10, 495)
        Me.x_btn_pro_31.Name = "x_btn_pro_31"
        Me.x_btn_pro_31.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_31.TabIndex = 31
        Me.x_btn_pro_32.Location = New System.Drawing.Point(142, 495)
        Me.x_btn_pro_32.Name = "x_btn_pro_32"
        Me.x_btn_pro_32.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_32.TabIndex = 32
        Me.x_btn_pro_33.Location = New System.Drawing.Point(274, 495)
        Me.x_btn_pro_33.Name = "x_btn_pro_33"
        Me.x_btn_pro_33.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_33.TabIndex = 33
        Me.x_btn_pro_34.Location = New System.Drawing.Point(406, 495)
        Me.x_btn_pro_34.Name = "x_btn_pro_34"
        Me.x_btn_pro_34.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_34.TabIndex = 34
        Me.x_btn_pro_35.Location = New System.Drawing.Point(538, 495)
        Me.x_btn_pro_35.Name = "x_btn_pro_35"
        Me.x_btn_pro_35.Size = New System.Drawing.Size(128, 70)
        Me.x_btn_pro_35.TabIndex = 35
        Me.lblProduct.Location = New System.Drawing.Point(680, 10)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(240, 60)
        Me.lblProduct.TabIndex = 36
        Me.lblOriginal.Location = New System.Drawing.Point(680, 75)
        Me.lblOriginal.Name = "lblOriginal"
        Me.lblOriginal.Size = New System.Drawing.Size(240, 25)
        Me.lblOriginal.TabIndex = 37
        Me.lblOriginal.Text = "$0.00"
        Me.lblExtras.Location = New System.Drawing.Point(680, 105)
        Me.lblExtras.Name = "lblExtras"
        Me.lblExtras.Size = New System.Drawing.Size(240, 150)
        Me.lblExtras.TabIndex = 38
        Me.lblExtraCharges.Location = New System.Drawing.Point(680, 260)
        Me.lblExtraCharges.Name = "lblExtraCharges"
        Me.lblExtraCharges.Size = New System.Drawing.Size(240, 25)
        Me.lblExtraCharges.TabIndex = 39
        Me.lblExtraCharges.Text = "$0.00"
        Me.lblInnerTotal.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.lblInnerTotal.Location = New System.Drawing.Point(680, 290)
        Me.lblInnerTotal.Name = "lblInnerTotal"
        Me.lblInnerTotal.Size = New System.Drawing.Size(240, 35)
        Me.lblInnerTotal.TabIndex = 40
        Me.lblInnerTotal.Text = "$0.00"
        Me.btnPopupBack.Location = New System.Drawing.Point(680, 335)
        Me.btnPopupBack.Name = "btnPopupBack"
        Me.btnPopupBack.Size = New System.Drawing.Size(117, 60)
        Me.btnPopupBack.TabIndex = 41
        Me.btnPopupBack.Text = "Back"
        Me.btnRestart.Location = New System.Drawing.Point(803, 335)
        Me.btnRestart.Name = "btnRestart"
        Me.btnRestart.Size = New System.Drawing.Size(117, 60)
        Me.btnRestart.TabIndex = 42
        Me.btnRestart.Text = "Restart"
        Me.btnSkip.Location = New System.Drawing.Point(680, 400)
        Me.btnSkip.Name = "btnSkip"
        Me.btnSkip.Size = New System.Drawing.Size(117, 60)
        Me.btnSkip.TabIndex = 43
        Me.btnSkip.Text = "Skip"
        Me.btnSkipAll.Location = New System.Drawing.Point(803, 400)
        Me.btnSkipAll.Name = "btnSkipAll"
        Me.btnSkipAll.Size = New System.Drawing.Size(117, 60)
        Me.btnSkipAll.TabIndex = 44
        Me.btnSkipAll.Text = "Skip All"
        Me.tbl101.Location = New System.Drawing.Point(10, 10)
        Me.tbl101.Name = "tbl101"
        Me.tbl101.Size = New System.Drawing.Size(60, 49)
        Me.tbl101.TabIndex = 0
        Me.tbl101.Text = "101"
        Me.tbl102.Location = New System.Drawing.Point(82, 10)
        Me.tbl102.Name = "tbl102"
        Me.tbl102.Size = New System.Drawing.Size(60, 49)
        Me.tbl102.TabIndex = 1
        Me.tbl102.Text = "102"
        Me.tbl103.Location = New System.Drawing.Point(154, 10)
        Me.tbl103.Name = "tbl103"
        Me.tbl103.Size = New System.Drawing.Size(60, 49)
        Me.tbl103.TabIndex = 2
        Me.tbl103.Text = "103"
        Me.tbl104.Location = New System.Drawing.Point(226, 10)
        Me.tbl104.Name = "tbl104"
        Me.tbl104.Size = New System.Drawing.Size(60, 49)
        Me.tbl104.TabIndex = 3
        Me.tbl104.Text = "104"
        Me.tbl105.Location = New System.Drawing.Point(298, 10)
        Me.tbl105.Name = "tbl105"
        Me.tbl105.Size = New System.Drawing.Size(60, 49)
        Me.tbl105.TabIndex = 4
        Me.tbl105.Text = "105"
        Me.tbl106.Location = New System.Drawing.Point(370, 10)
        Me.tbl106.Name = "tbl106"
        Me.tbl106.Size = New System.Drawing.Size(60, 49)
        Me.tbl106.TabIndex = 5
        Me.tbl106.Text = "106"
        Me.tbl107.Location = New System.Drawing.Point(442, 10)
        Me.tbl107.Name = "tbl107"
        Me.tbl107.Size = New System.Drawing.Size(60, 49)
        Me.tbl107.TabIndex = 6
        Me.tbl107.Text = "107"
        Me.tbl108.Location = New System.Drawing.Point(514, 10)
        Me.tbl108.Name = "tbl108"
        Me.tbl108.Size = New System.Drawing.Size(60, 49)
        Me.tbl108.TabIndex = 7
        Me.tbl108.Text = "108"
        Me.tbl109.Location = New System.Drawing.Point(10, 70)
        Me.tbl109.Name = "tbl109"
        Me.tbl109.Size = New System.Drawing.Size(60, 49)
        Me.tbl109.TabIndex = 8
        Me.tbl109.Text = "109"
        Me.tbl110.Location = New System.Drawing.Point(82, 70)
        Me.tbl110.Name = "tbl110"
        Me.tbl110.Size = New System.Drawing.Size(60, 49)
        Me.tbl110.TabIndex = 9
        Me.tbl110.Text = "110"
        Me.tbl111.Location = New System.Drawing.Point(154, 70)
        Me.tbl111.Name = "tbl111"
        Me.tbl111.Size = New System.Drawing.Size(60, 49)
        Me.tbl111.TabIndex = 10
        Me.tbl111.Text = "111"
        Me.tbl112.Location = New System.Drawing.Point(226, 70)
        Me.tbl112.Name = "tbl112"
        Me.tbl112.Size = New System.Drawing.Size(60, 49)
        Me.tbl112.TabIndex = 11
        Me.tbl112.Text = "112"
        Me.tbl113.Location = New System.Drawing.Point(298, 70)
        Me.tbl113.Name = "tbl113"
        Me.tbl113.Size = New System.Drawing.Size(60, 49)
        Me.tbl113.TabIndex = 12
        Me.tbl113.Text = "113"
        Me.tbl114.Location = New System.Drawing.Point(370, 70)
        Me.tbl114.Name = "tbl114"
        Me.tbl114.Size = New System.Drawing.Size(60, 49)
        Me.tbl114.TabIndex = 13
        Me.tbl114.Text = "114"
        Me.tbl115.Location = New System.Drawing.Point(442, 70)
        Me.tbl115.Name = "tbl115"
        Me.tbl115.Size = New System.Drawing.Size(60, 49)
        Me.tbl115.TabIndex = 14
        Me.tbl115.Text = "115"
        Me.tbl116.Location = New System.Drawing.Point(514, 70)
        Me.tbl116.Name = "tbl116"
        Me.tbl116.Size = New System.Drawing.Size(60, 49)
        Me.tbl116.TabIndex = 15
        Me.tbl116.Text = "116"
        Me.tbl117.Location = New System.Drawing.Point(10, 130)
        Me.tbl117.Name = "tbl117"
        Me.tbl117.Size = New System.Drawing.Size(60, 49)
        Me.tbl117.TabIndex = 16
        Me.tbl117.Text = "117"
        Me.tbl118.Location = New System.Drawing.Point(82, 130)
        Me.tbl118.Name = "tbl118"
        Me.tbl118.Size = New System.Drawing.Size(60, 49)
        Me.tbl118.TabIndex = 17
        Me.tbl118.Text = "118"
        Me.tbl119.Location = New System.Drawing.Point(154, 130)
        Me.tbl119.Name = "tbl119"
        Me.tbl119.Size = New System.Drawing.Size(60, 49)
        Me.tbl119.TabIndex = 18
        Me.tbl119.Text = "119"
        Me.tbl120.Location = New System.Drawing.Point(226, 130)
        Me.tbl120.Name = "tbl120"
        Me.tbl120.Size = New System.Drawing.Size(60, 49)
        Me.tbl120.TabIndex = 19
        Me.tbl120.Text = "120"
        Me.tbl121.Location = New System.Drawing.Point(298, 130)
        Me.tbl121.Name = "tbl121"
        Me.tbl121.Size = New System.Drawing.Size(60, 49)
        Me.tbl121.TabIndex = 20
        Me.tbl121.Text = "121"
        Me.tbl122.Location = New System.Drawing.Point(370, 130)
        Me.tbl122.Name = "tbl122"
        Me.tbl122.Size = New System.Drawing.Size(60, 49)
        Me.tbl122.TabIndex = 21
        Me.tbl122.Text = "122"
        Me.tbl123.Location = New System.Drawing.Point(442, 130)
        Me.tbl123.Name = "tbl123"
        Me.tbl123.Size = New System.Drawing.Size(60, 49)
        Me.tbl123.TabIndex = 22
        Me.tbl123.Text = "123"
        Me.tbl124.Location = New System.Drawing.Point(514, 130)
        Me.tbl124.Name = "tbl124"
        Me.tbl124.Size = New System.Drawing.Size(60, 49)
        Me.tbl124.TabIndex = 23
        Me.tbl124.Text = "124"
        Me.tbl125.Location = New System.Drawing.Point(10, 190)
        Me.tbl125.Name = "tbl125"
        Me.tbl125.Size = New System.Drawing.Size(60, 49)
        Me.tbl125.TabIndex = 24
        Me.tbl125.Text = "125"
        Me.tbl126.Location = New System.Drawing.Point(82, 190)
        Me.tbl126.Name = "tbl126"
        Me.tbl126.Size = New System.Drawing.Size(60, 49)
        Me.tbl126.TabIndex = 25
        Me.tbl126.Text = "126"
        Me.tbl127.Location = New System.Drawing.Point(154, 190)
        Me.tbl127.Name = "tbl127"
        Me.tbl127.Size = New System.Drawing.Size(60, 49)
        Me.tbl127.TabIndex = 26
        Me.tbl127.Text = "127"
        Me.tbl128.Location = New System.Drawing.Point(226, 190)
        Me.tbl128.Name = "tbl128"
        Me.tbl128.Size = New System.Drawing.Size(60, 49)
        Me.tbl128.TabIndex = 27
        Me.tbl128.Text = "128"
        Me.tbl129.Location = New System.Drawing.Point(298, 190)
        Me.tbl129.Name = "tbl129"
        Me.tbl129.Size = New System.Drawing.Size(60, 49)
        Me.tbl129.TabIndex = 28
        Me.tbl129.Text = "129"
        Me.tbl130.Location = New System.Drawing.Point(370, 190)
        Me.tbl130.Name = "tbl130"
        Me.tbl130.Size = New System.Drawing.Size(60, 49)
        Me.tbl130.TabIndex = 29
        Me.tbl130.Text = "130"
        Me.tbl131.Location = New System.Drawing.Point(442, 190)
        Me.tbl131.Name = "tbl131"
        Me.tbl131.Size = New System.Drawing.Size(60, 49)
        Me.tbl131.TabIndex = 30
        Me.tbl131.Text = "131"
        Me.tbl132.Location = New System.Drawing.Point(514, 190)
        Me.tbl132.Name = "tbl132"
        Me.tbl132.Size = New System.Drawing.Size(60, 49)
        Me.tbl132.TabIndex = 31
        Me.tbl132.Text = "132"
        Me.tbl133.Location = New System.Drawing.Point(10, 250)
        Me.tbl133.Name = "tbl133"
        Me.tbl133.Size = New System.Drawing.Size(60, 49)
        Me.tbl133.TabIndex = 32
        Me.tbl133.Text = "133"
        Me.tbl134.Location = New System.Drawing.Point(82, 250)
        Me.tbl134.Name = "tbl134"
        Me.tbl134.Size = New System.Drawing.Size(60, 49)
        Me.tbl134.TabIndex = 33
        Me.tbl134.Text = "134"
        Me.tbl135.Location = New System.Drawing.Point(154, 250)
        Me.tbl135.Name = "tbl135"
        Me.tbl135.Size = New System.Drawing.Size(60, 49)
        Me.tbl135.TabIndex = 34
        Me.tbl135.Text = "135"
        Me.tbl136.Location = New System.Drawing.Point(226, 250)
        Me.tbl136.Name = "tbl136"
        Me.tbl136.Size = New System.Drawing.Size(60, 49)
        Me.tbl136.TabIndex = 35
        Me.tbl136.Text = "136"
        Me.tbl137.Location = New System.Drawing.Point(298, 250)
        Me.tbl137.Name = "tbl137"
        Me.tbl137.Size = New System.Drawing.Size(60, 49)
        Me.tbl137.TabIndex = 36
        Me.tbl137.Text = "137"
        Me.tbl138.Location = New System.Drawing.Point(370, 250)
        Me.tbl138.Name = "tbl138"
        Me.tbl138.Size = New System.Drawing.Size(60, 49)
        Me.tbl138.TabIndex = 37
        Me.tbl138.Text = "138"
        Me.tbl139.Location = New System.Drawing.Point(442, 250)
        Me.tbl139.Name = "tbl139"
        Me.tbl139.Size = New System.Drawing.Size(60, 49)
        Me.tbl139.TabIndex = 38
        Me.tbl139.Text = "139"
        Me.tbl140.Location = New System.Drawing.Point(514, 250)
        Me.tbl140.Name = "tbl140"
        Me.tbl140.Size = New System.Drawing.Size(60, 49)
        Me.tbl140.TabIndex = 39
        Me.tbl140.Text = "140"
        Me.tbl141.Location = New System.Drawing.Point(10, 310)
        Me.tbl141.Name = "tbl141"
        Me.tbl141.Size = New System.Drawing.Size(60, 49)
        Me.tbl141.TabIndex = 40
        Me.tbl141.Text = "141"
        Me.tbl142.Location = New System.Drawing.Point(82, 310)
        Me.tbl142.Name = "tbl142"
        Me.tbl142.Size = New System.Drawing.Size(60, 49)
        Me.tbl142.TabIndex = 41
        Me.tbl142.Text = "142"
        Me.tbl143.Location = New System.Drawing.Point(154, 310)
        Me.tbl143.Name = "tbl143"
        Me.tbl143.Size = New System.Drawing.Size(60, 49)
        Me.tbl143.TabIndex = 42
        Me.tbl143.Text = "143"
        Me.tbl144.Location = New System.Drawing.Point(226, 310)
        Me.tbl144.Name = "tbl144"
        Me.tbl144.Size = New System.Drawing.Size(60, 49)
        Me.tbl144.TabIndex = 43
        Me.tbl144.Text = "144"
        Me.tbl145.Location = New System.Drawing.Point(298, 310)
        Me.tbl145.Name = "tbl145"
        Me.tbl145.Size = New System.Drawing.Size(60, 49)
        Me.tbl145.TabIndex = 44
        Me.tbl145.Text = "145"
        Me.tbl146.Location = New System.Drawing.Point(370, 310)
        Me.tbl146.Name = "tbl146"
        Me.tbl146.Size = New System.Drawing.Size(60, 49)
        Me.tbl146.TabIndex = 45
        Me.tbl146.Text = "146"
        Me.tbl147.Location = New System.Drawing.Point(442, 310)
        Me.tbl147.Name = "tbl147"
        Me.tbl147.Size = New System.Drawing.Size(60, 49)
        Me.tbl147.TabIndex = 46
        Me.tbl147.Text = "147"
        Me.tbl148.Location = New System.Drawing.Point(514, 310)
        Me.tbl148.Name = "tbl148"
        Me.tbl148.Size = New System.Drawing.Size(60, 49)
        Me.tbl148.TabIndex = 47
        Me.tbl148.Text = "148"
        Me.tbl149.Location = New System.Drawing.Point(10, 370)
        Me.tbl149.Name = "tbl149"
        Me.tbl149.Size = New System.Drawing.Size(60, 49)
        Me.tbl149.TabIndex = 48
        Me.tbl149.Text = "149"
        Me.tbl150.Location = New System.Drawing.Point(82, 370)
        Me.tbl150.Name = "tbl150"
        Me.tbl150.Size = New System.Drawing.Size(60, 49)
        Me.tbl150.TabIndex = 49
        Me.tbl150.Text = "150"
        Me.tbl1.Location = New System.Drawing.Point(10, 10)
        Me.tbl1.Name = "tbl1"
        Me.tbl1.Size = New System.Drawing.Size(60, 49)
        Me.tbl1.TabIndex = 50
        Me.tbl1.Text = "1"
        Me.tbl2.Location = New System.Drawing.Point(82, 10)
        Me.tbl2.Name = "tbl2"
        Me.tbl2.Size = New System.Drawing.Size(60, 49)
        Me.tbl2.TabIndex = 51
        Me.tbl2.Text = "2"
        Me.tbl3.Location = New System.Drawing.Point(154, 10)
        Me.tbl3.Name = "tbl3"
        Me.tbl3.Size = New System.Drawing.Size(60, 49)
        Me.tbl3.TabIndex = 52
        Me.tbl3.Text = "3"
        Me.tbl4.Location = New System.Drawing.Point(226, 10)
        Me.tbl4.Name = "tbl4"
        Me.tbl4.Size = New System.Drawing.Size(60, 49)
        Me.tbl4.TabIndex = 53
        Me.tbl4.Text = "4"
        Me.tbl5.Location = New System.Drawing.Point(298, 10)
        Me.tbl5.Name = "tbl5"
        Me.tbl5.Size = New System.Drawing.Size(60, 49)
        Me.tbl5.TabIndex = 54
        Me.tbl5.Text = "5"
        Me.tbl6.Location = New System.Drawing.Point(370, 10)
        Me.tbl6.Name = "tbl6"
        Me.tbl6.Size = New System.Drawing.Size(60, 49)
        Me.tbl6.TabIndex = 55
        Me.tbl6.Text = "6"
        Me.tbl7.Location = New System.Drawing.Point(442, 10)
        Me.tbl7.Name = "tbl7"
        Me.tbl7.Size = New System.Drawing.Size(60, 49)
        Me.tbl7.TabIndex = 56
        Me.tbl7.Text = "7"
        Me.tbl8.Location = New System.Drawing.Point(514, 10)
        Me.tbl8.Name = "tbl8"
        Me.tbl8.Size = New System.Drawing.Size(60, 49)
        Me.tbl8.TabIndex = 57
        Me.tbl8.Text = "8"
        Me.tbl9.Location = New System.Drawing.Point(10, 70)
        Me.tbl9.Name = "tbl9"
        Me.tbl9.Size = New System.Drawing.Size(60, 49)
        Me.tbl9.TabIndex = 58
        Me.tbl9.Text = "9"
        Me.tbl10.Location = New System.Drawing.Point(82, 70)
        Me.tbl10.Name = "tbl10"
        Me.tbl10.Size = New System.Drawing.Size(60, 49)
        Me.tbl10.TabIndex = 59
        Me.tbl10.Text = "10"
        Me.tbl11.Location = New System.Drawing.Point(154, 70)
        Me.tbl11.Name = "tbl11"
        Me.tbl11.Size = New System.Drawing.Size(60, 49)
        Me.tbl11.TabIndex = 60
        Me.tbl11.Text = "11"
        Me.tbl12.Location = New System.Drawing.Point(226, 70)
        Me.tbl12.Name = "tbl12"
        Me.tbl12.Size = New System.Drawing.Size(60, 49)
        Me.tbl12.TabIndex = 61
        Me.tbl12.Text = "12"
        Me.tbl13.Location = New System.Drawing.Point(298, 70)
        Me.tbl13.Name = "tbl13"
        Me.tbl13.Size = New System.Drawing.Size(60, 49)
        Me.tbl13.TabIndex = 62
        Me.tbl13.Text = "13"
        Me.tbl14.Location = New System.Drawing.Point(370, 70)
        Me.tbl14.Name = "tbl14"
        Me.tbl14.Size = New System.Drawing.Size(60, 49)
        Me.tbl14.TabIndex = 63
        Me.tbl14.Text = "14"
        Me.tbl15.Location = New System.Drawing.Point(442, 70)
        Me.tbl15.Name = "tbl15"
        Me.tbl15.Size = New System.Drawing.Size(60, 49)
        Me.tbl15.TabIndex = 64
        Me.tbl15.Text = "15"
        Me.tbl16.Location = New System.Drawing.Point(514, 70)
        Me.tbl16.Name = "tbl16"
        Me.tbl16.Size = New System.Drawing.Size(60, 49)
        Me.tbl16.TabIndex = 65
        Me.tbl16.Text = "16"
        Me.tbl17.Location = New System.Drawing.Point(10, 130)
        Me.tbl17.Name = "tbl17"
        Me.tbl17.Size = New System.Drawing.Size(60, 49)
        Me.tbl17.TabIndex = 66
        Me.tbl17.Text = "17"
        Me.tbl18.Location = New System.Drawing.Point(82, 130)
        Me.tbl18.Name = "tbl18"
        Me.tbl18.Size = New System.Drawing.Size(60, 49)
        Me.tbl18.TabIndex = 67
        Me.tbl18.Text = "18"
        Me.tbl19.Location = New System.Drawing.Point(154, 130)
        Me.tbl19.Name = "tbl19"
        Me.tbl19.Size = New System.Drawing.Size(60, 49)
        Me.tbl19.TabIndex = 68
        Me.tbl19.Text = "19"
        Me.tbl20.Location = New System.Drawing.Point(226, 130)
        Me.tbl20.Name = "tbl20"
        Me.tbl20.Size = New System.Drawing.Size(60, 49)
        Me.tbl20.TabIndex = 69
        Me.tbl20.Text = "20"
        Me.tbl21.Location = New System.Drawing.Point(298, 130)
        Me.tbl21.Name = "tbl21"
        Me.tbl21.Size = New System.Drawing.Size(60, 49)
        Me.tbl21.TabIndex = 70
        Me.tbl21.Text = "21"
        Me.tbl22.Location = New System.Drawing.Point(370, 130)
        Me.tbl22.Name = "tbl22"
        Me.tbl22.Size = New System.Drawing.Size(60, 49)
        Me.tbl22.TabIndex = 71
        Me.tbl22.Text = "22"
        Me.tbl23.Location = New System.Drawing.Point(442, 130)
        Me.tbl23.Name = "tbl23"
        Me.tbl23.Size = New System.Drawing.Size(60, 49)
        Me.tbl23.TabIndex = 72
        Me.tbl23.Text = "23"
        Me.tbl24.Location = New System.Drawing.Point(514, 130)
        Me.tbl24.Name = "tbl24"
        Me.tbl24.Size = New System.Drawing.Size(60, 49)
        Me.tbl24.TabIndex = 73
        Me.tbl24.Text = "24"
        Me.tbl25.Location = New System.Drawing.Point(10, 190)
        Me.tbl25.Name = "tbl25"
        Me.tbl25.Size = New System.Drawing.Size(60, 49)
        Me.tbl25.TabIndex = 74
        Me.tbl25.Text = "25"
        Me.tbl26.Location = New System.Drawing.Point(82, 190)
        Me.tbl26.Name = "tbl26"
        Me.tbl26.Size = New System.Drawing.Size(60, 49)
        Me.tbl26.TabIndex = 75
        Me.tbl26.Text = "26"
        Me.tbl27.Location = New System.Drawing.Point(154, 190)
        Me.tbl27.Name = "tbl27"
        Me.tbl27.Size = New System.Drawing.Size(60, 49)
        Me.tbl27.TabIndex = 76
        Me.tbl27.Text = "27"
        Me.tbl28.Location = New System.Drawing.Point(226, 190)
        Me.tbl28.Name = "tbl28"
        Me.tbl28.Size = New System.Drawing.Size(60, 49)
        Me.tbl28.TabIndex = 77
        Me.tbl28.Text = "28"
        Me.tbl29.Location = New System.Drawing.Point(298, 190)
        Me.tbl29.Name = "tbl29"
        Me.tbl29.Size = New System.Drawing.Size(60, 49)
        Me.tbl29.TabIndex = 78
        Me.tbl29.Text = "29"
        Me.tbl30.Location = New System.Drawing.Point(370, 190)
        Me.tbl30.Name = "tbl30"
        Me.tbl30.Size = New System.Drawing.Size(60, 49)
        Me.tbl30.TabIndex = 79
        Me.tbl30.Text = "30"
        Me.tbl31.Location = New System.Drawing.Point(442, 190)
        Me.tbl31.Name = "tbl31"
        Me.tbl31.Size = New System.Drawing.Size(60, 49)
        Me.tbl31.TabIndex = 80
        Me.tbl31.Text = "31"
        Me.tbl32.Location = New System.Drawing.Point(514, 190)
        Me.tbl32.Name = "tbl32"
        Me.tbl32.Size = New System.Drawing.Size(60, 49)
        Me.tbl32.TabIndex = 81
        Me.tbl32.Text = "32"
        Me.tbl33.Location = New System.Drawing.Point(10, 250)
        Me.tbl33.Name = "tbl33"
        Me.tbl33.Size = New System.Drawing.Size(60, 49)
        Me.tbl33.TabIndex = 82
        Me.tbl33.Text = "33"
        Me.tbl34.Location = New System.Drawing.Point(82, 250)
        Me.tbl34.Name = "tbl34"
        Me.tbl34.Size = New System.Drawing.Size(60, 49)
        Me.tbl34.TabIndex = 83
        Me.tbl34.Text = "34"
        Me.tbl35.Location = New System.Drawing.Point(154, 250)
        Me.tbl35.Name = "tbl35"
        Me.tbl35.Size = New System.Drawing.Size(60, 49)
        Me.tbl35.TabIndex = 84
        Me.tbl35.Text = "35"
        Me.tbl36.Location = New System.Drawing.Point(226, 250)
        Me.tbl36.Name = "tbl36"
        Me.tbl36.Size = New System.Drawing.Size(60, 49)
        Me.tbl36.TabIndex = 85
        Me.tbl36.Text = "36"
        Me.tbl37.Location = New System.Drawing.Point(298, 250)
        Me.tbl37.Name = "tbl37"
        Me.tbl37.Size = New System.Drawing.Size(60, 49)
        Me.tbl37.TabIndex = 86
        Me.tbl37.Text = "37"
        Me.tbl38.Location = New System.Drawing.Point(370, 250)
        Me.tbl38.Name = "tbl38"
        Me.tbl38.Size = New System.Drawing.Size(60, 49)
        Me.tbl38.TabIndex = 87
        Me.tbl38.Text = "38"
        Me.tbl39.Location = New System.Drawing.Point(442, 250)
        Me.tbl39.Name = "tbl39"
        Me.tbl39.Size = New System.Drawing.Size(60, 49)
        Me.tbl39.TabIndex = 88
        Me.tbl39.Text = "39"
        Me.tbl40.Location = New System.Drawing.Point(514, 250)
        Me.tbl40.Name = "tbl40"
        Me.tbl40.Size = New System.Drawing.Size(60, 49)
        Me.tbl40.TabIndex = 89
        Me.tbl40.Text = "40"
        Me.tbl41.Location = New System.Drawing.Point(10, 310)
        Me.tbl41.Name = "tbl41"
        Me.tbl41.Size = New System.Drawing.Size(60, 49)
        Me.tbl41.TabIndex = 90
        Me.tbl41.Text = "41"
        Me.tbl42.Location = New System.Drawing.Point(82, 310)
        Me.tbl42.Name = "tbl42"
        Me.tbl42.Size = New System.Drawing.Size(60, 49)
        Me.tbl42.TabIndex = 91
        Me.tbl42.Text = "42"
        Me.tbl43.Location = New System.Drawing.Point(154, 310)
        Me.tbl43.Name = "tbl43"
        Me.tbl43.Size = New System.Drawing.Size(60, 49)
        Me.tbl43.TabIndex = 92
        Me.tbl43.Text = "43"
        Me.tbl44.Location = New System.Drawing.Point(226, 310)
        Me.tbl44.Name = "tbl44"
        Me.tbl44.Size = New System.Drawing.Size(60, 49)
        Me.tbl44.TabIndex = 93
        Me.tbl44.Text = "44"
        Me.tbl45.Location = New System.Drawing.Point(298, 310)
        Me.tbl45.Name = "tbl45"
        Me.tbl45.Size = New System.Drawing.Size(60, 49)
        Me.tbl45.TabIndex = 94
        Me.tbl45.Text = "45"
        Me.tbl46.Location = New System.Drawing.Point(370, 310)
        Me.tbl46.Name = "tbl46"
        Me.tbl46.Size = New System.Drawing.Size(60, 49)
        Me.tbl46.TabIndex = 95
        Me.tbl46.Text = "46"
        Me.tbl47.Location = New System.Drawing.Point(442, 310)
        Me.tbl47.Name = "tbl47"
        Me.tbl47.Size = New System.Drawing.Size(60, 49)
        Me.tbl47.TabIndex = 96
        Me.tbl47.Text = "47"
        Me.tbl48.Location = New System.Drawing.Point(514, 310)
        Me.tbl48.Name = "tbl48"
        Me.tbl48.Size = New System.Drawing.Size(60, 49)
        Me.tbl48.TabIndex = 97
        Me.tbl48.Text = "48"
        Me.tbl49.Location = New System.Drawing.Point(10, 370)
        Me.tbl49.Name = "tbl49"
        Me.tbl49.Size = New System.Drawing.Size(60, 49)
        Me.tbl49.TabIndex = 98
        Me.tbl49.Text = "49"
        Me.tbl50.Location = New System.Drawing.Point(82, 370)
        Me.tbl50.Name = "tbl50"
        Me.tbl50.Size = New System.Drawing.Size(60, 49)
        Me.tbl50.TabIndex = 99
        Me.tbl50.Text = "50"
        Me.lnkAddReservation.Location = New System.Drawing.Point(600, 10)
        Me.lnkAddReservation.Name = "lnkAddReservation"
        Me.lnkAddReservation.Size = New System.Drawing.Size(180, 22)
        Me.lnkAddReservation.TabIndex = 100
        Me.lnkAddReservation.Text = "Add Reservation"
        Me.lnkSearchBookings.Location = New System.Drawing.Point(790, 10)
        Me.lnkSearchBookings.Name = "lnkSearchBookings"
        Me.lnkSearchBookings.Size = New System.Drawing.Size(180, 22)
        Me.lnkSearchBookings.TabIndex = 101
        Me.lnkSearchBookings.Text = "Search Bookings"
        Me.lnkUnprintedOrders.Location = New System.Drawing.Point(600, 370)
        Me.lnkUnprintedOrders.Name = "lnkUnprintedOrders"
        Me.lnkUnprintedOrders.Size = New System.Drawing.Size(180, 22)
        Me.lnkUnprintedOrders.TabIndex = 114
        Me.lnkUnprintedOrders.Text = "Unprinted Orders"
        Me.dgReservations.AllowUserToAddRows = False
        Me.dgReservations.AllowUserToDeleteRows = False
        Me.dgReservations.ColumnHeadersVisible = False
        Me.dgReservations.Location = New System.Drawing.Point(600, 35)
        Me.dgReservations.Name = "dgReservations"
        Me.dgReservations.ReadOnly = True
        Me.dgReservations.RowHeadersVisible = False
        Me.dgReservations.RowTemplate.Height = 30
        Me.dgReservations.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgReservations.Size = New System.Drawing.Size(370, 300)
        Me.dgReservations.TabIndex = 102
        Me.lblReservation1.Location = New System.Drawing.Point(600, 340)
        Me.lblReservation1.Name = "lblReservation1"
        Me.lblReservation1.Size = New System.Drawing.Size(120, 25)
        Me.lblReservation1.TabIndex = 103
        Me.lblReservation2.Location = New System.Drawing.Point(725, 340)
        Me.lblReservation2.Name = "lblReservation2"
        Me.lblReservation2.Size = New System.Drawing.Size(120, 25)
        Me.lblReservation2.TabIndex = 104
        Me.lblReservation3.Location = New System.Drawing.Point(850, 340)
        Me.lblReservation3.Name = "lblReservation3"
        Me.lblReservation3.Size = New System.Drawing.Size(120, 25)
        Me.lblReservation3.TabIndex = 105
        Me.btn1.Location = New System.Drawing.Point(10, 440)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(105, 50)
        Me.btn1.TabIndex = 106
        Me.btn1.Text = "Inside"
        Me.btn2.Location = New System.Drawing.Point(120, 440)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(105, 50)
        Me.btn2.TabIndex = 107
        Me.btn2.Text = "Outside"
        Me.btn3.Location = New System.Drawing.Point(230, 440)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(105, 50)
        Me.btn3.TabIndex = 108
        Me.btn3.Text = "Upstairs"
        Me.btn4.Location = New System.Drawing.Point(340, 440)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(105, 50)
        Me.btn4.TabIndex = 109
        Me.btn4.Text = "Downstairs"
        Me.btn5.Location = New System.Drawing.Point(450, 440)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(105, 50)
        Me.btn5.TabIndex = 110
        Me.btn5.Text = "Tabs"
        Me.btnGetTakeaway.Location = New System.Drawing.Point(600, 440)
        Me.btnGetTakeaway.Name = "btnGetTakeaway"
        Me.btnGetTakeaway.Size = New System.Drawing.Size(120, 50)
        Me.btnGetTakeaway.TabIndex = 111
        Me.btnGetTakeaway.Text = "New Takeaway"
        Me.btnPayTakeaway.Location = New System.Drawing.Point(725, 440)
        Me.btnPayTakeaway.Name = "btnPayTakeaway"
        Me.btnPayTakeaway.Size = New System.Drawing.Size(120, 50)
        Me.btnPayTakeaway.TabIndex = 112
        Me.btnPayTakeaway.Text = "Pay Takeaway"
        Me.btnRefresh.Location = New System.Drawing.Point(850, 440)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 50)
        Me.btnRefresh.TabIndex = 113
        Me.btnRefresh.Text = "Refresh"
        Me.lblTotal_2.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.lblTotal_2.Location = New System.Drawing.Point(5, 25)
        Me.lblTotal_2.Name = "lblTotal_2"
        Me.lblTotal_2.Size = New System.Drawing.Size(200, 45)
        Me.lblTotal_2.TabIndex = 0
        Me.lblTotal_2.Text = "$0.00"
        Me.btn_show_options.Location = New System.Drawing.Point(215, 5)
        Me.btn_show_options.Name = "btn_show_options"
        Me.btn_show_options.Size = New System.Drawing.Size(165, 90)
        Me.btn_show_options.TabIndex = 1
        Me.btn_show_options.Text = "&Open Till"
        Me.btn_show_pay.Location = New System.Drawing.Point(390, 5)
        Me.btn_show_pay.Name = "btn_show_pay"
        Me.btn_show_pay.Size = New System.Drawing.Size(165, 90)
        Me.btn_show_pay.TabIndex = 2
        Me.btn_show_pay.Text = "&Pay"
        Me.pnlGenius.Controls.Add(Me.btn_P1_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P2_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P3_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P4_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P5_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P6_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P7_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P8_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P9_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P10_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P11_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P12_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P13_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P14_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P15_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P16_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P17_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P18_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P19_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_P20_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_main_genius)
        Me.pnlGenius.Controls.Add(Me.btn_desserts_genius)
        Me.pnlGenius.Controls.Add(Me.btn_qty_1_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_qty_2_Genius)
        Me.pnlGenius.Controls.Add(Me.btn_qty_3_Genius)
        Me.pnlGenius.Controls.Add(Me.btnGeniusSave)
        Me.pnlGenius.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGenius.Location = New System.Drawing.Point(636, 98)
        Me.pnlGenius.Name = "pnlGenius"
        Me.pnlGenius.Size = New System.Drawing.Size(360, 165)
        Me.pnlGenius.TabIndex = 0
        Me.pnlGenius.Visible = False
        Me.btn_cat_1.ForeColor = System.Drawing.Color.White
        Me.btn_cat_1.Location = New System.Drawing.Point(133, 0)
        Me.btn_cat_1.Name = "btn_cat_1"
        Me.btn_cat_1.Size = New System.Drawing.Size(94, 50)
        Me.btn_cat_1.TabIndex = 1
        Me.btn_cat_2.ForeColor = System.Drawing.Color.White
        Me.btn_cat_2.Location = New System.Drawing.Point(229, 0)
        Me.btn_cat_2.Name = "btn_cat_2"
        Me.btn_cat_2.Size = New System.Drawing.Size(94, 50)
        Me.btn_cat_2.TabIndex = 2
        Me.btn_cat_3.ForeColor = System.Drawing.Color.White
        Me.btn_cat_3.Location = New System.Drawing.Point(325, 0)
        Me.btn_cat_3.Name = "btn_cat_3"
        Me.btn_cat_3.Size = New System.Drawing.Size(94, 50)
        Me.btn_cat_3.TabIndex = 3
        Me.btn_cat_4.ForeColor = System.Drawing.Color.White
        Me.btn_cat_4.Location = New System.Drawing.Point(421, 0)
        Me.btn_cat_4.Name = "btn_cat_4"
        Me.btn_cat_4.Size = New System.Drawing.Size(94, 50)
        Me.btn_cat_4.TabIndex = 4
        Me.btn_cat_5.ForeColor = System.Drawing.Color.White
        Me.btn_cat_5.Location = New System.Drawing.Point(517, 0)
        Me.btn_cat_5.Name = "btn_cat_5"
        Me.btn_cat_5.Size = New System.Drawing.Size(94, 50)
        Me.btn_cat_5.TabIndex = 5
        Me.btn_cat_6.ForeColor = System.Drawing.Color.White
        Me.btn_cat_6.Location = New System.Drawing.Point(613, 0)
        Me.btn_cat_6.Name = "btn_cat_6"
        Me.btn_cat_6.Size = New System.Drawing.Size(94, 50)
        Me.btn_cat_6.TabIndex = 6
        Me.btn_left_cat_1.ForeColor = System.Drawing.Color.White
        Me.btn_left_cat_1.Location = New System.Drawing.Point(0, 0)
        Me.btn_left_cat_1.Name = "btn_left_cat_1"
        Me.btn_left_cat_1.Size = New System.Drawing.Size(128, 50)
        Me.btn_left_cat_1.TabIndex = 7
        Me.btn_left_cat_2.ForeColor = System.Drawing.Color.White
        Me.btn_left_cat_2.Location = New System.Drawing.Point(0, 52)
        Me.btn_left_cat_2.Name = "btn_left_cat_2"
        Me.btn_left_cat_2.Size = New System.Drawing.Size(128, 50)
        Me.btn_left_cat_2.TabIndex = 8
        Me.btn_left_cat_3.ForeColor = System.Drawing.Color.White
        Me.btn_left_cat_3.Location = New System.Drawing.Point(0, 104)
        Me.btn_left_cat_3.Name = "btn_left_cat_3"
        Me.btn_left_cat_3.Size = New System.Drawing.Size(128, 50)
        Me.btn_left_cat_3.TabIndex = 9
        Me.btn_left_cat_4.ForeColor = System.Drawing.Color.White
        Me.btn_left_cat_4.Location = New System.Drawing.Point(0, 156)
        Me.btn_left_cat_4.Name = "btn_left_cat_4"
        Me.btn_left_cat_4.Size = New System.Drawing.Size(128, 50)
        Me.btn_left_cat_4.TabIndex = 10
        Me.btnBarcodeSearch.Location = New System.Drawing.Point(0, 212)
        Me.btnBarcodeSearch.Name = "btnBarcodeSearch"
        Me.btnBarcodeSearch.Size = New System.Drawing.Size(128, 60)
        Me.btnBarcodeSearch.TabIndex = 11
        Me.btnBarcodeSearch.Text = "Barcode Search"
        Me.btnAppend.Location = New System.Drawing.Point(0, 277)
        Me.btnAppend.Name = "btnAppend"
        Me.btnAppend.Size = New System.Drawing.Size(128, 60)
        Me.btnAppend.TabIndex = 12
        Me.btnAppend.Text = "Append"
        Me.btnAddDiscount.Location = New System.Drawing.Point(0, 342)
        Me.btnAddDiscount.Name = "btnAddDiscount"
        Me.btnAddDiscount.Size = New System.Drawing.Size(128, 60)
        Me.btnAddDiscount.TabIndex = 13
        Me.btnAddDiscount.Text = "Discount"
        Me.txtDiscount.Location = New System.Drawing.Point(0, 407)
        Me.txtDiscount.Name = "txtDiscount"
        Me.txtDiscount.ReadOnly = True
        Me.txtDiscount.Size = New System.Drawing.Size(128, 25)
        Me.txtDiscount.TabIndex = 14
        Me.txtDiscount.Text = "$0.00"
        Me.btn_pro_1.Location = New System.Drawing.Point(133, 55)
        Me.btn_pro_1.Name = "btn_pro_1"
        Me.btn_pro_1.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_1.TabIndex = 15
        Me.btn_pro_2.Location = New System.Drawing.Point(248, 55)
        Me.btn_pro_2.Name = "btn_pro_2"
        Me.btn_pro_2.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_2.TabIndex = 16
        Me.btn_pro_3.Location = New System.Drawing.Point(363, 55)
        Me.btn_pro_3.Name = "btn_pro_3"
        Me.btn_pro_3.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_3.TabIndex = 17
        Me.btn_pro_4.Location = New System.Drawing.Point(478, 55)
        Me.btn_pro_4.Name = "btn_pro_4"
        Me.btn_pro_4.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_4.TabIndex = 18
        Me.btn_pro_5.Location = New System.Drawing.Point(593, 55)
        Me.btn_pro_5.Name = "btn_pro_5"
        Me.btn_pro_5.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_5.TabIndex = 19
        Me.btn_pro_6.Location = New System.Drawing.Point(133, 127)
        Me.btn_pro_6.Name = "btn_pro_6"
        Me.btn_pro_6.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_6.TabIndex = 20
        Me.btn_pro_7.Location = New System.Drawing.Point(248, 127)
        Me.btn_pro_7.Name = "btn_pro_7"
        Me.btn_pro_7.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_7.TabIndex = 21
        Me.btn_pro_8.Location = New System.Drawing.Point(363, 127)
        Me.btn_pro_8.Name = "btn_pro_8"
        Me.btn_pro_8.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_8.TabIndex = 22
        Me.btn_pro_9.Location = New System.Drawing.Point(478, 127)
        Me.btn_pro_9.Name = "btn_pro_9"
        Me.btn_pro_9.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_9.TabIndex = 23
        Me.btn_pro_10.Location = New System.Drawing.Point(593, 127)
        Me.btn_pro_10.Name = "btn_pro_10"
        Me.btn_pro_10.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_10.TabIndex = 24
        Me.btn_pro_11.Location = New System.Drawing.Point(133, 199)
        Me.btn_pro_11.Name = "btn_pro_11"
        Me.btn_pro_11.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_11.TabIndex = 25
        Me.btn_pro_12.Location = New System.Drawing.Point(248, 199)
        Me.btn_pro_12.Name = "btn_pro_12"
        Me.btn_pro_12.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_12.TabIndex = 26
        Me.btn_pro_13.Location = New System.Drawing.Point(363, 199)
        Me.btn_pro_13.Name = "btn_pro_13"
        Me.btn_pro_13.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_13.TabIndex = 27
        Me.btn_pro_14.Location = New System.Drawing.Point(478, 199)
        Me.btn_pro_14.Name = "btn_pro_14"
        Me.btn_pro_14.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_14.TabIndex = 28
        Me.btn_pro_15.Location = New System.Drawing.Point(593, 199)
        Me.btn_pro_15.Name = "btn_pro_15"
        Me.btn_pro_15.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_15.TabIndex = 29
        Me.btn_pro_16.Location = New System.Drawing.Point(133, 271)
        Me.btn_pro_16.Name = "btn_pro_16"
        Me.btn_pro_16.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_16.TabIndex = 30
        Me.btn_pro_17.Location = New System.Drawing.Point(248, 271)
        Me.btn_pro_17.Name = "btn_pro_17"
        Me.btn_pro_17.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_17.TabIndex = 31
        Me.btn_pro_18.Location = New System.Drawing.Point(363, 271)
        Me.btn_pro_18.Name = "btn_pro_18"
        Me.btn_pro_18.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_18.TabIndex = 32
        Me.btn_pro_19.Location = New System.Drawing.Point(478, 271)
        Me.btn_pro_19.Name = "btn_pro_19"
        Me.btn_pro_19.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_19.TabIndex = 33
        Me.btn_pro_20.Location = New System.Drawing.Point(593, 271)
        Me.btn_pro_20.Name = "btn_pro_20"
        Me.btn_pro_20.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_20.TabIndex = 34
        Me.btn_pro_21.Location = New System.Drawing.Point(133, 343)
        Me.btn_pro_21.Name = "btn_pro_21"
        Me.btn_pro_21.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_21.TabIndex = 35
        Me.btn_pro_22.Location = New System.Drawing.Point(248, 343)
        Me.btn_pro_22.Name = "btn_pro_22"
        Me.btn_pro_22.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_22.TabIndex = 36
        Me.btn_pro_23.Location = New System.Drawing.Point(363, 343)
        Me.btn_pro_23.Name = "btn_pro_23"
        Me.btn_pro_23.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_23.TabIndex = 37
        Me.btn_pro_24.Location = New System.Drawing.Point(478, 343)
        Me.btn_pro_24.Name = "btn_pro_24"
        Me.btn_pro_24.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_24.TabIndex = 38
        Me.btn_pro_25.Location = New System.Drawing.Point(593, 343)
        Me.btn_pro_25.Name = "btn_pro_25"
        Me.btn_pro_25.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_25.TabIndex = 39
        Me.btn_pro_26.Location = New System.Drawing.Point(133, 415)
        Me.btn_pro_26.Name = "btn_pro_26"
        Me.btn_pro_26.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_26.TabIndex = 40
        Me.btn_pro_27.Location = New System.Drawing.Point(248, 415)
        Me.btn_pro_27.Name = "btn_pro_27"
        Me.btn_pro_27.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_27.TabIndex = 41
        Me.btn_pro_28.Location = New System.Drawing.Point(363, 415)
        Me.btn_pro_28.Name = "btn_pro_28"
        Me.btn_pro_28.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_28.TabIndex = 42
        Me.btn_pro_29.Location = New System.Drawing.Point(478, 415)
        Me.btn_pro_29.Name = "btn_pro_29"
        Me.btn_pro_29.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_29.TabIndex = 43
        Me.btn_pro_30.Location = New System.Drawing.Point(593, 415)
        Me.btn_pro_30.Name = "btn_pro_30"
        Me.btn_pro_30.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_30.TabIndex = 44
        Me.btn_pro_31.Location = New System.Drawing.Point(133, 487)
        Me.btn_pro_31.Name = "btn_pro_31"
        Me.btn_pro_31.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_31.TabIndex = 45
        Me.btn_pro_32.Location = New System.Drawing.Point(248, 487)
        Me.btn_pro_32.Name = "btn_pro_32"
        Me.btn_pro_32.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_32.TabIndex = 46
        Me.btn_pro_33.Location = New System.Drawing.Point(363, 487)
        Me.btn_pro_33.Name = "btn_pro_33"
        Me.btn_pro_33.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_33.TabIndex = 47
        Me.btn_pro_34.Location = New System.Drawing.Point(478, 487)
        Me.btn_pro_34.Name = "btn_pro_34"
        Me.btn_pro_34.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_34.TabIndex = 48
        Me.btn_pro_35.Location = New System.Drawing.Point(593, 487)
        Me.btn_pro_35.Name = "btn_pro_35"
        Me.btn_pro_35.Size = New System.Drawing.Size(114, 70)
        Me.btn_pro_35.TabIndex = 49
        Me.btnFirstPage.Location = New System.Drawing.Point(133, 563)
        Me.btnFirstPage.Name = "btnFirstPage"
        Me.btnFirstPage.Size = New System.Drawing.Size(114, 45)
        Me.btnFirstPage.TabIndex = 50
        Me.btnFirstPage.Text = "First Page"
        Me.btnNextPage.Location = New System.Drawing.Point(248, 563)
        Me.btnNextPage.Name = "btnNextPage"
        Me.btnNextPage.Size = New System.Drawing.Size(114, 45)
        Me.btnNextPage.TabIndex = 51
        Me.btnNextPage.Text = "Next Page"
        Me.btnDelivery.Location = New System.Drawing.Point(458, 563)
        Me.btnDelivery.Name = "btnDelivery"
        Me.btnDelivery.Size = New System.Drawing.Size(73, 45)
        Me.btnDelivery.TabIndex = 52
        Me.btnDelivery.Text = "Delivery"
        Me.btnMyCustomer.Location = New System.Drawing.Point(527, 563)
        Me.btnMyCustomer.Name = "btnMyCustomer"
        Me.btnMyCustomer.Size = New System.Drawing.Size(119, 45)
        Me.btnMyCustomer.TabIndex = 53
        Me.btnMyCustomer.Text = "Select Customer"
        Me.btnReprint.Location = New System.Drawing.Point(642, 563)
        Me.btnReprint.Name = "btnReprint"
        Me.btnReprint.Size = New System.Drawing.Size(69, 45)
        Me.btnReprint.TabIndex = 54
        Me.btnReprint.Text = "Reprint"
        Me.panelEmailTop.Controls.Add(Me.btnSelectTable)
        Me.panelEmailTop.Controls.Add(Me.lblDesc)
        Me.panelEmailTop.Location = New System.Drawing.Point(711, 0)
        Me.panelEmailTop.Name = "panelEmailTop"
        Me.panelEmailTop.Size = New System.Drawing.Size(289, 55)
        Me.panelEmailTop.TabIndex = 55
        Me.lblCartEmpty.Location = New System.Drawing.Point(724, 200)
        Me.lblCartEmpty.Name = "lblCartEmpty"
        Me.lblCartEmpty.Size = New System.Drawing.Size(260, 30)
        Me.lblCartEmpty.TabIndex = 56
        Me.lblCartEmpty.Text = "Cart is Empty!"
        Me.btn_delete_1.Location = New System.Drawing.Point(920, 57)
        Me.btn_delete_1.Name = "btn_delete_1"
        Me.btn_delete_1.Size = New System.Drawing.Size(30, 38)
        Me.btn_delete_1.TabIndex = 57
        Me.btn_delete_1.Text = "X"
        Me.btn_delete_1.Visible = False
        Me.btn_delete_2.Location = New System.Drawing.Point(920, 97)
        Me.btn_delete_2.Name = "btn_delete_2"
        Me.btn_delete_2.Size = New System.Drawing.Size(30, 38)
        Me.btn_delete_2.TabIndex = 58
        Me.btn_delete_2.Text = "X"
        Me.btn_delete_2.Visible = False
        Me.btn_delete_3.Location = New System.Drawing.Point(920, 137)
        Me.btn_delete_3.Name = "btn_delete_3"
        Me.btn_delete_3.Size = New System.Drawing.Size(30, 38)
        Me.btn_delete_3.TabIndex = 59
        Me.btn_delete_3.Text = "X"
        Me.btn_delete_3.Visible = False
        Me.btn_delete_4.Location = New System.Drawing.Point(920, 177)
        Me.btn_delete_4.Name = "btn_delete_4"
        Me.btn_delete_4.Size = New System.Drawing.Size(30, 38)
        Me.btn_delete_4.TabIndex = 60
        Me.btn_delete_4.Text = "X"
        Me.btn_delete_4.Visible = False
        Me.btn_delete_5.Location = New System.Drawing.Point(920, 217)
        Me.btn_delete_5.Name = "btn_delete_5"
        Me.btn_delete_5.Size = New System.Drawing.Size(30, 38)
        Me.btn_delete_5.TabIndex = 61
        Me.btn_delete_5.Text = "X"
        Me.btn_delete_5.Visible = False
        Me.btn_delete_6.Location = New System.Drawing.Point(920, 257)
        Me.btn_delete_6.Name = "btn_delete_6"
        Me.btn_delete_6.Size = New System.Drawing.Size(30, 38)
        Me.btn_delete_6.TabIndex = 62
        Me.btn_delete_6.Text = "X"
        Me.btn_delete_6.Visible = False
        Me.btn_delete_7.Location = New System.Drawing.Point(920, 297)
        Me.btn_delete_7.Name = "btn_delete_7"
        Me.btn_delete_7.Size = New System.Drawing.Size(30, 38)
        Me.btn_delete_7.TabIndex = 63
        Me.btn_delete_7.Text = "X"
        Me.btn_delete_7.Visible = False
        Me.btn_delete_8.Location = New System.Drawing.Point(920, 337)
        Me.btn_delete_8.Name = "btn_delete_8"
        Me.btn_delete_8.Size = New System.Drawing.Size(30, 38)
        Me.btn_delete_8.TabIndex = 64
        Me.btn_delete_8.Text = "X"
        Me.btn_delete_8.Visible = False
        Me.btn_delete_9.Location = New System.Drawing.Point(920, 132)
        Me.btn_delete_9.Name = "btn_delete_9"
        Me.btn_delete_9.Size = New System.Drawing.Size(30, 38)
        Me.btn_delete_9.TabIndex = 65
        Me.btn_delete_9.Text = "X"
        Me.btn_delete_9.Visible = False
        Me.btn_delete_10.Location = New System.Drawing.Point(920, 172)
        Me.btn_delete_10.Name = "btn_delete_10"
        Me.btn_delete_10.Size = New System.Drawing.Size(30, 38)
        Me.btn_delete_10.TabIndex = 66
        Me.btn_delete_10.Text = "X"
        Me.btn_delete_10.Visible = False
        Me.btn_delete_11.Location = New System.Drawing.Point(920, 212)
        Me.btn_delete_11.Name = "btn_delete_11"
        Me.btn_delete_11.Size = New System.Drawing.Size(30, 38)
        Me.btn_delete_11.TabIndex = 67
        Me.btn_delete_11.Text = "X"
        Me.btn_delete_11.Visible = False
        Me.btn_delete_12.Location = New System.Drawing.Point(920, 252)
        Me.btn_delete_12.Name = "btn_delete_12"
        Me.btn_delete_12.Size = New System.Drawing.Size(30, 38)
        Me.btn_delete_12.TabIndex = 68
        Me.btn_delete_12.Text = "X"
        Me.btn_delete_12.Visible = False
        Me.dgCart.AllowUserToAddRows = False
        Me.dgCart.AllowUserToDeleteRows = False
        Me.dgCart.ColumnHeadersVisible = False
        Me.dgCart.Location = New System.Drawing.Point(711, 57)
        Me.dgCart.Name = "dgCart"
        Me.dgCart.ReadOnly = True
        Me.dgCart.RowHeadersVisible = False
        Me.dgCart.RowTemplate.Height = 40
        Me.dgCart.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgCart.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCart.Size = New System.Drawing.Size(289, 360)
        Me.dgCart.TabIndex = 69
        Me.lblTot.Location = New System.Drawing.Point(721, 422)
        Me.lblTot.Name = "lblTot"
        Me.lblTot.Size = New System.Drawing.Size(70, 25)
        Me.lblTot.TabIndex = 70
        Me.lblTot.Text = "Total:"
        Me.lblTotal.Location = New System.Drawing.Point(795, 422)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(85, 25)
        Me.lblTotal.TabIndex = 71
        Me.lblTotal.Text = "$0.00"
        Me.lblLastOrder.Location = New System.Drawing.Point(884, 422)
        Me.lblLastOrder.Name = "lblLastOrder"
        Me.lblLastOrder.Size = New System.Drawing.Size(60, 25)
        Me.lblLastOrder.TabIndex = 72
        Me.lblLastOrder.Text = "Last:"
        Me.lblLastOrderTotal.Location = New System.Drawing.Point(945, 422)
        Me.lblLastOrderTotal.Name = "lblLastOrderTotal"
        Me.lblLastOrderTotal.Size = New System.Drawing.Size(55, 25)
        Me.lblLastOrderTotal.TabIndex = 73
        Me.btnDeleteItem.Location = New System.Drawing.Point(711, 450)
        Me.btnDeleteItem.Name = "btnDeleteItem"
        Me.btnDeleteItem.Size = New System.Drawing.Size(97, 50)
        Me.btnDeleteItem.TabIndex = 74
        Me.btnDeleteItem.Text = "Delete Item"
        Me.btnAppendTakeaway.Location = New System.Drawing.Point(807, 450)
        Me.btnAppendTakeaway.Name = "btnAppendTakeaway"
        Me.btnAppendTakeaway.Size = New System.Drawing.Size(100, 50)
        Me.btnAppendTakeaway.TabIndex = 75
        Me.btnAppendTakeaway.Text = "Append Takeaway"
        Me.btn_print_half_way.Location = New System.Drawing.Point(907, 450)
        Me.btn_print_half_way.Name = "btn_print_half_way"
        Me.btn_print_half_way.Size = New System.Drawing.Size(93, 50)
        Me.btn_print_half_way.TabIndex = 76
        Me.btn_print_half_way.Text = "Print Half Way"
        Me.btnSendThenPay.Location = New System.Drawing.Point(711, 505)
        Me.btnSendThenPay.Name = "btnSendThenPay"
        Me.btnSendThenPay.Size = New System.Drawing.Size(175, 60)
        Me.btnSendThenPay.TabIndex = 77
        Me.btnSendThenPay.Text = "Send then Pay"
        Me.btnSendThenPay.Visible = False
        Me.btnCash_2.Location = New System.Drawing.Point(711, 505)
        Me.btnCash_2.Name = "btnCash_2"
        Me.btnCash_2.Size = New System.Drawing.Size(108, 60)
        Me.btnCash_2.TabIndex = 78
        Me.btnCash_2.Text = "Cash"
        Me.btnEftpos_2.Location = New System.Drawing.Point(819, 505)
        Me.btnEftpos_2.Name = "btnEftpos_2"
        Me.btnEftpos_2.Size = New System.Drawing.Size(67, 60)
        Me.btnEftpos_2.TabIndex = 79
        Me.btnEftpos_2.Text = "Eftpos"
        Me.btnAccount_2.Location = New System.Drawing.Point(886, 505)
        Me.btnAccount_2.Name = "btnAccount_2"
        Me.btnAccount_2.Size = New System.Drawing.Size(114, 60)
        Me.btnAccount_2.TabIndex = 80
        Me.btnAccount_2.Text = "Pay Later"
        Me.btnShowFloor.Location = New System.Drawing.Point(0, 620)
        Me.btnShowFloor.Name = "btnShowFloor"
        Me.btnShowFloor.Size = New System.Drawing.Size(125, 45)
        Me.btnShowFloor.TabIndex = 81
        Me.btnShowFloor.Text = "Floor"
        Me.btnPayTake.Location = New System.Drawing.Point(130, 620)
        Me.btnPayTake.Name = "btnPayTake"
        Me.btnPayTake.Size = New System.Drawing.Size(45, 45)
        Me.btnPayTake.TabIndex = 82
        Me.btnPayTake.Text = "$"
        Me.btnClearSale.Location = New System.Drawing.Point(180, 623)
        Me.btnClearSale.Name = "btnClearSale"
        Me.btnClearSale.Size = New System.Drawing.Size(105, 38)
        Me.btnClearSale.TabIndex = 83
        Me.btnClearSale.Text = "Clear Sale"
        Me.btnSearchCustomersTable.Location = New System.Drawing.Point(290, 620)
        Me.btnSearchCustomersTable.Name = "btnSearchCustomersTable"
        Me.btnSearchCustomersTable.Size = New System.Drawing.Size(150, 45)
        Me.btnSearchCustomersTable.TabIndex = 84
        Me.btnSearchCustomersTable.Text = "Search Customers"
        Me.btnPreview.Location = New System.Drawing.Point(180, 670)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(105, 45)
        Me.btnPreview.TabIndex = 85
        Me.btnPreview.Text = "Kitchen Preview"
        Me.lblCustomersTable.Location = New System.Drawing.Point(290, 670)
        Me.lblCustomersTable.Name = "lblCustomersTable"
        Me.lblCustomersTable.Size = New System.Drawing.Size(150, 40)
        Me.lblCustomersTable.TabIndex = 86
        Me.printerStatus_Main.Image = Global.jalraTix.My.Resources.Resources.printerOffline
        Me.printerStatus_Main.Location = New System.Drawing.Point(0, 672)
        Me.printerStatus_Main.Name = "printerStatus_Main"
        Me.printerStatus_Main.Size = New System.Drawing.Size(24, 24)
        Me.printerStatus_Main.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.printerStatus_Main.TabIndex = 87
        Me.printerStatus_Main.Visible = False
        Me.printerName_Main.Location = New System.Drawing.Point(28, 675)
        Me.printerName_Main.Name = "printerName_Main"
        Me.printerName_Main.Size = New System.Drawing.Size(145, 20)
        Me.printerName_Main.TabIndex = 88
        Me.printerName_Main.Visible = False
        Me.printerLink_Main.Location = New System.Drawing.Point(28, 695)
        Me.printerLink_Main.Name = "printerLink_Main"
        Me.printerLink_Main.Size = New System.Drawing.Size(145, 20)
        Me.printerLink_Main.TabIndex = 89
        Me.printerLink_Main.Text = "View printers"
        Me.printerLink_Main.Visible = False
        Me.btn_P1_Genius.Location = New System.Drawing.Point(3, 3)
        Me.btn_P1_Genius.Name = "btn_P1_Genius"
        Me.btn_P1_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P1_Genius.TabIndex = 0
        Me.btn_P1_Genius.Text = "1"
        Me.btn_P2_Genius.Location = New System.Drawing.Point(38, 3)
        Me.btn_P2_Genius.Name = "btn_P2_Genius"
        Me.btn_P2_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P2_Genius.TabIndex = 1
        Me.btn_P2_Genius.Text = "2"
        Me.btn_P3_Genius.Location = New System.Drawing.Point(73, 3)
        Me.btn_P3_Genius.Name = "btn_P3_Genius"
        Me.btn_P3_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P3_Genius.TabIndex = 2
        Me.btn_P3_Genius.Text = "3"
        Me.btn_P4_Genius.Location = New System.Drawing.Point(108, 3)
        Me.btn_P4_Genius.Name = "btn_P4_Genius"
        Me.btn_P4_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P4_Genius.TabIndex = 3
        Me.btn_P4_Genius.Text = "4"
        Me.btn_P5_Genius.Location = New System.Drawing.Point(143, 3)
        Me.btn_P5_Genius.Name = "btn_P5_Genius"
        Me.btn_P5_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P5_Genius.TabIndex = 4
        Me.btn_P5_Genius.Text = "5"
        Me.btn_P6_Genius.Location = New System.Drawing.Point(178, 3)
        Me.btn_P6_Genius.Name = "btn_P6_Genius"
        Me.btn_P6_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P6_Genius.TabIndex = 5
        Me.btn_P6_Genius.Text = "6"
        Me.btn_P7_Genius.Location = New System.Drawing.Point(213, 3)
        Me.btn_P7_Genius.Name = "btn_P7_Genius"
        Me.btn_P7_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P7_Genius.TabIndex = 6
        Me.btn_P7_Genius.Text = "7"
        Me.btn_P8_Genius.Location = New System.Drawing.Point(248, 3)
        Me.btn_P8_Genius.Name = "btn_P8_Genius"
        Me.btn_P8_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P8_Genius.TabIndex = 7
        Me.btn_P8_Genius.Text = "8"
        Me.btn_P9_Genius.Location = New System.Drawing.Point(283, 3)
        Me.btn_P9_Genius.Name = "btn_P9_Genius"
        Me.btn_P9_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P9_Genius.TabIndex = 8
        Me.btn_P9_Genius.Text = "9"
        Me.btn_P10_Genius.Location = New System.Drawing.Point(318, 3)
        Me.btn_P10_Genius.Name = "btn_P10_Genius"
        Me.btn_P10_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P10_Genius.TabIndex = 9
        Me.btn_P10_Genius.Text = "10"
        Me.btn_P11_Genius.Location = New System.Drawing.Point(3, 40)
        Me.btn_P11_Genius.Name = "btn_P11_Genius"
        Me.btn_P11_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P11_Genius.TabIndex = 10
        Me.btn_P11_Genius.Text = "11"
        Me.btn_P12_Genius.Location = New System.Drawing.Point(38, 40)
        Me.btn_P12_Genius.Name = "btn_P12_Genius"
        Me.btn_P12_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P12_Genius.TabIndex = 11
        Me.btn_P12_Genius.Text = "12"
        Me.btn_P13_Genius.Location = New System.Drawing.Point(73, 40)
        Me.btn_P13_Genius.Name = "btn_P13_Genius"
        Me.btn_P13_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P13_Genius.TabIndex = 12
        Me.btn_P13_Genius.Text = "13"
        Me.btn_P14_Genius.Location = New System.Drawing.Point(108, 40)
        Me.btn_P14_Genius.Name = "btn_P14_Genius"
        Me.btn_P14_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P14_Genius.TabIndex = 13
        Me.btn_P14_Genius.Text = "14"
        Me.btn_P15_Genius.Location = New System.Drawing.Point(143, 40)
        Me.btn_P15_Genius.Name = "btn_P15_Genius"
        Me.btn_P15_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P15_Genius.TabIndex = 14
        Me.btn_P15_Genius.Text = "15"
        Me.btn_P16_Genius.Location = New System.Drawing.Point(178, 40)
        Me.btn_P16_Genius.Name = "btn_P16_Genius"
        Me.btn_P16_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P16_Genius.TabIndex = 15
        Me.btn_P16_Genius.Text = "16"
        Me.btn_P17_Genius.Location = New System.Drawing.Point(213, 40)
        Me.btn_P17_Genius.Name = "btn_P17_Genius"
        Me.btn_P17_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P17_Genius.TabIndex = 16
        Me.btn_P17_Genius.Text = "17"
        Me.btn_P18_Genius.Location = New System.Drawing.Point(248, 40)
        Me.btn_P18_Genius.Name = "btn_P18_Genius"
        Me.btn_P18_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P18_Genius.TabIndex = 17
        Me.btn_P18_Genius.Text = "18"
        Me.btn_P19_Genius.Location = New System.Drawing.Point(283, 40)
        Me.btn_P19_Genius.Name = "btn_P19_Genius"
        Me.btn_P19_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P19_Genius.TabIndex = 18
        Me.btn_P19_Genius.Text = "19"
        Me.btn_P20_Genius.Location = New System.Drawing.Point(318, 40)
        Me.btn_P20_Genius.Name = "btn_P20_Genius"
        Me.btn_P20_Genius.Size = New System.Drawing.Size(33, 34)
        Me.btn_P20_Genius.TabIndex = 19
        Me.btn_P20_Genius.Text = "20"
        Me.btn_main_genius.ForeColor = System.Drawing.Color.White
        Me.btn_main_genius.Location = New System.Drawing.Point(3, 80)
        Me.btn_main_genius.Name = "btn_main_genius"
        Me.btn_main_genius.Size = New System.Drawing.Size(78, 38)
        Me.btn_main_genius.TabIndex = 20
        Me.btn_main_genius.Text = "Main"
        Me.btn_desserts_genius.ForeColor = System.Drawing.Color.White
        Me.btn_desserts_genius.Location = New System.Drawing.Point(83, 80)
        Me.btn_desserts_genius.Name = "btn_desserts_genius"
        Me.btn_desserts_genius.Size = New System.Drawing.Size(78, 38)
        Me.btn_desserts_genius.TabIndex = 21
        Me.btn_desserts_genius.Text = "Dessert"
        Me.btn_qty_1_Genius.Location = New System.Drawing.Point(163, 80)
        Me.btn_qty_1_Genius.Name = "btn_qty_1_Genius"
        Me.btn_qty_1_Genius.Size = New System.Drawing.Size(43, 38)
        Me.btn_qty_1_Genius.TabIndex = 22
        Me.btn_qty_1_Genius.Text = "1"
        Me.btn_qty_2_Genius.Location = New System.Drawing.Point(208, 80)
        Me.btn_qty_2_Genius.Name = "btn_qty_2_Genius"
        Me.btn_qty_2_Genius.Size = New System.Drawing.Size(43, 38)
        Me.btn_qty_2_Genius.TabIndex = 23
        Me.btn_qty_2_Genius.Text = "2"
        Me.btn_qty_3_Genius.Location = New System.Drawing.Point(253, 80)
        Me.btn_qty_3_Genius.Name = "btn_qty_3_Genius"
        Me.btn_qty_3_Genius.Size = New System.Drawing.Size(43, 38)
        Me.btn_qty_3_Genius.TabIndex = 24
        Me.btn_qty_3_Genius.Text = "3"
        Me.btnGeniusSave.Location = New System.Drawing.Point(3, 122)
        Me.btnGeniusSave.Name = "btnGeniusSave"
        Me.btnGeniusSave.Size = New System.Drawing.Size(350, 38)
        Me.btnGeniusSave.TabIndex = 25
        Me.btnGeniusSave.Text = "Save"
        Me.btnSelectTable.Location = New System.Drawing.Point(0, 0)
        Me.btnSelectTable.Name = "btnSelectTable"
        Me.btnSelectTable.Size = New System.Drawing.Size(289, 30)
        Me.btnSelectTable.TabIndex = 0
        Me.btnSelectTable.Text = "Select Table"
        Me.lblDesc.Location = New System.Drawing.Point(0, 33)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(289, 20)
        Me.lblDesc.TabIndex = 1
        Me.lblDesc.Text = "Description"
        Me.Label10.Name = "Label10"
        Me.Label17.Name = "Label17"
        Me.Label16.Name = "Label16"
        Me.Label13.Name = "Label13"
        Me.Label12.Name = "Label12"
        Me.Label11.Name = "Label11"
        Me.Panel2.Name = "Panel2"
        Me.Label14.Name = "Label14"
        Me.Panel14.Name = "Panel14"
        Me.Label58.Name = "Label58"
        Me.Label59.Name = "Label59"
        Me.Label68.Name = "Label68"
        Me.Label72.Name = "Label72"
        Me.Label82.Name = "Label82"
        Me.Label84.Name = "Label84"
        Me.lblHeader.Name = "lblHeader"
        Me.Panel15.Name = "Panel15"
        Me.lblQuestion.Name = "lblQuestion"
        Me.pnlTop.Name = "pnlTop"
        Me.pnlBottom.Name = "pnlBottom"
        Me.Timer1.Interval = 1000
        Me.lbl5_customer.Name = "lbl5_customer"
        Me.lbl4_customer.Name = "lbl4_customer"
        Me.lbl3_customer.Name = "lbl3_customer"
        Me.lbl2_customer.Name = "lbl2_customer"
        Me.lbl1_customer.Name = "lbl1_customer"
        Me.Label1_customer.Name = "Label1_customer"
        Me.Panel11.Name = "Panel11"
        Me.POSMenuToolStripMenuItem.Text = "POS Menu"
        Me.POSMenuToolStripMenuItem.Name = "POSMenuToolStripMenuItem"
        Me.Panel9.Name = "Panel9"
        Me.Label67.Name = "Label67"
        Me.Label70.Name = "Label70"
        Me.Panel12.Name = "Panel12"
        Me.Label78.Name = "Label78"
        Me.Label77.Name = "Label77"
        Me.Label76.Name = "Label76"
        Me.Label4.Name = "Label4"
        Me.Label2.Name = "Label2"
        Me.Label73.Name = "Label73"
        Me.Label74.Name = "Label74"
        Me.Label75.Name = "Label75"
        Me.Button2.Name = "Button2"
        Me.Label81.Name = "Label81"
        Me.Label80.Name = "Label80"
        Me.Label79.Name = "Label79"
        Me.lblKeyboard.Name = "lblKeyboard"
        Me.PictureBox2_Login_New.Name = "PictureBox2_Login_New"
        Me.Label2_Login_New.Name = "Label2_Login_New"
        Me.Panel2_Login_New.Name = "Panel2_Login_New"
        Me.lblLogin_Login_New.Name = "lblLogin_Login_New"
        Me.Label3.Name = "Label3"
        Me.Panel3.Name = "Panel3"
        Me.btnAccount_2_2.Name = "btnAccount_2_2"
        Me.Label19.Name = "Label19"
        Me.Label22.Name = "Label22"
        Me.Panel1.Name = "Panel1"
        Me.Label8.Name = "Label8"
        Me.Label23.Name = "Label23"
        Me.Label24.Name = "Label24"
        Me.Label25.Name = "Label25"
        Me.Label26.Name = "Label26"
        Me.Label28.Name = "Label28"
        Me.Label29.Name = "Label29"
        Me.Label30.Name = "Label30"
        Me.Label31.Name = "Label31"
        Me.lblStatic.Name = "lblStatic"
        Me.panel_popup_right.Name = "panel_popup_right"
        Me.Panel4.Name = "Panel4"
        Me.Label1.Name = "Label1"
        Me.Label20.Name = "Label20"
        Me.Label32.Name = "Label32"
        Me.Panel5.Name = "Panel5"
        Me.Panel6.Name = "Panel6"
        Me.Label37.Name = "Label37"
        Me.Label38.Name = "Label38"
        Me.Label39.Name = "Label39"
        Me.Label40.Name = "Label40"
        Me.Label41.Name = "Label41"
        Me.Label42.Name = "Label42"
        Me.Label43.Name = "Label43"
        Me.Label44.Name = "Label44"
        Me.Label45.Name = "Label45"
        Me.Panel7.Name = "Panel7"
        Me.Label33.Name = "Label33"
        Me.Label34.Name = "Label34"
        Me.Label35.Name = "Label35"
        Me.Label36.Name = "Label36"
        Me.Label46.Name = "Label46"
        Me.Label47.Name = "Label47"
        Me.Label48.Name = "Label48"
        Me.Label49.Name = "Label49"
        Me.Label50.Name = "Label50"
        Me.lblError.Name = "lblError"
        Me.Label51.Name = "Label51"
        Me.Label53.Name = "Label53"
        Me.Label54.Name = "Label54"
        Me.Panel10.Name = "Panel10"
        Me.lblLogin.Name = "lblLogin"
        Me.Panel8.Name = "Panel8"
        Me.Label62.Name = "Label62"
        Me.Label66.Name = "Label66"
        Me.lbl1.Name = "lbl1"
        Me.ClientSize = New System.Drawing.Size(1024, 738)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.lbl_select_table)
        Me.Controls.Add(Me.btnPrinterLogs)
        Me.Controls.Add(Me.btnLogoutFromFloor)
        Me.Controls.Add(Me.xPanel_LoginFirst)
        Me.Controls.Add(Me.Panel1_Login_New)
        Me.Controls.Add(Me.xPanel_PrinterStatus)
        Me.Controls.Add(Me.xPanel_Trial)
        Me.Controls.Add(Me.xPanel_Login)
        Me.Controls.Add(Me.xPanel_Options)
        Me.Controls.Add(Me.xPanel_Change)
        Me.Controls.Add(Me.xPanel_Pay)
        Me.Controls.Add(Me.xPanel_Split)
        Me.Controls.Add(Me.xPanel_PayTable)
        Me.Controls.Add(Me.xPanel_TableOptions)
        Me.Controls.Add(Me.xPanel_covers)
        Me.Controls.Add(Me.xPanel_Tap)
        Me.Controls.Add(Me.xPanel_Customize)
        Me.Controls.Add(Me.xPanel_Customer)
        Me.Controls.Add(Me.xPanel_Delivery)
        Me.Controls.Add(Me.x_Panel_popup)
        Me.Controls.Add(Me.xPanel_Floor)
        Me.Controls.Add(Me.pnlBottomRight)
        Me.Controls.Add(Me.xPanel_Main)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.KeyPreview = True
        Me.Name = "frmMain"
        Me.Text = "Elrodex POS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgSplitMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgSplitSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgTableCart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgReservations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xPanel_LoginFirst.ResumeLayout(False)
        Me.Panel1_Login_New.ResumeLayout(False)
        Me.xPanel_PrinterStatus.ResumeLayout(False)
        Me.xPanel_Trial.ResumeLayout(False)
        Me.xPanel_Login.ResumeLayout(False)
        Me.xPanel_Options.ResumeLayout(False)
        Me.xPanel_Menu.ResumeLayout(False)
        Me.xPanel_Change.ResumeLayout(False)
        Me.xPanel_Pay.ResumeLayout(False)
        Me.xPanel_PayTable.ResumeLayout(False)
        Me.xPanel_Split.ResumeLayout(False)
        Me.xPanel_TableOptions.ResumeLayout(False)
        Me.xPanel_covers.ResumeLayout(False)
        Me.xPanel_Tap.ResumeLayout(False)
        Me.xPanel_Customize.ResumeLayout(False)
        Me.xPanel_Customer.ResumeLayout(False)
        Me.xPanel_Delivery.ResumeLayout(False)
        Me.x_Panel_popup.ResumeLayout(False)
        Me.xPanel_Floor.ResumeLayout(False)
        Me.pnlBottomRight.ResumeLayout(False)
        Me.xPanel_Main.ResumeLayout(False)
        Me.pnlGenius.ResumeLayout(False)
        Me.panelEmailTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
