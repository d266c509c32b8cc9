''' <summary>
''' Hosts the PC-EFTPOS control. The callers set whereFrom (1 = frmMain) and start the
''' transaction on AxCsdEft1; when the terminal answers, an approval goes back to
''' frmMain.eftposSuccess and a decline is shown.
''' </summary>
Public Class pcEftpos

    Public whereFrom As Integer

    Private Sub AxCsdEft1_TransactionEvent(sender As Object, e As EventArgs) Handles AxCsdEft1.TransactionEvent
        If whereFrom = 1 Then
            If AxCsdEft1.Success Then
                frmMain.eftposSuccess()
            Else
                frmError.lblError.Text = "Eftpos transaction result: " + AxCsdEft1.ResponseText + ", please try again!"
                frmMain.hideThenShow(0)
            End If
        End If
    End Sub
End Class
