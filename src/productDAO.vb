' Declares the product catalogue contract. It covers adding, updating, duplicating and deleting
' products, category and barcode lookups, and sync reads. It also covers quick-grid layout,
' promotions, appends, printer routing, pizza option copying, weights and suppliers. Most writes
' return an Integer, and most reads return lists of Cache or Product DTOs. A second interface with
' the same name in the DAO.Product namespace inherits this one, so code in that namespace can use
' the short name and still get every member.
Imports jalraTix.DTO

Public Interface productDAO

    ''' <summary>
    ''' Add and update both take the full productsDTO, with a supplier string passed alongside it.
    ''' </summary>
    Function addProduct(ByVal theProduct As DTO.Cache.productsDTO, ByVal theSupplier As String) As Integer

    Function updateProduct(ByVal theProduct As DTO.Cache.productsDTO, ByVal theSupplier As String) As Integer

    Function deleteProduct(ByVal ProductID As Integer) As Integer

    ''' <summary>
    ''' Uses the same search shape as customerDAO.getCustomer: query, option, a starting ID and a
    ''' direction value.
    ''' </summary>
    Function getProduct(ByVal searchQuery As String, ByVal searchOption As String, ByVal nextID As Integer, ByVal nextDirection As Integer) As List(Of DTO.Cache.productsDTO)


    Function getAllCategories() As List(Of String)

    Function getLastProduct() As DTO.Cache.productsDTO

    ''' <summary>
    ''' Category products are looked up by category name string, not by ID.
    ''' </summary>
    Function getProductsForCateogory(ByVal categoryName As String) As List(Of DTO.Cache.productsDTO)
    Function getProductsForCateogoryPopular() As List(Of DTO.Cache.productsDTO)

    ''' <summary>
    ''' The barcode check answers with an Integer rather than returning a product.
    ''' </summary>
    Function checkBarcode(ByVal t_barcode As String) As Integer

#Region "Syncing"

    ''' <summary>
    ''' These two functions give a sync the current product rows and a separate list of deleted
    ''' product IDs.
    ''' </summary>
    Function syncGetProducts() As List(Of DTO.Cache.productsDTO)

    Function getAllDeletedProducts() As List(Of Integer)

#End Region

    ''' <summary>
    ''' The picture update is keyed by a product name string rather than an ID.
    ''' </summary>
    Function updateAllProductPictures(ByVal t_product As String, ByVal t_picture As String) As Integer

    ''' <summary>
    ''' A name and a category together resolve to one Integer product ID.
    ''' </summary>
    Function getProductID(ByVal t_product As String, ByVal t_category As String) As Integer

    ''' <summary>
    ''' customProducts is the same DTO type that the cache's five pizza lookups return.
    ''' </summary>
    Function getcustomProductItems(ByVal productID As Integer) As List(Of DTO.Product.customProducts)

    Function addCustomProductItem(ByVal product As DTO.Product.customProducts) As Integer

    Function deleteCustomProductItem(ByVal product As DTO.Product.customProducts) As Integer
    ''' <summary>
    ''' The count comes back as a String, not an Integer.
    ''' </summary>
    Function getProductCount() As String

    Function getQuickCategories(ByVal catPage As Integer) As List(Of DTO.Product.quickCategoriesDTO)

    Function getQuickProducts(ByVal productPage As Integer, ByVal cat As Integer) As List(Of DTO.Product.quickProductsDTO)
    Function getProductByQuick(ByVal cat As Integer, ByVal ID As Integer) As Integer

    ''' <summary>
    ''' Takes a given product and replaces it with this order
    ''' </summary>
    ''' <param name="category"></param>
    ''' <param name="ID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function updateQuickCategory(ByVal category As DTO.Product.quickCategoriesDTO, ByVal ID As Integer) As Integer


    ''' <summary>
    ''' Quick products need a slot ID and a category ID, whereas updateQuickCategory needs only the
    ''' slot ID.
    ''' </summary>
    Function updateQuickProduct(ByVal product As DTO.Product.quickProductsDTO, ByVal ID As Integer, ByVal catID As Integer) As Integer

    Function updateProductDescription(ByVal productDescription As String, ByVal productID As Integer) As Integer

    Function isProductDiscounted(ByVal productID As Integer) As Integer

    ''' <summary>
    ''' Product.promotionDTO and Product.promotionLogDTO have no DTO prefix, so they resolve through
    ''' the jalraTix.DTO import.
    ''' </summary>
    Function getLastPromotion() As Product.promotionDTO
    Function createPromotion(ByVal t_every As Integer, ByVal t_category As String, ByVal t_show As Integer) As Integer
    ''' <summary>
    ''' Returns a Date, looked up from a customer, a promotion and a string starting date.
    ''' </summary>
    Function getLastPromotionForCustomer(ByVal customerID As Integer, ByVal promotionID As Integer, ByVal startingDate As String) As Date

    Function getCustomerItemsForPromo(ByVal customerID As Integer, ByVal startingDate As String, ByVal t_category As String) As Integer

    Function addPromotionLog(ByVal promotionLog As Product.promotionLogDTO) As Integer

    Function isProductScale(ByVal productID As Integer) As Integer

    Function getAllAppends() As List(Of DTO.Product.appendDTO)
    Function updateAppend(ByVal theID As Integer, ByVal theAppend As Product.appendDTO) As Integer

    Function getPrinterForProduct(ByVal productID As Integer, ByVal productName As String) As List(Of Integer)

    ''' <summary>
    ''' Takes an Integer isPizza flag; the five duplicatePizza functions below each take the new
    ''' product ID and the old one, one per pizza option group.
    ''' </summary>
    Function duplicateProduct(ByVal newDescription As String, ByVal productID As Integer, ByVal isPizza As Integer, ByVal theSupplier As String) As Integer

    Function duplicatePizzaAdditional(ByVal productID As Integer, ByVal oldID As Integer) As Integer
    Function duplicatePizzaBase(ByVal productID As Integer, ByVal oldID As Integer) As Integer
    Function duplicatePizzaCondiments(ByVal productID As Integer, ByVal oldID As Integer) As Integer
    Function duplicatePizzaSize(ByVal productID As Integer, ByVal oldID As Integer) As Integer
    Function duplicatePizzaToppings(ByVal productID As Integer, ByVal oldID As Integer) As Integer

    ''' <summary>
    ''' Takes a single Double and no product or category filter.
    ''' </summary>
    Function increaseHolidayPrices(ByVal byValue As Double) As Integer

    Function getProductCustomerText(ByVal productID As Integer) As String

    Function updateProductCustomerText(ByVal newDescription As String, ByVal theID As Integer) As Integer

    Function searchByBarcode(ByVal theBarcode As String, ByVal searchHow As Integer) As List(Of Product.productBarcodeSearch)

    Function getInitialWeight(ByVal productID As Integer) As Double

    Function updateWeight(ByVal productID As Integer, ByVal newWeight As Double) As Integer

    Function wasItemSoldToday(ByVal productID As Integer) As Integer

    Function returnQuickProductID(ByVal productID As Integer, ByVal index As Integer) As List(Of String)

    Function updateHomepageText(ByVal ID As Integer, ByVal t_index As Integer, ByVal t_product As String) As Integer

    Function getHomegeTextFor(ByVal ID As Integer, ByVal category As Integer) As Product.quickProductsDTO

    ''' <summary>
    ''' Swapping homepage entries takes a DTO plus a slot and a category, while swapping categories
    ''' takes two integer positions.
    ''' </summary>
    Function swapHomepage(ByVal oneDTO As Product.quickProductsDTO, ByVal ID As Integer, ByVal category As Integer) As Integer
    Function swapCategories(ByVal table1 As Integer, ByVal table2 As Integer) As Integer

    Function getSupplierForProduct(ByVal productID As Integer) As String

    Function getAllSuppliers() As List(Of String)

End Interface

Namespace DAO.Product
    ''' <summary>
    ''' Because this interface is declared inside DAO.Product, its base must be written as
    ''' Global.jalraTix.productDAO; a bare productDAO here would name this interface itself. It adds
    ''' no members of its own.
    ''' </summary>
    Public Interface productDAO
        Inherits Global.jalraTix.productDAO
    End Interface
End Namespace
