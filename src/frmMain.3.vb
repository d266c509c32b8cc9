' Holds the order in progress as Shared fields of the main form, and on load sets the thread
' culture and starts two background threads. Because the fields are Shared, every frmMain instance
' and any other code that reaches them reads and writes the same customer, cart, address, note,
' discount and voucher values.
Imports jalraTix.Common
Imports jalraTix.DTO.Customer
Imports System.Threading
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Shared customerActualName As String = ""
    '##################################################################################
    Public Shared customerName As String = ""
    ''' <summary>
    ''' The cart is a single list created once with the class, so items added from anywhere stay in
    ''' it until some code clears it.
    ''' </summary>
    Public Shared cartDTO As New List(Of DTO.Product.cartDTO)
    '##################################################################################
    Public Shared deliveryAdd1 As String = ""
    Public Shared deliveryAdd2 As String = ""
    Public Shared deliveryAdd3 As String = ""
    '##################################################################################
    Public Shared postalAdd2 As String = ""
    Public Shared postalAdd3 As String = ""
    '##################################################################################
    Public Shared t_notes As String = ""
    '##################################################################################
    Public Shared TableTakeawaySelected As Integer = 0
    Public Shared selectCustomer As Integer = 0
    '##################################################################################
    Public Shared EFTPOSDetails As String = ""
    Public Shared discountNote As String = ""
    Public Shared appendItem As String = ""
    Public Shared customerDiscount As Integer = 0
    Public Shared voucherToUse As New List(Of voucherToUseDTO)
    Public Shared x_returnedCartDTO As New DTO.Product.cartDTO
    '##################################################################################

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '##################################################################################
        If Thread.CurrentThread.CurrentCulture.ToString() = "ja-JP" Then
            Constants.defaultCulture = "ja-JP"
        Else
            Constants.defaultCulture = "en-AU"
        End If
        ' Passing False makes the culture ignore the user's overrides in the operating system
        ' settings. Only CurrentCulture is replaced here, while CurrentUICulture keeps its value.
        Dim cultureInfo As New System.Globalization.CultureInfo(Constants.defaultCulture, False)
        System.Threading.Thread.CurrentThread.CurrentCulture = cultureInfo
        '##################################################################################

        doLoad_Login_New = New System.Threading.Thread(AddressOf checkStatus_Login_New)
        doLoad_Login_New.Start()

        printingThread = New System.Threading.Thread(AddressOf checkStatus_Printing)
        printingThread.Start()
        '##################################################################################
        '##################################################################################
    End Sub

End Class
