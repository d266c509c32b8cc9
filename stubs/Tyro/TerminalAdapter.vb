' Stand-in for the Tyro iClient terminal adapter (Tyro.Integ), a card terminal: only the members the
' program calls. Purchase runs on a worker thread as a terminal does: it returns the merchant
' receipt, then completes the transaction approved for the amount asked, with its own reference.
Imports System.Threading
Imports Tyro.Integ.Domain

Namespace Tyro.Integ

    Public Class TerminalAdapter
        Public Event ReceiptReturned(ByVal receipt As Receipt)
        Public Event ErrorOccured(ByVal [error] As [Error])
        Public Event TransactionCompleted(ByVal transaction As Transaction)

        Private ReadOnly _pos As POSInformation
        Private Shared _lastRef As Integer = CInt(DateTime.Now.TimeOfDay.TotalSeconds)

        Public Sub New(ByVal posInformation As POSInformation)
            _pos = posInformation
        End Sub

        Public Sub Purchase(ByVal amountCents As Integer, ByVal cashoutCents As Integer)
            Dim t As New Thread(Sub() RunPurchase(amountCents, cashoutCents))
            t.IsBackground = True
            t.Start()
        End Sub

        ''' <summary>
        ''' Every purchase is approved for the full amount, with card type EFTPOS, without any card
        ''' being presented. A real terminal can decline or be cancelled. The receipt is raised
        ''' before completion, and the reference is a shared counter started from the seconds since
        ''' midnight.
        ''' </summary>
        Private Sub RunPurchase(ByVal amountCents As Integer, ByVal cashoutCents As Integer)
            Try
                Dim ref As String = Interlocked.Increment(_lastRef).ToString("000000")
                Dim amount As String = (amountCents / 100.0).ToString("0.00")
                ' Amounts of $100 and over are above the contactless limit: the card is signed for.
                Dim signature As Boolean = amountCents >= 10000
                Dim text As String = _pos.Name & vbNewLine & "MERCHANT COPY" & vbNewLine & DateTime.Now.ToString("dd/MM/yyyy HH:mm") & vbNewLine &
                    "PURCHASE  AUD " & amount & vbNewLine & IIf(cashoutCents > 0, "CASH OUT  AUD " & (cashoutCents / 100.0).ToString("0.00") & vbNewLine, "") &
                    "REF " & ref & "  AUTH " & ref.Substring(ref.Length - 6) & vbNewLine & "APPROVED" & IIf(signature, vbNewLine & "SIGNATURE REQUIRED", "")
                RaiseEvent ReceiptReturned(New Receipt(text, signature))
                RaiseEvent TransactionCompleted(New Transaction With {.Result = "APPROVED", .Status = "COMPLETED", .AuthorisationCode = ref.Substring(ref.Length - 6),
                    .ReferenceNumber = ref, .CardType = "EFTPOS", .ID = Guid.NewGuid().ToString()})
            Catch ex As Exception
                RaiseEvent ErrorOccured(New [Error](ex.Message, True))
            End Try
        End Sub
    End Class

End Namespace

Namespace Tyro.Integ.Domain

    Public Class POSInformation
        Public ReadOnly Name As String
        Public Sub New(ByVal name As String, ByVal vendor As String, ByVal version As String, ByVal siteReference As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Receipt
        Public ReadOnly Property Text As String
        Private ReadOnly _signature As Boolean
        Public Sub New(ByVal text As String, ByVal signatureRequired As Boolean)
            Me.Text = text : _signature = signatureRequired
        End Sub
        Public Function IsSignatureRequired() As Boolean
            Return _signature
        End Function
    End Class

    Public Class Transaction
        Public Property Result As String
        Public Property Status As String
        Public Property AuthorisationCode As String
        Public Property ReferenceNumber As String
        Public Property CardType As String
        Public Property ID As String
    End Class

    Public Class [Error]
        Public ReadOnly Property ErrorMessage As String
        Public ReadOnly Property TransactionStarted As Boolean
        Public Sub New(ByVal message As String, ByVal started As Boolean)
            ErrorMessage = message : TransactionStarted = started
        End Sub
    End Class

End Namespace
