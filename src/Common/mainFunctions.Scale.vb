Namespace Common
Partial Public Class mainFunctions

    ' Weighs the item on the scale. Product is the weight text for the cart line, empty when
    ' nothing is on the pan. updateCart adds Total to the product's unit price, so Total is what
    ' the weight adds to one unit, and the line comes to weight x pricePerUnit.
    Public Shared Function getWeight(ByVal productID As Integer, ByVal productName As String, ByVal pricePerUnit As Double) As DTO.Product.productWeightDTO
        Dim theWeight As New DTO.Product.productWeightDTO
        theWeight.Product = ""
        Dim kilos As Double = clsScalesInterface.readWeight()
        If kilos > 0 Then
            theWeight.Product = kilos.ToString("0.000") & " kg @ " & String.Format("{0:C}", pricePerUnit) & "/kg"
            theWeight.Total = Math.Round(kilos * pricePerUnit, 2) - pricePerUnit
        End If
        ' frmMain.doEnd hides the till while a popup item is weighed; it is shown again here,
        ' maximized as the layout starts it.
        frmMain.Show()
        frmMain.WindowState = FormWindowState.Maximized
        Return theWeight
    End Function

End Class
End Namespace
