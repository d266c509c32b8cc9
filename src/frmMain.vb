' Declares the controls and state of the main form: a cart grid, totals and change text boxes,
' payment and numbered buttons, printer status picture boxes and link labels, and the fields
' holding order, payment, login, printing and popup values. No methods appear here. The rest of
' the partial frmMain class reads and writes these fields, and any code can reach the Public
' Shared ones as frmMain.name without an instance. Shared fields hold one value for the whole
' process, so every frmMain instance and every thread reads and overwrites the same copy. Plain
' Dim fields belong to one form instance, and all fields start at their type default (0, 0.0 or
' Nothing) until assigned.
Imports ADODB
Imports jalraTix.DAO
Imports jalraTix.DAO.ProductDAO
Imports jalraTix.DAO.SelectedItemsDAO
Imports jalraTix.DAO.Extra
Imports System
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports jalraTix.DTO.Product

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Needed by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents turns each control field into a property. Assigning a new control detaches
    ''' the Handles-bound event handlers from the old one and attaches them to the new one. Setting
    ''' the field to Nothing leaves no control for those handlers.
    ''' </summary>
    Friend WithEvents btnMyCustomer As System.Windows.Forms.Button
    Friend WithEvents btnDelivery As System.Windows.Forms.Button
    Friend WithEvents panelEmailTop As System.Windows.Forms.Panel
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnCash As System.Windows.Forms.Button
    Friend WithEvents btnAccount As System.Windows.Forms.Button
    Friend WithEvents btnEftpos As System.Windows.Forms.Button
    ''' <summary>
    ''' btn_Dot and btn_0 through btn_9 are separate fields, not an array, so code that treats them
    ''' as a set has to name each field or find the controls by their Name strings.
    ''' </summary>
    Friend WithEvents btn_Dot As System.Windows.Forms.Button
    Friend WithEvents btn_0 As System.Windows.Forms.Button
    Friend WithEvents btn_3 As System.Windows.Forms.Button
    Friend WithEvents btn_2 As System.Windows.Forms.Button
    Friend WithEvents btn_1 As System.Windows.Forms.Button
    Friend WithEvents btn_6 As System.Windows.Forms.Button
    Friend WithEvents btn_5 As System.Windows.Forms.Button
    Friend WithEvents btn_4 As System.Windows.Forms.Button
    Friend WithEvents btn_9 As System.Windows.Forms.Button
    Friend WithEvents btn_8 As System.Windows.Forms.Button
    Friend WithEvents btn_7 As System.Windows.Forms.Button
    ''' <summary>
    ''' The Text of these TextBoxes is a String. The numeric fields further down, such as
    ''' AmountEntered and orderTotal, are stored separately, so a box and its field can differ until
    ''' code copies one into the other. Converting empty or non-numeric text with CDbl throws.
    ''' </summary>
    Friend WithEvents txtAmountEntered As System.Windows.Forms.TextBox
    Friend WithEvents txtChange As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtDiscount As System.Windows.Forms.TextBox
    Friend WithEvents btnClearSale As System.Windows.Forms.Button
    ''' <summary>
    ''' dgCart is the only DataGridView declared here.
    ''' </summary>
    Friend WithEvents dgCart As System.Windows.Forms.DataGridView
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents xPanel_Options As System.Windows.Forms.Panel
    Friend WithEvents btnAwayMains As System.Windows.Forms.Button
    Friend WithEvents btnAwayEntree As System.Windows.Forms.Button
    Friend WithEvents btnAwayDessert As System.Windows.Forms.Button
    Friend WithEvents btnSelectTable As System.Windows.Forms.Button
    Friend WithEvents xPanel_Pay As System.Windows.Forms.Panel
    Friend WithEvents btnFirstPage As System.Windows.Forms.Button
    Friend WithEvents btnNextPage As System.Windows.Forms.Button
    ''' <summary>
    ''' The numeric suffixes are only part of each name. The fields are not indexed, so changing one
    ''' button's declaration does not affect the others.
    ''' </summary>
    Friend WithEvents btn_pro_35 As System.Windows.Forms.Button
    Friend WithEvents btn_pro_30 As System.Windows.Forms.Button
    Friend WithEvents btn_pro_25 As System.Windows.Forms.Button
    Friend WithEvents btn_pro_20 As System.Windows.Forms.Button
    Friend WithEvents btn_pro_15 As System.Windows.Forms.Button
    Friend WithEvents btn_pro_10 As System.Windows.Forms.Button
    Friend WithEvents btn_pro_5 As System.Windows.Forms.Button
    Friend WithEvents btn_pro_34 As System.Windows.Forms.Button
    Friend WithEvents btn_pro_33 As System.Windows.Forms.Button
    Friend WithEvents btn_pro_32 As System.Windows.Forms.Button
    Friend WithEvents btn_pro_31 As System.Windows.Forms.Button
    Friend WithEvents btn_pro_29 As System.Windows.Forms.Button
    Friend WithEvents btn_pro_28 As System.Windows.Forms.Button
    Friend WithEvents btn_pro_27 As System.Windows.Forms.Button
    Friend WithEvents btn_pro_26 As System.Windows.Forms.Button
    ''' <summary>
    ''' Each printer slot is a PictureBox, Label and LinkLabel trio joined only by the number in
    ''' their names, with printerStatus_Main, printerName_Main and printerLink_Main as the
    ''' unnumbered trio.
    ''' </summary>
    Friend WithEvents printerStatus2 As System.Windows.Forms.PictureBox
    Friend WithEvents printerStatus5 As System.Windows.Forms.PictureBox
    Friend WithEvents printerStatus4 As System.Windows.Forms.PictureBox
    Friend WithEvents printerStatus3 As System.Windows.Forms.PictureBox
    Friend WithEvents printerStatus8 As System.Windows.Forms.PictureBox
    Friend WithEvents printerStatus7 As System.Windows.Forms.PictureBox
    Friend WithEvents printerStatus6 As System.Windows.Forms.PictureBox
    Friend WithEvents printerStatusName1 As System.Windows.Forms.Label
    Friend WithEvents printerStatusName2 As System.Windows.Forms.Label
    Friend WithEvents printerStatusName8 As System.Windows.Forms.Label
    Friend WithEvents printerStatusName7 As System.Windows.Forms.Label
    Friend WithEvents printerStatusName6 As System.Windows.Forms.Label
    Friend WithEvents printerStatusName5 As System.Windows.Forms.Label
    Friend WithEvents printerStatusName4 As System.Windows.Forms.Label
    Friend WithEvents printerStatusName3 As System.Windows.Forms.Label
    Friend WithEvents printerStatusLink1 As System.Windows.Forms.LinkLabel
    Friend WithEvents printerStatusLink8 As System.Windows.Forms.LinkLabel
    Friend WithEvents printerStatusLink7 As System.Windows.Forms.LinkLabel
    Friend WithEvents printerStatusLink6 As System.Windows.Forms.LinkLabel
    Friend WithEvents printerStatusLink5 As System.Windows.Forms.LinkLabel
    Friend WithEvents printerStatusLink4 As System.Windows.Forms.LinkLabel
    Friend WithEvents printerStatusLink3 As System.Windows.Forms.LinkLabel
    Friend WithEvents printerStatusLink2 As System.Windows.Forms.LinkLabel
    Friend WithEvents printerLink_Main As System.Windows.Forms.LinkLabel
    Friend WithEvents printerName_Main As System.Windows.Forms.Label
    Friend WithEvents printerStatus_Main As System.Windows.Forms.PictureBox
    Friend WithEvents btnPOSOptions As System.Windows.Forms.Button
    Friend WithEvents btnLogoutFromFloor As System.Windows.Forms.Button
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents xPanel_Trial As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents btnBackoffice As System.Windows.Forms.Button
    Friend WithEvents btnInformation As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents panel_trial_1 As System.Windows.Forms.TextBox
    Friend WithEvents lblQuestion As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents panel_trial_2 As System.Windows.Forms.TextBox
    Friend WithEvents lnkBuyNow As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' Shared: one customer ID for the whole process, read and overwritten by every frmMain
    ''' instance and by any other class through frmMain.customerID.
    ''' </summary>
    Public Shared customerID As Integer
    ''' <summary>
    ''' These four are instance fields, so a second frmMain keeps its own discount, GST, discounted
    ''' total and profit. orderTotal and orderDiscountExtra below are Shared, so both forms share
    ''' them.
    ''' </summary>
    Dim orderDiscount As Double 'TEMP
    Dim orderGST As Double
    Dim orderTotalAfterDiscount As Double
    Dim orderProfit As Double
    ''' <summary>
    ''' Reachable as frmMain.orderTotal without a form instance, and it keeps whatever value the
    ''' last writer on any form or thread set.
    ''' </summary>
    Public Shared orderTotal As Double ' test not sure
    Public Shared orderDiscountExtra As Double
    ''' <summary>
    ''' AmountEntered is a Double, while AmountEntered_Login_New further down is an Integer, so the
    ''' two do not hold the same kinds of values.
    ''' </summary>
    Dim AmountEntered As Double ' TEMP
    ''' <summary>
    ''' A String field starts as Nothing, not as an empty string, so calling a member on it before
    ''' the first assignment throws NullReferenceException.
    ''' </summary>
    Dim barcodeData As String

    ' Backups

    'Credit Card Processing via Tyro 
    Dim lastProcessedOrderID As Integer
    ''' <summary>
    ''' This value and lastProcessedOrderID form a pair, so updating one without the other leaves
    ''' them describing different orders.
    ''' </summary>
    Dim lastProcessedOrderTotal As Double
    Public Shared doNotShowPopupAgain As Integer
    Public Shared numberOfPeople As Integer

    ''' <summary>
    ''' Holds only a Thread reference. Declaring it neither starts nor stops a thread, and it is
    ''' Nothing until assigned, so code has to check for Nothing before calling IsAlive or Join.
    ''' </summary>
    Public Shared doPrintThread As Thread

    'Tyro Variables
    ''' <summary>
    ''' _adapter and _posInfo start as Nothing and must be assigned before any member is called on
    ''' them.
    ''' </summary>
    Dim _adapter As Tyro.Integ.TerminalAdapter
    Dim _posInfo As Tyro.Integ.Domain.POSInformation

    ''' <summary>
    ''' Separate from orderTotal and from YYEFTPOSOrderTotal, so setting one of these totals does
    ''' not change the others.
    ''' </summary>
    Dim EFTPOSOrderTotal As Double

    Dim isUsual As Integer

    ' Extras Prices
    Public Shared appendCost As Double

    ' Check if order is going to be created

    '-------------- Misc Extra Price -----------------
    Public Shared miscPrice As Double

    '********************************************************************************
    ' COMMENTS ON POPUP APPEND FUNCTIONALITY
    '********************************************************************************
    'The below process is implemented to append a product to an ORDER or a TABLE

    ' (1) To Append TO an ORDER you need to have an orderID to append to.
    ' (2) To Append TO a TABLE you need to have a tableID to append to.
    ' (3) Because FMOBILE tables and Genis tables are already loaded into the system
    '     we will fake create an order when you click on a table to start an order
    
    '********************************************************************************

    'delivery vars
    Public Shared theDriver As Integer

    ' Modifications
    Public Shared modifyQuantity As Integer
    ''' <summary>
    ''' An Integer used as state. It starts at 0 for each new form instance, because it is an
    ''' instance field and not Shared.
    ''' </summary>
    Dim goBackAfterLogin As Integer

    'extra sales

    ' always thread variables
    Public Shared alwaysThread As Thread

    ''''' LOGIN PANEL
    Public Shared theStaffName As String
    Public Shared theStaffID As Integer
    ''' <summary>
    ''' Holds whole numbers only. With Option Strict Off, assigning a fractional Double converts it
    ''' with CInt rounding, which sends halves to the even integer: 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Dim AmountEntered_Login_New As Integer
    Dim barcodeData_Login_New As String
    ''' <summary>
    ''' Shared thread reference, like doPrintThread. Controls must be updated from it through Invoke or
    ''' BeginInvoke.
    ''' </summary>
    Public Shared doLoad_Login_New As Thread

    ' printing status
    ''' <summary>
    ''' Shared, so a second frmMain sees and can overwrite the same printingThread reference.
    ''' </summary>
    Public Shared printingThread As Thread

    ''' <summary>
    ''' The first-position pair and the new-position pair are independent Integers, so keeping both
    ''' pairs lets code compare or restore a position after the other pair changes.
    ''' </summary>
    Dim loginFirstX As Integer
    Dim loginFirstY As Integer

    Dim loginNewX As Integer
    Dim loginNewY As Integer

    Dim isTrialShown As Integer

    'Multi Pay
    'The below definitions are used for multi pay

    Dim dontAskForLoginAgain As Integer

    '-------------------------------- Sale Options --------------------------
    Public Shared sendLogs As Integer
    Public Shared usualID As Integer

    '-------------------------------- Product ID Selected By Barcode
    Public Shared theBarcodeProduct As Integer

    ' Cat page navigate

    ' Product page navigate

    ' Category Clicked

    ' Product Clicked

    '-----------JOIN TAKEAWAY
    Public Shared doJoinTakeaway As Integer

    Dim appendOrderItemsLastID As Integer
    Dim appendOrderItemsLastID_2 As Integer

    ''' <summary>
    ''' Instance field, unlike the Shared thread references above, so each frmMain keeps its own
    ''' frmChangeThread and a second form does not overwrite it.
    ''' </summary>
    Dim frmChangeThread As Thread


    'parial pay
    Dim partialPaidSoFarDTO As List(Of DTO.Order.splitPayDTO)

    'Payment Sales

    ' Pops level
    Dim levelSelected As Integer
    'lnk

    'only related to payment sales
    Dim XXlblTotal As Double
    ''' <summary>
    ''' The YY and XX fields are instance state kept apart from orderTotal, AmountEntered and
    ''' EFTPOSOrderTotal. Writing one group leaves the other unchanged.
    ''' </summary>
    Dim YYremainingTotal As Double
    ''' <summary>
    ''' Starts as Nothing, so it has to be set to a New List before Add or Count is called.
    ''' </summary>
    Dim XXorderDTO As List(Of DTO.Order.paymentRestaurantDTO)

    Dim YYAmountEntered As Double
    ''' <summary>
    ''' A second adapter and POS information pair, separate from _adapter and _posInfo. Assigning
    ''' one pair does not set the other, and each pair starts as Nothing.
    ''' </summary>
    Dim YY_adapter As Tyro.Integ.TerminalAdapter
    Dim YY_posInfo As Tyro.Integ.Domain.POSInformation

    Dim YYEFTPOSOrderTotal As Double

    '------------------------XX------------------------

    ' New popup declaration
    Dim t_productDescription As String
    Dim t_originalPrice As Double
    Dim popupID As Integer
    Dim t_productID As Integer

    ''' <summary>
    ''' The initial_ fields mirror the t_ fields one to one. All are Strings, Doubles or Integers,
    ''' and strings are immutable, so copying t_ values into initial_ keeps a snapshot that later
    ''' changes to the t_ fields cannot alter.
    ''' </summary>
    Dim initial_t_productDescription As String
    Dim initial_t_originalPrice As Double
    Dim initial_popupID As Integer
    Dim initial_t_productID As Integer

    'select split level
    Dim splitLevelSelected As Integer


    Dim splitBillPaidBy As String
    Dim payThisOnlyString As String

    '********************** LOGIN
    Dim nameOrNumberSelected As Integer

    '******************************** PRICE CHECK

    ' For Customization
    Dim customize_sellingPrice As Double
    ''' <summary>
    ''' customize_qty is a Double and can hold fractional quantities such as 0.5, while the Shared
    ''' modifyQuantity is an Integer and cannot.
    ''' </summary>
    Dim customize_qty As Double
    Dim customize_saveButtonClicked As Integer
    Dim customize_doDelete As Integer
    ''' <summary>
    ''' The customize String fields start as Nothing until assigned, like barcodeData.
    ''' </summary>
    Dim customize_t_barcode As String
    Dim customize_t_line1 As String
    Dim customize_t_productID As Integer

    Public Shared newCustomerID As Integer

End Class
