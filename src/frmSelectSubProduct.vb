''' <summary>
''' Shown when a product button stands for several products with the same name and category
''' (isProductDistinctCache > 1): one button per variant, and the one picked goes to the cart.
''' </summary>
Public Class frmSelectSubProduct

    ''' <summary>
    ''' Matched exactly against product descriptions and shown as the heading.
    ''' </summary>
    Public t_product As String
    ''' <summary>
    ''' Variants whose category differs are left out, even when their description matches.
    ''' </summary>
    Public t_cat As String

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmSelectSubProduct_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lblInformation.Text = t_product
        ' Disposing a control also removes it from pnlList, so index 0 is always the next one;
        ' buttons from an earlier showing go before the new ones are added.
        While pnlList.Controls.Count > 0
            pnlList.Controls(0).Dispose()
        End While

        Dim productDAO As New DAO.Product.ProductDAOImpl
        Dim allProducts As List(Of DTO.Cache.productsDTO) = productDAO.getProduct(t_product, "Product Description Exact", 0, 0)
        For i As Integer = 0 To allProducts.Count - 1
            If allProducts(i).t_categoryProperty = t_cat Then
                Dim theButton As New Button
                ' Both Name and Tag carry the product ID; only the Tag is read when the button is
                ' clicked.
                theButton.Name = "btnSub_" & allProducts(i).t_productIDProperty
                theButton.Text = (allProducts(i).t_line1Property & " " & allProducts(i).t_line2Property).Trim & vbCrLf & String.Format("{0:C}", allProducts(i).t_IncTax_sProperty)
                theButton.Tag = allProducts(i).t_productIDProperty
                theButton.Size = New Size(155, 80)
                theButton.FlatStyle = FlatStyle.Flat
                theButton.ForeColor = Color.White
                theButton.Font = New Font("Segoe UI", 11.25!)
                ' Turned off so an ampersand in a product line shows as itself instead of
                ' underlining the next letter.
                theButton.UseMnemonic = False
                AddHandler theButton.Click, AddressOf subProduct_Click
                pnlList.Controls.Add(theButton)
            End If
        Next
        btnCancel.Select()
    End Sub

    Private Sub subProduct_Click(sender As System.Object, e As System.EventArgs)
        ' The Tag is converted back to the product ID and added to the cart; the empty string and
        ' 0 are passed as they stand, and the form then closes.
        frmMain.updateCart(CInt(CType(sender, Button).Tag), "", 0)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
