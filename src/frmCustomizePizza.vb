''' <summary>
''' The pizza builder. The caller sets the product and reads frmMain.x_returnedCartDTO after the
''' form closes: product ID above 0 for the rebuilt line (size, base, toppings taken off, extras,
''' condiments, notes, price), -1 to delete the line, 0 to leave it as it was.
''' </summary>
Public Class frmCustomizePizza

    ''' <summary>
    ''' 1 when opened from a popup option, whose price is only the extra on the main product.
    ''' </summary>
    Public comingFromMain As Integer
    Public picture As String
    Public t_productID As Integer
    Public t_qty As Integer
    Public t_sellingPrice As Double

    Dim basePrice As Double
    Dim sizes As List(Of DTO.Product.customProducts)
    Dim bases As List(Of DTO.Product.customProducts)
    Dim toppings As List(Of DTO.Product.customProducts)
    Dim additions As List(Of DTO.Product.customProducts)
    Dim condiments As List(Of DTO.Product.customProducts)

    Public Sub me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmCustomizePizza_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        frmMain.x_returnedCartDTO = New DTO.Product.cartDTO

        Dim cacheDAO As New DAO.Cache.cacheDAOImpl
        sizes = cacheDAO.getPizzaSizeCache(t_productID)
        bases = cacheDAO.getPizzaBaseCache(t_productID)
        toppings = cacheDAO.getPizzaToppingCache(t_productID)
        additions = cacheDAO.getPizzaAdditionalCache(t_productID)
        condiments = cacheDAO.getPizzaCondimentsCache(t_productID)
        fillList(lstSize.Items, sizes)
        fillList(lstBase.Items, bases)
        fillList(chkToppings.Items, toppings)
        fillList(chkAdditional.Items, additions)
        fillList(chkCondiments.Items, condiments)
        If lstSize.Items.Count > 0 Then lstSize.SelectedIndex = 0
        If lstBase.Items.Count > 0 Then lstBase.SelectedIndex = 0
        ' Every topping starts on the pizza; unticking one takes it off.
        For i As Integer = 0 To chkToppings.Items.Count - 1
            chkToppings.SetItemChecked(i, True)
        Next
        t_notes.Text = ""

        ' A cart line is priced again from the product's own price, so extras chosen earlier are
        ' not counted twice; a popup option starts from the price it was given.
        basePrice = t_sellingPrice
        If comingFromMain = 0 Then
            If cacheDAO.getProductPriceCache(t_productID) > 0 Then basePrice = cacheDAO.getProductPriceCache(t_productID)
        End If
        btnDelete.Visible = (comingFromMain = 0)
        showPrice()
        btnOK.Select()
    End Sub

    Private Sub fillList(ByVal theItems As IList, ByVal theList As List(Of DTO.Product.customProducts))
        theItems.Clear()
        For i As Integer = 0 To theList.Count - 1
            If theList(i).t_itemCostProperty > 0 Then
                theItems.Add(theList(i).t_itemProperty & " (+" & String.Format("{0:C}", theList(i).t_itemCostProperty) & ")")
            Else
                theItems.Add(theList(i).t_itemProperty)
            End If
        Next
    End Sub

    Private Function getPrice() As Double
        Dim thePrice As Double = basePrice
        If lstSize.SelectedIndex > -1 Then thePrice += sizes(lstSize.SelectedIndex).t_itemCostProperty
        If lstBase.SelectedIndex > -1 Then thePrice += bases(lstBase.SelectedIndex).t_itemCostProperty
        For Each i As Integer In chkAdditional.CheckedIndices
            thePrice += additions(i).t_itemCostProperty
        Next
        For Each i As Integer In chkCondiments.CheckedIndices
            thePrice += condiments(i).t_itemCostProperty
        Next
        Return thePrice
    End Function

    Private Sub showPrice()
        lblPrice.Text = String.Format("{0:C}", getPrice())
    End Sub

    Private Sub list_Changed(sender As System.Object, e As System.EventArgs) Handles lstSize.SelectedIndexChanged, lstBase.SelectedIndexChanged
        showPrice()
    End Sub

    Private Sub check_Changed(sender As System.Object, e As ItemCheckEventArgs) Handles chkAdditional.ItemCheck, chkCondiments.ItemCheck
        ' ItemCheck comes before the tick changes, so the price is shown once it has.
        BeginInvoke(New MethodInvoker(AddressOf showPrice))
    End Sub

    Private Sub t_notes_Click(sender As System.Object, e As System.EventArgs) Handles t_notes.Click
        frmKeyboard.theLabel = "NOTES:"
        frmKeyboard.theText = t_notes.Text
        frmKeyboard.ShowDialog()
        t_notes.Text = frmKeyboard.t_information.Text
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Dim returned As New DTO.Product.cartDTO
        returned.t_productIDProperty = t_productID
        returned.t_qtyProperty = t_qty
        returned.t_sellingPriceProperty = getPrice()
        ' With no size or base to choose, the pizza counts as a regular one on a standard base.
        returned.t_pizza_sizeProperty = "REGULAR"
        If lstSize.SelectedIndex > -1 Then returned.t_pizza_sizeProperty = sizes(lstSize.SelectedIndex).t_itemProperty
        returned.t_pizza_BaseProperty = "STANDARD"
        If lstBase.SelectedIndex > -1 Then returned.t_pizza_BaseProperty = bases(lstBase.SelectedIndex).t_itemProperty
        returned.t_pizza_toppingsProperty = New List(Of String)
        For i As Integer = 0 To toppings.Count - 1
            If Not chkToppings.GetItemChecked(i) Then returned.t_pizza_toppingsProperty.Add(toppings(i).t_itemProperty)
        Next
        returned.t_pizza_additional_toppingsProperty = New List(Of String)
        For Each i As Integer In chkAdditional.CheckedIndices
            returned.t_pizza_additional_toppingsProperty.Add(additions(i).t_itemProperty)
        Next
        returned.t_pizza_condimentsProperty = New List(Of String)
        For Each i As Integer In chkCondiments.CheckedIndices
            returned.t_pizza_condimentsProperty.Add(condiments(i).t_itemProperty)
        Next
        returned.t_pizza_notesProperty = t_notes.Text.Trim
        frmMain.x_returnedCartDTO = returned
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        frmMain.x_returnedCartDTO.t_productIDProperty = -1
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
