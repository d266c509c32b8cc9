' Holds the main Windows Forms window's form-level state, along with its constructor and disposal.
' Each field starts at a fixed default when the form is created and is visible to every method of
' frmMain in any of its partial files. The constructor builds the designer controls. Dispose
' releases the designer's component container before the base form tears down.
Imports System.Transactions
Imports System.Threading.Thread
Imports System.Drawing.Imaging


Imports System
Imports jalraTix.Data
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Management

Imports Microsoft.SqlServer.Management.Smo
Imports System.Windows.Forms
Imports Microsoft.SqlServer.Management.Common
Imports jalraTix.blogic
Imports jalraTix.DataAccess
Imports jalraTix.Common
Imports jalraTix.DTO
Imports System.Linq
Imports jalraTix.DataAccess.Asset
Imports jalraTix.Transactions
Imports jalraTix.DataAccess.Utilities
Imports jalraTix.Common.Constants
Imports jalraTix.Transactions.Transactions


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private theLabel As String = ""
    Private DotEntered As Integer = 0
    Private firstLoad As Integer = 0
    ''' <summary>
    ''' With no As clause, this field is typed Object and starts as a boxed Integer 0. The same
    ''' holds for barcodeFlag_Login_New.
    ''' </summary>
    Private barcodeFlag = 0
    ''' <summary>
    ''' WithEvents lets any method with a Handles clause for oBackup receive the events of this SMO
    ''' Backup object. One Backup is created for each form instance.
    ''' </summary>
    Dim WithEvents oBackup As New Backup()
    Private doCreateOrder As Integer = 0
    Private sendOrderThenPay As Integer = 0
    Private theLabel_Login_New As String = ""
    Private barcodeFlag_Login_New = 0
    Private isScreenResetDone As Integer = 0
    Dim eftposDTO As New List(Of jalraTix.DTO.SimplyTouchTill.eftposDTO)
    Private processIndex As Integer = 0

    Private theNewOrderID As Integer = 0
    Private givenProperty As Double = 0
    Private nextAvailableID As Integer = 0
    Private catPage As Integer = 1
    Private productPage As Integer = 1
    Private categoryClicked As Integer = 1
    Private productClicked As Integer = 0
    Private showPayPanel As Integer = 0
    Private showOptionPanel As Integer = 0
    Private showChangePanel As Integer = 0
    Private otherTable As Integer = 0

    Dim allPrintedButtons As New List(Of Button)


    Dim XXallPayments As New List(Of DTO.Order.paymentDTO)
    Dim XXisMulti As Integer = 0
    Dim XXorderID As Integer = 0
    Dim XXchangeFromSplit As Double = 0
    Dim XXlistOfInvoices As String = ""

    Dim YYtheLabel As String = ""
    Dim YYDotEntered As Integer = 0
    Dim YYpaymentMethod As String = ""
    Dim YYallPayments As New List(Of DTO.Order.paymentDTO)
    Dim YYdoCreateOrder As Integer = 0
    Dim YYdoNotExit As Integer = 0


    Dim YYprocessIndex As Integer = 0
    Private allpopups As New List(Of DTO.Popups.popupDTO)
    Private allClicks As New List(Of DTO.Popups.popupDTO)
    Private initial_allpopups As New List(Of DTO.Popups.popupDTO)
    Private initial_allClicks As New List(Of DTO.Popups.popupDTO)
    Private initial_x_returnedCartDTO As New DTO.Product.cartDTO
    Private isPopupVisible As Integer = 0

    Private theMainDG As New List(Of DTO.Product.splitTableCartDTO)
    Private theMainDG1 As New List(Of DTO.Product.splitTableCartDTO)
    Private theMainDG2 As New List(Of DTO.Product.splitTableCartDTO)
    Private theMainDG3 As New List(Of DTO.Product.splitTableCartDTO)
    Private theMainDG4 As New List(Of DTO.Product.splitTableCartDTO)

    Private splitPay As New List(Of DTO.Order.splitPayDTO)
    Dim theLabel_Login As String = ""
    Dim AmountEntered_Login As Double = 0
    Dim tapName As String = ""
    Dim tapNumber As String = ""

    Dim mainFunctions As Common.mainFunctions = New Common.mainFunctions()
    Private txt As TextBox = t_address1_delivery

    Dim programFiles As String = ""
    Dim drivepath As String = ""
    Dim theIndex As Integer = 0

    ''' <summary>
    ''' InitializeComponent runs first so the designer-created controls exist before any handler
    ''' uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, the finalizer is the caller, so managed objects such as
            ' components are not touched. components is Nothing when no designer component needed
            ' a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form still releases its resources even if disposing
            ' the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
