' Keeps an in-memory copy of several SQL Server lookup tables in shared lists on Constants and
' answers point lookups from those lists instead of querying again. Each do… loader swaps in a
' fresh list and fills it row by row from a fixed query, with ISNULL in the SQL supplying defaults
' for null columns. doPizza fills five pizza lists only after the product list holds a shown pizza
' product. The get… readers scan a list linearly, and most of them first run the matching loader
' on a new instance when that list is empty. The do… loaders swallow query failures and return 1
' whatever happens.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Math
Imports jalraTix.DAO.simplyTouchForTakeaway
Imports jalraTix.Common
Imports System.Drawing.Printing
Imports System.Linq
Imports System.Collections.Generic
Namespace DAO.Cache
    ''' <summary>
    ''' Pairs loaders and readers over the same shared Constants lists. An instance holds no cached
    ''' rows of its own, so any instance sees what any other loaded, and a reload through one
    ''' instance replaces what every reader sees.
    ''' </summary>
    Public Class cacheDAOImpl
        Implements cacheDAO
        Public errorDAO As New simplyTouchDAOImpl
        ''' <summary>
        ''' One connection per instance, built from Constants.dbConnectionString when the instance
        ''' is created and shared by every loader on it. Each loader opens it before reading and
        ''' closes it in Finally, so loaders on one instance have to run one after another; calling
        ''' Open on a SqlConnection that is already open throws InvalidOperationException. The lazy
        ''' loads in the readers create a new cacheDAOImpl, and with it a separate connection,
        ''' rather than reusing this one.
        ''' </summary>
        Dim DBConnection As SqlConnection = New SqlConnection(Constants.dbConnectionString)
        ''---- THE CACHE SECTION

        Public Function doPopups() As Integer Implements cacheDAO.doPopups
            ' The shared list is replaced before the query runs. Readers therefore see an empty
            ' list until rows arrive, and a failed query leaves only the rows read before the
            ' failure. If the popups table is empty, Count stays 0, so getpopupIDCache calls this
            ' loader again on every call.
            Constants.cachedDTO_Popups = New List(Of DTO.Cache.popupDTO)
            Dim theSQLCmd As String
            Dim dbCMD As SqlCommand
            ' ISNULL turns a null ID into 0 and a null name into an empty string, so the
            ' assignments below never receive DBNull for these two columns. Rows come back in
            ' ascending ID order. That order decides which popup getpopupIDCache meets first when
            ' two popups share a name.
            theSQLCmd = "Select isnull(ID, '0') as ID, isnull(t_popup, '') as t_popup from popups order by ID asc"
            dbCMD = New SqlCommand(theSQLCmd, DBConnection)
            Try
                ' Opening inside Try sends a connection failure to the Catch as well. The Finally
                ' then calls Close, which has no effect on a SqlConnection that never opened.
                dbCMD.Connection.Open()
                Dim dbReader As SqlDataReader = dbCMD.ExecuteReader()
                Dim aRow As DTO.Cache.popupDTO
                ' Read moves to the next row and returns False after the last one, so an empty
                ' result leaves the new list empty. A new DTO is created per row, so the list
                ' holds distinct objects rather than one object added again and again.
                While dbReader.Read
                    aRow = New DTO.Cache.popupDTO
                    aRow.ID = dbReader("ID")
                    aRow.t_popup = dbReader("t_popup")
                    Constants.cachedDTO_Popups.Add(aRow)
                End While
            Catch ex As Exception
                ' Any exception jumps to TheEnd, whether it comes from opening, executing or
                ' assigning a column. The Finally block runs first and closes the connection.
                ' Nothing is logged or rethrown, so the list keeps whatever rows were added before
                ' the error.
                GoTo TheEnd
            Finally
                dbCMD.Connection.Close()
            End Try
TheEnd:
            ' The result is 1 on success and on failure alike. Every call to a loader in this
            ' class discards the value, and it cannot show whether the load worked.
            Return 1
        End Function

        ''' <summary>
        ''' Loads popup categories, each tied to a parent popup through t_popupID.
        ''' getpopupCategoriesCache later filters this list by that parent, and getpopupIDCache
        ''' matches a category by name together with the parent. The list is swapped in before the
        ''' query, as in doPopups.
        ''' </summary>
        Public Function doPopupCategory() As Integer Implements cacheDAO.doPopupCategory
            Constants.cachedDTO_CategoryPopup = New List(Of DTO.Cache.popupCategoryDTO)
            Dim theSQLCmd As String
            Dim dbCMD As SqlCommand
            ' A null t_loop becomes 0 and a null t_name an empty string; ID and t_popupID are read
            ' as stored. The ascending ID order is kept by getpopupCategoriesCache, so categories
            ' reach callers in ID order.
            theSQLCmd = "Select ID, t_popupID, isnull(t_name, '') as t_name, isnull(t_loop, '0') as t_loop from popupsCategory order by ID asc"
            dbCMD = New SqlCommand(theSQLCmd, DBConnection)
            Try
                dbCMD.Connection.Open()
                Dim dbReader As SqlDataReader = dbCMD.ExecuteReader()
                Dim aRow As DTO.Cache.popupCategoryDTO
                While dbReader.Read
                    aRow = New DTO.Cache.popupCategoryDTO
                    aRow.ID = dbReader("ID")
                    aRow.t_popupID = dbReader("t_popupID")
                    aRow.t_name = dbReader("t_name")
                    aRow.t_loop = dbReader("t_loop")
                    Constants.cachedDTO_CategoryPopup.Add(aRow)
                End While
            Catch ex As Exception
                GoTo TheEnd
            Finally
                dbCMD.Connection.Close()
            End Try
TheEnd:
            Return 1
        End Function

        ''' <summary>
        ''' Loads the options inside popup categories. Each option links to its category through
        ''' t_popupCatID and may name a product through t_productID, which getPopupProductIDCache
        ''' looks up by category and option name.
        ''' </summary>
        Public Function doPopupSubCategory() As Integer Implements cacheDAO.doPopupSubCategory
            Constants.cachedDTO_SubCategoryPopup = New List(Of DTO.Cache.popupSubCategoryDTO)
            Dim theSQLCmd As String
            Dim dbCMD As SqlCommand
            ' Null colours and names become empty strings, and a null extra charge becomes 0. The
            ' 0 matters for the CDbl below: a DBNull would not convert to Double, but the default
            ' does.
            theSQLCmd = "Select ID, t_productID, t_popupCatID, isnull(t_color, '') as t_color, isnull(t_name, '') as t_name, isnull(t_extra, '0') as t_extra from popupsSubCategory order by ID asc"
            dbCMD = New SqlCommand(theSQLCmd, DBConnection)
            Try
                dbCMD.Connection.Open()
                Dim dbReader As SqlDataReader = dbCMD.ExecuteReader()
                Dim aRow As DTO.Cache.popupSubCategoryDTO
                While dbReader.Read
                    aRow = New DTO.Cache.popupSubCategoryDTO
                    aRow.ID = dbReader("ID")
                    aRow.t_popupCatID = dbReader("t_popupCatID")
                    aRow.t_productID = dbReader("t_productID")
                    aRow.t_name = dbReader("t_name")
                    aRow.t_color = dbReader("t_color")
                    aRow.t_extra = dbReader("t_extra")
                    ' The extra charge is converted to Double and formatted with the "C" currency
                    ' specifier, which follows the current thread culture. Under en-GB, for
                    ' example, 1.5 becomes £1.50 and the default 0 becomes £0.00. The string is
                    ' built once at load time, so a later culture change does not alter strings
                    ' already cached.
                    aRow.t_extraString = String.Format("{0:C}", CDbl(dbReader("t_extra")))
                    Constants.cachedDTO_SubCategoryPopup.Add(aRow)
                End While
            Catch ex As Exception
                GoTo TheEnd
            Finally
                dbCMD.Connection.Close()
            End Try
TheEnd:
            Return 1
        End Function

        ''' <summary>
        ''' Loads the quick-category buttons in ascending ID order. getQuickCategoriesCache later
        ''' cuts this list into pages of six by position, so a row's page depends on its place in
        ''' this order and not on its ID value. With IDs 1, 2, 5, 9, 10, 11 and 14, for example, ID
        ''' 14 is the seventh row and lands on page 2.
        ''' </summary>
        Public Function doQuickCategory() As Integer Implements cacheDAO.doQuickCategory
            Constants.cachedDTO_QuickCategory = New List(Of DTO.Cache.quickCategoryDTO)
            Dim theSQLCmd As String
            Dim dbCMD As SqlCommand
            ' category falls back to an empty string; ID and t_show are read as stored.
            theSQLCmd = "select ID, isnull([category], '') as [category], t_show from quickCategories order by ID asc"
            dbCMD = New SqlCommand(theSQLCmd, DBConnection)
            Try
                dbCMD.Connection.Open()
                Dim dbReader As SqlDataReader = dbCMD.ExecuteReader()
                Dim aRow As DTO.Cache.quickCategoryDTO
                While dbReader.Read
                    aRow = New DTO.Cache.quickCategoryDTO
                    aRow.ID = dbReader("ID")
                    aRow.category = dbReader("category")
                    aRow.t_show = dbReader("t_show")
                    Constants.cachedDTO_QuickCategory.Add(aRow)
                End While
            Catch ex As Exception
                GoTo TheEnd
            Finally
                dbCMD.Connection.Close()
            End Try
TheEnd:
            Return 1
        End Function

        ''' <summary>
        ''' Each quickProducts row is one button position and carries 24 column groups, one per
        ''' quick category: product ID, description, picture, colour and show flag. The readers
        ''' choose a group by category number, so group n of row i is the button at position i of
        ''' category n. For example, getQuickProductsCache(1, 3) reads description_3 from the first
        ''' 35 rows.
        ''' </summary>
        Public Function doQuickProduct() As Integer Implements cacheDAO.doQuickProduct
            Constants.cachedDTO_QuickProduct = New List(Of DTO.Cache.quickProductDTO)
            Dim theSQLCmd As String
            Dim dbCMD As SqlCommand
            theSQLCmd = "SELECT ID, "
            ' In every group the picture is fetched from products through a subquery matching
            ' t_productID. It reflects the products table at load time, and the subquery does not
            ' check t_show. A product that cannot be found, or a null picture, gives an empty
            ' string. Null colours default to 'green', and null product IDs and show flags default
            ' to 0.
            theSQLCmd += " isnull(productID_1, '0') as productID_1, isnull(description_1, '') as description_1, isnull((Select t_picture from products where t_productID = P.productID_1), '') as picture_1, isnull(color_1, 'green') as color_1,isnull(t_show_1, '0') as t_show_1,"
            theSQLCmd += " isnull(productID_2, '0') as productID_2, isnull(description_2, '') as description_2, isnull((Select t_picture from products where t_productID = P.productID_2), '') as picture_2, isnull(color_2, 'green') as color_2,isnull(t_show_2, '0') as t_show_2,"
            theSQLCmd += " isnull(productID_3, '0') as productID_3, isnull(description_3, '') as description_3, isnull((Select t_picture from products where t_productID = P.productID_3), '') as picture_3, isnull(color_3, 'green') as color_3,isnull(t_show_3, '0') as t_show_3,"
            theSQLCmd += " isnull(productID_4, '0') as productID_4, isnull(description_4, '') as description_4, isnull((Select t_picture from products where t_productID = P.productID_4), '') as picture_4, isnull(color_4, 'green') as color_4,isnull(t_show_4, '0') as t_show_4,"
            theSQLCmd += " isnull(productID_5, '0') as productID_5, isnull(description_5, '') as description_5, isnull((Select t_picture from products where t_productID = P.productID_5), '') as picture_5, isnull(color_5, 'green') as color_5,isnull(t_show_5, '0') as t_show_5,"
            theSQLCmd += " isnull(productID_6, '0') as productID_6, isnull(description_6, '') as description_6, isnull((Select t_picture from products where t_productID = P.productID_6), '') as picture_6, isnull(color_6, 'green') as color_6,isnull(t_show_6, '0') as t_show_6,"
            theSQLCmd += " isnull(productID_7, '0') as productID_7, isnull(description_7, '') as description_7, isnull((Select t_picture from products where t_productID = P.productID_7), '') as picture_7, isnull(color_7, 'green') as color_7,isnull(t_show_7, '0') as t_show_7,"
            theSQLCmd += " isnull(productID_8, '0') as productID_8, isnull(description_8, '') as description_8, isnull((Select t_picture from products where t_productID = P.productID_8), '') as picture_8, isnull(color_8, 'green') as color_8,isnull(t_show_8, '0') as t_show_8,"
            theSQLCmd += " isnull(productID_9, '0') as productID_9, isnull(description_9, '') as description_9, isnull((Select t_picture from products where t_productID = P.productID_9), '') as picture_9, isnull(color_9, 'green') as color_9,isnull(t_show_9, '0') as t_show_9,"
            theSQLCmd += " isnull(productID_10, '0') as productID_10, isnull(description_10, '') as description_10, isnull((Select t_picture from products where t_productID = P.productID_10), '') as picture_10, isnull(color_10, 'green') as color_10,isnull(t_show_10, '0') as t_show_10,"
            theSQLCmd += " isnull(productID_11, '0') as productID_11, isnull(description_11, '') as description_11, isnull((Select t_picture from products where t_productID = P.productID_11), '') as picture_11, isnull(color_11, 'green') as color_11,isnull(t_show_11, '0') as t_show_11,"
            theSQLCmd += " isnull(productID_12, '0') as productID_12, isnull(description_12, '') as description_12, isnull((Select t_picture from products where t_productID = P.productID_12), '') as picture_12, isnull(color_12, 'green') as color_12,isnull(t_show_12, '0') as t_show_12,"
            theSQLCmd += " isnull(productID_13, '0') as productID_13, isnull(description_13, '') as description_13, isnull((Select t_picture from products where t_productID = P.productID_13), '') as picture_13, isnull(color_13, 'green') as color_13,isnull(t_show_13, '0') as t_show_13,"
            theSQLCmd += " isnull(productID_14, '0') as productID_14, isnull(description_14, '') as description_14, isnull((Select t_picture from products where t_productID = P.productID_14), '') as picture_14, isnull(color_14, 'green') as color_14,isnull(t_show_14, '0') as t_show_14,"
            theSQLCmd += " isnull(productID_15, '0') as productID_15, isnull(description_15, '') as description_15, isnull((Select t_picture from products where t_productID = P.productID_15), '') as picture_15, isnull(color_15, 'green') as color_15,isnull(t_show_15, '0') as t_show_15,"
            theSQLCmd += " isnull(productID_16, '0') as productID_16, isnull(description_16, '') as description_16, isnull((Select t_picture from products where t_productID = P.productID_16), '') as picture_16, isnull(color_16, 'green') as color_16,isnull(t_show_16, '0') as t_show_16,"
            theSQLCmd += " isnull(productID_17, '0') as productID_17, isnull(description_17, '') as description_17, isnull((Select t_picture from products where t_productID = P.productID_17), '') as picture_17, isnull(color_17, 'green') as color_17,isnull(t_show_17, '0') as t_show_17,"
            theSQLCmd += " isnull(productID_18, '0') as productID_18, isnull(description_18, '') as description_18, isnull((Select t_picture from products where t_productID = P.productID_18), '') as picture_18, isnull(color_18, 'green') as color_18,isnull(t_show_18, '0') as t_show_18,"
            theSQLCmd += " isnull(productID_19, '0') as productID_19, isnull(description_19, '') as description_19, isnull((Select t_picture from products where t_productID = P.productID_19), '') as picture_19, isnull(color_19, 'green') as color_19,isnull(t_show_19, '0') as t_show_19,"
            theSQLCmd += " isnull(productID_20, '0') as productID_20, isnull(description_20, '') as description_20, isnull((Select t_picture from products where t_productID = P.productID_20), '') as picture_20, isnull(color_20, 'green') as color_20,isnull(t_show_20, '0') as t_show_20,"
            theSQLCmd += " isnull(productID_21, '0') as productID_21, isnull(description_21, '') as description_21, isnull((Select t_picture from products where t_productID = P.productID_21), '') as picture_21, isnull(color_21, 'green') as color_21,isnull(t_show_21, '0') as t_show_21,"
            theSQLCmd += " isnull(productID_22, '0') as productID_22, isnull(description_22, '') as description_22, isnull((Select t_picture from products where t_productID = P.productID_22), '') as picture_22, isnull(color_22, 'green') as color_22,isnull(t_show_22, '0') as t_show_22,"
            theSQLCmd += " isnull(productID_23, '0') as productID_23, isnull(description_23, '') as description_23, isnull((Select t_picture from products where t_productID = P.productID_23), '') as picture_23, isnull(color_23, 'green') as color_23,isnull(t_show_23, '0') as t_show_23,"
            ' The 24th group has no trailing comma because the FROM clause follows. Adding a 25th
            ' category means extending this list and also every reader below that branches on the
            ' category number, because those branches stop at 24.
            theSQLCmd += " isnull(productID_24, '0') as productID_24, isnull(description_24, '') as description_24, isnull((Select t_picture from products where t_productID = P.productID_24), '') as picture_24, isnull(color_24, 'green') as color_24,isnull(t_show_24, '0') as t_show_24"
            ' The alias P is what the 24 subqueries refer to as P.productID_n, so renaming the
            ' alias means changing every one of them.
            theSQLCmd += " FROM quickProducts P order by ID asc"
            dbCMD = New SqlCommand(theSQLCmd, DBConnection)
            Try
                dbCMD.Connection.Open()
                Dim dbReader As SqlDataReader = dbCMD.ExecuteReader()
                Dim aRow As DTO.Cache.quickProductDTO
                While dbReader.Read
                    aRow = New DTO.Cache.quickProductDTO
                    ' The 24 blocks below copy each column group into the DTO properties with the
                    ' same number. Each assignment reads its own column by name, so the order of
                    ' lines inside a block has no effect.
                    aRow.ID = dbReader("ID")

                    aRow.color_1 = dbReader("color_1")
                    aRow.description_1 = dbReader("description_1")
                    aRow.picture_1 = dbReader("picture_1")
                    aRow.productID_1 = dbReader("productID_1")
                    aRow.t_show_1 = dbReader("t_show_1")

                    aRow.color_2 = dbReader("color_2")
                    aRow.description_2 = dbReader("description_2")
                    aRow.picture_2 = dbReader("picture_2")
                    aRow.productID_2 = dbReader("productID_2")
                    aRow.t_show_2 = dbReader("t_show_2")

                    aRow.color_3 = dbReader("color_3")
                    aRow.description_3 = dbReader("description_3")
                    aRow.picture_3 = dbReader("picture_3")
                    aRow.productID_3 = dbReader("productID_3")
                    aRow.t_show_3 = dbReader("t_show_3")

                    aRow.color_4 = dbReader("color_4")
                    aRow.description_4 = dbReader("description_4")
                    aRow.picture_4 = dbReader("picture_4")
                    aRow.productID_4 = dbReader("productID_4")
                    aRow.t_show_4 = dbReader("t_show_4")

                    aRow.color_5 = dbReader("color_5")
                    aRow.description_5 = dbReader("description_5")
                    aRow.picture_5 = dbReader("picture_5")
                    aRow.productID_5 = dbReader("productID_5")
                    aRow.t_show_5 = dbReader("t_show_5")

                    aRow.color_6 = dbReader("color_6")
                    aRow.description_6 = dbReader("description_6")
                    aRow.picture_6 = dbReader("picture_6")
                    aRow.productID_6 = dbReader("productID_6")
                    aRow.t_show_6 = dbReader("t_show_6")

                    aRow.color_7 = dbReader("color_7")
                    aRow.description_7 = dbReader("description_7")
                    aRow.picture_7 = dbReader("picture_7")
                    aRow.productID_7 = dbReader("productID_7")
                    aRow.t_show_7 = dbReader("t_show_7")

                    aRow.color_8 = dbReader("color_8")
                    aRow.description_8 = dbReader("description_8")
                    aRow.picture_8 = dbReader("picture_8")
                    aRow.productID_8 = dbReader("productID_8")
                    aRow.t_show_8 = dbReader("t_show_8")

                    aRow.color_9 = dbReader("color_9")
                    aRow.description_9 = dbReader("description_9")
                    aRow.picture_9 = dbReader("picture_9")
                    aRow.productID_9 = dbReader("productID_9")
                    aRow.t_show_9 = dbReader("t_show_9")

                    aRow.color_10 = dbReader("color_10")
                    aRow.description_10 = dbReader("description_10")
                    aRow.picture_10 = dbReader("picture_10")
                    aRow.productID_10 = dbReader("productID_10")
                    aRow.t_show_10 = dbReader("t_show_10")

                    aRow.color_11 = dbReader("color_11")
                    aRow.description_11 = dbReader("description_11")
                    aRow.picture_11 = dbReader("picture_11")
                    aRow.productID_11 = dbReader("productID_11")
                    aRow.t_show_11 = dbReader("t_show_11")

                    aRow.color_12 = dbReader("color_12")
                    aRow.description_12 = dbReader("description_12")
                    aRow.picture_12 = dbReader("picture_12")
                    aRow.productID_12 = dbReader("productID_12")
                    aRow.t_show_12 = dbReader("t_show_12")

                    aRow.color_13 = dbReader("color_13")
                    aRow.description_13 = dbReader("description_13")
                    aRow.picture_13 = dbReader("picture_13")
                    aRow.productID_13 = dbReader("productID_13")
                    aRow.t_show_13 = dbReader("t_show_13")

                    aRow.color_14 = dbReader("color_14")
                    aRow.description_14 = dbReader("description_14")
                    aRow.picture_14 = dbReader("picture_14")
                    aRow.productID_14 = dbReader("productID_14")
                    aRow.t_show_14 = dbReader("t_show_14")

                    aRow.color_15 = dbReader("color_15")
                    aRow.description_15 = dbReader("description_15")
                    aRow.picture_15 = dbReader("picture_15")
                    aRow.productID_15 = dbReader("productID_15")
                    aRow.t_show_15 = dbReader("t_show_15")

                    aRow.color_16 = dbReader("color_16")
                    aRow.description_16 = dbReader("description_16")
                    aRow.picture_16 = dbReader("picture_16")
                    aRow.productID_16 = dbReader("productID_16")
                    aRow.t_show_16 = dbReader("t_show_16")

                    aRow.color_17 = dbReader("color_17")
                    aRow.description_17 = dbReader("description_17")
                    aRow.picture_17 = dbReader("picture_17")
                    aRow.productID_17 = dbReader("productID_17")
                    aRow.t_show_17 = dbReader("t_show_17")

                    aRow.color_18 = dbReader("color_18")
                    aRow.description_18 = dbReader("description_18")
                    aRow.picture_18 = dbReader("picture_18")
                    aRow.productID_18 = dbReader("productID_18")
                    aRow.t_show_18 = dbReader("t_show_18")

                    aRow.color_19 = dbReader("color_19")
                    aRow.description_19 = dbReader("description_19")
                    aRow.picture_19 = dbReader("picture_19")
                    aRow.productID_19 = dbReader("productID_19")
                    aRow.t_show_19 = dbReader("t_show_19")

                    aRow.color_20 = dbReader("color_20")
                    aRow.description_20 = dbReader("description_20")
                    aRow.picture_20 = dbReader("picture_20")
                    aRow.productID_20 = dbReader("productID_20")
                    aRow.t_show_20 = dbReader("t_show_20")

                    aRow.color_21 = dbReader("color_21")
                    aRow.description_21 = dbReader("description_21")
                    aRow.picture_21 = dbReader("picture_21")
                    aRow.productID_21 = dbReader("productID_21")
                    aRow.t_show_21 = dbReader("t_show_21")

                    aRow.color_22 = dbReader("color_22")
                    aRow.description_22 = dbReader("description_22")
                    aRow.picture_22 = dbReader("picture_22")
                    aRow.productID_22 = dbReader("productID_22")
                    aRow.t_show_22 = dbReader("t_show_22")

                    aRow.color_23 = dbReader("color_23")
                    aRow.description_23 = dbReader("description_23")
                    aRow.picture_23 = dbReader("picture_23")
                    aRow.productID_23 = dbReader("productID_23")
                    aRow.t_show_23 = dbReader("t_show_23")

                    aRow.color_24 = dbReader("color_24")
                    aRow.description_24 = dbReader("description_24")
                    aRow.picture_24 = dbReader("picture_24")
                    aRow.productID_24 = dbReader("productID_24")
                    aRow.t_show_24 = dbReader("t_show_24")

                    Constants.cachedDTO_QuickProduct.Add(aRow)
                End While
            Catch ex As Exception
                GoTo TheEnd
            Finally
                dbCMD.Connection.Close()
            End Try
TheEnd:
            Return 1
        End Function

        ''' <summary>
        ''' Only shown products are loaded, because the WHERE keeps t_show = 1. Every reader that
        ''' searches this list therefore treats a hidden product as unknown and returns its default,
        ''' usually 0 or an empty list. Rows are ordered by t_productID descending, which is the
        ''' order in which the first-match readers scan them.
        ''' </summary>
        Public Function doProducts() As Integer Implements cacheDAO.doProducts
            Constants.cachedDTO_Products = New List(Of DTO.Cache.productsDTO)
            Dim theSQLCmd As String
            Dim dbCMD As SqlCommand
            ' Null numeric columns become 0, except t_half, which becomes 99, so getPizzaHalfCache
            ' returns 99 for a product whose half value is null. Null text columns become empty
            ' strings. Because of the WHERE clause, the t_show read back is 1 in every cached row.
            theSQLCmd = "SELECT isnull([t_show], '0') as [t_show], isnull([t_IncTax_hh], '0') as [t_IncTax_hh], isnull([t_product_long], '') as [t_product_long], isnull([t_Tax_h], '0') as [t_Tax_h], isnull([t_ExTax_h], '0') as [t_ExTax_h], isnull([t_IncTax_h], '0') as [t_IncTax_h], isnull([t_itemCategory], '0') as [t_itemCategory], isnull([t_scale], '0') as [t_scale], isnull([t_half], '99') as [t_half], isnull([isPizza], '0') as [isPizza], isnull([t_sentToPrinter_a], '0') as [t_sentToPrinter_a], isnull([t_sentToPrinter_b], '0') as [t_sentToPrinter_b], isnull([t_sentToPrinter_c], '0') as [t_sentToPrinter_c], isnull([t_sentToPrinter_d], '0') as [t_sentToPrinter_d], isnull([t_sentToPrinter_e], '0') as [t_sentToPrinter_e], isnull([doNotDiscount], '0') as [doNotDiscount], isnull([t_popupID], '0') as [t_popupID], isnull([t_sentToPrinterPizza], '0') as [t_sentToPrinterPizza], isnull([t_sentToPrinterBar], '0') as [t_sentToPrinterBar], isnull([t_sentToPrinter], '0') as [t_sentToPrinter], isnull([t_productID], '0') as [t_productID],isnull([t_product], '') as [t_product],isnull([t_barcode], '') as [t_barcode],isnull([t_line1], '') as [t_line1],isnull([t_line2], '') as [t_line2],isnull([t_category], '') as [t_category],isnull([t_location], '') as [t_location],isnull([t_stock], '0') as [t_stock],isnull([t_notify], '0') as [t_notify],isnull([t_Tax_c], '0') as [t_Tax_c],isnull([t_ExTax_c], '0') as [t_ExTax_c],isnull([t_IncTax_c], '0') as [t_IncTax_c],isnull([t_Tax_s], '0') as [t_Tax_s],isnull([t_ExTax_s], '0') as [t_ExTax_s],isnull([t_IncTax_s], '0') as [t_IncTax_s],isnull([t_picture], '') as [t_picture],isnull([t_ignoreStock], '0') as [t_ignoreStock] FROM [products] where t_show = 1 order by t_productID desc"

            dbCMD = New SqlCommand(theSQLCmd, DBConnection)
            Try
                dbCMD.Connection.Open()
                Dim dbReader As SqlDataReader = dbCMD.ExecuteReader()
                Dim aRow As DTO.Cache.productsDTO
                While dbReader.Read
                    aRow = New DTO.Cache.productsDTO

                    ' The column is requested as t_ProductID, while the SQL alias is t_productID.
                    ' When no exact name match exists, SqlDataReader falls back to a
                    ' case-insensitive match, so the value is still found.
                    aRow.t_productID = dbReader("t_ProductID")
                    aRow.t_product = dbReader("t_product")
                    aRow.t_barcode = dbReader("t_barcode")
                    aRow.t_line1 = dbReader("t_line1")
                    aRow.t_line2 = dbReader("t_line2")
                    aRow.t_category = dbReader("t_category")
                    aRow.t_location = dbReader("t_location")
                    aRow.t_stock = dbReader("t_stock")
                    aRow.t_notify = dbReader("t_notify")
                    aRow.t_Tax_c = dbReader("t_Tax_c")
                    aRow.t_ExTax_c = dbReader("t_ExTax_c")
                    aRow.t_IncTax_c = dbReader("t_IncTax_c")
                    aRow.t_Tax_s = dbReader("t_Tax_s")
                    aRow.t_ExTax_s = dbReader("t_ExTax_s")
                    aRow.t_IncTax_s = dbReader("t_IncTax_s")
                    aRow.t_picture = dbReader("t_picture")
                    aRow.t_ignoreStock = dbReader("t_ignoreStock")
                    ' The main, bar and pizza printer flags are read here. getProductPrinterCache
                    ' reports them in that order, before the five extra flags.
                    aRow.t_sentToPrinter = dbReader("t_sentToPrinter")
                    aRow.T_sentToPrinterBar = dbReader("t_sentToPrinterBar")
                    aRow.T_sentToPrinterPizza = dbReader("t_sentToPrinterPizza")
                    aRow.t_popupID = dbReader("t_popupID")
                    aRow.doNotDiscount = dbReader("doNotDiscount")
                    ' The five extra printer flags t_sentToPrinter_a to _e are stored under the
                    ' names chkA to chkE. getProductCache copies them under the same names.
                    aRow.chkA = dbReader("t_sentToPrinter_a")
                    aRow.chkB = dbReader("t_sentToPrinter_b")
                    aRow.chkC = dbReader("t_sentToPrinter_c")
                    aRow.chkD = dbReader("t_sentToPrinter_d")
                    aRow.chkE = dbReader("t_sentToPrinter_e")
                    aRow.isPizza = dbReader("isPizza")
                    aRow.t_half = dbReader("t_half")
                    aRow.t_scale = dbReader("t_scale")
                    aRow.t_itemCategory = dbReader("t_itemCategory")
                    aRow.t_product_long = dbReader("t_product_long")
                    aRow.t_Tax_h = dbReader("t_Tax_h")
                    aRow.t_ExTax_h = dbReader("t_ExTax_h")
                    aRow.t_IncTax_h = dbReader("t_IncTax_h")
                    aRow.t_IncTax_hh = dbReader("t_IncTax_hh")
                    aRow.t_show = dbReader("t_show")

                    Constants.cachedDTO_Products.Add(aRow)
                End While
            Catch ex As Exception
                GoTo TheEnd
            Finally
                dbCMD.Connection.Close()
            End Try
TheEnd:
            Return 1
        End Function

        ''' <summary>
        ''' Loads append items in ascending ID order. getAllAppendsCache returns all of them,
        ''' including rows whose t_show is 0, so any hiding by t_show happens outside this class.
        ''' </summary>
        Public Function doAppends() As Integer Implements cacheDAO.doAppends
            Constants.cachedDTO_Appends = New List(Of DTO.Cache.appendsDTO)
            Dim theSQLCmd As String
            Dim dbCMD As SqlCommand
            ' t_color defaults to the string '0' and t_item to an empty string. t_cost and t_show
            ' are read as stored.
            theSQLCmd = "select ID, isnull(t_item, '') as t_item, t_cost, t_show, isnull(t_color, '0') as t_color from appendItems order by ID asc"
            dbCMD = New SqlCommand(theSQLCmd, DBConnection)
            Try
                dbCMD.Connection.Open()
                Dim dbReader As SqlDataReader = dbCMD.ExecuteReader()
                Dim aRow As DTO.Cache.appendsDTO
                While dbReader.Read
                    aRow = New DTO.Cache.appendsDTO
                    aRow.ID = dbReader("ID")
                    aRow.t_item = dbReader("t_item")
                    aRow.t_cost = dbReader("t_cost")
                    aRow.t_show = dbReader("t_show")
                    aRow.t_color = dbReader("t_color")
                    Constants.cachedDTO_Appends.Add(aRow)
                End While
            Catch ex As Exception
                GoTo TheEnd
            Finally
                dbCMD.Connection.Close()
            End Try
TheEnd:
            Return 1
        End Function

        ''' <summary>
        ''' Loads every table position on the floor plan: table number, x and y coordinates, floor
        ''' level and style. Three readers share this list: getTableFloor and returnAllTables search
        ''' it, and getFloorMapCache copies it.
        ''' </summary>
        Public Function doFloorMap() As Integer Implements cacheDAO.doFloorMap
            Constants.cachedDTO_FloorMap = New List(Of DTO.Cache.floorMapDTO)
            Dim theSQLCmd As String
            Dim dbCMD As SqlCommand
            ' None of these columns are wrapped in ISNULL, so each value is read exactly as the
            ' database stores it.
            theSQLCmd = "SELECT [ID],[tableNumber],[theX] ,[theY],[t_level],[t_style] FROM [floorMap] order by ID asc"
            dbCMD = New SqlCommand(theSQLCmd, DBConnection)
            Try
                dbCMD.Connection.Open()
                Dim dbReader As SqlDataReader = dbCMD.ExecuteReader()
                Dim aRow As DTO.Cache.floorMapDTO
                While dbReader.Read
                    aRow = New DTO.Cache.floorMapDTO
                    aRow.ID = dbReader("ID")
                    aRow.t_level = dbReader("t_level")
                    aRow.t_style = dbReader("t_style")
                    aRow.tableNumber = dbReader("tableNumber")
                    aRow.theX = dbReader("theX")
                    aRow.theY = dbReader("theY")
                    Constants.cachedDTO_FloorMap.Add(aRow)
                End While
            Catch ex As Exception
                GoTo TheEnd
            Finally
                dbCMD.Connection.Close()
            End Try
TheEnd:
            Return 1
        End Function

        ''' <summary>
        ''' Builds one row per link between a shown product-ingredient entry and a shown ingredient,
        ''' joined on t_ingID = ID. A link whose ingredient is hidden or missing drops out of the
        ''' result. For example, an item linked to ingredients 4 and 7, where 7 is hidden, yields a
        ''' single row with ID 4.
        ''' </summary>
        Public Function doIngredientUsage() As Integer Implements cacheDAO.doIngredientUsage
            Constants.cachedDTO_IngredientUsuage = New List(Of DTO.Cache.ingredientUsageDTO)
            Dim theSQLCmd As String
            Dim dbCMD As SqlCommand
            ' ID in the result is the ingredient's ID from i_ingredients. t_price and t_stock also
            ' come from the ingredient, while t_usage comes from the link row. Ordering by
            ' t_itemID keeps each item's ingredients together, although
            ' getIngredientForProductCache scans the whole list anyway.
            theSQLCmd = "Select t_itemID, ID, t_usage, t_price, t_stock " & _
            "From (Select t_itemID, t_ingID, t_usage " & _
            "from i_ingredient_items where t_show = 1) A, " & _
            "(Select ID, t_price, t_stock from i_ingredients where t_show = 1) B " & _
            "where A.t_ingID = B.ID " & _
            "order by t_itemID asc"

            dbCMD = New SqlCommand(theSQLCmd, DBConnection)
            Try
                dbCMD.Connection.Open()
                Dim dbReader As SqlDataReader = dbCMD.ExecuteReader()
                Dim aRow As DTO.Cache.ingredientUsageDTO
                While dbReader.Read
                    aRow = New DTO.Cache.ingredientUsageDTO
                    ' t_itemID is what getIngredientForProductCache compares with the product ID
                    ' it is given. The other four values are what it copies out.
                    aRow.ID = dbReader("ID")
                    aRow.t_price = dbReader("t_price")
                    aRow.t_stock = dbReader("t_stock")
                    aRow.t_usage = dbReader("t_usage")
                    aRow.t_itemID = dbReader("t_itemID")
                    Constants.cachedDTO_IngredientUsuage.Add(aRow)
                End While
            Catch ex As Exception
                GoTo TheEnd
            Finally
                dbCMD.Connection.Close()
            End Try
TheEnd:
            Return 1
        End Function

        ''' <summary>
        ''' Has to run after doProducts. It only inspects the cached product list and loads no
        ''' products itself, so with an empty product list it loads nothing. If no shown pizza
        ''' product exists, the five pizza lists are left as they were. The getPizza…Cache readers
        ''' never load on their own, so they depend on this call having run.
        ''' </summary>
        Public Function doPizza() As Integer Implements cacheDAO.doPizza
            Dim isPizzaProduct As Integer
            ' The scan stops at the first product with isPizza = 1 and t_show = 1. One such
            ' product is enough to load all five pizza lists. These lists hold every pizza option,
            ' not only those for that product.
            For i As Integer = 0 To Constants.cachedDTO_Products.Count - 1
                If Constants.cachedDTO_Products(i).isPizza = 1 Then
                    If Constants.cachedDTO_Products(i).t_show = 1 Then
                        isPizzaProduct = 1
                        Exit For
                    End If
                End If
            Next
            ' The five loaders run one after another on Me. Each opens and closes this instance's
            ' connection in turn, so none of them overlaps another on it.
            If isPizzaProduct = 1 Then
                pizzaSize()
                pizzaBase()
                pizzaTopping()
                pizzaAdditional()
                pizzaCondiments()
            End If
            ' Returns 1 whether or not the pizza lists were loaded, so the result cannot tell a
            ' caller which case happened.
            Return 1
        End Function

        ''' <summary>
        ''' Loads shown staff in t_staffID order. getStaffCache copies this list field by field, so
        ''' the order there matches the order here.
        ''' </summary>
        Public Function doStaff() As Integer Implements cacheDAO.doStaff
            Constants.cachedDTO_Staff = New List(Of DTO.Cache.staffDTO)
            Dim theSQLCmd As String
            Dim dbCMD As SqlCommand
            ' A null t_priority becomes 5, other null numeric columns become 0 and null text
            ' columns become empty strings. The WHERE keeps only rows with t_show = 1, so staff
            ' with t_show 0 never reach getStaffCache.
            theSQLCmd = "SELECT isnull([t_wages], '0') as [t_wages], " & _
            "isnull([t_cat_2], '0') as [t_cat_2], isnull([t_sub_cat_2], '0') as [t_sub_cat_2], " & _
            "isnull([t_from], '0') as [t_from], isnull([t_from_2], '0') as [t_from_2], " & _
            "isnull([t_until], '0') as [t_until], isnull([t_until_2], '0') as [t_until_2], " & _
            "isnull([t_genius], '0') as [t_genius], isnull([t_day], '0') as [t_day], " & _
            "isnull([t_month], '0') as [t_month], isnull([t_year], '0') as [t_year], " & _
            "isnull([t_cat], '0') as [t_cat], isnull([t_sub_cat], '0') as [t_sub_cat], " & _
            "isnull([t_priority], '5') as [t_priority], isnull([t_phone], '') as [t_phone], " & _
            "isnull([t_pass], '0') as [t_pass], isnull([t_staffID], '0') as [t_staffID], " & _
            "isnull([t_name], '') as [t_name], isnull([t_position], '') as [t_position], " & _
             "isnull([t_default], '0') as [t_default],isnull([t_admin], '0') as [t_admin]" & _
            " FROM [staff] where t_show = 1 order by t_staffID asc"
            dbCMD = New SqlCommand(theSQLCmd, DBConnection)
            Try
                dbCMD.Connection.Open()
                Dim dbReader As SqlDataReader = dbCMD.ExecuteReader()
                Dim aRow As DTO.Cache.staffDTO
                While dbReader.Read
                    aRow = New DTO.Cache.staffDTO
                    aRow.t_staffID = dbReader("t_staffID")
                    aRow.t_name = dbReader("t_name")
                    aRow.t_position = dbReader("t_position")
                    aRow.t_admin = dbReader("t_admin")
                    aRow.t_default = dbReader("t_default")
                    aRow.T_pass = dbReader("t_pass")
                    aRow.t_priority = dbReader("t_priority")
                    aRow.t_phone = dbReader("t_phone")
                    aRow.t_day = dbReader("t_day")
                    aRow.t_month = dbReader("t_month")
                    aRow.t_year = dbReader("t_year")
                    aRow.t_cat = dbReader("t_cat")
                    aRow.t_sub_cat = dbReader("t_sub_cat")
                    aRow.t_genius = dbReader("t_genius")
                    aRow.t_cat_2 = dbReader("t_cat_2")
                    aRow.t_sub_cat_2 = dbReader("t_sub_cat_2")
                    aRow.t_from = dbReader("t_from")
                    aRow.t_from_2 = dbReader("t_from_2")
                    aRow.t_until = dbReader("t_until")
                    aRow.t_until_2 = dbReader("t_until_2")
                    aRow.t_wages = dbReader("t_wages")
                    Constants.cachedDTO_Staff.Add(aRow)
                End While
            Catch ex As Exception
                GoTo TheEnd
            Finally
                dbCMD.Connection.Close()
            End Try
TheEnd:
            Return 1
        End Function

        ''' <summary>
        ''' Loads shown customers for getCustomerCache and getCustomerSearchCache. Both readers copy
        ''' from this list, so the row limit set here also limits what either of them can return.
        ''' </summary>
        Public Function doCustomers() As Integer Implements cacheDAO.doCustomers
            Constants.cachedDTO_Customers = New List(Of DTO.Cache.customerDTO)
            Dim theSQLCmd As String
            Dim dbCMD As SqlCommand
            ' TOP 2000 is applied after the ORDER BY. The cache therefore holds the 2000 shown
            ' customers with the lowest t_customerID, and a customer beyond that point is never
            ' returned by either reader. Null birth parts default to day 1, month 1 and year 1940,
            ' and a null account defaults to 0.
            theSQLCmd = "SELECT top 2000 isnull([t_day], '1') as [t_day]," & _
            "isnull([t_month], '1') as [t_month],isnull([t_year], '1940') as [t_year]," & _
            " isnull([t_company], '') as [t_company]," & _
            "isnull([t_loyaltyID], '') as [t_loyaltyID],isnull([t_loyaltyDiscount], '0') as [t_loyaltyDiscount]," & _
            "isnull([t_customerID], '0') as [t_customerID]," & _
            "isnull([t_salut], '') as [t_salut],isnull([t_name], '') as [t_name]," & _
            "isnull([t_surname], '') as [t_surname],isnull([t_phone], '') as [t_phone]," & _
            "isnull([t_mobile], '') as [t_mobile],isnull([t_email], '') as [t_email],isnull([t_add1_1], '') as [t_add1_1]," & _
            "isnull([t_add2_1], '') as [t_add2_1],isnull([t_add3_1], '') as [t_add3_1],isnull([t_city_1], '') as [t_city_1]," & _
            "isnull([t_postcode_1], '') as [t_postcode_1],isnull([t_region_1], '') as [t_region_1]," & _
            "isnull([t_country_1], '') as [t_country_1],isnull([t_account], '0') as [t_account],isnull([t_show], '0') as [t_show]," & _
            "isnull([t_mobile], '') as [t_mobile]" & _
            " FROM  [customers] where t_show = 1 order by t_customerID asc"
            dbCMD = New SqlCommand(theSQLCmd, DBConnection)
            Try
                dbCMD.Connection.Open()
                Dim dbReader As SqlDataReader = dbCMD.ExecuteReader()
                Dim aRow As DTO.Cache.customerDTO
                While dbReader.Read
                    aRow = New DTO.Cache.customerDTO
                    aRow.t_company = dbReader("t_company")
                    ' The first name and surname are joined with one space even when one of them
                    ' is empty. A customer named Ann with no surname gets "Ann " with a trailing
                    ' space, and one with no names at all gets a single space.
                    aRow.t_customer_name = CStr(dbReader("t_name")) & " " & CStr(dbReader("t_surname"))
                    aRow.t_add1_1 = dbReader("t_add1_1")
                    aRow.t_add2_1 = dbReader("t_add2_1")
                    aRow.t_add3_1 = dbReader("t_add3_1")
                    aRow.t_city_1 = dbReader("t_city_1")
                    aRow.t_country_1 = dbReader("t_country_1")
                    aRow.t_postcode_1 = dbReader("t_postcode_1")
                    aRow.t_region_1 = dbReader("t_region_1")
                    aRow.t_salut = dbReader("t_salut")
                    aRow.t_name = dbReader("t_name")
                    aRow.t_surname = dbReader("t_surname")
                    aRow.t_email = dbReader("t_email")
                    aRow.t_phone = dbReader("t_phone")
                    aRow.t_mobile = dbReader("t_mobile")
                    ' CStr turns the numeric account, customer ID and show values into strings
                    ' before they are stored.
                    aRow.t_account = CStr(dbReader("t_account"))
                    aRow.t_customerID = CStr(dbReader("t_customerID"))
                    aRow.t_show = CStr(dbReader("t_show"))
                    aRow.t_loyaltyID = dbReader("t_loyaltyID")
                    aRow.t_loyaltyDiscount = 0
                    aRow.t_day = dbReader("t_day")
                    aRow.t_month = dbReader("t_month")
                    aRow.t_year = dbReader("t_year")
                    Constants.cachedDTO_Customers.Add(aRow)
                End While
            Catch ex As Exception
                GoTo TheEnd
            Finally
                dbCMD.Connection.Close()
            End Try
TheEnd:
            Return 1
        End Function

        ''' <summary>
        ''' Loads pizza size options. productID ties each option to a pizza product, and
        ''' getPizzaSizeCache filters by it. Unlike the do… functions this is a Sub and returns
        ''' nothing, but it swallows errors the same way and leaves partial rows after a failure.
        ''' </summary>
        Public Sub pizzaSize()
            Constants.cachedDTO_PizzaSize = New List(Of DTO.Cache.pizzaDTO)
            Dim theSQLCmd As String
            Dim dbCMD As SqlCommand
            ' A null name becomes an empty string and a null cost becomes 0; productID is read as
            ' stored. The ascending ID order is kept by getPizzaSizeCache, so sizes reach callers
            ' in ID order.
            theSQLCmd = "select productID, isnull([t_item], '') as [t_item], isnull([t_itemCost], '0') as [t_itemCost] from [pizzaSize] order by ID asc"
            dbCMD = New SqlCommand(theSQLCmd, DBConnection)
            Try
                dbCMD.Connection.Open()
                Dim dbReader As SqlDataReader = dbCMD.ExecuteReader()
                Dim aRow As DTO.Cache.pizzaDTO
                While dbReader.Read
                    aRow = New DTO.Cache.pizzaDTO
                    aRow.t_itemCost = dbReader("t_itemCost")
                    aRow.t_item = dbReader("t_item")
                    aRow.productID = dbReader("productID")
                    Constants.cachedDTO_PizzaSize.Add(aRow)
                End While
            Catch ex As Exception
                GoTo TheEnd
            Finally
                dbCMD.Connection.Close()
            End Try
TheEnd:
        End Sub

        ''' <summary>
        ''' Same shape as pizzaSize, but for the pizzaBase table. The list is read by
        ''' getPizzaBaseCache, which keeps this ID order.
        ''' </summary>
        Public Sub pizzaBase()
            Constants.cachedDTO_PizzaBase = New List(Of DTO.Cache.pizzaDTO)
            Dim theSQLCmd As String
            Dim dbCMD As SqlCommand
            theSQLCmd = "select productID, isnull([t_item], '') as [t_item], isnull([t_itemCost], '0') as [t_itemCost] from [pizzaBase] order by ID asc"
            dbCMD = New SqlCommand(theSQLCmd, DBConnection)
            Try
                dbCMD.Connection.Open()
                Dim dbReader As SqlDataReader = dbCMD.ExecuteReader()
                Dim aRow As DTO.Cache.pizzaDTO
                While dbReader.Read
                    aRow = New DTO.Cache.pizzaDTO
                    aRow.t_itemCost = dbReader("t_itemCost")
                    aRow.t_item = dbReader("t_item")
                    aRow.productID = dbReader("productID")
                    Constants.cachedDTO_PizzaBase.Add(aRow)
                End While
            Catch ex As Exception
                GoTo TheEnd
            Finally
                dbCMD.Connection.Close()
            End Try
TheEnd:
        End Sub

        ''' <summary>
        ''' Same shape as pizzaSize, but for the pizzaToppings table. The list is read by
        ''' getPizzaToppingCache, which filters by productID and keeps this ID order.
        ''' </summary>
        Public Sub pizzaTopping()
            Constants.cachedDTO_PizzaTopping = New List(Of DTO.Cache.pizzaDTO)
            Dim theSQLCmd As String
            Dim dbCMD As SqlCommand
            theSQLCmd = "select productID, isnull([t_item], '') as [t_item], isnull([t_itemCost], '0') as [t_itemCost] from [pizzaToppings] order by ID asc"
            dbCMD = New SqlCommand(theSQLCmd, DBConnection)
            Try
                dbCMD.Connection.Open()
                Dim dbReader As SqlDataReader = dbCMD.ExecuteReader()
                Dim aRow As DTO.Cache.pizzaDTO
                While dbReader.Read
                    aRow = New DTO.Cache.pizzaDTO
                    aRow.t_itemCost = dbReader("t_itemCost")
                    aRow.t_item = dbReader("t_item")
                    aRow.productID = dbReader("productID")
                    Constants.cachedDTO_PizzaTopping.Add(aRow)
                End While
            Catch ex As Exception
                GoTo TheEnd
            Finally
                dbCMD.Connection.Close()
            End Try
TheEnd:
        End Sub

        ''' <summary>
        ''' Same shape as pizzaSize, but for the pizzaAdditional table. The list is read by
        ''' getPizzaAdditionalCache.
        ''' </summary>
        Public Sub pizzaAdditional()
            Constants.cachedDTO_PizzaAdditional = New List(Of DTO.Cache.pizzaDTO)
            Dim theSQLCmd As String
            Dim dbCMD As SqlCommand
            theSQLCmd = "select productID, isnull([t_item], '') as [t_item], isnull([t_itemCost], '0') as [t_itemCost] from [pizzaAdditional] order by ID asc"
            dbCMD = New SqlCommand(theSQLCmd, DBConnection)
            Try
                dbCMD.Connection.Open()
                Dim dbReader As SqlDataReader = dbCMD.ExecuteReader()
                Dim aRow As DTO.Cache.pizzaDTO
                While dbReader.Read
                    aRow = New DTO.Cache.pizzaDTO
                    aRow.t_itemCost = dbReader("t_itemCost")
                    aRow.t_item = dbReader("t_item")
                    aRow.productID = dbReader("productID")
                    Constants.cachedDTO_PizzaAdditional.Add(aRow)
                End While
            Catch ex As Exception
                GoTo TheEnd
            Finally
                dbCMD.Connection.Close()
            End Try
TheEnd:
        End Sub

        ''' <summary>
        ''' Same shape as pizzaSize, but for the pizzaCondiments table. It is the last of the five
        ''' loads doPizza triggers, and its list is read by getPizzaCondimentsCache.
        ''' </summary>
        Public Sub pizzaCondiments()
            Constants.cachedDTO_PizzaCondiments = New List(Of DTO.Cache.pizzaDTO)
            Dim theSQLCmd As String
            Dim dbCMD As SqlCommand
            theSQLCmd = "select productID, isnull([t_item], '') as [t_item], isnull([t_itemCost], '0') as [t_itemCost] from [pizzaCondiments] order by ID asc"
            dbCMD = New SqlCommand(theSQLCmd, DBConnection)
            Try
                dbCMD.Connection.Open()
                Dim dbReader As SqlDataReader = dbCMD.ExecuteReader()
                Dim aRow As DTO.Cache.pizzaDTO
                While dbReader.Read
                    aRow = New DTO.Cache.pizzaDTO
                    aRow.t_itemCost = dbReader("t_itemCost")
                    aRow.t_item = dbReader("t_item")
                    aRow.productID = dbReader("productID")
                    Constants.cachedDTO_PizzaCondiments.Add(aRow)
                End While
            Catch ex As Exception
                GoTo TheEnd
            Finally
                dbCMD.Connection.Close()
            End Try
TheEnd:
        End Sub

        '--PRODUCT.SELECT
        Public Function getProductPriceCache(ByVal productID As Integer) As Double Implements cacheDAO.getProductPriceCache
            ' Returns the tax-inclusive price from t_IncTax_s for the product with this ID, or 0
            ' when no shown product matches. An empty product list first triggers a load through a
            ' new instance. If no product rows are shown, the list stays empty and every call
            ' queries again.
            Dim productCost As Double
            If Constants.cachedDTO_Products.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doProducts()
            End If
            ' The loop does not stop at a match, so if two cached rows shared an ID, the one later
            ' in the list would set the result. haveReturned is reset on each pass, so it only
            ' reflects the current row.
            For i As Integer = 0 To Constants.cachedDTO_Products.Count - 1
                Dim haveReturned As Integer = 0
                If Constants.cachedDTO_Products(i).t_productID = productID Then
                    haveReturned = 1
                End If
                If haveReturned = 1 Then
                    productCost = Constants.cachedDTO_Products(i).t_IncTax_s
                End If
            Next
            Return productCost
        End Function

        ''' <summary>
        ''' Counts the cached products whose name and category both match. 0 means no match, and a
        ''' result above 1 means the pair appears more than once. t_product and t_category are
        ''' compared exactly as given. Hidden products are not counted.
        ''' </summary>
        Public Function isProductDistinctCache(ByVal t_product As String, ByVal t_category As String) As Integer Implements cacheDAO.isProductDistinctCache
            ' Loads products first when the list is empty. Because the count covers the whole
            ' cached list, a product whose name and category match is counted however many times
            ' it appears.
            If Constants.cachedDTO_Products.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doProducts()
            End If
            Dim isDistinct As Integer = 0
            For i As Integer = 0 To Constants.cachedDTO_Products.Count - 1
                If Constants.cachedDTO_Products(i).t_product = t_product And Constants.cachedDTO_Products(i).t_category = t_category Then
                    isDistinct = isDistinct + 1
                End If
            Next
            Return isDistinct
        End Function

        ''' <summary>
        ''' Returns one page of up to six quick categories as new DTOs copied from the cached list.
        ''' Loads the list first if it is empty.
        ''' </summary>
        Public Function getQuickCategoriesCache(ByVal page As Integer) As List(Of DTO.Product.quickCategoriesDTO) Implements cacheDAO.getQuickCategoriesCache
            If Constants.cachedDTO_QuickCategory.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doQuickCategory()
            End If
            Dim allCategories As New List(Of DTO.Product.quickCategoriesDTO)
            For i As Integer = 0 To Constants.cachedDTO_QuickCategory.Count - 1
                ' Page 1 takes positions 0–5, page 2 positions 6–11, page 3 positions 12–17 and
                ' page 4 positions 18–23. Any other page number matches no branch and gives an
                ' empty list, as does a page past the end of the list. With ten categories, page 2
                ' gets four entries (positions 6–9) and page 3 none.
                If page = 1 Then
                    If i < 6 Then
                        Dim aQuickCat As New DTO.Product.quickCategoriesDTO
                        aQuickCat.ID = Constants.cachedDTO_QuickCategory(i).ID
                        aQuickCat.category = Constants.cachedDTO_QuickCategory(i).category
                        aQuickCat.t_show = Constants.cachedDTO_QuickCategory(i).t_show
                        allCategories.Add(aQuickCat)
                    End If
                ElseIf page = 2 Then
                    If i > 5 And i < 12 Then
                        Dim aQuickCat As New DTO.Product.quickCategoriesDTO
                        aQuickCat.ID = Constants.cachedDTO_QuickCategory(i).ID
                        aQuickCat.category = Constants.cachedDTO_QuickCategory(i).category
                        aQuickCat.t_show = Constants.cachedDTO_QuickCategory(i).t_show
                        allCategories.Add(aQuickCat)
                    End If
                ElseIf page = 3 Then
                    If i > 11 And i < 18 Then
                        Dim aQuickCat As New DTO.Product.quickCategoriesDTO
                        aQuickCat.ID = Constants.cachedDTO_QuickCategory(i).ID
                        aQuickCat.category = Constants.cachedDTO_QuickCategory(i).category
                        aQuickCat.t_show = Constants.cachedDTO_QuickCategory(i).t_show
                        allCategories.Add(aQuickCat)
                    End If
                ElseIf page = 4 Then
                    If i > 17 And i < 24 Then
                        Dim aQuickCat As New DTO.Product.quickCategoriesDTO
                        aQuickCat.ID = Constants.cachedDTO_QuickCategory(i).ID
                        aQuickCat.category = Constants.cachedDTO_QuickCategory(i).category
                        aQuickCat.t_show = Constants.cachedDTO_QuickCategory(i).t_show
                        allCategories.Add(aQuickCat)
                    End If
                End If
            Next
            Return allCategories
        End Function

        ''' <summary>
        ''' Returns one page of buttons for a single quick category. cat chooses which column group
        ''' is read from every row, and productPage chooses a block of 35 rows by position. Loads
        ''' the quick-product list first if it is empty.
        ''' </summary>
        Public Function getQuickProductsCache(ByVal productPage As Integer, ByVal cat As Integer) As List(Of DTO.Product.quickProductsDTO) Implements cacheDAO.getQuickProductsCache
            If Constants.cachedDTO_QuickProduct.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doQuickProduct()
            End If

            Dim allCategories As New List(Of DTO.Product.quickProductsDTO)
            For i As Integer = 0 To Constants.cachedDTO_QuickProduct.Count - 1
                Dim color_1 As String = String.Empty
                Dim description_1 As String = String.Empty
                Dim picture_1 As String = String.Empty
                Dim productID_1 As Integer
                Dim t_show_1 As Integer

                ' A cat outside 1–24 matches no branch, so the locals keep their empty strings and
                ' zeros. Rows in the requested page are still added, carrying only their ID.
                If cat = 1 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_1
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_1
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_1
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_1
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_1
                ElseIf cat = 2 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_2
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_2
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_2
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_2
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_2
                ElseIf cat = 3 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_3
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_3
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_3
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_3
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_3
                ElseIf cat = 4 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_4
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_4
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_4
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_4
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_4
                ElseIf cat = 5 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_5
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_5
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_5
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_5
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_5
                ElseIf cat = 6 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_6
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_6
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_6
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_6
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_6
                ElseIf cat = 7 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_7
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_7
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_7
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_7
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_7
                ElseIf cat = 8 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_8
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_8
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_8
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_8
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_8
                ElseIf cat = 9 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_9
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_9
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_9
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_9
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_9
                ElseIf cat = 10 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_10
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_10
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_10
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_10
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_10
                ElseIf cat = 11 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_11
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_11
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_11
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_11
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_11
                ElseIf cat = 12 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_12
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_12
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_12
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_12
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_12
                ElseIf cat = 13 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_13
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_13
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_13
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_13
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_13
                ElseIf cat = 14 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_14
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_14
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_14
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_14
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_14
                ElseIf cat = 15 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_15
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_15
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_15
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_15
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_15
                ElseIf cat = 16 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_16
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_16
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_16
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_16
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_16
                ElseIf cat = 17 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_17
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_17
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_17
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_17
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_17
                ElseIf cat = 18 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_18
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_18
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_18
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_18
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_18
                ElseIf cat = 19 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_19
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_19
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_19
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_19
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_19
                ElseIf cat = 20 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_20
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_20
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_20
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_20
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_20
                ElseIf cat = 21 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_21
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_21
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_21
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_21
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_21
                ElseIf cat = 22 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_22
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_22
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_22
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_22
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_22
                ElseIf cat = 23 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_23
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_23
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_23
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_23
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_23
                ElseIf cat = 24 Then
                    color_1 = Constants.cachedDTO_QuickProduct(i).color_24
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_24
                    picture_1 = Constants.cachedDTO_QuickProduct(i).picture_24
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_24
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_24
                End If

                ' The pages cover positions 0–34, 35–69, 70–104 and 105–139, so at most 140 rows
                ' can be reached. A productPage outside 1–4 gives an empty list. Rows are added
                ' whether or not their show flag is 1 and whether or not their description is
                ' blank. For example, productPage 2 with cat 3 returns rows 35–69, each with its
                ' description_3 and productID_3.
                If productPage = 1 Then
                    If i < 35 Then
                        Dim aQuickCat As New DTO.Product.quickProductsDTO
                        aQuickCat.ID = Constants.cachedDTO_QuickProduct(i).ID
                        aQuickCat.color = color_1
                        aQuickCat.description = description_1
                        aQuickCat.picture = picture_1
                        aQuickCat.productID = productID_1
                        aQuickCat.t_show = t_show_1
                        allCategories.Add(aQuickCat)
                    End If
                ElseIf productPage = 2 Then
                    If i > 34 And i < 70 Then
                        Dim aQuickCat As New DTO.Product.quickProductsDTO
                        aQuickCat.ID = Constants.cachedDTO_QuickProduct(i).ID
                        aQuickCat.color = color_1
                        aQuickCat.description = description_1
                        aQuickCat.picture = picture_1
                        aQuickCat.productID = productID_1
                        aQuickCat.t_show = t_show_1
                        allCategories.Add(aQuickCat)
                    End If
                ElseIf productPage = 3 Then
                    If i > 69 And i < 105 Then
                        Dim aQuickCat As New DTO.Product.quickProductsDTO
                        aQuickCat.ID = Constants.cachedDTO_QuickProduct(i).ID
                        aQuickCat.color = color_1
                        aQuickCat.description = description_1
                        aQuickCat.picture = picture_1
                        aQuickCat.productID = productID_1
                        aQuickCat.t_show = t_show_1
                        allCategories.Add(aQuickCat)
                    End If
                ElseIf productPage = 4 Then
                    If i > 104 And i < 140 Then
                        Dim aQuickCat As New DTO.Product.quickProductsDTO
                        aQuickCat.ID = Constants.cachedDTO_QuickProduct(i).ID
                        aQuickCat.color = color_1
                        aQuickCat.description = description_1
                        aQuickCat.picture = picture_1
                        aQuickCat.productID = productID_1
                        aQuickCat.t_show = t_show_1
                        allCategories.Add(aQuickCat)
                    End If
                End If
            Next
            Return allCategories
        End Function

        ''' <summary>
        ''' ID is a 1-based button position counted across all pages: ID 1 is row 0, and ID 36 is
        ''' row 35, the first button of page 2. The method returns the product ID from the cat
        ''' column group of that row. It returns 0 when ID is 0, negative or past the last row, when
        ''' cat is outside 1–24, or when the slot's product ID defaulted to 0.
        ''' </summary>
        Public Function getProductByQuickCache(ByVal cat As Integer, ByVal ID As Integer) As Integer Implements cacheDAO.getProductByQuickCache
            If Constants.cachedDTO_QuickProduct.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doQuickProduct()
            End If
            Dim productID As Integer = 0
            For i As Integer = 0 To Constants.cachedDTO_QuickProduct.Count - 1
                Dim color_1 As String = String.Empty
                Dim description_1 As String = String.Empty
                Dim picture_1 As String = String.Empty
                Dim productID_1 As Integer
                Dim t_show_1 As Integer
                If cat = 1 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_1
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_1
                ElseIf cat = 2 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_2
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_2
                ElseIf cat = 3 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_3
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_3
                ElseIf cat = 4 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_4
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_4
                ElseIf cat = 5 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_5
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_5
                ElseIf cat = 6 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_6
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_6
                ElseIf cat = 7 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_7
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_7
                ElseIf cat = 8 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_8
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_8
                ElseIf cat = 9 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_9
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_9
                ElseIf cat = 10 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_10
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_10
                ElseIf cat = 11 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_11
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_11
                ElseIf cat = 12 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_12
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_12
                ElseIf cat = 13 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_13
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_13
                ElseIf cat = 14 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_14
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_14
                ElseIf cat = 15 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_15
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_15
                ElseIf cat = 16 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_16
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_16
                ElseIf cat = 17 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_17
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_17
                ElseIf cat = 18 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_18
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_18
                ElseIf cat = 19 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_19
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_19
                ElseIf cat = 20 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_20
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_20
                ElseIf cat = 21 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_21
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_21
                ElseIf cat = 22 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_22
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_22
                ElseIf cat = 23 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_23
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_23
                ElseIf cat = 24 Then
                    productID_1 = Constants.cachedDTO_QuickProduct(i).productID_24
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_24
                End If
                ' The loop visits every row even after the match. Only the row whose 1-based
                ' position equals ID sets productID, so at most one row contributes.
                If i + 1 = ID Then
                    productID = productID_1
                End If
            Next
            Return productID
        End Function

        '-- DIFFERENT FORM
        Public Function getProductpopupIDCache(ByVal productID As Integer) As Integer Implements cacheDAO.getProductpopupIDCache
            ' Returns the popup ID of the first cached product with this ID. It returns 0 when the
            ' product is hidden or unknown, and also when its t_popupID was null, since ISNULL
            ' turns that into 0. A caller cannot tell these cases apart.
            If Constants.cachedDTO_Products.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doProducts()
            End If
            Dim popupID As Integer = 0
            ' Exit For stops at the first match. The products are scanned in descending ID order,
            ' so this is the first row in that order.
            For i As Integer = 0 To Constants.cachedDTO_Products.Count - 1
                If Constants.cachedDTO_Products(i).t_productID = productID Then
                    popupID = Constants.cachedDTO_Products(i).t_popupID
                    Exit For
                End If
            Next
            Return popupID
        End Function

        ''' <summary>
        ''' Copies every cached append item into new appendDTO objects in ID order, so a caller
        ''' changing the returned items does not alter the cache. Loads the appends first if the
        ''' list is empty.
        ''' </summary>
        Public Function getAllAppendsCache() As List(Of DTO.Product.appendDTO) Implements cacheDAO.getAllAppendsCache
            If Constants.cachedDTO_Appends.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doAppends()
            End If
            Dim allAppends As New List(Of DTO.Product.appendDTO)
            For i As Integer = 0 To Constants.cachedDTO_Appends.Count - 1
                Dim aAppend As New DTO.Product.appendDTO
                aAppend.ID = Constants.cachedDTO_Appends(i).ID
                aAppend.t_item = Constants.cachedDTO_Appends(i).t_item
                aAppend.t_cost = Constants.cachedDTO_Appends(i).t_cost
                aAppend.t_show = Constants.cachedDTO_Appends(i).t_show
                aAppend.t_color = Constants.cachedDTO_Appends(i).t_color
                allAppends.Add(aAppend)
            Next
            Return allAppends
        End Function

        ''' <summary>
        ''' Returns a list rather than a single product. The list is empty when no shown product has
        ''' this ID, and otherwise holds one new DTO per matching row. The copies are separate
        ''' objects, so a caller editing them leaves the cache unchanged.
        ''' </summary>
        Public Function getProductCache(ByVal productID As Integer) As List(Of DTO.Cache.productsDTO) Implements cacheDAO.getProductCache
            If Constants.cachedDTO_Products.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doProducts()
            End If
            Dim allProductsk As New List(Of DTO.Cache.productsDTO)
            For i As Integer = 0 To Constants.cachedDTO_Products.Count - 1
                Dim haveReturned As Integer = 0
                ' Matching is by ID only. Hidden products are already missing from the list,
                ' because doProducts loads only shown rows.
                If Constants.cachedDTO_Products(i).t_productID = productID Then
                    haveReturned = 1
                End If
                If haveReturned = 1 Then
                    Dim aProduct As New DTO.Cache.productsDTO
                    aProduct.t_productID = Constants.cachedDTO_Products(i).t_productID
                    aProduct.t_product = Constants.cachedDTO_Products(i).t_product
                    aProduct.t_barcode = Constants.cachedDTO_Products(i).t_barcode
                    aProduct.t_line1 = Constants.cachedDTO_Products(i).t_line1
                    aProduct.t_line2 = Constants.cachedDTO_Products(i).t_line2
                    aProduct.t_category = Constants.cachedDTO_Products(i).t_category
                    aProduct.t_location = Constants.cachedDTO_Products(i).t_location
                    aProduct.t_stock = Constants.cachedDTO_Products(i).t_stock
                    aProduct.t_notify = Constants.cachedDTO_Products(i).t_notify
                    aProduct.t_Tax_c = Constants.cachedDTO_Products(i).t_Tax_c
                    aProduct.t_ExTax_c = Constants.cachedDTO_Products(i).t_ExTax_c
                    aProduct.t_IncTax_c = Constants.cachedDTO_Products(i).t_IncTax_c
                    aProduct.t_Tax_s = Constants.cachedDTO_Products(i).t_Tax_s
                    aProduct.t_ExTax_s = Constants.cachedDTO_Products(i).t_ExTax_s
                    aProduct.t_IncTax_s = Constants.cachedDTO_Products(i).t_IncTax_s
                    aProduct.t_picture = Constants.cachedDTO_Products(i).t_picture
                    aProduct.t_ignoreStock = Constants.cachedDTO_Products(i).t_ignoreStock
                    aProduct.t_sentToPrinter = Constants.cachedDTO_Products(i).t_sentToPrinter
                    aProduct.T_sentToPrinterBar = Constants.cachedDTO_Products(i).T_sentToPrinterBar
                    aProduct.T_sentToPrinterPizza = Constants.cachedDTO_Products(i).T_sentToPrinterPizza
                    aProduct.t_popupID = Constants.cachedDTO_Products(i).t_popupID
                    aProduct.doNotDiscount = Constants.cachedDTO_Products(i).doNotDiscount
                    aProduct.chkA = Constants.cachedDTO_Products(i).chkA
                    aProduct.chkB = Constants.cachedDTO_Products(i).chkB
                    aProduct.chkC = Constants.cachedDTO_Products(i).chkC
                    aProduct.chkD = Constants.cachedDTO_Products(i).chkD
                    aProduct.chkE = Constants.cachedDTO_Products(i).chkE
                    aProduct.isPizza = Constants.cachedDTO_Products(i).isPizza
                    aProduct.t_half = Constants.cachedDTO_Products(i).t_half
                    aProduct.t_scale = Constants.cachedDTO_Products(i).t_scale
                    aProduct.t_itemCategory = Constants.cachedDTO_Products(i).t_itemCategory
                    aProduct.t_product_long = Constants.cachedDTO_Products(i).t_product_long
                    aProduct.t_Tax_h = Constants.cachedDTO_Products(i).t_Tax_h
                    aProduct.t_ExTax_h = Constants.cachedDTO_Products(i).t_ExTax_h
                    aProduct.t_IncTax_h = Constants.cachedDTO_Products(i).t_IncTax_h
                    aProduct.t_IncTax_hh = Constants.cachedDTO_Products(i).t_IncTax_hh
                    allProductsk.Add(aProduct)
                End If
            Next
            Return allProductsk
        End Function

        ''' <summary>
        ''' Returns t_ExTax_c from the first matching shown product, or 0 when none matches. It uses
        ''' Exit For, so it stops at the first match, unlike getProductPriceCache, which lets a
        ''' later match overwrite an earlier one.
        ''' </summary>
        Public Function getProductCostCache(ByVal productID As Integer) As Double Implements cacheDAO.getProductCostCache
            If Constants.cachedDTO_Products.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doProducts()
            End If
            Dim productCost As Double
            For i As Integer = 0 To Constants.cachedDTO_Products.Count - 1
                If Constants.cachedDTO_Products(i).t_productID = productID Then
                    productCost = Constants.cachedDTO_Products(i).t_ExTax_c
                    Exit For
                End If
            Next
            Return productCost
        End Function

        ''' <summary>
        ''' Returns one 0/1 flag per printer, in a fixed order: main, bar, pizza, then A to E. A
        ''' flag is 1 when the stored value is above 0. An unknown or hidden product gives an empty
        ''' list, so callers should check Count before indexing. If two rows shared the ID, the list
        ''' would hold 16 flags.
        ''' </summary>
        Public Function getProductPrinterCache(ByVal productID As Integer) As List(Of Integer) Implements cacheDAO.getProductPrinterCache
            If Constants.cachedDTO_Products.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doProducts()
            End If
            Dim printers As New List(Of Integer)
            For i As Integer = 0 To Constants.cachedDTO_Products.Count - 1
                ' The t_show = 1 check repeats the WHERE clause in doProducts, so it excludes
                ' nothing that is already in the list. If the list were filled another way, it
                ' would still exclude hidden rows.
                If Constants.cachedDTO_Products(i).t_productID = productID And Constants.cachedDTO_Products(i).t_show = 1 Then
                    ' For example, t_sentToPrinter = 2 with every other flag 0 gives {1, 0, 0, 0,
                    ' 0, 0, 0, 0}. A negative stored value counts as 0.
                    If Constants.cachedDTO_Products(i).t_sentToPrinter > 0 Then
                        printers.Add(1)
                    Else
                        printers.Add(0)
                    End If
                    If Constants.cachedDTO_Products(i).T_sentToPrinterBar > 0 Then
                        printers.Add(1)
                    Else
                        printers.Add(0)
                    End If
                    If Constants.cachedDTO_Products(i).T_sentToPrinterPizza > 0 Then
                        printers.Add(1)
                    Else
                        printers.Add(0)
                    End If
                    If Constants.cachedDTO_Products(i).chkA > 0 Then
                        printers.Add(1)
                    Else
                        printers.Add(0)
                    End If
                    If Constants.cachedDTO_Products(i).chkB > 0 Then
                        printers.Add(1)
                    Else
                        printers.Add(0)
                    End If
                    If Constants.cachedDTO_Products(i).chkC > 0 Then
                        printers.Add(1)
                    Else
                        printers.Add(0)
                    End If
                    If Constants.cachedDTO_Products(i).chkD > 0 Then
                        printers.Add(1)
                    Else
                        printers.Add(0)
                    End If
                    If Constants.cachedDTO_Products(i).chkE > 0 Then
                        printers.Add(1)
                    Else
                        printers.Add(0)
                    End If
                End If
            Next
            Return printers
        End Function

        ''' <summary>
        ''' Returns t_half for the first matching product as a Double. It gives 99 when the column
        ''' was null, because of the ISNULL default in doProducts, and 0 when no shown product
        ''' matches. Callers therefore see different values for "no half value" and "no product".
        ''' </summary>
        Public Function getPizzaHalfCache(ByVal productID As Integer) As Double Implements cacheDAO.getPizzaHalfCache
            If Constants.cachedDTO_Products.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doProducts()
            End If
            Dim isPizzaProduct As Double
            For i As Integer = 0 To Constants.cachedDTO_Products.Count - 1
                If Constants.cachedDTO_Products(i).t_productID = productID Then
                    ' The value is copied as stored. Which t_half values stand for what is decided
                    ' by the code that reads this result.
                    isPizzaProduct = Constants.cachedDTO_Products(i).t_half
                    Exit For
                End If
            Next
            Return isPizzaProduct
        End Function

        ''' <summary>
        ''' Returns the isPizza flag of the matching product, or 0 when none matches. Like
        ''' getProductPriceCache, it lets a later match overwrite an earlier one.
        ''' </summary>
        Public Function isProductPizzaCache(ByVal productID As Integer) As Integer Implements cacheDAO.isProductPizzaCache
            If Constants.cachedDTO_Products.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doProducts()
            End If

            Dim isPizzaProduct As Double
            For i As Integer = 0 To Constants.cachedDTO_Products.Count - 1
                Dim haveReturned As Integer = 0
                If Constants.cachedDTO_Products(i).t_productID = productID Then
                    haveReturned = 1
                End If
                If haveReturned = 1 Then
                    isPizzaProduct = Constants.cachedDTO_Products(i).isPizza
                End If
            Next
            ' The value is held in a Double and converted with CInt, which rounds to the nearest
            ' integer and sends halves to the even number. A stored 0 or 1 comes back unchanged.
            Return CInt(isPizzaProduct)
        End Function

        ''' <summary>
        ''' Counts the visible buttons on the page that follows lastID in one quick category. A
        ''' button counts when its description is not blank after trimming and its show flag is 1.
        ''' Callers can use a count of 0 to learn that no further page has content. Loads the
        ''' quick-product list first if it is empty.
        ''' </summary>
        Public Function checkAnyMoreProductsCache(ByVal categoryID As Integer, ByVal lastID As Integer) As Integer Implements cacheDAO.checkAnyMoreProductsCache
            If Constants.cachedDTO_QuickProduct.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doQuickProduct()
            End If
            Dim numProducts As Integer
            For i As Integer = 0 To Constants.cachedDTO_QuickProduct.Count - 1
                Dim description_1 As String = String.Empty
                Dim t_show_1 As Integer
                If categoryID = 1 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_1
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_1
                ElseIf categoryID = 2 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_2
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_2
                ElseIf categoryID = 3 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_3
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_3
                ElseIf categoryID = 4 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_4
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_4
                ElseIf categoryID = 5 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_5
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_5
                ElseIf categoryID = 6 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_6
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_6
                ElseIf categoryID = 7 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_7
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_7
                ElseIf categoryID = 8 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_8
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_8
                ElseIf categoryID = 9 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_9
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_9
                ElseIf categoryID = 10 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_10
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_10
                ElseIf categoryID = 11 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_11
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_11
                ElseIf categoryID = 12 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_12
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_12
                ElseIf categoryID = 13 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_13
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_13
                ElseIf categoryID = 14 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_14
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_14
                ElseIf categoryID = 15 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_15
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_15
                ElseIf categoryID = 16 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_16
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_16
                ElseIf categoryID = 17 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_17
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_17
                ElseIf categoryID = 18 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_18
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_18
                ElseIf categoryID = 19 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_19
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_19
                ElseIf categoryID = 20 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_20
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_20
                ElseIf categoryID = 21 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_21
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_21
                ElseIf categoryID = 22 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_22
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_22
                ElseIf categoryID = 23 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_23
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_23
                ElseIf categoryID = 24 Then
                    description_1 = Constants.cachedDTO_QuickProduct(i).description_24
                    t_show_1 = Constants.cachedDTO_QuickProduct(i).t_show_24
                End If
                ' lastID 35 counts rows 35–69, lastID 70 counts rows 70–104 and lastID 105 counts
                ' rows 105–139. Any lastID above 105, including 106–139, counts every row from 140
                ' on. Other values, such as 0 or 50, count nothing. For example, lastID 35 with
                ' three filled, shown rows among 35–69 returns 3.
                If lastID = 35 Then
                    If i > 34 And i < 70 Then
                        If description_1.Trim <> "" And t_show_1 = 1 Then
                            numProducts = numProducts + 1
                        End If
                    End If
                ElseIf lastID = 70 Then
                    If i > 69 And i < 105 Then
                        If description_1.Trim <> "" And t_show_1 = 1 Then
                            numProducts = numProducts + 1
                        End If
                    End If
                ElseIf lastID = 105 Then
                    If i > 104 And i < 140 Then
                        If description_1.Trim <> "" And t_show_1 = 1 Then
                            numProducts = numProducts + 1
                        End If
                    End If
                ElseIf lastID > 105 Then
                    ' This branch has no upper bound, so rows beyond position 139 are counted
                    ' here. getQuickProductsCache cannot return those rows, because its last page
                    ' ends at 139.
                    If i > 139 Then
                        If description_1.Trim <> "" And t_show_1 = 1 Then
                            numProducts = numProducts + 1
                        End If
                    End If
                End If
            Next
            Return numProducts
        End Function

        '--POPUPS
        Public Function getpopupCategoriesCache(ByVal popupID As Integer) As List(Of DTO.Popups.popupDTO) Implements cacheDAO.getpopupCategoriesCache
            ' Returns the categories of one popup in ascending ID order, as new popupDTO objects
            ' holding ID, name and loop value. A popupID with no categories gives an empty list.
            ' Loads the categories first if the list is empty.
            If Constants.cachedDTO_CategoryPopup.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doPopupCategory()
            End If
            Dim returnPopupCategory As New List(Of DTO.Popups.popupDTO)
            For i As Integer = 0 To Constants.cachedDTO_CategoryPopup.Count - 1
                If Constants.cachedDTO_CategoryPopup(i).t_popupID = popupID Then
                    Dim aPopup As New DTO.Popups.popupDTO
                    aPopup.ID = Constants.cachedDTO_CategoryPopup(i).ID
                    aPopup.t_name = Constants.cachedDTO_CategoryPopup(i).t_name
                    aPopup.t_loop = Constants.cachedDTO_CategoryPopup(i).t_loop
                    returnPopupCategory.Add(aPopup)
                End If
            Next
            Return returnPopupCategory
        End Function

        Public Function getpopupSubCategoriesCache(ByVal popupCatID As Integer) As List(Of DTO.Popups.popupDTO) Implements cacheDAO.getpopupSubCategoriesCache
            ' Returns the options of one popup category as new popupDTO objects holding name,
            ' colour and extra charge. Loads the options first if the list is empty.
            If Constants.cachedDTO_SubCategoryPopup.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doPopupSubCategory()
            End If
            Dim returnPopupCategory As New List(Of DTO.Popups.popupDTO)
            For i As Integer = 0 To Constants.cachedDTO_SubCategoryPopup.Count - 1
                If Constants.cachedDTO_SubCategoryPopup(i).t_popupCatID = popupCatID Then
                    Dim aPopup As New DTO.Popups.popupDTO
                    ' ID is set to 0 for every option rather than copied, so a caller that needs
                    ' an option's ID has to look it up by name through getpopupIDCache with
                    ' t_integer 2.
                    aPopup.ID = 0
                    aPopup.t_name = Constants.cachedDTO_SubCategoryPopup(i).t_name
                    aPopup.t_color = Constants.cachedDTO_SubCategoryPopup(i).t_color
                    aPopup.t_extra = Constants.cachedDTO_SubCategoryPopup(i).t_extra
                    ' The currency string is rebuilt here from t_extra under the culture active at
                    ' call time, instead of reusing the t_extraString built at load time.
                    aPopup.t_extraString = String.Format("{0:C}", Constants.cachedDTO_SubCategoryPopup(i).t_extra)
                    returnPopupCategory.Add(aPopup)
                End If
            Next
            Return returnPopupCategory
        End Function

        ''' <summary>
        ''' Finds the ID of a popup, category or option by name. t_integer chooses the level, and
        ''' t_popupID carries the parent ID for the two lower levels. All three lists are loaded up
        ''' front if empty, whichever level is asked for, so the first call can run three queries.
        ''' The result is 0 when nothing matches or t_integer is not 0, 1 or 2.
        ''' </summary>
        Public Function getpopupIDCache(ByVal t_integer As Integer, ByVal t_popupID As Integer, ByVal t_name As String) As Integer Implements cacheDAO.getpopupIDCache
            If Constants.cachedDTO_Popups.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doPopups()
            End If
            If Constants.cachedDTO_CategoryPopup.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doPopupCategory()
            End If
            If Constants.cachedDTO_SubCategoryPopup.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doPopupSubCategory()
            End If
            Dim returnPopupCategory As Integer = 0
            ' Level 0 matches a popup by name alone. Level 1 matches a category by name and parent
            ' popup ID. Level 2 matches an option by name and parent category ID, passed in
            ' t_popupID. Each loop stops at the first match in ascending ID order, so with
            ' duplicate names the lowest ID wins.
            If t_integer = 0 Then
                For i As Integer = 0 To Constants.cachedDTO_Popups.Count - 1
                    If Constants.cachedDTO_Popups(i).t_popup = t_name Then
                        returnPopupCategory = Constants.cachedDTO_Popups(i).ID
                        Exit For
                    End If
                Next
            ElseIf t_integer = 1 Then
                For i As Integer = 0 To Constants.cachedDTO_CategoryPopup.Count - 1
                    ' Both the name and the parent must match, so the same category name under two
                    ' different popups resolves to a different ID for each.
                    If Constants.cachedDTO_CategoryPopup(i).t_name = t_name And Constants.cachedDTO_CategoryPopup(i).t_popupID = t_popupID Then
                        returnPopupCategory = Constants.cachedDTO_CategoryPopup(i).ID
                        Exit For
                    End If
                Next
            ElseIf t_integer = 2 Then
                For i As Integer = 0 To Constants.cachedDTO_SubCategoryPopup.Count - 1
                    If Constants.cachedDTO_SubCategoryPopup(i).t_name = t_name And Constants.cachedDTO_SubCategoryPopup(i).t_popupCatID = t_popupID Then
                        returnPopupCategory = Constants.cachedDTO_SubCategoryPopup(i).ID
                        Exit For
                    End If
                Next
            End If
            Return returnPopupCategory
        End Function

        ''' <summary>
        ''' Returns the product linked to the option with this name in this category. It gives 0
        ''' when no option matches or when the matching option's product ID is 0. Loads the options
        ''' first if the list is empty.
        ''' </summary>
        Public Function getPopupProductIDCache(ByVal popupCatID As Integer, ByVal t_name As String) As Integer Implements cacheDAO.getPopupProductIDCache
            If Constants.cachedDTO_SubCategoryPopup.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doPopupSubCategory()
            End If
            Dim productID As Integer = 0
            For i As Integer = 0 To Constants.cachedDTO_SubCategoryPopup.Count - 1
                ' The loop does not stop at a match, so with duplicate names in one category the
                ' option latest in ID order decides the result.
                If Constants.cachedDTO_SubCategoryPopup(i).t_popupCatID = popupCatID And Constants.cachedDTO_SubCategoryPopup(i).t_name = t_name Then
                    productID = Constants.cachedDTO_SubCategoryPopup(i).t_productID
                End If
            Next
            Return productID
        End Function

        '--SIMPLY TOUCH
        Public Function getTableFloor(ByVal tableID As Integer) As Integer Implements cacheDAO.getTableFloor
            ' Returns the floor level of the table with this number, or 0 when the table is not on
            ' the map. Loads the floor map first if it is empty.
            If Constants.cachedDTO_FloorMap.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doFloorMap()
            End If
            Dim currentFloor As Integer
            For i As Integer = 0 To Constants.cachedDTO_FloorMap.Count - 1
                ' The loop does not stop at a match, so if a table number appears on several
                ' floors, the last row in ID order decides the floor.
                If Constants.cachedDTO_FloorMap(i).tableNumber = tableID Then
                    currentFloor = Constants.cachedDTO_FloorMap(i).t_level
                End If
            Next
            Return currentFloor
        End Function

        ''' <summary>
        ''' Adds to currentList the numbers of tables on level t_level that lie near the point theX,
        ''' theY, then returns that same list object. The caller's list is changed in place, not
        ''' copied. theStyle sets both which corner of the stored table is tested and which t_style
        ''' the table must have. A theStyle of 1, or any other value not handled below, adds
        ''' nothing.
        ''' </summary>
        Public Function returnAllTables(ByVal theX As Integer, ByVal theY As Integer, ByVal t_level As Integer, ByVal currentList As List(Of Integer), ByVal theStyle As Integer) As List(Of Integer) Implements cacheDAO.returnAllTables
            If Constants.cachedDTO_FloorMap.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doFloorMap()
            End If
            For i As Integer = 0 To Constants.cachedDTO_FloorMap.Count - 1
                Dim isTableFound As Integer = 0
                If theStyle = 0 Then
                    ' Style 0 accepts a table of any style whose stored point lies within 60 of
                    ' theX and 49 of theY. For theX 200 and theY 100, that means x from 140 to 260
                    ' and y from 51 to 149, with both ends included.
                    If Constants.cachedDTO_FloorMap(i).t_level = t_level And Constants.cachedDTO_FloorMap(i).theX >= theX - 60 And Constants.cachedDTO_FloorMap(i).theX <= theX + 60 And Constants.cachedDTO_FloorMap(i).theY >= theY - 49 And Constants.cachedDTO_FloorMap(i).theY <= theY + 49 Then
                        isTableFound = 1
                    End If
                ElseIf theStyle = 2 Then
                    ' Style 2 tests the table's x plus 60 against the same window and requires
                    ' t_style 2. For theX 200, a stored x from 80 to 200 qualifies, and y must
                    ' still lie within 49 of theY.
                    If Constants.cachedDTO_FloorMap(i).t_level = t_level And Constants.cachedDTO_FloorMap(i).theX + 60 >= theX - 60 And Constants.cachedDTO_FloorMap(i).theX + 60 <= theX + 60 And Constants.cachedDTO_FloorMap(i).theY >= theY - 49 And Constants.cachedDTO_FloorMap(i).theY <= theY + 49 And Constants.cachedDTO_FloorMap(i).t_style = 2 Then
                        isTableFound = 1
                    End If
                ElseIf theStyle = 3 Then
                    ' Style 3 tests the table's y plus 49 and requires t_style 3. For theY 100, a
                    ' stored y from 2 to 100 qualifies, and x must lie within 60 of theX.
                    If Constants.cachedDTO_FloorMap(i).t_level = t_level And Constants.cachedDTO_FloorMap(i).theX >= theX - 60 And Constants.cachedDTO_FloorMap(i).theX <= theX + 60 And Constants.cachedDTO_FloorMap(i).theY + 49 >= theY - 49 And Constants.cachedDTO_FloorMap(i).theY + 49 <= theY + 49 And Constants.cachedDTO_FloorMap(i).t_style = 3 Then
                        isTableFound = 1
                    End If
                ElseIf theStyle = 4 Then
                    ' Style 4 shifts both coordinates, x plus 60 and y plus 49, and requires
                    ' t_style 4. For theX 200 and theY 100, stored x must be 80–200 and stored y
                    ' 2–100.
                    If Constants.cachedDTO_FloorMap(i).t_level = t_level And Constants.cachedDTO_FloorMap(i).theX + 60 >= theX - 60 And Constants.cachedDTO_FloorMap(i).theX + 60 <= theX + 60 And Constants.cachedDTO_FloorMap(i).theY + 49 >= theY - 49 And Constants.cachedDTO_FloorMap(i).theY + 49 <= theY + 49 And Constants.cachedDTO_FloorMap(i).t_style = 4 Then
                        isTableFound = 1
                    End If
                End If
                ' Before adding, the method checks whether the number is already in the list. A
                ' table found twice, or already supplied by the caller, therefore appears only
                ' once, so repeated calls can build one combined list.
                If isTableFound = 1 Then
                    Dim doAdd As Integer = 1
                    For x As Integer = 0 To currentList.Count - 1
                        If currentList(x) = Constants.cachedDTO_FloorMap(i).tableNumber Then
                            doAdd = 0
                            Exit For
                        End If
                    Next
                    If doAdd = 1 Then
                        currentList.Add(Constants.cachedDTO_FloorMap(i).tableNumber)
                    End If

                End If
            Next
            ' The returned list is the same object as currentList, so the caller sees the
            ' additions through either reference.
            Return currentList
        End Function

        ''' <summary>
        ''' Copies every floor-map row into new floorMapDTO objects, keeping table number,
        ''' coordinates, level and style but not ID. The result is in ID order. Loads the floor map
        ''' first if it is empty.
        ''' </summary>
        Public Function getFloorMapCache() As List(Of DTO.SimplyTouchForTakeaway.floorMapDTO) Implements cacheDAO.getFloorMapCache
            If Constants.cachedDTO_FloorMap.Count = 0 Then
                Dim aDAO As New cache.cacheDAOImpl
                aDAO.doFloorMap()
            End If
            Dim allTables As New List(Of DTO.SimplyTouchForTakeaway.floorMapDTO)
            For i As Integer = 0 To Constants.cachedDTO_FloorMap.Count - 1
                Dim aTable As New DTO.SimplyTouchForTakeaway.floorMapDTO
                aTable.tableNumber = Constants.cachedDTO_FloorMap(i).tableNumber
                aTable.theX = Constants.cachedDTO_FloorMap(i).theX
                aTable.theY = Constants.cachedDTO_FloorMap(i).theY
                aTable.t_level = Constants.cachedDTO_FloorMap(i).t_level
                aTable.t_style = Constants.cachedDTO_FloorMap(i).t_style
                allTables.Add(aTable)
            Next
            Return allTables
        End Function

        '--INGREDIENT

        Public Function getIngredientForProductCache(ByVal t_productID As Integer) As List(Of DTO.Ingredients.ingredientUsuageDTO) Implements cacheDAO.getIngredientForProductCache
            ' Returns the ingredients of one product, with their ID, price, stock and usage, as
            ' new DTOs. It does not load anything itself, so it depends on doIngredientUsage
            ' having filled the list. With an empty list it returns an empty result.
            Dim returnIngred As New List(Of DTO.Ingredients.ingredientUsuageDTO)
            For i As Integer = 0 To Constants.cachedDTO_IngredientUsuage.Count - 1
                If Constants.cachedDTO_IngredientUsuage(i).t_itemID = t_productID Then
                    Dim aIngredientCache As New DTO.Ingredients.ingredientUsuageDTO
                    aIngredientCache.ID = Constants.cachedDTO_IngredientUsuage(i).ID
                    aIngredientCache.t_price = Constants.cachedDTO_IngredientUsuage(i).t_price
                    aIngredientCache.t_stock = Constants.cachedDTO_IngredientUsuage(i).t_stock
                    aIngredientCache.t_usage = Constants.cachedDTO_IngredientUsuage(i).t_usage
                    returnIngred.Add(aIngredientCache)
                End If
            Next
            Return returnIngred
        End Function

        '--PIZZAS
        Public Function getPizzaSizeCache(ByVal productID As Integer) As List(Of DTO.Product.customProducts) Implements cacheDAO.getPizzaSizeCache
            ' Returns the size options for one pizza product, keeping only name and cost. It does
            ' not load anything itself and depends on doPizza having filled the list. The result
            ' follows the ID order of pizzaSize.
            Dim returnSize As New List(Of DTO.Product.customProducts)
            For i As Integer = 0 To Constants.cachedDTO_PizzaSize.Count - 1
                If Constants.cachedDTO_PizzaSize(i).productID = productID Then
                    Dim aCusProduct As New DTO.Product.customProducts
                    aCusProduct.t_itemCost = Constants.cachedDTO_PizzaSize(i).t_itemCost
                    aCusProduct.t_item = Constants.cachedDTO_PizzaSize(i).t_item
                    returnSize.Add(aCusProduct)
                End If
            Next
            Return returnSize
        End Function

        ''' <summary>
        ''' Returns the base options for one pizza product, with the same shape and dependence on
        ''' doPizza as getPizzaSizeCache.
        ''' </summary>
        Public Function getPizzaBaseCache(ByVal productID As Integer) As List(Of DTO.Product.customProducts) Implements cacheDAO.getPizzaBaseCache
            Dim returnBase As New List(Of DTO.Product.customProducts)
            For i As Integer = 0 To Constants.cachedDTO_PizzaBase.Count - 1
                If Constants.cachedDTO_PizzaBase(i).productID = productID Then
                    Dim aCusProduct As New DTO.Product.customProducts
                    aCusProduct.t_itemCost = Constants.cachedDTO_PizzaBase(i).t_itemCost
                    aCusProduct.t_item = Constants.cachedDTO_PizzaBase(i).t_item
                    returnBase.Add(aCusProduct)
                End If
            Next
            Return returnBase
        End Function

        ''' <summary>
        ''' Returns the topping options for one pizza product, each with name and cost. It relies on
        ''' the list that doPizza fills.
        ''' </summary>
        Public Function getPizzaToppingCache(ByVal productID As Integer) As List(Of DTO.Product.customProducts) Implements cacheDAO.getPizzaToppingCache
            Dim returnTopping As New List(Of DTO.Product.customProducts)
            For i As Integer = 0 To Constants.cachedDTO_PizzaTopping.Count - 1
                If Constants.cachedDTO_PizzaTopping(i).productID = productID Then
                    Dim aCusProduct As New DTO.Product.customProducts
                    aCusProduct.t_itemCost = Constants.cachedDTO_PizzaTopping(i).t_itemCost
                    aCusProduct.t_item = Constants.cachedDTO_PizzaTopping(i).t_item
                    returnTopping.Add(aCusProduct)
                End If
            Next
            Return returnTopping
        End Function

        ''' <summary>
        ''' Returns the additional options for one pizza product, each with name and cost. It relies
        ''' on the list that doPizza fills.
        ''' </summary>
        Public Function getPizzaAdditionalCache(ByVal productID As Integer) As List(Of DTO.Product.customProducts) Implements cacheDAO.getPizzaAdditionalCache
            Dim returnAdditional As New List(Of DTO.Product.customProducts)
            For i As Integer = 0 To Constants.cachedDTO_PizzaAdditional.Count - 1
                If Constants.cachedDTO_PizzaAdditional(i).productID = productID Then
                    Dim aCusProduct As New DTO.Product.customProducts
                    aCusProduct.t_itemCost = Constants.cachedDTO_PizzaAdditional(i).t_itemCost
                    aCusProduct.t_item = Constants.cachedDTO_PizzaAdditional(i).t_item
                    returnAdditional.Add(aCusProduct)
                End If
            Next
            Return returnAdditional
        End Function

        ''' <summary>
        ''' Returns the condiment options for one pizza product, each with name and cost. It relies
        ''' on the list that doPizza fills.
        ''' </summary>
        Public Function getPizzaCondimentsCache(ByVal productID As Integer) As List(Of DTO.Product.customProducts) Implements cacheDAO.getPizzaCondimentsCache
            Dim returnCondiments As New List(Of DTO.Product.customProducts)
            For i As Integer = 0 To Constants.cachedDTO_PizzaCondiments.Count - 1
                If Constants.cachedDTO_PizzaCondiments(i).productID = productID Then
                    Dim aCusProduct As New DTO.Product.customProducts
                    aCusProduct.t_itemCost = Constants.cachedDTO_PizzaCondiments(i).t_itemCost
                    aCusProduct.t_item = Constants.cachedDTO_PizzaCondiments(i).t_item
                    returnCondiments.Add(aCusProduct)
                End If
            Next
            Return returnCondiments
        End Function

        '--STAFF
        Public Function getStaffCache() As List(Of DTO.Cache.staffDTO) Implements cacheDAO.getStaffCache
            ' Copies every cached staff member into a new staffDTO, so callers can change the
            ' result without touching the cache. Loads the staff list first if it is empty. If the
            ' staff table has no shown rows, every call queries again.
            If Constants.cachedDTO_Staff.Count = 0 Then
                Dim allStaffK As New cache.cacheDAOImpl
                allStaffK.doStaff()
            End If
            Dim allStaff As New List(Of DTO.Cache.staffDTO)
            For i As Integer = 0 To Constants.cachedDTO_Staff.Count - 1
                Dim aStaff As New DTO.Cache.staffDTO
                aStaff.t_staffID = Constants.cachedDTO_Staff(i).t_staffID
                aStaff.t_name = Constants.cachedDTO_Staff(i).t_name
                aStaff.t_position = Constants.cachedDTO_Staff(i).t_position
                aStaff.t_admin = Constants.cachedDTO_Staff(i).t_admin
                aStaff.t_default = Constants.cachedDTO_Staff(i).t_default
                aStaff.T_pass = Constants.cachedDTO_Staff(i).T_pass
                aStaff.t_priority = Constants.cachedDTO_Staff(i).t_priority
                aStaff.t_phone = Constants.cachedDTO_Staff(i).t_phone
                aStaff.t_day = Constants.cachedDTO_Staff(i).t_day
                aStaff.t_month = Constants.cachedDTO_Staff(i).t_month
                aStaff.t_year = Constants.cachedDTO_Staff(i).t_year
                aStaff.t_cat = Constants.cachedDTO_Staff(i).t_cat
                aStaff.t_sub_cat = Constants.cachedDTO_Staff(i).t_sub_cat
                aStaff.t_genius = Constants.cachedDTO_Staff(i).t_genius
                aStaff.t_cat_2 = Constants.cachedDTO_Staff(i).t_cat_2
                aStaff.t_sub_cat_2 = Constants.cachedDTO_Staff(i).t_sub_cat_2
                aStaff.t_from = Constants.cachedDTO_Staff(i).t_from
                aStaff.t_from_2 = Constants.cachedDTO_Staff(i).t_from_2
                aStaff.t_until = Constants.cachedDTO_Staff(i).t_until
                aStaff.t_until_2 = Constants.cachedDTO_Staff(i).t_until_2
                aStaff.t_wages = Constants.cachedDTO_Staff(i).t_wages
                allStaff.Add(aStaff)
            Next
            Return allStaff
        End Function

        '--CUSTOMER
        Public Function getCustomerCache() As List(Of DTO.Customer.customerDTO) Implements cacheDAO.getCustomerCache
            ' Copies every cached customer into a new customerDTO. Loads the customers first if
            ' the list is empty, so the same limit of 2000 rows from doCustomers applies here.
            If Constants.cachedDTO_Customers.Count = 0 Then
                Dim allCust As New cache.cacheDAOImpl
                allCust.doCustomers()
            End If
            Dim allCaTemp As New List(Of DTO.Customer.customerDTO)
            For i As Integer = 0 To Constants.cachedDTO_Customers.Count - 1
                Dim uCustomer As New DTO.Customer.customerDTO
                uCustomer.t_company = Constants.cachedDTO_Customers(i).t_company
                ' The full name is rebuilt here from the cached name and surname, with the same
                ' single-space join and trailing space as at load time.
                uCustomer.t_customer_name = Constants.cachedDTO_Customers(i).t_name & " " & Constants.cachedDTO_Customers(i).t_surname
                uCustomer.t_add1_1 = Constants.cachedDTO_Customers(i).t_add1_1
                uCustomer.t_add2_1 = Constants.cachedDTO_Customers(i).t_add2_1
                uCustomer.t_add3_1 = Constants.cachedDTO_Customers(i).t_add3_1
                uCustomer.t_city_1 = Constants.cachedDTO_Customers(i).t_city_1
                uCustomer.t_country_1 = Constants.cachedDTO_Customers(i).t_country_1
                uCustomer.t_postcode_1 = Constants.cachedDTO_Customers(i).t_postcode_1
                uCustomer.t_region_1 = Constants.cachedDTO_Customers(i).t_region_1
                uCustomer.t_salut = Constants.cachedDTO_Customers(i).t_salut
                uCustomer.t_name = Constants.cachedDTO_Customers(i).t_name
                uCustomer.t_surname = Constants.cachedDTO_Customers(i).t_surname
                uCustomer.t_email = Constants.cachedDTO_Customers(i).t_email
                uCustomer.t_phone = Constants.cachedDTO_Customers(i).t_phone
                uCustomer.t_mobile = Constants.cachedDTO_Customers(i).t_mobile
                uCustomer.t_account = Constants.cachedDTO_Customers(i).t_account
                uCustomer.t_customerID = Constants.cachedDTO_Customers(i).t_customerID
                uCustomer.t_show = Constants.cachedDTO_Customers(i).t_show
                uCustomer.t_loyaltyID = Constants.cachedDTO_Customers(i).t_loyaltyID
                uCustomer.t_loyaltyDiscount = 0
                uCustomer.t_day = Constants.cachedDTO_Customers(i).t_day
                uCustomer.t_month = Constants.cachedDTO_Customers(i).t_month
                uCustomer.t_year = Constants.cachedDTO_Customers(i).t_year
                allCaTemp.Add(uCustomer)
            Next
            Return allCaTemp
        End Function

        ''' <summary>
        ''' Searches the cached customers without regard to case. A customer matches when the search
        ''' text occurs anywhere in the name, surname, company, mobile or phone. Only customers with
        ''' t_show 1 are returned, as new DTOs. Loads the customers first if the list is empty.
        ''' </summary>
        Public Function getCustomerSearchCache(ByVal name As String) As List(Of DTO.Customer.customerDTO) Implements cacheDAO.getCustomerSearchCache
            If Constants.cachedDTO_Customers.Count = 0 Then
                Dim allCust As New cache.cacheDAOImpl
                allCust.doCustomers()
            End If
            Dim allCaTemp As New List(Of DTO.Customer.customerDTO)
            For i As Integer = 0 To Constants.cachedDTO_Customers.Count - 1
                If Constants.cachedDTO_Customers(i).t_show = 1 Then
                    ' Both sides are upper-cased before Contains, so "smi" finds "Smith". An empty
                    ' search string is contained in every string, so it returns every shown
                    ' customer. Phone numbers are matched as plain text, so "0123" only matches
                    ' when the digits appear in that same order without gaps.
                    If Constants.cachedDTO_Customers(i).t_name.ToUpper.Contains(UCase(name)) Or Constants.cachedDTO_Customers(i).t_surname.ToUpper.Contains(UCase(name)) Or Constants.cachedDTO_Customers(i).t_company.ToUpper.Contains(UCase(name)) Or Constants.cachedDTO_Customers(i).t_mobile.ToUpper.Contains(UCase(name)) Or Constants.cachedDTO_Customers(i).t_phone.ToUpper.Contains(UCase(name)) Then
                        Dim uCustomer As New DTO.Customer.customerDTO
                        uCustomer.t_company = Constants.cachedDTO_Customers(i).t_company
                        uCustomer.t_customer_name = Constants.cachedDTO_Customers(i).t_name & " " & Constants.cachedDTO_Customers(i).t_surname
                        uCustomer.t_add1_1 = Constants.cachedDTO_Customers(i).t_add1_1
                        uCustomer.t_add2_1 = Constants.cachedDTO_Customers(i).t_add2_1
                        uCustomer.t_add3_1 = Constants.cachedDTO_Customers(i).t_add3_1
                        uCustomer.t_city_1 = Constants.cachedDTO_Customers(i).t_city_1
                        uCustomer.t_country_1 = Constants.cachedDTO_Customers(i).t_country_1
                        uCustomer.t_postcode_1 = Constants.cachedDTO_Customers(i).t_postcode_1
                        uCustomer.t_region_1 = Constants.cachedDTO_Customers(i).t_region_1
                        uCustomer.t_salut = Constants.cachedDTO_Customers(i).t_salut
                        uCustomer.t_name = Constants.cachedDTO_Customers(i).t_name
                        uCustomer.t_surname = Constants.cachedDTO_Customers(i).t_surname
                        uCustomer.t_email = Constants.cachedDTO_Customers(i).t_email
                        uCustomer.t_phone = Constants.cachedDTO_Customers(i).t_phone
                        uCustomer.t_mobile = Constants.cachedDTO_Customers(i).t_mobile
                        uCustomer.t_account = Constants.cachedDTO_Customers(i).t_account
                        uCustomer.t_customerID = Constants.cachedDTO_Customers(i).t_customerID
                        uCustomer.t_show = Constants.cachedDTO_Customers(i).t_show
                        uCustomer.t_loyaltyID = Constants.cachedDTO_Customers(i).t_loyaltyID
                        uCustomer.t_loyaltyDiscount = 0
                        uCustomer.t_day = Constants.cachedDTO_Customers(i).t_day
                        uCustomer.t_month = Constants.cachedDTO_Customers(i).t_month
                        uCustomer.t_year = Constants.cachedDTO_Customers(i).t_year
                        allCaTemp.Add(uCustomer)
                    End If
                End If
            Next
            Return allCaTemp
        End Function
    End Class

End Namespace
