Namespace Common
''' <summary>
''' Process-wide settings, session flags and caches. Module members are shared, so a value set once
''' is seen by every form and DAO.
''' </summary>
Public Module Constants

    ''' <summary>
    ''' Every DAO builds its connection from this in a field initializer, and the printing helpers
    ''' open one per call, so it must be set before the first DAO is created.
    ''' </summary>
    Public dbConnectionString As String
    Public defaultCulture As String
    Public screenSize As Integer
    Public restType As Integer
    Public reportPassword As String

    ''' <summary>
    ''' opendrawer reads the cash drawer name from it, so it has to be loaded before the drawer is
    ''' opened.
    ''' </summary>
    Public optionsDTO As DTO.SimplyTouchForTakeaway.optionsDTO
    ''' <summary>
    ''' Supplies the business name, address, phone and ABN printed on receipts and on the till
    ''' report.
    ''' </summary>
    Public invoiceDTO As DTO.SimplyTouchForTakeaway.invoiceDTO
    Public otherSettings As DTO.SimplyTouchForTakeaway.otherSettingsDTO
    Public happyHour As New List(Of DTO.SimplyTouchForTakeaway.happyHourDTO)
    Public tableNames As New List(Of DTO.SimplyTouchForTakeaway.tableNamesDTO)
    Public isPrinterDisplay As New List(Of Integer)
    Public printerNames As New List(Of String)

    ''' <summary>
    ''' Written by restrictAccess; 0 means not an admin.
    ''' </summary>
    Public isAdmin As Integer
    Public isLoggedIn As Integer
    Public isClockedIn As Integer
    Public isServer As Integer
    Public isTrial As Integer
    Public isExpired As Integer
    Public isHoliday As Integer
    Public isCarWash As Integer
    Public isDeliveryEnabled As Integer
    Public isScaleEnabled As Integer
    Public addOnIngredients As Integer
    Public addOnReservation As Integer
    Public addOnRoster As Integer

    Public defaultCat As Integer
    Public defaultSubCat As Integer
    Public defaultCat_2 As Integer
    Public defaultSubCat_2 As Integer
    Public showGeniusPanel As Integer
    Public t_from As Integer
    Public t_from_2 As Integer
    Public t_until As Integer
    Public t_until_2 As Integer

    ''' <summary>
    ''' The cache lists start empty, never Nothing, so code can read them or add to them before any
    ''' load has run.
    ''' </summary>
    Public cachedDTO_Popups As New List(Of DTO.Cache.popupDTO)
    Public cachedDTO_CategoryPopup As New List(Of DTO.Cache.popupCategoryDTO)
    Public cachedDTO_SubCategoryPopup As New List(Of DTO.Cache.popupSubCategoryDTO)
    Public cachedDTO_QuickCategory As New List(Of DTO.Cache.quickCategoryDTO)
    Public cachedDTO_QuickProduct As New List(Of DTO.Cache.quickProductDTO)
    Public cachedDTO_Products As New List(Of DTO.Cache.productsDTO)
    Public cachedDTO_Appends As New List(Of DTO.Cache.appendsDTO)
    Public cachedDTO_FloorMap As New List(Of DTO.Cache.floorMapDTO)
    Public cachedDTO_IngredientUsuage As New List(Of DTO.Cache.ingredientUsageDTO)
    Public cachedDTO_Staff As New List(Of DTO.Cache.staffDTO)
    Public cachedDTO_Customers As New List(Of DTO.Cache.customerDTO)
    Public cachedDTO_PizzaSize As New List(Of DTO.Cache.pizzaDTO)
    Public cachedDTO_PizzaBase As New List(Of DTO.Cache.pizzaDTO)
    Public cachedDTO_PizzaTopping As New List(Of DTO.Cache.pizzaDTO)
    Public cachedDTO_PizzaAdditional As New List(Of DTO.Cache.pizzaDTO)
    Public cachedDTO_PizzaCondiments As New List(Of DTO.Cache.pizzaDTO)

End Module
End Namespace
