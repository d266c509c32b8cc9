' Stand-in for the PC-EFTPOS ActiveX control (AxCSDEFTLib.AxCsdEft, a card terminal): a plain
' Control with only the members the program calls. DoTransaction completes approved for
' AmtPurchase and raises TransactionEvent, as the control does when the terminal answers.
Imports System.Threading
Imports System.Windows.Forms

Namespace AxCSDEFTLib

    Public Class AxCsdEft
        Inherits Control

        Public Event TransactionEvent As EventHandler

        Public Property CutReceipt As Boolean
        Public Property ReceiptAutoPrint As Boolean
        Public Property TxnRef As String = ""
        Public Property TxnType As String = ""
        Public Property AmtPurchase As Decimal
        Public Property AmtCash As Decimal
        Public Property Success As Boolean
        Public Property ResponseText As String = ""

        Public Sub DoTransaction()
            Success = True
            ResponseText = "APPROVED " & IIf(TxnType = "R", "REFUND", "PURCHASE") & " $" & (AmtPurchase + AmtCash).ToString("0.00") & " REF " & TxnRef
            ' The answer arrives after DoTransaction returns, on the UI thread, as the control's does.
            Dim ui As SynchronizationContext = SynchronizationContext.Current
            If ui Is Nothing Then
                RaiseEvent TransactionEvent(Me, EventArgs.Empty)
            Else
                ui.Post(Sub(s) RaiseEvent TransactionEvent(Me, EventArgs.Empty), Nothing)
            End If
        End Sub
    End Class

End Namespace
