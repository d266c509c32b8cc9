' Declares the lookup contract for cached point-of-sale data. It pairs twelve parameterless do...
' functions, each reporting only an Integer, with getters keyed by product, category, popup, table
' or name that return single values or DTO lists. The signatures fix no call order between the
' do... functions and the getters. Flags such as isProductDistinctCache and isProductPizzaCache
' are typed Integer rather than Boolean, so callers compare against whatever values an
' implementation returns.
Imports jalraTix.DTO

Public Interface cacheDAO

    ''' <summary>
    ''' These functions take no arguments, so anything they load must come from the implementer's
    ''' own data source.
    ''' </summary>
    Function doPopups() As Integer
    Function doPopupCategory() As Integer
    Function doPopupSubCategory() As Integer
    Function doQuickCategory() As Integer
    Function doQuickProduct() As Integer
    Function doProducts() As Integer
    Function doAppends() As Integer
    Function doFloorMap() As Integer
    Function doIngredientUsage() As Integer
    Function doPizza() As Integer
    Function doStaff() As Integer
    Function doCustomers() As Integer

    ''' <summary>
    ''' Returns a single Double per product ID, not a list.
    ''' </summary>
    Function getProductPriceCache(ByVal productID As Integer) As Double

    Function isProductDistinctCache(ByVal t_product As String, ByVal t_category As String) As Integer

    ''' <summary>
    ''' Takes a page number and returns a list, so quick categories are fetched one page at a time.
    ''' </summary>
    Function getQuickCategoriesCache(ByVal page As Integer) As List(Of DTO.Product.quickCategoriesDTO)

    ''' <summary>
    ''' Quick products are addressed by both a page number and a category ID.
    ''' </summary>
    Function getQuickProductsCache(ByVal productPage As Integer, ByVal cat As Integer) As List(Of DTO.Product.quickProductsDTO)

    Function getProductByQuickCache(ByVal cat As Integer, ByVal ID As Integer) As Integer

    Function getProductpopupIDCache(ByVal productID As Integer) As Integer

    Function getAllAppendsCache() As List(Of DTO.Product.appendDTO)

    ''' <summary>
    ''' Returns a list even though it takes one product ID, so callers must handle an empty list as
    ''' well as one with several entries.
    ''' </summary>
    Function getProductCache(ByVal productID As Integer) As List(Of DTO.Cache.productsDTO)

    Function getProductCostCache(ByVal productID As Integer) As Double

    ''' <summary>
    ''' One product can map to several printer IDs, hence the List(Of Integer).
    ''' </summary>
    Function getProductPrinterCache(ByVal productID As Integer) As List(Of Integer)

    Function getPizzaHalfCache(ByVal productID As Integer) As Double

    ''' <summary>
    ''' Takes a category together with the last ID already seen and answers with an Integer.
    ''' </summary>
    Function checkAnyMoreProductsCache(ByVal categoryID As Integer, ByVal lastID As Integer) As Integer

    Function isProductPizzaCache(ByVal productID As Integer) As Integer

    Function getpopupCategoriesCache(ByVal popupID As Integer) As List(Of DTO.Popups.popupDTO)

    Function getpopupSubCategoriesCache(ByVal popupCatID As Integer) As List(Of DTO.Popups.popupDTO)

    Function getpopupIDCache(ByVal t_integer As Integer, ByVal t_popupID As Integer, ByVal t_name As String) As Integer

    Function getPopupProductIDCache(ByVal popupCatID As Integer, ByVal t_name As String) As Integer

    'for floor maps
    Function getTableFloor(ByVal tableID As Integer) As Integer

    ''' <summary>
    ''' Takes coordinates, a level, a style and the caller's current list of table IDs, and returns
    ''' a list of table IDs.
    ''' </summary>
    Function returnAllTables(ByVal theX As Integer, ByVal theY As Integer, ByVal t_level As Integer, ByVal currentList As List(Of Integer), ByVal theStyle As Integer) As List(Of Integer)

    Function getFloorMapCache() As List(Of DTO.SimplyTouchForTakeaway.floorMapDTO)

    Function getIngredientForProductCache(ByVal t_productID As Integer) As List(Of DTO.Ingredients.ingredientUsuageDTO)

    ''' <summary>
    ''' The five pizza lookups share one shape: a product ID goes in and a customProducts list comes
    ''' out, one per option group (size, base, topping, additional, condiments).
    ''' </summary>
    Function getPizzaSizeCache(ByVal productID As Integer) As List(Of DTO.Product.customProducts)
    Function getPizzaBaseCache(ByVal productID As Integer) As List(Of DTO.Product.customProducts)
    Function getPizzaToppingCache(ByVal productID As Integer) As List(Of DTO.Product.customProducts)
    Function getPizzaAdditionalCache(ByVal productID As Integer) As List(Of DTO.Product.customProducts)
    Function getPizzaCondimentsCache(ByVal productID As Integer) As List(Of DTO.Product.customProducts)


    Function getStaffCache() As List(Of DTO.Cache.staffDTO)
    Function getCustomerCache() As List(Of DTO.Customer.customerDTO)
    ''' <summary>
    ''' Name search returns the same customerDTO list type as getCustomerCache, so both results can
    ''' go through the same handling code.
    ''' </summary>
    Function getCustomerSearchCache(ByVal name As String) As List(Of DTO.Customer.customerDTO)

End Interface
