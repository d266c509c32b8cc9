' Reads and writes the product catalogue in SQL Server, along with the tables around it: products,
' the quickProducts button grid, quickCategories, productCustom, promotions and promotionLogs,
' appendItems and the five pizza option tables. Each public method builds one SqlCommand, opens
' the instance's single connection inside Try, runs one reader or non-query, logs any caught error
' through errorDAO with a short code prefix, and closes the connection in Finally. Products are
' hidden rather than removed: deleteProduct sets t_show to 0, many lookups keep only t_show = 1,
' and getAllDeletedProducts, syncGetProducts, checkBarcode and others also read hidden rows. In
' quickProducts every row is a button slot, and every numbered column set (productID_n,
' description_n, picture_n, color_n, t_show_n) belongs to one quick category; swapCategories uses
' set 24 as scratch space. Caught errors are not rethrown, so callers see 0, an empty or partial
' list, or a DTO with default fields.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Namespace DAO.Product
''' <summary>
''' Each public Function is bound to a member of productDAO by its Implements clause, so changing a
''' signature here means changing the interface to match.
''' </summary>
Public Class ProductDAOImpl
    Implements productDAO

    ''' <summary>
    ''' Every catch block passes the exception message here with a short prefix such as "C1", which
    ''' points a logged entry back to the method that failed. None of the catch blocks in this class
    ''' rethrows, so the caller only sees the default return value.
    ''' </summary>
    Public errorDAO As New DAO.simplyTouchForTakeaway.simplyTouchDAOImpl
    ''' <summary>
    ''' One connection is shared by every method of this instance: each method opens it at the start
    ''' of its Try and closes it in Finally. Calls on the same instance must therefore run one after
    ''' another, because SqlConnection.Open throws when the connection is already open.
    ''' </summary>
    Dim DBConnection As SqlConnection = New SqlConnection(Common.Constants.dbConnectionString)

    ''' <summary>
    ''' Inserts one visible product, with t_show fixed at 1, by concatenating the values into the
    ''' SQL text: text values have each single quote doubled, and numbers are written as they
    ''' convert to text. lastUpdate and t_date both take the server clock through the ODBC escape
    ''' {fn now() }. isPizza and t_half are missing from the column list, so the table's own
    ''' defaults fill them. Returns 1 on success, or 0 when a SqlException was logged. theSupplier
    ''' and every string property must be non-null, because Replace runs before the Try.
    ''' </summary>
    Public Function addProduct(ByVal theProduct As DTO.Cache.productsDTO, ByVal theSupplier As String) As Integer Implements DAO.Product.productDAO.addProduct
        Dim theCommand As SqlCommand = New SqlCommand
        ' The column list and the values list are matched by position. Adding or moving a column
        ' means editing both at the same place, and chkA to chkE must stay last so they feed
        ' t_sentToPrinter_a to t_sentToPrinter_e. Supplier, long name, name, line1 and category
        ' get the N prefix and are Unicode literals; barcode, line2, location and picture are
        ' plain literals.
        theCommand.CommandText = "insert into products (t_supplier, t_IncTax_hh, t_product_long, t_Tax_h, t_ExTax_h, t_IncTax_h, " _
                                  & "t_itemCategory, t_scale, lastUpdate, " _
                                & "[t_product],[t_barcode],[t_line1],[t_line2],[t_category],[t_location],[t_stock],[t_notify]," _
                                & "[t_Tax_c],[t_ExTax_c],[t_IncTax_c],[t_Tax_s],[t_ExTax_s],[t_IncTax_s],[t_picture],[t_ignoreStock]," _
                                & "[t_date], t_show, t_sentToPrinter,[t_sentToPrinterBar],[t_sentToPrinterPizza], t_popupID, doNotDiscount, " _
                                & "t_sentToPrinter_a, t_sentToPrinter_b, t_sentToPrinter_c, t_sentToPrinter_d, t_sentToPrinter_e) " _
                                & "values (N'" & theSupplier.Replace("'", "''") & "', " & theProduct.t_IncTax_hhProperty & ",N'" & theProduct.t_product_longProperty.Replace("'", "''") & "'," _
                                & "" & theProduct.t_Tax_hProperty & "," & theProduct.t_ExTax_hProperty & "," & theProduct.t_IncTax_hProperty & "," _
                                & "" & theProduct.t_itemCategoryProperty & "," & theProduct.t_scaleProperty & ",{fn now() }, N'" & theProduct.t_productProperty.Replace("'", "''") & "','" & theProduct.t_barcodeProperty.Replace("'", "''") & "',N'" & theProduct.t_line1Property.Replace("'", "''") & "','" & theProduct.t_line2Property.Replace("'", "''") & "',N'" & theProduct.t_categoryProperty.Replace("'", "''") & "','" & theProduct.t_locationProperty.Replace("'", "''") & "'," & theProduct.t_stockProperty & "," & theProduct.t_notifyProperty & "," _
                                & "" & theProduct.t_Tax_cProperty & "," & theProduct.t_ExTax_cProperty & "," & theProduct.t_IncTax_cProperty & "," & theProduct.t_Tax_sProperty & "," & theProduct.t_ExTax_sProperty & "," & theProduct.t_IncTax_sProperty & ",'" & theProduct.t_pictureProperty.Replace("'", "''") & "'," & theProduct.t_ignoreStockProperty & ", {fn now() }, 1, " & theProduct.t_sentToPrinterProperty & ", " & theProduct.T_sentToPrinterBarProperty & ", " & theProduct.T_sentToPrinterPizzaProperty & ", " & theProduct.t_popupIDProperty & ", " & theProduct.doNotDiscountProperty & ", " _
                                & "" & theProduct.chkAProperty & ", " & theProduct.chkBProperty & ", " & theProduct.chkCProperty & ", " & theProduct.chkDProperty & ", " & theProduct.chkEProperty & ")"

        theCommand.Connection = DBConnection

        Dim rowsAdded As Integer
        Try
            DBConnection.Open()
            rowsAdded = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            ' Write methods catch only SqlException, while the read methods catch every Exception.
            ' Anything else thrown inside the Try, such as an InvalidOperationException from Open,
            ' reaches the caller, and Finally still closes the connection first.
            errorDAO.insertError("C1 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rowsAdded
    End Function
    ''' <summary>
    ''' Copies the row whose t_productID is productID into a new row with INSERT ... SELECT, so
    ''' every column comes from the source with four changes: t_product and t_product_long both
    ''' become newDescription, isPizza takes the argument, and a null t_supplier becomes an empty
    ''' string. lastUpdate, t_date and t_show are copied too, so a copy of a hidden product is
    ''' hidden as well. Returns the new product's id, or 0 on failure.
    ''' </summary>
    Public Function duplicateProduct(ByVal newDescription As String, ByVal productID As Integer, ByVal isPizza As Integer, ByVal theSupplier As String) As Integer Implements DAO.Product.productDAO.duplicateProduct
        Dim theCommand As SqlCommand
        Dim sqlStatement As String
        ' The batch ends with select scope_identity(), which reads the identity value produced by
        ' this insert in the same scope. The INSERT returns no result set, so the reader only ever
        ' sees that single row, under the alias t_productID.
        sqlStatement = "insert into products (t_supplier, t_IncTax_hh, t_product_long, t_Tax_h, t_ExTax_h, t_IncTax_h, t_itemCategory, isPizza, t_scale, lastUpdate, " _
                                & "[t_product],[t_barcode],[t_line1],[t_line2],[t_category],[t_location],[t_stock],[t_notify]," _
                                & "[t_Tax_c],[t_ExTax_c],[t_IncTax_c],[t_Tax_s],[t_ExTax_s],[t_IncTax_s],[t_picture],[t_ignoreStock]," _
                                & "[t_date], t_show, t_sentToPrinter,[t_sentToPrinterBar],[t_sentToPrinterPizza], t_popupID, doNotDiscount, " _
                                & "t_sentToPrinter_a, t_sentToPrinter_b, t_sentToPrinter_c, t_sentToPrinter_d, t_sentToPrinter_e) select isnull(t_supplier, '') as t_supplier, t_IncTax_hh, N'" & newDescription.Replace("'", "''") & "', t_Tax_h, t_ExTax_h, t_IncTax_h, t_itemCategory, " & isPizza & " as isPizza, t_scale, lastUpdate, N'" & newDescription.Replace("'", "''") & "' as t_product," _
                                & "[t_barcode],[t_line1],[t_line2],[t_category],[t_location],[t_stock],[t_notify]," _
                                & "[t_Tax_c],[t_ExTax_c],[t_IncTax_c],[t_Tax_s],[t_ExTax_s],[t_IncTax_s],[t_picture],[t_ignoreStock]," _
                                & "[t_date], t_show, t_sentToPrinter,[t_sentToPrinterBar],[t_sentToPrinterPizza], t_popupID, doNotDiscount, " _
                                & "t_sentToPrinter_a, t_sentToPrinter_b, t_sentToPrinter_c, t_sentToPrinter_d, t_sentToPrinter_e from products where t_productID = " & productID & "; " _
                                & "select scope_identity() as t_productID;"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim newID As Integer = 0
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                ' When productID matches no row, nothing is inserted and scope_identity() yields
                ' NULL. Converting that DBNull to Integer throws, the catch logs C2, and the
                ' method returns 0. Example: duplicating product 42 as "Large Margherita" with
                ' isPizza 1 returns the new id, say 57, and that row carries the new name in both
                ' description columns.
                newID = reader("t_productID")
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C2 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return newID
    End Function

    ''' <summary>
    ''' Overwrites every editable column of the row whose t_productID equals
    ''' theProduct.t_productIDProperty, stamping lastUpdate with the server clock. Unlike addProduct
    ''' it also writes t_half and isPizza. t_show and t_date are left untouched, so an update does
    ''' not bring back a deleted product. Returns 1 when the id exists, or 0 when it does not or a
    ''' SqlException was logged. As in addProduct, every string property and theSupplier must be
    ''' non-null.
    ''' </summary>
    Public Function updateProduct(ByVal theProduct As DTO.Cache.productsDTO, ByVal theSupplier As String) As Integer Implements DAO.Product.productDAO.updateProduct
        Dim theCommand As SqlCommand = New SqlCommand
        theCommand.CommandText = "update products set t_supplier = N'" & theSupplier.Replace("'", "''") & "', t_IncTax_hh = " & theProduct.t_IncTax_hhProperty & ", t_product_long = N'" & theProduct.t_product_longProperty.Replace("'", "''") & "', t_Tax_h = " & theProduct.t_Tax_hProperty & ", t_ExTax_h = " & theProduct.t_ExTax_hProperty & ", t_IncTax_h = " & theProduct.t_IncTax_hProperty & ", " _
                                & "t_itemCategory = " & theProduct.t_itemCategoryProperty & ", t_scale = " & theProduct.t_scaleProperty & ", t_half = " & theProduct.t_halfProperty & ", isPizza = " & theProduct.isPizzaProperty & ", t_sentToPrinter_a = " & theProduct.chkAProperty & ", t_sentToPrinter_b = " & theProduct.chkBProperty & ", t_sentToPrinter_c = " & theProduct.chkCProperty & ", t_sentToPrinter_d = " & theProduct.chkDProperty & ", t_sentToPrinter_e = " & theProduct.chkEProperty & ", lastUpdate = {fn now() }, doNotDiscount = " & theProduct.doNotDiscountProperty & ", t_popupID = " & theProduct.t_popupIDProperty & ", " _
                                & "t_product = N'" & theProduct.t_productProperty.Replace("'", "''") & "',t_barcode = '" & theProduct.t_barcodeProperty.Replace("'", "''") & "',t_line1 = N'" & theProduct.t_line1Property.Replace("'", "''") & "',t_line2 = '" & theProduct.t_line2Property.Replace("'", "''") & "',t_category = N'" & theProduct.t_categoryProperty.Replace("'", "''") & "',t_location = '" & theProduct.t_locationProperty.Replace("'", "''") & "',t_stock = " & theProduct.t_stockProperty & ",t_notify = " & theProduct.t_notifyProperty & "," _
                                & "t_Tax_c = " & theProduct.t_Tax_cProperty & ",t_ExTax_c = " & theProduct.t_ExTax_cProperty & ",t_IncTax_c = " & theProduct.t_IncTax_cProperty & ",t_Tax_s = " & theProduct.t_Tax_sProperty & ",t_ExTax_s = " & theProduct.t_ExTax_sProperty & ",t_IncTax_s = " & theProduct.t_IncTax_sProperty & ",t_picture = '" & theProduct.t_pictureProperty.Replace("'", "''") & "',t_ignoreStock = " & theProduct.t_ignoreStockProperty & ", t_sentToPrinter = " & theProduct.t_sentToPrinterProperty & ", t_sentToPrinterBar = " & theProduct.T_sentToPrinterBarProperty & ", t_sentToPrinterPizza = " & theProduct.T_sentToPrinterPizzaProperty & " where t_productID = " & theProduct.t_productIDProperty & ""
        theCommand.Connection = DBConnection
        Dim rowsAffected As Integer
        Try
            DBConnection.Open()
            rowsAffected = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C3 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rowsAffected
    End Function
    ''' <summary>
    ''' Hides the product by setting t_show to 0 instead of deleting it. In the same batch it blanks
    ''' every quick-button slot that points at the product. The batch runs in one round trip, and
    ''' ExecuteNonQuery reports the rows changed across all its statements. So a product that exists
    ''' and sits on two buttons returns 3, and an unknown id on no button returns 0.
    ''' </summary>
    Public Function deleteProduct(ByVal ProductID As Integer) As Integer Implements DAO.Product.productDAO.deleteProduct
        Dim theCommand As SqlCommand = New SqlCommand
        theCommand.CommandText = "update products set t_show = 0 where t_productID = " & ProductID & ""
        ' One UPDATE is appended for each column set from 1 to 24. Each one resets productID_n,
        ' description_n, picture_n, color_n and t_show_n, but only on rows whose productID_n
        ' equals ProductID. Set 24 is included, which is also the scratch set that swapCategories
        ' clears.
        For i As Integer = 1 To 24
            With theCommand
                .CommandText = .CommandText & " update quickProducts set productID_" & i & " = 0, description_" & i & " = '', picture_" & i & " = '', color_" & i & " = '', t_show_" & i & " = 0 where productID_" & i & " = " & ProductID & ""
            End With
        Next
        theCommand.Connection = DBConnection
        Dim rowsAffected As Integer
        Try
            DBConnection.Open()
            rowsAffected = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C4 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rowsAffected
    End Function
    ''' <summary>
    ''' Returns visible products (t_show = 1) chosen by searchOption, with the six option names
    ''' checked in order. When searchOption matches none of them, nextDirection selects a one-row
    ''' step through ids relative to nextID. If neither matches, sqlStatement stays empty,
    ''' ExecuteReader throws, the catch logs C5 and the list comes back empty. Example with visible
    ''' ids 5, 8 and 12 and nextID 8: direction 2 gives 5, direction 3 gives 12, and direction 3
    ''' from 12 gives an empty list.
    ''' </summary>
    Public Function getProduct(ByVal searchQuery As String, ByVal searchOption As String, ByVal nextID As Integer, ByVal nextDirection As Integer) As List(Of DTO.Cache.productsDTO) Implements DAO.Product.productDAO.getProduct
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = ""

        ' Quotes are doubled once, before any branch, because the text branches splice searchQuery
        ' straight into string literals. The @searchQuery parameter added further down receives
        ' this same doubled text.
        searchQuery = searchQuery.Replace("'", "''")

        ' This branch alone reads @searchQuery, comparing the text parameter with t_productID, so
        ' the server converts it for the comparison. Text that cannot be converted raises an
        ' error, which is logged as C5 and leaves the list empty.
        If searchOption = "Product ID" Then
            ' Every branch selects the same columns wrapped in isnull, so the mapping loop never
            ' meets NULL in them. Numbers default to 0, texts to an empty string, and t_half to
            ' 99. The '0' literals take the column's own type, because isnull returns the type of
            ' its first argument.
            sqlStatement = "SELECT isnull([t_IncTax_hh], '0') as [t_IncTax_hh], isnull([t_product_long], '') as [t_product_long], isnull([t_Tax_h], '0') as [t_Tax_h], isnull([t_ExTax_h], '0') as [t_ExTax_h], isnull([t_IncTax_h], '0') as [t_IncTax_h], isnull([t_itemCategory], '0') as [t_itemCategory], isnull([t_scale], '0') as [t_scale], isnull([t_half], '99') as [t_half], isnull([isPizza], '0') as [isPizza], isnull([t_sentToPrinter_a], '0') as [t_sentToPrinter_a], isnull([t_sentToPrinter_b], '0') as [t_sentToPrinter_b], isnull([t_sentToPrinter_c], '0') as [t_sentToPrinter_c], isnull([t_sentToPrinter_d], '0') as [t_sentToPrinter_d], isnull([t_sentToPrinter_e], '0') as [t_sentToPrinter_e], isnull([doNotDiscount], '0') as [doNotDiscount], isnull([t_popupID], '0') as [t_popupID], isnull([t_sentToPrinterPizza], '0') as [t_sentToPrinterPizza], isnull([t_sentToPrinterBar], '0') as [t_sentToPrinterBar], isnull([t_sentToPrinter], '0') as [t_sentToPrinter], isnull([t_productID], '0') as [t_productID],isnull([t_product], '') as [t_product],isnull([t_barcode], '') as [t_barcode],isnull([t_line1], '') as [t_line1],isnull([t_line2], '') as [t_line2],isnull([t_category], '') as [t_category],isnull([t_location], '') as [t_location],isnull([t_stock], '0') as [t_stock],isnull([t_notify], '0') as [t_notify],isnull([t_Tax_c], '0') as [t_Tax_c],isnull([t_ExTax_c], '0') as [t_ExTax_c],isnull([t_IncTax_c], '0') as [t_IncTax_c],isnull([t_Tax_s], '0') as [t_Tax_s],isnull([t_ExTax_s], '0') as [t_ExTax_s],isnull([t_IncTax_s], '0') as [t_IncTax_s],isnull([t_picture], '') as [t_picture],isnull([t_ignoreStock], '0') as [t_ignoreStock] FROM [products] where [t_productID] = @searchQuery and t_show = 1 order by t_productID desc"
        ElseIf searchOption = "Product Description" Then
            ' Substring match on the name; the COLLATE clause makes it case-insensitive (but
            ' accent-sensitive) whatever the column's own collation, so "cola" finds "Diet Cola".
            ' Results sort by name, then by line1.
            sqlStatement = "SELECT isnull([t_IncTax_hh], '0') as [t_IncTax_hh], isnull([t_product_long], '') as [t_product_long], isnull([t_Tax_h], '0') as [t_Tax_h], isnull([t_ExTax_h], '0') as [t_ExTax_h], isnull([t_IncTax_h], '0') as [t_IncTax_h], isnull([t_itemCategory], '0') as [t_itemCategory], isnull([t_scale], '0') as [t_scale], isnull([t_half], '99') as [t_half], isnull([isPizza], '0') as [isPizza], isnull([t_sentToPrinter_a], '0') as [t_sentToPrinter_a], isnull([t_sentToPrinter_b], '0') as [t_sentToPrinter_b], isnull([t_sentToPrinter_c], '0') as [t_sentToPrinter_c], isnull([t_sentToPrinter_d], '0') as [t_sentToPrinter_d], isnull([t_sentToPrinter_e], '0') as [t_sentToPrinter_e], isnull([doNotDiscount], '0') as [doNotDiscount], isnull([t_popupID], '0') as [t_popupID], isnull([t_sentToPrinterPizza], '0') as [t_sentToPrinterPizza], isnull([t_sentToPrinterBar], '0') as [t_sentToPrinterBar], isnull([t_sentToPrinter], '0') as [t_sentToPrinter], isnull([t_productID], '0') as [t_productID],isnull([t_product], '') as [t_product],isnull([t_barcode], '') as [t_barcode],isnull([t_line1], '') as [t_line1],isnull([t_line2], '') as [t_line2],isnull([t_category], '') as [t_category],isnull([t_location], '') as [t_location],isnull([t_stock], '0') as [t_stock],isnull([t_notify], '0') as [t_notify],isnull([t_Tax_c], '0') as [t_Tax_c],isnull([t_ExTax_c], '0') as [t_ExTax_c],isnull([t_IncTax_c], '0') as [t_IncTax_c],isnull([t_Tax_s], '0') as [t_Tax_s],isnull([t_ExTax_s], '0') as [t_ExTax_s],isnull([t_IncTax_s], '0') as [t_IncTax_s],isnull([t_picture], '') as [t_picture],isnull([t_ignoreStock], '0') as [t_ignoreStock] FROM [products] where t_product like '%" & searchQuery & "%' COLLATE SQL_Latin1_General_CP1_CI_AS and t_show = 1 order by t_product asc, t_line1 asc"
        ElseIf searchOption = "Product Description Exact" Then
            ' Exact name match with no COLLATE clause, so case handling follows the column's
            ' collation. Ties come oldest id first.
            sqlStatement = "SELECT isnull([t_IncTax_hh], '0') as [t_IncTax_hh], isnull([t_product_long], '') as [t_product_long], isnull([t_Tax_h], '0') as [t_Tax_h], isnull([t_ExTax_h], '0') as [t_ExTax_h], isnull([t_IncTax_h], '0') as [t_IncTax_h], isnull([t_itemCategory], '0') as [t_itemCategory], isnull([t_scale], '0') as [t_scale], isnull([t_half], '99') as [t_half], isnull([isPizza], '0') as [isPizza], isnull([t_sentToPrinter_a], '0') as [t_sentToPrinter_a], isnull([t_sentToPrinter_b], '0') as [t_sentToPrinter_b], isnull([t_sentToPrinter_c], '0') as [t_sentToPrinter_c], isnull([t_sentToPrinter_d], '0') as [t_sentToPrinter_d], isnull([t_sentToPrinter_e], '0') as [t_sentToPrinter_e], isnull([doNotDiscount], '0') as [doNotDiscount], isnull([t_popupID], '0') as [t_popupID], isnull([t_sentToPrinterPizza], '0') as [t_sentToPrinterPizza], isnull([t_sentToPrinterBar], '0') as [t_sentToPrinterBar], isnull([t_sentToPrinter], '0') as [t_sentToPrinter], isnull([t_productID], '0') as [t_productID],isnull([t_product], '') as [t_product],isnull([t_barcode], '') as [t_barcode],isnull([t_line1], '') as [t_line1],isnull([t_line2], '') as [t_line2],isnull([t_category], '') as [t_category],isnull([t_location], '') as [t_location],isnull([t_stock], '0') as [t_stock],isnull([t_notify], '0') as [t_notify],isnull([t_Tax_c], '0') as [t_Tax_c],isnull([t_ExTax_c], '0') as [t_ExTax_c],isnull([t_IncTax_c], '0') as [t_IncTax_c],isnull([t_Tax_s], '0') as [t_Tax_s],isnull([t_ExTax_s], '0') as [t_ExTax_s],isnull([t_IncTax_s], '0') as [t_IncTax_s],isnull([t_picture], '') as [t_picture],isnull([t_ignoreStock], '0') as [t_ignoreStock] FROM [products] where t_product = '" & searchQuery & "' and t_show = 1 order by t_productID asc"
        ElseIf searchOption = "Barcode" Then
            ' Exact barcode match with the newest id first, so when a barcode is shared the most
            ' recent product heads the list.
            sqlStatement = "SELECT isnull([t_IncTax_hh], '0') as [t_IncTax_hh], isnull([t_product_long], '') as [t_product_long], isnull([t_Tax_h], '0') as [t_Tax_h], isnull([t_ExTax_h], '0') as [t_ExTax_h], isnull([t_IncTax_h], '0') as [t_IncTax_h], isnull([t_itemCategory], '0') as [t_itemCategory], isnull([t_scale], '0') as [t_scale], isnull([t_half], '99') as [t_half], isnull([isPizza], '0') as [isPizza], isnull([t_sentToPrinter_a], '0') as [t_sentToPrinter_a], isnull([t_sentToPrinter_b], '0') as [t_sentToPrinter_b], isnull([t_sentToPrinter_c], '0') as [t_sentToPrinter_c], isnull([t_sentToPrinter_d], '0') as [t_sentToPrinter_d], isnull([t_sentToPrinter_e], '0') as [t_sentToPrinter_e], isnull([doNotDiscount], '0') as [doNotDiscount], isnull([t_popupID], '0') as [t_popupID], isnull([t_sentToPrinterPizza], '0') as [t_sentToPrinterPizza], isnull([t_sentToPrinterBar], '0') as [t_sentToPrinterBar], isnull([t_sentToPrinter], '0') as [t_sentToPrinter], isnull([t_productID], '0') as [t_productID],isnull([t_product], '') as [t_product],isnull([t_barcode], '') as [t_barcode],isnull([t_line1], '') as [t_line1],isnull([t_line2], '') as [t_line2],isnull([t_category], '') as [t_category],isnull([t_location], '') as [t_location],isnull([t_stock], '0') as [t_stock],isnull([t_notify], '0') as [t_notify],isnull([t_Tax_c], '0') as [t_Tax_c],isnull([t_ExTax_c], '0') as [t_ExTax_c],isnull([t_IncTax_c], '0') as [t_IncTax_c],isnull([t_Tax_s], '0') as [t_Tax_s],isnull([t_ExTax_s], '0') as [t_ExTax_s],isnull([t_IncTax_s], '0') as [t_IncTax_s],isnull([t_picture], '') as [t_picture],isnull([t_ignoreStock], '0') as [t_ignoreStock] FROM [products] where t_barcode = '" & searchQuery & "' and t_show = 1 order by t_productID desc"
        ElseIf searchOption = "By Category" Then
            ' Substring match on category with the same case-insensitive collation as the name
            ' search, so "drink" also matches "Soft Drinks". Results come in id order.
            sqlStatement = "SELECT isnull([t_IncTax_hh], '0') as [t_IncTax_hh], isnull([t_product_long], '') as [t_product_long], isnull([t_Tax_h], '0') as [t_Tax_h], isnull([t_ExTax_h], '0') as [t_ExTax_h], isnull([t_IncTax_h], '0') as [t_IncTax_h], isnull([t_itemCategory], '0') as [t_itemCategory], isnull([t_scale], '0') as [t_scale], isnull([t_half], '99') as [t_half], isnull([isPizza], '0') as [isPizza], isnull([t_sentToPrinter_a], '0') as [t_sentToPrinter_a], isnull([t_sentToPrinter_b], '0') as [t_sentToPrinter_b], isnull([t_sentToPrinter_c], '0') as [t_sentToPrinter_c], isnull([t_sentToPrinter_d], '0') as [t_sentToPrinter_d], isnull([t_sentToPrinter_e], '0') as [t_sentToPrinter_e], isnull([doNotDiscount], '0') as [doNotDiscount], isnull([t_popupID], '0') as [t_popupID], isnull([t_sentToPrinterPizza], '0') as [t_sentToPrinterPizza], isnull([t_sentToPrinterBar], '0') as [t_sentToPrinterBar], isnull([t_sentToPrinter], '0') as [t_sentToPrinter], isnull([t_productID], '0') as [t_productID],isnull([t_product], '') as [t_product],isnull([t_barcode], '') as [t_barcode],isnull([t_line1], '') as [t_line1],isnull([t_line2], '') as [t_line2],isnull([t_category], '') as [t_category],isnull([t_location], '') as [t_location],isnull([t_stock], '0') as [t_stock],isnull([t_notify], '0') as [t_notify],isnull([t_Tax_c], '0') as [t_Tax_c],isnull([t_ExTax_c], '0') as [t_ExTax_c],isnull([t_IncTax_c], '0') as [t_IncTax_c],isnull([t_Tax_s], '0') as [t_Tax_s],isnull([t_ExTax_s], '0') as [t_ExTax_s],isnull([t_IncTax_s], '0') as [t_IncTax_s],isnull([t_picture], '') as [t_picture],isnull([t_ignoreStock], '0') as [t_ignoreStock] FROM [products] where t_category like '%" & searchQuery & "%' COLLATE SQL_Latin1_General_CP1_CI_AS and t_show = 1 order by t_productID ASC"
        ElseIf searchOption = "Show All" Then
            ' Capped at 200 rows, most recently updated first, so products whose lastUpdate is
            ' older than the 200th row are not in this list.
            sqlStatement = "SELECT top 200 isnull([t_IncTax_hh], '0') as [t_IncTax_hh], isnull([t_product_long], '') as [t_product_long], isnull([t_Tax_h], '0') as [t_Tax_h], isnull([t_ExTax_h], '0') as [t_ExTax_h], isnull([t_IncTax_h], '0') as [t_IncTax_h], isnull([t_itemCategory], '0') as [t_itemCategory], isnull([t_scale], '0') as [t_scale], isnull([t_half], '99') as [t_half], isnull([isPizza], '0') as [isPizza], isnull([t_sentToPrinter_a], '0') as [t_sentToPrinter_a], isnull([t_sentToPrinter_b], '0') as [t_sentToPrinter_b], isnull([t_sentToPrinter_c], '0') as [t_sentToPrinter_c], isnull([t_sentToPrinter_d], '0') as [t_sentToPrinter_d], isnull([t_sentToPrinter_e], '0') as [t_sentToPrinter_e], isnull([doNotDiscount], '0') as [doNotDiscount], isnull([t_popupID], '0') as [t_popupID], isnull([t_sentToPrinterPizza], '0') as [t_sentToPrinterPizza], isnull([t_sentToPrinterBar], '0') as [t_sentToPrinterBar], isnull([t_sentToPrinter], '0') as [t_sentToPrinter], isnull([t_productID], '0') as [t_productID],isnull([t_product], '') as [t_product],isnull([t_barcode], '') as [t_barcode],isnull([t_line1], '') as [t_line1],isnull([t_line2], '') as [t_line2],isnull([t_category], '') as [t_category],isnull([t_location], '') as [t_location],isnull([t_stock], '0') as [t_stock],isnull([t_notify], '0') as [t_notify],isnull([t_Tax_c], '0') as [t_Tax_c],isnull([t_ExTax_c], '0') as [t_ExTax_c],isnull([t_IncTax_c], '0') as [t_IncTax_c],isnull([t_Tax_s], '0') as [t_Tax_s],isnull([t_ExTax_s], '0') as [t_ExTax_s],isnull([t_IncTax_s], '0') as [t_IncTax_s],isnull([t_picture], '') as [t_picture],isnull([t_ignoreStock], '0') as [t_ignoreStock] FROM [products] where t_show = 1 order by lastUpdate desc, t_product asc, t_line1 asc"
        ElseIf nextDirection = 1 Then 'first
            ' First: the lowest visible id, whatever nextID holds.
            sqlStatement = "SELECT top 1 isnull([t_IncTax_hh], '0') as [t_IncTax_hh], isnull([t_product_long], '') as [t_product_long], isnull([t_Tax_h], '0') as [t_Tax_h], isnull([t_ExTax_h], '0') as [t_ExTax_h], isnull([t_IncTax_h], '0') as [t_IncTax_h], isnull([t_itemCategory], '0') as [t_itemCategory], isnull([t_scale], '0') as [t_scale], isnull([t_half], '99') as [t_half], isnull([isPizza], '0') as [isPizza], isnull([t_sentToPrinter_a], '0') as [t_sentToPrinter_a], isnull([t_sentToPrinter_b], '0') as [t_sentToPrinter_b], isnull([t_sentToPrinter_c], '0') as [t_sentToPrinter_c], isnull([t_sentToPrinter_d], '0') as [t_sentToPrinter_d], isnull([t_sentToPrinter_e], '0') as [t_sentToPrinter_e], isnull([doNotDiscount], '0') as [doNotDiscount], isnull([t_popupID], '0') as [t_popupID], isnull([t_sentToPrinterPizza], '0') as [t_sentToPrinterPizza], isnull([t_sentToPrinterBar], '0') as [t_sentToPrinterBar], isnull([t_sentToPrinter], '0') as [t_sentToPrinter], isnull([t_productID], '0') as [t_productID],isnull([t_product], '') as [t_product],isnull([t_barcode], '') as [t_barcode],isnull([t_line1], '') as [t_line1],isnull([t_line2], '') as [t_line2],isnull([t_category], '') as [t_category],isnull([t_location], '') as [t_location],isnull([t_stock], '0') as [t_stock],isnull([t_notify], '0') as [t_notify],isnull([t_Tax_c], '0') as [t_Tax_c],isnull([t_ExTax_c], '0') as [t_ExTax_c],isnull([t_IncTax_c], '0') as [t_IncTax_c],isnull([t_Tax_s], '0') as [t_Tax_s],isnull([t_ExTax_s], '0') as [t_ExTax_s],isnull([t_IncTax_s], '0') as [t_IncTax_s],isnull([t_picture], '') as [t_picture],isnull([t_ignoreStock], '0') as [t_ignoreStock] FROM [products] where t_show = 1 order by t_productID asc"
        ElseIf nextDirection = 2 Then 'previous
            ' Previous: the nearest visible id below nextID. The result is empty when nextID is
            ' already the lowest.
            sqlStatement = "SELECT top 1 isnull([t_IncTax_hh], '0') as [t_IncTax_hh], isnull([t_product_long], '') as [t_product_long], isnull([t_Tax_h], '0') as [t_Tax_h], isnull([t_ExTax_h], '0') as [t_ExTax_h], isnull([t_IncTax_h], '0') as [t_IncTax_h], isnull([t_itemCategory], '0') as [t_itemCategory], isnull([t_scale], '0') as [t_scale], isnull([t_half], '99') as [t_half], isnull([isPizza], '0') as [isPizza], isnull([t_sentToPrinter_a], '0') as [t_sentToPrinter_a], isnull([t_sentToPrinter_b], '0') as [t_sentToPrinter_b], isnull([t_sentToPrinter_c], '0') as [t_sentToPrinter_c], isnull([t_sentToPrinter_d], '0') as [t_sentToPrinter_d], isnull([t_sentToPrinter_e], '0') as [t_sentToPrinter_e], isnull([doNotDiscount], '0') as [doNotDiscount], isnull([t_popupID], '0') as [t_popupID], isnull([t_sentToPrinterPizza], '0') as [t_sentToPrinterPizza], isnull([t_sentToPrinterBar], '0') as [t_sentToPrinterBar], isnull([t_sentToPrinter], '0') as [t_sentToPrinter], isnull([t_productID], '0') as [t_productID],isnull([t_product], '') as [t_product],isnull([t_barcode], '') as [t_barcode],isnull([t_line1], '') as [t_line1],isnull([t_line2], '') as [t_line2],isnull([t_category], '') as [t_category],isnull([t_location], '') as [t_location],isnull([t_stock], '0') as [t_stock],isnull([t_notify], '0') as [t_notify],isnull([t_Tax_c], '0') as [t_Tax_c],isnull([t_ExTax_c], '0') as [t_ExTax_c],isnull([t_IncTax_c], '0') as [t_IncTax_c],isnull([t_Tax_s], '0') as [t_Tax_s],isnull([t_ExTax_s], '0') as [t_ExTax_s],isnull([t_IncTax_s], '0') as [t_IncTax_s],isnull([t_picture], '') as [t_picture],isnull([t_ignoreStock], '0') as [t_ignoreStock] FROM [products] where t_productID < " & nextID & " and t_show = 1 order by t_productID desc"
        ElseIf nextDirection = 3 Then 'next
            ' Next: the nearest visible id above nextID. The result is empty when nextID is
            ' already the highest.
            sqlStatement = "SELECT top 1 isnull([t_IncTax_hh], '0') as [t_IncTax_hh], isnull([t_product_long], '') as [t_product_long], isnull([t_Tax_h], '0') as [t_Tax_h], isnull([t_ExTax_h], '0') as [t_ExTax_h], isnull([t_IncTax_h], '0') as [t_IncTax_h], isnull([t_itemCategory], '0') as [t_itemCategory], isnull([t_scale], '0') as [t_scale], isnull([t_half], '99') as [t_half], isnull([isPizza], '0') as [isPizza], isnull([t_sentToPrinter_a], '0') as [t_sentToPrinter_a], isnull([t_sentToPrinter_b], '0') as [t_sentToPrinter_b], isnull([t_sentToPrinter_c], '0') as [t_sentToPrinter_c], isnull([t_sentToPrinter_d], '0') as [t_sentToPrinter_d], isnull([t_sentToPrinter_e], '0') as [t_sentToPrinter_e], isnull([doNotDiscount], '0') as [doNotDiscount], isnull([t_popupID], '0') as [t_popupID], isnull([t_sentToPrinterPizza], '0') as [t_sentToPrinterPizza], isnull([t_sentToPrinterBar], '0') as [t_sentToPrinterBar], isnull([t_sentToPrinter], '0') as [t_sentToPrinter], isnull([t_productID], '0') as [t_productID],isnull([t_product], '') as [t_product],isnull([t_barcode], '') as [t_barcode],isnull([t_line1], '') as [t_line1],isnull([t_line2], '') as [t_line2],isnull([t_category], '') as [t_category],isnull([t_location], '') as [t_location],isnull([t_stock], '0') as [t_stock],isnull([t_notify], '0') as [t_notify],isnull([t_Tax_c], '0') as [t_Tax_c],isnull([t_ExTax_c], '0') as [t_ExTax_c],isnull([t_IncTax_c], '0') as [t_IncTax_c],isnull([t_Tax_s], '0') as [t_Tax_s],isnull([t_ExTax_s], '0') as [t_ExTax_s],isnull([t_IncTax_s], '0') as [t_IncTax_s],isnull([t_picture], '') as [t_picture],isnull([t_ignoreStock], '0') as [t_ignoreStock] FROM [products] where t_productID > " & nextID & " and t_show = 1 order by t_productID asc"
        ElseIf nextDirection = 4 Then 'last
            ' Last: the highest visible id, whatever nextID holds.
            sqlStatement = "SELECT top 1 isnull([t_IncTax_hh], '0') as [t_IncTax_hh], isnull([t_product_long], '') as [t_product_long], isnull([t_Tax_h], '0') as [t_Tax_h], isnull([t_ExTax_h], '0') as [t_ExTax_h], isnull([t_IncTax_h], '0') as [t_IncTax_h], isnull([t_itemCategory], '0') as [t_itemCategory], isnull([t_scale], '0') as [t_scale], isnull([t_half], '99') as [t_half], isnull([isPizza], '0') as [isPizza], isnull([t_sentToPrinter_a], '0') as [t_sentToPrinter_a], isnull([t_sentToPrinter_b], '0') as [t_sentToPrinter_b], isnull([t_sentToPrinter_c], '0') as [t_sentToPrinter_c], isnull([t_sentToPrinter_d], '0') as [t_sentToPrinter_d], isnull([t_sentToPrinter_e], '0') as [t_sentToPrinter_e], isnull([doNotDiscount], '0') as [doNotDiscount], isnull([t_popupID], '0') as [t_popupID], isnull([t_sentToPrinterPizza], '0') as [t_sentToPrinterPizza], isnull([t_sentToPrinterBar], '0') as [t_sentToPrinterBar], isnull([t_sentToPrinter], '0') as [t_sentToPrinter], isnull([t_productID], '0') as [t_productID],isnull([t_product], '') as [t_product],isnull([t_barcode], '') as [t_barcode],isnull([t_line1], '') as [t_line1],isnull([t_line2], '') as [t_line2],isnull([t_category], '') as [t_category],isnull([t_location], '') as [t_location],isnull([t_stock], '0') as [t_stock],isnull([t_notify], '0') as [t_notify],isnull([t_Tax_c], '0') as [t_Tax_c],isnull([t_ExTax_c], '0') as [t_ExTax_c],isnull([t_IncTax_c], '0') as [t_IncTax_c],isnull([t_Tax_s], '0') as [t_Tax_s],isnull([t_ExTax_s], '0') as [t_ExTax_s],isnull([t_IncTax_s], '0') as [t_IncTax_s],isnull([t_picture], '') as [t_picture],isnull([t_ignoreStock], '0') as [t_ignoreStock] FROM [products] where t_show = 1 order by t_productID desc"
        End If

        theCommand = New SqlCommand(sqlStatement, DBConnection)
        ' The parameter is added whichever branch ran; statements that do not reference
        ' @searchQuery simply ignore it.
        theCommand.Parameters.AddWithValue("@searchQuery", searchQuery)
        Dim theProducts As New List(Of DTO.Cache.productsDTO)

        Try
            theCommand.Connection.Open()

            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            ' Each row gets a new DTO, so every list entry is a separate object.
            While reader.Read
                Dim theProduct As New DTO.Cache.productsDTO
                ' Looking up a column by name falls back to a case-insensitive match, which is why
                ' "t_ProductID" finds the t_productID column. Each column fills the DTO property
                ' with the same stem, except t_sentToPrinter_a to _e, which fill chkA to chkE.
                theProduct.t_productIDProperty = reader("t_ProductID")
                theProduct.t_productProperty = reader("t_product")
                theProduct.t_barcodeProperty = reader("t_barcode")
                theProduct.t_line1Property = reader("t_line1")
                theProduct.t_line2Property = reader("t_line2")
                theProduct.t_categoryProperty = reader("t_category")
                theProduct.t_locationProperty = reader("t_location")
                theProduct.t_stockProperty = reader("t_stock")
                theProduct.t_notifyProperty = reader("t_notify")
                theProduct.t_Tax_cProperty = reader("t_Tax_c")
                theProduct.t_ExTax_cProperty = reader("t_ExTax_c")
                theProduct.t_IncTax_cProperty = reader("t_IncTax_c")
                theProduct.t_Tax_sProperty = reader("t_Tax_s")
                theProduct.t_ExTax_sProperty = reader("t_ExTax_s")
                theProduct.t_IncTax_sProperty = reader("t_IncTax_s")
                theProduct.t_pictureProperty = reader("t_picture")
                theProduct.t_ignoreStockProperty = reader("t_ignoreStock")
                theProduct.t_sentToPrinterProperty = reader("t_sentToPrinter")
                theProduct.T_sentToPrinterBarProperty = reader("t_sentToPrinterBar")
                theProduct.T_sentToPrinterPizzaProperty = reader("t_sentToPrinterPizza")
                theProduct.t_popupIDProperty = reader("t_popupID")
                theProduct.doNotDiscountProperty = reader("doNotDiscount")
                theProduct.chkAProperty = reader("t_sentToPrinter_a")
                theProduct.chkBProperty = reader("t_sentToPrinter_b")
                theProduct.chkCProperty = reader("t_sentToPrinter_c")
                theProduct.chkDProperty = reader("t_sentToPrinter_d")
                theProduct.chkEProperty = reader("t_sentToPrinter_e")
                theProduct.isPizzaProperty = reader("isPizza")
                theProduct.t_halfProperty = reader("t_half")
                theProduct.t_scaleProperty = reader("t_scale")
                theProduct.t_itemCategoryProperty = reader("t_itemCategory")

                theProduct.t_product_longProperty = reader("t_product_long")
                theProduct.t_Tax_hProperty = reader("t_Tax_h")
                theProduct.t_ExTax_hProperty = reader("t_ExTax_h")
                theProduct.t_IncTax_hProperty = reader("t_IncTax_h")
                theProduct.t_IncTax_hhProperty = reader("t_IncTax_hh")

                theProducts.Add(theProduct)

            End While

        Catch sqlExc As Exception
            errorDAO.insertError("C5 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theProducts
    End Function
    ''' <summary>
    ''' Returns the distinct category names of visible products, sorted ascending. The &lt;&gt; ''
    ''' test also drops NULL categories, because a comparison with NULL is never true, so the list
    ''' has no blank entry. Categories used only by hidden products are left out.
    ''' </summary>
    Public Function getAllCategories() As List(Of String) Implements DAO.Product.productDAO.getAllCategories
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "SELECT distinct isnull([t_category], '') as [t_category] FROM [products] where t_category <> '' and t_show = 1 order by t_category asc"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim theCategories As New List(Of String)
        Dim reader As SqlDataReader
        Try
            theCommand.Connection.Open()
            reader = theCommand.ExecuteReader()
            While reader.Read
                theCategories.Add(reader("t_category"))
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C6 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theCategories
    End Function
    ''' <summary>
    ''' Returns the product with the highest t_productID, hidden or not, because this query has no
    ''' t_show filter. Columns are mapped exactly as in getProduct. With an empty table or a failure
    ''' it returns a new DTO whose fields were never read, rather than Nothing.
    ''' </summary>
    Public Function getLastProduct() As DTO.Cache.productsDTO Implements DAO.Product.productDAO.getLastProduct
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "SELECT top 1 isnull([t_IncTax_hh], '0') as [t_IncTax_hh], isnull([t_product_long], '') as [t_product_long], isnull([t_Tax_h], '0') as [t_Tax_h], isnull([t_ExTax_h], '0') as [t_ExTax_h], isnull([t_IncTax_h], '0') as [t_IncTax_h], isnull([t_itemCategory], '0') as [t_itemCategory], isnull([t_scale], '0') as [t_scale], isnull([t_half], '99') as [t_half], isnull([isPizza], '0') as [isPizza], isnull([t_sentToPrinter_a], '0') as [t_sentToPrinter_a], isnull([t_sentToPrinter_b], '0') as [t_sentToPrinter_b], isnull([t_sentToPrinter_c], '0') as [t_sentToPrinter_c], isnull([t_sentToPrinter_d], '0') as [t_sentToPrinter_d], isnull([t_sentToPrinter_e], '0') as [t_sentToPrinter_e], isnull([doNotDiscount], '0') as [doNotDiscount], isnull([t_popupID], '0') as [t_popupID], isnull([t_sentToPrinterPizza], '0') as [t_sentToPrinterPizza], isnull([t_sentToPrinterBar], '0') as [t_sentToPrinterBar], isnull([t_sentToPrinter], '0') as [t_sentToPrinter], isnull([t_productID], '0') as [t_productID],isnull([t_product], '') as [t_product],isnull([t_barcode], '') as [t_barcode],isnull([t_line1], '') as [t_line1],isnull([t_line2], '') as [t_line2],isnull([t_category], '') as [t_category],isnull([t_location], '') as [t_location],isnull([t_stock], '0') as [t_stock],isnull([t_notify], '0') as [t_notify],isnull([t_Tax_c], '0') as [t_Tax_c],isnull([t_ExTax_c], '0') as [t_ExTax_c],isnull([t_IncTax_c], '0') as [t_IncTax_c],isnull([t_Tax_s], '0') as [t_Tax_s],isnull([t_ExTax_s], '0') as [t_ExTax_s],isnull([t_IncTax_s], '0') as [t_IncTax_s],isnull([t_picture], '') as [t_picture],isnull([t_ignoreStock], '0') as [t_ignoreStock] FROM [products] order by t_productID desc"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim theProduct As New DTO.Cache.productsDTO
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            ' top 1 allows at most one pass, so the single DTO created above is filled once at
            ' most.
            While reader.Read
                theProduct.t_productIDProperty = reader("t_ProductID")
                theProduct.t_productProperty = reader("t_product")
                theProduct.t_barcodeProperty = reader("t_barcode")
                theProduct.t_line1Property = reader("t_line1")
                theProduct.t_line2Property = reader("t_line2")
                theProduct.t_categoryProperty = reader("t_category")
                theProduct.t_locationProperty = reader("t_location")
                theProduct.t_stockProperty = reader("t_stock")
                theProduct.t_notifyProperty = reader("t_notify")
                theProduct.t_Tax_cProperty = reader("t_Tax_c")
                theProduct.t_ExTax_cProperty = reader("t_ExTax_c")
                theProduct.t_IncTax_cProperty = reader("t_IncTax_c")
                theProduct.t_Tax_sProperty = reader("t_Tax_s")
                theProduct.t_ExTax_sProperty = reader("t_ExTax_s")
                theProduct.t_IncTax_sProperty = reader("t_IncTax_s")
                theProduct.t_pictureProperty = reader("t_picture")
                theProduct.t_ignoreStockProperty = reader("t_ignoreStock")
                theProduct.t_sentToPrinterProperty = reader("t_sentToPrinter")
                theProduct.T_sentToPrinterBarProperty = reader("t_sentToPrinterBar")
                theProduct.T_sentToPrinterPizzaProperty = reader("t_sentToPrinterPizza")
                theProduct.t_popupIDProperty = reader("t_popupID")
                theProduct.doNotDiscountProperty = reader("doNotDiscount")
                theProduct.chkAProperty = reader("t_sentToPrinter_a")
                theProduct.chkBProperty = reader("t_sentToPrinter_b")
                theProduct.chkCProperty = reader("t_sentToPrinter_c")
                theProduct.chkDProperty = reader("t_sentToPrinter_d")
                theProduct.chkEProperty = reader("t_sentToPrinter_e")
                theProduct.isPizzaProperty = reader("isPizza")
                theProduct.t_halfProperty = reader("t_half")
                theProduct.t_scaleProperty = reader("t_scale")
                theProduct.t_itemCategoryProperty = reader("t_itemCategory")

                theProduct.t_product_longProperty = reader("t_product_long")
                theProduct.t_Tax_hProperty = reader("t_Tax_h")
                theProduct.t_ExTax_hProperty = reader("t_ExTax_h")
                theProduct.t_IncTax_hProperty = reader("t_IncTax_h")
                theProduct.t_IncTax_hhProperty = reader("t_IncTax_hh")
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C7 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theProduct
    End Function
    ''' <summary>
    ''' Lists one entry per distinct product name among the visible products of categoryName. The
    ''' inner query keeps the highest id for each name, and the join to products supplies that row's
    ''' name and picture. The category must match exactly, not through LIKE. Only the id, name and
    ''' picture are set on each DTO. Example: visible rows 3 "Chips", 9 "Chips" and 4 "Cola" give 4
    ''' Cola, then 9 Chips, in id order.
    ''' </summary>
    Public Function getProductsForCateogory(ByVal categoryName As String) As List(Of DTO.Cache.productsDTO) Implements DAO.Product.productDAO.getProductsForCateogory
        Dim theCommand As SqlCommand
        ' The comma join with its condition in WHERE behaves as an inner join. B reads every
        ' product, hidden or not, but A contributes only visible ids, so only visible rows come
        ' back. The category name is spliced in as a literal with its quotes doubled.
        Dim sqlStatement As String = "Select B.* from (select max(t_productID) as t_productID from [products] where t_show = 1 and t_category = '" & categoryName.Replace("'", "''") & "' group by t_product) A, (Select t_productID, t_product, t_picture from products) B where A.t_productID = B.t_productID order by A.t_productID asc"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim theCategories As New List(Of DTO.Cache.productsDTO)
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            ' t_product and t_picture are not wrapped in isnull here, so a NULL in either one
            ' makes the assignment throw. The catch logs C8, and the caller gets the rows read
            ' before that one.
            While reader.Read
                Dim theProduct As New DTO.Cache.productsDTO
                theProduct.t_productIDProperty = reader("t_ProductID")
                theProduct.t_productProperty = reader("t_product")
                theProduct.t_pictureProperty = reader("t_picture")
                theCategories.Add(theProduct)
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C8 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theCategories
    End Function

    ''' <summary>
    ''' Returns up to 15 visible products that appear in orderItems, ordered by how many order rows
    ''' reference each one, most first. Products never ordered are absent, because C is joined as an
    ''' inner join. C counts rows, not t_qana quantities, so one order row for ten items counts
    ''' once. No category filter applies.
    ''' </summary>
    Public Function getProductsForCateogoryPopular() As List(Of DTO.Cache.productsDTO) Implements DAO.Product.productDAO.getProductsForCateogoryPopular
        Dim theCommand As SqlCommand
        ' Grouping A by t_productID makes max() return each id itself, so A is simply the set of
        ' visible ids.
        Dim sqlStatement As String = "Select top 15 B.* from (select max(t_productID) as t_productID from [products] where t_show = 1 group by t_productID) A, (Select t_productID, t_product, t_picture from products) B, (select t_productID, COUNT(*) as totalCount from [orderItems] group by t_productID) C where A.t_productID = B.t_productID and A.t_productID = C.t_productID order by C.totalCount desc"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim theCategories As New List(Of DTO.Cache.productsDTO)
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                Dim theProduct As New DTO.Cache.productsDTO
                theProduct.t_productIDProperty = reader("t_ProductID")
                theProduct.t_productProperty = reader("t_product")
                theProduct.t_pictureProperty = reader("t_picture")
                theCategories.Add(theProduct)
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C9 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theCategories
    End Function
    ''' <summary>
    ''' Counts products with exactly this barcode, hidden ones included, so 0 means no row in the
    ''' table carries it. Callers can compare the count with 0 before saving a new barcode.
    ''' </summary>
    Public Function checkBarcode(ByVal t_barcode As String) As Integer Implements DAO.Product.productDAO.checkBarcode
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "SELECT count(*) as totalCount FROM [products] where t_barcode = @t_barcode"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        ' If(..., "") replaces a Nothing argument with an empty string, so the parameter always
        ' carries a value; the other methods that use parameters follow the same pattern.
        theCommand.Parameters.AddWithValue("@t_barcode", If(t_barcode, ""))
        Dim totalCount As Integer = 0
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                totalCount = reader("totalCount")
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C12 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return totalCount
    End Function

    ''' <summary>
    ''' Returns every product whose t_ignoreStock is 0, hidden ones included, and copies t_show
    ''' across so the caller can tell hidden and visible rows apart. Only the id, name, barcode,
    ''' both lines and the stock fields are filled; prices and printer flags are left at their
    ''' defaults.
    ''' </summary>
    Public Function syncGetProducts() As List(Of DTO.Cache.productsDTO) Implements DAO.Product.productDAO.syncGetProducts
        Dim theCommand As SqlCommand
        ' The WHERE clause tests the raw column, so a row with NULL t_ignoreStock fails the = 0
        ' test and is excluded, even though the select list gives that column a default.
        Dim sqlStatement As String = "SELECT isnull([t_line1], '') as [t_line1], isnull([t_line2], '') as [t_line2], isnull([t_show], '1') as [t_show], isnull([t_productID], '0') as [t_productID],isnull([t_product], '') as [t_product],isnull([t_barcode], '') as [t_barcode],isnull([t_stock], '0') as [t_stock],isnull([t_notify], '0') as [t_notify],isnull([t_ignoreStock], '0') as [t_ignoreStock] FROM [products] where [t_ignoreStock] = 0 order by t_productID asc"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim theCategories As New List(Of DTO.Cache.productsDTO)
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                Dim theProduct As New DTO.Cache.productsDTO
                theProduct.t_productIDProperty = reader("t_ProductID")
                theProduct.t_productProperty = reader("t_product")
                theProduct.t_barcodeProperty = reader("t_barcode")
                theProduct.t_stockProperty = reader("t_stock")
                theProduct.t_notifyProperty = reader("t_notify")
                theProduct.t_ignoreStockProperty = reader("t_ignoreStock")
                theProduct.t_showProperty = reader("t_show")
                theProduct.t_line1Property = reader("t_line1")
                theProduct.t_line2Property = reader("t_line2")
                theCategories.Add(theProduct)
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C13 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theCategories

    End Function

    ''' <summary>
    ''' Returns the ids of rows stored with t_show = 0, as deleteProduct leaves them. A row with
    ''' NULL t_show is in neither this list nor the results of the t_show = 1 queries.
    ''' </summary>
    Public Function getAllDeletedProducts() As List(Of Integer) Implements DAO.Product.productDAO.getAllDeletedProducts
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "select t_productID from products where t_show = 0"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim theProducts As New List(Of Integer)
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                theProducts.Add(reader("t_productID"))
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C15 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theProducts
    End Function

    ''' <summary>
    ''' Sets the same picture on every row whose name equals t_product exactly, across all
    ''' categories and including hidden rows, and returns how many rows changed. The picture is sent
    ''' as a parameter and the name as a literal with quotes doubled; a Nothing picture is stored as
    ''' an empty string.
    ''' </summary>
    Public Function updateAllProductPictures(ByVal t_product As String, ByVal t_picture As String) As Integer Implements DAO.Product.productDAO.updateAllProductPictures
        Dim theCommand As SqlCommand = New SqlCommand
        theCommand.CommandText = "update products set t_picture = @t_picture where t_product = '" & t_product.Replace("'", "''") & "'"
        theCommand.Parameters.AddWithValue("@t_picture", If(t_picture, ""))
        theCommand.Connection = DBConnection
        Dim rowsAffected As Integer
        Try
            DBConnection.Open()
            rowsAffected = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C17 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rowsAffected
    End Function
    ''' <summary>
    ''' Looks up a product id by exact name and category, hidden rows included. With several matches
    ''' the loop keeps the last row the reader returns, and without ORDER BY the server decides that
    ''' order. With no match it returns 0, the Integer default.
    ''' </summary>
    Public Function getProductID(ByVal t_product As String, ByVal t_category As String) As Integer Implements DAO.Product.productDAO.getProductID
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "SELECT [t_productID] FROM [products] where t_product = @t_product and t_category = @t_category"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        theCommand.Parameters.AddWithValue("@t_product", If(t_product, ""))
        theCommand.Parameters.AddWithValue("@t_category", If(t_category, ""))
        Dim theProductID As Integer
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                theProductID = reader("t_productID")
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C18 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theProductID
    End Function

    ''' <summary>
    ''' Returns the productCustom rows of one product in ID order, filling only the item text and
    ''' its cost; productIDProperty stays unset on each DTO. An empty list means either that the
    ''' product has no custom items or that a failure was logged as C19.
    ''' </summary>
    Public Function getcustomProductItems(ByVal productID As Integer) As List(Of DTO.Product.customProducts) Implements DAO.Product.productDAO.getcustomProductItems
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "select isnull([t_item], '') as [t_item], isnull([t_itemCost], '0') as [t_itemCost] from [productCustom] where productID = " & productID & " order by ID asc"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim theProductItems As New List(Of DTO.Product.customProducts)
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                Dim theProductItem As New DTO.Product.customProducts
                theProductItem.t_itemCostProperty = reader("t_itemCost")
                theProductItem.t_itemProperty = reader("t_item")
                theProductItems.Add(theProductItem)
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C19 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theProductItems
    End Function
    ''' <summary>
    ''' Adds one productCustom row: the item text goes in as a parameter, while productID and cost
    ''' are spliced in as literals from the DTO. Nothing here prevents the same item being added
    ''' twice, and deleteCustomProductItem then removes every copy at once.
    ''' </summary>
    Public Function addCustomProductItem(ByVal product As DTO.Product.customProducts) As Integer Implements DAO.Product.productDAO.addCustomProductItem
        Dim theCommand As SqlCommand = New SqlCommand
        theCommand.CommandText = "insert into [productCustom] (productID, t_item, t_itemCost) values (" & product.productIDProperty & ", @t_item, " & product.t_itemCostProperty & ")"
        theCommand.Parameters.AddWithValue("@t_item", If(product.t_itemProperty, ""))
        theCommand.Connection = DBConnection
        Dim rowsAdded As Integer
        Try
            DBConnection.Open()
            rowsAdded = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C20 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rowsAdded
    End Function
    ''' <summary>
    ''' Deletes every productCustom row of this product whose text equals the item exactly, so
    ''' duplicate entries go together. Returns how many rows were removed, which is 0 when none
    ''' matched. The cost on the DTO plays no part in the match.
    ''' </summary>
    Public Function deleteCustomProductItem(ByVal product As DTO.Product.customProducts) As Integer Implements DAO.Product.productDAO.deleteCustomProductItem
        Dim theCommand As SqlCommand = New SqlCommand
        theCommand.CommandText = "delete from [productCustom] where productID = " & product.productIDProperty & " and t_item = @t_item"
        theCommand.Parameters.AddWithValue("@t_item", If(product.t_itemProperty, ""))
        theCommand.Connection = DBConnection
        Dim rowsDeleted As Integer
        Try
            DBConnection.Open()
            rowsDeleted = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C21 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rowsDeleted
    End Function
    ''' <summary>
    ''' Counts visible products. The Integer total is converted to the String return type on the way
    ''' out, so a failure gives "0".
    ''' </summary>
    Public Function getProductCount() As String Implements DAO.Product.productDAO.getProductCount
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "SELECT count(*) as totalCount FROM [products] where t_show = 1"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim totalProducts As Integer = 0
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                totalProducts = reader("totalCount")
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C22 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return totalProducts
    End Function
    ''' <summary>
    ''' Returns one page of up to six quickCategories rows in ID order. With IDs numbered from 1
    ''' without gaps, the pages are 1–6, 7–12, 13–18 and 19–24: pages 1, 2 and 4 rely on top 6 after
    ''' a lower bound, while page 3 has both bounds. A page outside 1 to 4 leaves the statement
    ''' empty, so execution throws, C23 is logged and the list is empty.
    ''' </summary>
    Public Function getQuickCategories(ByVal page As Integer) As List(Of DTO.Product.quickCategoriesDTO) Implements DAO.Product.productDAO.getQuickCategories
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = ""

        If page = 1 Then
            sqlStatement = "select top 6 isnull([category], '') as [category], t_show from quickCategories order by ID asc"
        ElseIf page = 2 Then
            sqlStatement = "select top 6 isnull([category], '') as [category], t_show from quickCategories where ID > 6 order by ID asc"
        ElseIf page = 3 Then
            sqlStatement = "select top 6 isnull([category], '') as [category], t_show from quickCategories where ID > 12 and ID < 19 order by ID asc"
        ElseIf page = 4 Then
            sqlStatement = "select top 6 isnull([category], '') as [category], t_show from quickCategories where ID > 18 order by ID asc"
        End If

        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim theCategories As New List(Of DTO.Product.quickCategoriesDTO)
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                Dim theCategory As New DTO.Product.quickCategoriesDTO
                theCategory.categoryProperty = reader("category")
                theCategory.t_showProperty = reader("t_show")
                theCategories.Add(theCategory)
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C23 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theCategories
    End Function
    ''' <summary>
    ''' Returns one page of buttons for column set cat. Each quickProducts row is a slot, read
    ''' through productID_cat, description_cat, picture_cat, color_cat and t_show_cat, with cat
    ''' spliced into the column names. Page 1 covers the first 35 slots by ID, page 2 IDs 36 to 70,
    ''' page 3 IDs 71 to 105, and any other page IDs above 105. Nulls default to 0, an empty string,
    ''' or the colour name green.
    ''' </summary>
    Public Function getQuickProducts(ByVal productPage As Integer, ByVal cat As Integer) As List(Of DTO.Product.quickProductsDTO) Implements DAO.Product.productDAO.getQuickProducts
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = ""

        If productPage = 1 Then
            ' The left join keeps slots whose product is hidden or gone; for those, B yields
            ' nothing, so t_productID becomes 0 and t_picture the text '0'. The DTO's picture is
            ' taken from products.t_picture through this join.
            sqlStatement = "Select A.*,isnull(B.t_productID, '0') as t_productID,isnull(B.t_picture, '0') as t_picture from (SELECT top 35 ID, isnull([productID_" & cat & "], '0') as [productID], isnull([description_" & cat & "], '') as [description], isnull([picture_" & cat & "], '') as [picture], isnull([color_" & cat & "], 'green') as [color],isnull([t_show_" & cat & "], '0') as [t_show] FROM [quickProducts] order by ID asc) A left join (Select t_productID, t_picture from products where t_show = 1) B on A.productID = B.t_productID order by A.ID asc"
        ElseIf productPage = 2 Then
            sqlStatement = "Select A.*,isnull(B.t_productID, '0') as t_productID,isnull(B.t_picture, '0') as t_picture from (SELECT top 35 ID, isnull([productID_" & cat & "], '0') as [productID], isnull([description_" & cat & "], '') as [description], isnull([picture_" & cat & "], '') as [picture], isnull([color_" & cat & "], 'green') as [color],isnull([t_show_" & cat & "], '0') as [t_show] FROM [quickProducts] where ID > 35 and ID < 71 order by ID asc) A left join (Select t_productID, t_picture from products where t_show = 1) B on A.productID = B.t_productID order by A.ID asc"
        ElseIf productPage = 3 Then
            sqlStatement = "Select A.*,isnull(B.t_productID, '0') as t_productID,isnull(B.t_picture, '0') as t_picture from (SELECT top 35 ID, isnull([productID_" & cat & "], '0') as [productID], isnull([description_" & cat & "], '') as [description], isnull([picture_" & cat & "], '') as [picture], isnull([color_" & cat & "], 'green') as [color],isnull([t_show_" & cat & "], '0') as [t_show] FROM [quickProducts] where ID > 70 and ID < 106 order by ID asc) A left join (Select t_productID, t_picture from products where t_show = 1) B on A.productID = B.t_productID order by A.ID asc"
        Else
            sqlStatement = "Select A.*,isnull(B.t_productID, '0') as t_productID,isnull(B.t_picture, '0') as t_picture from (SELECT top 35 ID, isnull([productID_" & cat & "], '0') as [productID], isnull([description_" & cat & "], '') as [description], isnull([picture_" & cat & "], '') as [picture], isnull([color_" & cat & "], 'green') as [color],isnull([t_show_" & cat & "], '0') as [t_show] FROM [quickProducts] where ID > 105 order by ID asc) A left join (Select t_productID, t_picture from products where t_show = 1) B on A.productID = B.t_productID order by A.ID asc"
        End If

        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim theProducts As New List(Of DTO.Product.quickProductsDTO)
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                Dim theProduct As New DTO.Product.quickProductsDTO
                theProduct.colorProperty = reader("color")
                theProduct.descriptionProperty = reader("description")
                theProduct.IDProperty = reader("ID")
                theProduct.pictureProperty = reader("t_picture")
                theProduct.productIDProperty = reader("productID")
                theProduct.t_showProperty = reader("t_show")
                theProducts.Add(theProduct)
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C24 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try

        'add extra products if there is less than 35 products
        For i = theProducts.Count To 35
            ' The loop runs from the current count up to 35 inclusive, adding 36 minus that count
            ' placeholders, so the list always ends with 36 entries. For example, 30 rows read
            ' gives 6 more, 35 rows gives 1, and a failed query gives 36. A placeholder carries
            ' productID 0 and t_show 0 and nothing else.
            Dim theProduct As New DTO.Product.quickProductsDTO
            theProduct.productIDProperty = 0
            theProduct.t_showProperty = 0
            theProducts.Add(theProduct)
        Next

        Return theProducts
    End Function

    ''' <summary>
    ''' Returns the product id stored in slot ID of column set cat. It returns 0 when the slot is
    ''' not shown (t_show_cat is not 1), holds NULL, or does not exist. It does not check whether
    ''' that product is still visible in products.
    ''' </summary>
    Public Function getProductByQuick(ByVal cat As Integer, ByVal ID As Integer) As Integer Implements DAO.Product.productDAO.getProductByQuick
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "Select isnull([productID_" & cat & "], '0') as [productID] from quickProducts where ID = " & ID & " and t_show_" & cat & " = 1"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim productID As Integer = 0
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                productID = reader("productID")
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C25 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return productID
    End Function
    Public Function updateQuickCategory(ByVal category As DTO.Product.quickCategoriesDTO, ByVal ID As Integer) As Integer Implements DAO.Product.productDAO.updateQuickCategory
        Dim theCommand As SqlCommand = New SqlCommand
        ' Renames quickCategories row ID and sets its t_show, returning 1 when the row exists. The
        ' name is spliced in as a Unicode literal, so categoryProperty must be non-null before the
        ' Try begins.
        theCommand.CommandText = "Update quickCategories set category = N'" & category.categoryProperty.Replace("'", "''") & "', t_show = " & category.t_showProperty & " where ID = " & ID & ""
        theCommand.Connection = DBConnection
        Dim rowsEdited As Integer
        Try
            DBConnection.Open()
            rowsEdited = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C26 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rowsEdited
    End Function

    ''' <summary>
    ''' Writes all five fields of one slot: row ID in column set catID. catID becomes part of the
    ''' column names, so a number with no matching columns makes the statement fail, and C27 is
    ''' logged. The description is a Unicode literal with quotes doubled, while picture and colour
    ''' are sent as parameters, with Nothing stored as an empty string.
    ''' </summary>
    Public Function updateQuickProduct(ByVal product As DTO.Product.quickProductsDTO, ByVal ID As Integer, ByVal catID As Integer) As Integer Implements DAO.Product.productDAO.updateQuickProduct
        Dim theCommand As SqlCommand = New SqlCommand
        theCommand.CommandText = "Update quickProducts set productID_" & catID & " = " & product.productIDProperty & ", description_" & catID & " = N'" & product.descriptionProperty.Replace("'", "''") & "', picture_" & catID & " = @picture, color_" & catID & " = @color, t_show_" & catID & " = " & product.t_showProperty & " where ID = " & ID & ""
        theCommand.Parameters.AddWithValue("@picture", If(product.pictureProperty, ""))
        theCommand.Parameters.AddWithValue("@color", If(product.colorProperty, ""))
        theCommand.Connection = DBConnection
        Dim rowsEdited As Integer

        Try
            DBConnection.Open()
            rowsEdited = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C27 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rowsEdited
    End Function

    ''' <summary>
    ''' Renames t_product only. t_product_long and lastUpdate keep their values, and slot
    ''' descriptions in quickProducts that hold the old name are not changed here.
    ''' </summary>
    Public Function updateProductDescription(ByVal productDescription As String, ByVal productID As Integer) As Integer Implements DAO.Product.productDAO.updateProductDescription
        Dim theCommand As SqlCommand = New SqlCommand
        theCommand.CommandText = "Update products set t_product = N'" & productDescription.Replace("'", "''") & "' where t_productID = " & productID & ""
        theCommand.Connection = DBConnection
        Dim rowsEdited As Integer
        Try
            DBConnection.Open()
            rowsEdited = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C28 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rowsEdited
    End Function
    ''' <summary>
    ''' Returns the product's stored doNotDiscount value as it is, not its inverse. A missing
    ''' product or a NULL column gives 0.
    ''' </summary>
    Public Function isProductDiscounted(ByVal productID As Integer) As Integer Implements DAO.Product.productDAO.isProductDiscounted
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "Select isnull(doNotDiscount, '0') as [doNotDiscount] from products where t_productID = " & productID & ""

        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim doNotDiscount As Integer = 0

        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                doNotDiscount = reader("doNotDiscount")
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C31 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return doNotDiscount

    End Function
    ''' <summary>
    ''' Returns the promotion with the highest ID. t_every is preset to 0, so with an empty table or
    ''' a failure it reads 0 and the other properties keep the DTO's defaults. t_date and t_show are
    ''' not wrapped in isnull, so a NULL in either throws on assignment and is logged as C32.
    ''' </summary>
    Public Function getLastPromotion() As DTO.Product.promotionDTO Implements DAO.Product.productDAO.getLastPromotion
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "Select top 1 t_date, ID, t_show, t_every, isnull(t_category, '') as t_category from promotions order by ID desc"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim thePromotion As New DTO.Product.promotionDTO
        thePromotion.t_everyProperty = 0
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                thePromotion.t_everyProperty = reader("t_every")
                thePromotion.t_categoryProperty = reader("t_category")
                thePromotion.t_showProperty = reader("t_show")
                thePromotion.IDProperty = reader("ID")
                thePromotion.t_dateProperty = reader("t_date")
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C32 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return thePromotion
    End Function
    Public Function createPromotion(ByVal t_every As Integer, ByVal t_category As String, ByVal t_show As Integer) As Integer Implements DAO.Product.productDAO.createPromotion
        Dim theCommand As SqlCommand = New SqlCommand
        ' t_user comes from frmMain.theStaffID, shared state read at the moment of the call, and
        ' t_date from the server clock. t_every and t_show are spliced in as integers, while the
        ' category is sent as a parameter.
        theCommand.CommandText = "Insert into promotions (t_user, t_every, t_category, t_date, t_show) values (" & frmMain.theStaffID & ", " & t_every & ", @t_category, {fn now()}, " & t_show & ")"
        theCommand.Parameters.AddWithValue("@t_category", If(t_category, ""))
        theCommand.Connection = DBConnection
        Dim rowsAdded As Integer

        Try
            DBConnection.Open()
            rowsAdded = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C33 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rowsAdded
    End Function

    ''' <summary>
    ''' Returns t_date from the promotionLogs row with the highest ID for this customer and
    ''' promotion whose date is on or after startingDate. When no row matches, it returns the
    ''' fallback Date assigned at declaration. startingDate is sent as text, so the server converts
    ''' it using its own date format settings before comparing it with t_date.
    ''' </summary>
    Public Function getLastPromotionForCustomer(ByVal customerID As Integer, ByVal promotionID As Integer, ByVal startingDate As String) As Date Implements DAO.Product.productDAO.getLastPromotionForCustomer
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "Select top 1 t_date from promotionLogs where t_date >= @startingDate and t_promotionID = " & promotionID & " and t_customerID = " & customerID & " order by ID desc"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        theCommand.Parameters.AddWithValue("@startingDate", If(startingDate, ""))
        Dim lastPromotion As Date = "1900/1/1"
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                lastPromotion = reader("t_date")
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C34 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return lastPromotion
    End Function
    ''' <summary>
    ''' Adds up t_qana over this customer's order rows in orders dated strictly after startingDate,
    ''' counting only products whose category is t_category, hidden products included. isnull turns
    ''' "no rows" into 0. Example: two such rows with quantities 2 and 3 give 5.
    ''' getLastPromotionForCustomer tests its date with &gt;=, whereas this method uses &gt;.
    ''' </summary>
    Public Function getCustomerItemsForPromo(ByVal customerID As Integer, ByVal startingDate As String, ByVal t_category As String) As Integer Implements DAO.Product.productDAO.getCustomerItemsForPromo
        Dim theCommand As SqlCommand
        ' The first IN subquery picks this customer's orders after the date; the second picks the
        ' ids of every product in the category, visible or not.
        Dim sqlStatement As String = "Select isnull(sum(t_qana),0) as totalCount from orderItems where t_orderID in (Select t_orderID from orders where t_date > @startingDate and t_customerID = " & customerID & ") and t_productID in (Select t_productID from products where t_category = @t_category)"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        theCommand.Parameters.AddWithValue("@startingDate", If(startingDate, ""))
        theCommand.Parameters.AddWithValue("@t_category", If(t_category, ""))
        Dim totalCount As Integer = 0
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                totalCount = reader("totalCount")
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C35 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return totalCount
    End Function
    ''' <summary>
    ''' Records one promotionLogs row with the server time, the staff id from frmMain.theStaffID,
    ''' and the item text as a plain literal with quotes doubled. getLastPromotionForCustomer reads
    ''' these rows back by promotion and customer. t_itemProperty must be non-null.
    ''' </summary>
    Public Function addPromotionLog(ByVal promotionLog As DTO.Product.promotionLogDTO) As Integer Implements DAO.Product.productDAO.addPromotionLog
        Dim theCommand As SqlCommand = New SqlCommand
        theCommand.CommandText = "Insert into promotionLogs (t_promotionID, t_user, t_customerID, t_item, t_date) values (" & promotionLog.t_promotionIDProperty & ", " & frmMain.theStaffID & ", " & promotionLog.t_customerIDProperty & ", '" & promotionLog.t_itemProperty.Replace("'", "''") & "', {fn now()})"
        theCommand.Connection = DBConnection
        Dim rowsAdded As Integer

        Try
            DBConnection.Open()
            rowsAdded = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C36 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rowsAdded

    End Function

    ''' <summary>
    ''' Returns a count, not a flag: 1 when a row with this id has t_scale = 1, and 0 when the
    ''' column holds another value or NULL, or when the id does not exist.
    ''' </summary>
    Public Function isProductScale(ByVal productID As Integer) As Integer Implements DAO.Product.productDAO.isProductScale
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "Select count(*) as totalCount from products where t_productID = " & productID & " and t_scale = 1"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim totalCount As Integer

        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                totalCount = reader("totalCount")
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C37 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return totalCount
    End Function

    ''' <summary>
    ''' Returns every appendItems row in ID order, hidden ones included, because there is no t_show
    ''' filter. t_cost and t_show are not wrapped in isnull, so a NULL in either throws on
    ''' assignment; C38 is logged and the list stops at that row.
    ''' </summary>
    Public Function getAllAppends() As List(Of DTO.Product.appendDTO) Implements DAO.Product.productDAO.getAllAppends
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "select ID, isnull(t_item, '') as t_item, t_cost, t_show, isnull(t_color, '0') as t_color from appendItems order by ID asc"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim theAppends As New List(Of DTO.Product.appendDTO)
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                Dim theAppend As New DTO.Product.appendDTO
                theAppend.IDProperty = reader("ID")
                theAppend.t_itemProperty = reader("t_item")
                theAppend.t_costProperty = reader("t_cost")
                theAppend.t_showProperty = reader("t_show")
                theAppend.t_colorProperty = reader("t_color")
                theAppends.Add(theAppend)
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C38 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theAppends

    End Function
    Public Function updateAppend(ByVal theID As Integer, ByVal theAppend As DTO.Product.appendDTO) As Integer Implements DAO.Product.productDAO.updateAppend
        Dim theCommand As SqlCommand = New SqlCommand
        ' Updates appendItems row theID. The item text is a parameter, while cost, show and colour
        ' are spliced in as they convert to text. Returns 1 when the row exists.
        theCommand.CommandText = "update appendItems set t_item = @t_item, t_cost = " & theAppend.t_costProperty & ", t_show = " & theAppend.t_showProperty & ", t_color = " & theAppend.t_colorProperty & " where ID = " & theID & ""
        theCommand.Parameters.AddWithValue("@t_item", If(theAppend.t_itemProperty, ""))
        theCommand.Connection = DBConnection
        Dim rowsAffected As Integer
        Try
            DBConnection.Open()
            rowsAffected = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C39 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rowsAffected
    End Function
    ''' <summary>
    ''' Returns eight 0/1 flags in a fixed order: t_sentToPrinter, t_sentToPrinterBar and
    ''' t_sentToPrinterPizza at indexes 0 to 2, then t_sentToPrinter_a to _e at indexes 3 to 7. A
    ''' flag becomes 1 only when its column is exactly 1, and a missing product leaves all eight at
    ''' 0. Example: t_sentToPrinter = 1 and t_sentToPrinter_c = 1 give 1,0,0,0,0,1,0,0.
    ''' </summary>
    Public Function getPrinterForProduct(ByVal productID As Integer, ByVal productName As String) As List(Of Integer) Implements DAO.Product.productDAO.getPrinterForProduct
        Dim theCommand As SqlCommand
        ' isnull(..., 0) means the CInt calls below never receive NULL.
        Dim sqlStatement As String = "Select isnull(t_sentToPrinter, 0) as t_sentToPrinter, isnull(t_sentToPrinterBar, 0) as t_sentToPrinterBar, isnull(t_sentToPrinterPizza, 0) as t_sentToPrinterPizza, isnull(t_sentToPrinter_a, 0) as t_sentToPrinter_a, isnull(t_sentToPrinter_b, 0) as t_sentToPrinter_b, isnull(t_sentToPrinter_c, 0) as t_sentToPrinter_c, isnull(t_sentToPrinter_d, 0) as t_sentToPrinter_d, isnull(t_sentToPrinter_e, 0) as t_sentToPrinter_e from products where t_productID = " & productID & ""
        theCommand = New SqlCommand(sqlStatement, DBConnection)

        Dim theRes As New List(Of Integer)
        ' The list is filled with eight zeros first, so indexes 0 to 7 exist even when no row is
        ' read.
        theRes.Add(0)
        theRes.Add(0)
        theRes.Add(0)
        theRes.Add(0)
        theRes.Add(0)
        theRes.Add(0)
        theRes.Add(0)
        theRes.Add(0)

        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                If CInt(reader("t_sentToPrinter")) = 1 Then
                    theRes(0) = 1
                End If
                If CInt(reader("t_sentToPrinterBar")) = 1 Then
                    theRes(1) = 1
                End If
                If CInt(reader("t_sentToPrinterPizza")) = 1 Then
                    theRes(2) = 1
                End If
                If CInt(reader("t_sentToPrinter_a")) = 1 Then
                    theRes(3) = 1
                End If
                If CInt(reader("t_sentToPrinter_b")) = 1 Then
                    theRes(4) = 1
                End If
                If CInt(reader("t_sentToPrinter_c")) = 1 Then
                    theRes(5) = 1
                End If
                If CInt(reader("t_sentToPrinter_d")) = 1 Then
                    theRes(6) = 1
                End If
                If CInt(reader("t_sentToPrinter_e")) = 1 Then
                    theRes(7) = 1
                End If
            End While

            ' When the business name in the shared invoice settings contains one particular name,
            ' and productName contains SKIM or SOY in any letter case, the item moves from index 0
            ' to index 1. This runs even when no product row matched. The inner Try discards any
            ' exception, for example from a Nothing productName or absent settings, so the flags
            ' then stay as they were read.
            Try
                If jalraTix.Common.Constants.invoiceDTO.t_businessNameProperty.ToUpper.Contains("HARBOURSIDE DELI") Then
                    If productName.ToUpper.Contains("SKIM") Or productName.ToUpper.Contains("SOY") Then
                        theRes(0) = 0
                        theRes(1) = 1
                    End If
                End If
            Catch ex2 As Exception

            End Try

        Catch sqlExc As Exception
            errorDAO.insertError("C40 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theRes
    End Function
    ''' <summary>
    ''' Copies every pizzaAdditional row of oldID to productID, keeping item text and cost, and
    ''' returns how many rows were copied; 0 means the source had none. productID is the target id,
    ''' for example the one duplicateProduct returns. Running it twice for the same pair inserts the
    ''' rows a second time.
    ''' </summary>
    Public Function duplicatePizzaAdditional(ByVal productID As Integer, ByVal oldID As Integer) As Integer Implements DAO.Product.productDAO.duplicatePizzaAdditional
        Dim theCommand As SqlCommand = New SqlCommand
        theCommand.CommandText = "insert into pizzaAdditional ([productID],[t_item],[t_itemCost]) SELECT " & productID & " as productID,[t_item],[t_itemCost] FROM [pizzaAdditional] where productID = " & oldID & ""
        theCommand.Connection = DBConnection
        Dim rows As Integer
        Try
            DBConnection.Open()
            rows = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C41 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rows
    End Function
    ''' <summary>
    ''' The same copy as duplicatePizzaAdditional, applied to pizzaBase; returns the number of rows
    ''' copied.
    ''' </summary>
    Public Function duplicatePizzaBase(ByVal productID As Integer, ByVal oldID As Integer) As Integer Implements DAO.Product.productDAO.duplicatePizzaBase
        Dim theCommand As SqlCommand = New SqlCommand
        theCommand.CommandText = "insert into pizzaBase ([productID],[t_item],[t_itemCost]) SELECT " & productID & " as productID,[t_item],[t_itemCost] FROM [pizzaBase] where productID = " & oldID & ""
        theCommand.Connection = DBConnection
        Dim rows As Integer
        Try
            DBConnection.Open()
            rows = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C42 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rows
    End Function
    ''' <summary>
    ''' The same copy as duplicatePizzaAdditional, applied to pizzaCondiments; returns the number of
    ''' rows copied.
    ''' </summary>
    Public Function duplicatePizzaCondiments(ByVal productID As Integer, ByVal oldID As Integer) As Integer Implements DAO.Product.productDAO.duplicatePizzaCondiments
        Dim theCommand As SqlCommand = New SqlCommand
        theCommand.CommandText = "insert into pizzaCondiments ([productID],[t_item],[t_itemCost]) SELECT " & productID & " as productID,[t_item],[t_itemCost] FROM [pizzaCondiments] where productID = " & oldID & ""
        theCommand.Connection = DBConnection
        Dim rows As Integer
        Try
            DBConnection.Open()
            rows = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C43 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rows
    End Function
    ''' <summary>
    ''' The same copy as duplicatePizzaAdditional, applied to pizzaSize; returns the number of rows
    ''' copied.
    ''' </summary>
    Public Function duplicatePizzaSize(ByVal productID As Integer, ByVal oldID As Integer) As Integer Implements DAO.Product.productDAO.duplicatePizzaSize
        Dim theCommand As SqlCommand = New SqlCommand
        theCommand.CommandText = "insert into pizzaSize ([productID],[t_item],[t_itemCost]) SELECT " & productID & " as productID,[t_item],[t_itemCost] FROM [pizzaSize] where productID = " & oldID & ""
        theCommand.Connection = DBConnection
        Dim rows As Integer
        Try
            DBConnection.Open()
            rows = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C44 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rows
    End Function
    ''' <summary>
    ''' The same copy as duplicatePizzaAdditional, applied to pizzaToppings; returns the number of
    ''' rows copied.
    ''' </summary>
    Public Function duplicatePizzaToppings(ByVal productID As Integer, ByVal oldID As Integer) As Integer Implements DAO.Product.productDAO.duplicatePizzaToppings
        Dim theCommand As SqlCommand = New SqlCommand
        theCommand.CommandText = "insert into pizzaToppings ([productID],[t_item],[t_itemCost]) SELECT " & productID & " as productID,[t_item],[t_itemCost] FROM [pizzaToppings] where productID = " & oldID & ""
        theCommand.Connection = DBConnection
        Dim rows As Integer
        Try
            DBConnection.Open()
            rows = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C45 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rows
    End Function
    ''' <summary>
    ''' Recomputes t_IncTax_h for every product, hidden ones included, since there is no WHERE
    ''' clause, as t_IncTax_s multiplied by byValue. byValue is a factor, not an amount: 1.1 turns a
    ''' t_IncTax_s of 10.00 into 11.00, 1 copies it unchanged, and a value below 1 gives a lower
    ''' price. Repeated calls do not compound, because each one starts again from t_IncTax_s.
    ''' </summary>
    Public Function increaseHolidayPrices(ByVal byValue As Double) As Integer Implements DAO.Product.productDAO.increaseHolidayPrices
        Dim theCommand As SqlCommand = New SqlCommand
        ' byValue is written in the invariant number format, so it always uses a point as decimal
        ' separator, as in 1.1 rather than 1,1, whatever the current culture.
        theCommand.CommandText = "update products set t_IncTax_h = t_IncTax_s * " & byValue.ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
        theCommand.Connection = DBConnection
        Dim rows As Integer
        Try
            DBConnection.Open()
            rows = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C46 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rows
    End Function
    ''' <summary>
    ''' Returns t_product_invoice for the id, hidden products included. It returns an empty string
    ''' when the column is NULL or the id is missing.
    ''' </summary>
    Public Function getProductCustomerText(ByVal productID As Integer) As String Implements DAO.Product.productDAO.getProductCustomerText
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "Select isnull(t_product_invoice, '') as t_product_invoice from products where t_productID = " & productID & ""
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim customerText As String = ""
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                customerText = reader("t_product_invoice")
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C47 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return customerText
    End Function
    ''' <summary>
    ''' Sets t_product_invoice to a Unicode literal with quotes doubled and returns 1 when the id
    ''' exists. newDescription must not be Nothing, because Replace runs before the Try.
    ''' </summary>
    Public Function updateProductCustomerText(ByVal newDescription As String, ByVal theID As Integer) As Integer Implements DAO.Product.productDAO.updateProductCustomerText
        Dim theCommand As SqlCommand = New SqlCommand
        theCommand.CommandText = "update products set t_product_invoice = N'" & newDescription.Replace("'", "''") & "' where t_productID = " & theID & ""
        theCommand.Connection = DBConnection
        Dim rows As Integer
        Try
            DBConnection.Open()
            rows = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C48 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rows
    End Function
    ''' <summary>
    ''' With searchHow 0 it matches barcodes that start with the text; any other value matches names
    ''' that contain it, case-insensitively. Hidden products are included. Although the text is a
    ''' parameter, % and _ inside it still act as LIKE wildcards. The selected columns are not
    ''' wrapped in isnull, so a NULL barcode or name in a matching row throws; C49 is logged and the
    ''' rows read so far are returned.
    ''' </summary>
    Public Function searchByBarcode(ByVal theBarcode As String, ByVal searchHow As Integer) As List(Of DTO.Product.productBarcodeSearch) Implements DAO.Product.productDAO.searchByBarcode
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = ""


        If searchHow = 0 Then
            sqlStatement = "Select t_productID, t_barcode, t_product from products where t_barcode like @theBarcode + '%'"
        Else
            sqlStatement = "Select t_productID, t_barcode, t_product from products where t_product like '%' + @theBarcode + '%' COLLATE SQL_Latin1_General_CP1_CI_AS"
        End If

        theCommand = New SqlCommand(sqlStatement, DBConnection)
        theCommand.Parameters.AddWithValue("@theBarcode", If(theBarcode, ""))
        Dim theItems As New List(Of DTO.Product.productBarcodeSearch)
        Dim theItem As DTO.Product.productBarcodeSearch

        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                theItem = New DTO.Product.productBarcodeSearch
                theItem.IDProperty = reader("t_productID")
                theItem.t_barcodeProperty = reader("t_barcode")
                theItem.t_productProperty = reader("t_product")
                theItems.Add(theItem)
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C49 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theItems
    End Function
    ''' <summary>
    ''' Reads t_initial_weight for the product, visible or not, and returns 0 when the column is
    ''' NULL or the id is missing.
    ''' </summary>
    Public Function getInitialWeight(ByVal productID As Integer) As Double Implements DAO.Product.productDAO.getInitialWeight
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "Select isnull(t_initial_weight, 0) as t_initial_weight from products where t_productID = " & productID
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim initialWeight As Double = 0.0
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                initialWeight = reader("t_initial_weight")
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C50" & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return initialWeight
    End Function
    ''' <summary>
    ''' Stores the new weight for the product whatever its t_show value, returning 1 when the id
    ''' exists and 0 otherwise.
    ''' </summary>
    Public Function updateWeight(ByVal productID As Integer, ByVal newWeight As Double) As Integer Implements DAO.Product.productDAO.updateWeight
        Dim theCommand As SqlCommand = New SqlCommand
        ' newWeight is written in the invariant number format, so the decimal separator is always a
        ' point.
        theCommand.CommandText = "update products set t_initial_weight = " & newWeight.ToString(System.Globalization.CultureInfo.InvariantCulture) & " where t_productID = " & productID
        theCommand.Connection = DBConnection
        Dim rows As Integer
        Try
            DBConnection.Open()
            rows = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C51 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rows

    End Function
    ''' <summary>
    ''' Returns how many order rows for this product belong to orders dated today; it is a count,
    ''' not a yes/no flag, so three rows today give 3.
    ''' </summary>
    Public Function wasItemSoldToday(ByVal productID As Integer) As Integer Implements DAO.Product.productDAO.wasItemSoldToday
        Dim theCommand As SqlCommand
        ' "Today" comes from this machine's clock through Now, split into year, month and day
        ' numbers that are matched against t_date on the server.
        Dim sqlStatement As String = "Select count(*) as totalCount from orderItems where t_productID = " & productID & " and t_orderID in (select t_orderID from orders where year(t_date) = " & Year(Now) & " and month(t_date) = " & Month(Now) & " and day(t_date) = " & DateAndTime.Day(Now) & ")"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim totalCount As Double = 0.0
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                totalCount = reader("totalCount")
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C52" & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return CInt(totalCount)
    End Function
    ''' <summary>
    ''' Finds the shown slots in column set index that hold productID and returns them flattened
    ''' into pairs: the slot ID, then that slot's description. Example: slots 4 "Cola" and 17 "Cola
    ''' 2L" give "4", "Cola", "17", "Cola 2L", so the list is read two entries at a time. An empty
    ''' list means no shown slot holds the product.
    ''' </summary>
    Public Function returnQuickProductID(ByVal productID As Integer, ByVal index As Integer) As List(Of String) Implements DAO.Product.productDAO.returnQuickProductID
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "Select ID, description_" & index & " from quickProducts where productID_" & index & " = " & productID & " and t_show_" & index & " = 1"
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim totalCount As New List(Of String)
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                ' ID is numeric, so it is converted to text as it enters the List(Of String).
                totalCount.Add(reader("ID"))
                totalCount.Add(reader("description_" & index))
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C52" & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return totalCount
    End Function
    Public Function updateHomepageText(ByVal ID As Integer, ByVal t_index As Integer, ByVal t_product As String) As Integer Implements DAO.Product.productDAO.updateHomepageText
        Dim theCommand As SqlCommand = New SqlCommand
        ' Changes only the description of slot ID in column set t_index, as a plain literal with
        ' quotes doubled; the product id, picture, colour and visibility stay as they were.
        theCommand.CommandText = "Update quickProducts set description_" & t_index & " = '" & t_product.Replace("'", "''") & "' where ID = " & ID
        theCommand.Connection = DBConnection
        Dim rowsEdited As Integer
        Try
            DBConnection.Open()
            rowsEdited = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C53 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rowsEdited
    End Function
    ''' <summary>
    ''' Reads one slot, row ID in column set category, into a quickProductsDTO. A missing row leaves
    ''' the blank defaults set before the read. The numbered columns are not wrapped in isnull, so a
    ''' NULL in any of them throws on assignment.
    ''' </summary>
    Public Function getHomegeTextFor(ByVal ID As Integer, ByVal category As Integer) As DTO.Product.quickProductsDTO Implements DAO.Product.productDAO.getHomegeTextFor
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "Select productID_" & category & ", description_" & category & ", picture_" & category & ", color_" & category & ", t_show_" & category & " from [quickProducts] where ID = " & ID
        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim theProduct As New DTO.Product.quickProductsDTO
        theProduct.productIDProperty = 0
        theProduct.descriptionProperty = ""
        theProduct.pictureProperty = ""
        theProduct.colorProperty = ""
        theProduct.t_showProperty = 0
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                theProduct.productIDProperty = reader("productID_" & category)
                theProduct.descriptionProperty = reader("description_" & category)
                theProduct.pictureProperty = reader("picture_" & category)
                theProduct.colorProperty = reader("color_" & category)
                theProduct.t_showProperty = reader("t_show_" & category)
            End While
        Catch sqlExc As Exception
            ' The defaults are set again here because some properties may already hold values read
            ' before the failure; this way the caller gets either a full slot or a blank one,
            ' never a mix.
            theProduct.productIDProperty = 0
            theProduct.descriptionProperty = ""
            theProduct.pictureProperty = ""
            theProduct.colorProperty = ""
            theProduct.t_showProperty = 0
            errorDAO.insertError("C53 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theProduct
    End Function
    ''' <summary>
    ''' Writes all five fields of oneDTO into slot ID of column set category, using the same
    ''' statement as updateQuickProduct. To exchange two slots, both must be read, for example with
    ''' getHomegeTextFor, before either is written, because each write replaces the whole target
    ''' slot.
    ''' </summary>
    Public Function swapHomepage(ByVal oneDTO As DTO.Product.quickProductsDTO, ByVal ID As Integer, ByVal category As Integer) As Integer Implements DAO.Product.productDAO.swapHomepage
        Dim theCommand As SqlCommand
        Dim theSS As String = "update quickProducts set productID_" & category & " = " & oneDTO.productIDProperty & ", description_" & category & " = N'" & oneDTO.descriptionProperty.Replace("'", "''") & "', picture_" & category & " = @picture, color_" & category & " = @color, t_show_" & category & " = " & oneDTO.t_showProperty & " where ID = " & ID
        theCommand = New SqlCommand
        theCommand.CommandText = theSS
        theCommand.Parameters.AddWithValue("@picture", If(oneDTO.pictureProperty, ""))
        theCommand.Parameters.AddWithValue("@color", If(oneDTO.colorProperty, ""))
        theCommand.Connection = DBConnection
        Dim rowsAdded As Integer
        Try
            DBConnection.Open()
            rowsAdded = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C54 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rowsAdded
    End Function
    ''' <summary>
    ''' Swaps two quick categories across both tables. In quickProducts it exchanges column sets
    ''' table1 and table2 on every row; in quickCategories it exchanges the name and t_show of rows
    ''' table1 and table2. Each exchange passes through 24 as a temporary: for 2 and 5, set 24 takes
    ''' 2, set 2 takes 5, then set 5 takes 24. Column set 24 is blanked afterwards, but category row
    ''' 24 keeps table1's old values. Neither argument may be 24.
    ''' </summary>
    Public Function swapCategories(ByVal table1 As Integer, ByVal table2 As Integer) As Integer Implements DAO.Product.productDAO.swapCategories
        Dim theCommand As SqlCommand
        ' Column names cannot come from variables, so each column-set copy is built as text from
        ' @table_1 and @table_2 and run with EXEC. The three copies must run in this order, or one
        ' set would be overwritten before it had been saved into 24.
        Dim theSS As String = "DECLARE @Query varchar(1000);"
        theSS = theSS & vbCrLf & " DECLARE @table_1 varchar(500);"
        theSS = theSS & vbCrLf & " DECLARE @table_2 varchar(500);"
        theSS = theSS & vbCrLf & " SET @table_1='" & table1 & "';"
        theSS = theSS & vbCrLf & " SET @table_2='" & table2 & "';"
        theSS = theSS & vbCrLf & " SET @Query='update quickProducts set productID_24 = productID_'+@table_1+', description_24 = description_'+@table_1+', picture_24 = picture_'+@table_1+', color_24 = color_'+@table_1+', t_show_24 = t_show_'+@table_1+';'"
        theSS = theSS & vbCrLf & " EXEC (@Query)"
        theSS = theSS & vbCrLf & " SET @Query='update quickProducts set productID_'+@table_1+' = productID_'+@table_2+', description_'+@table_1+' = description_'+@table_2+', picture_'+@table_1+' = picture_'+@table_2+', color_'+@table_1+' = color_'+@table_2+', t_show_'+@table_1+' = t_show_'+@table_2+';'"
        theSS = theSS & vbCrLf & " EXEC (@Query)"
        theSS = theSS & vbCrLf & " SET @Query='update quickProducts set productID_'+@table_2+' = productID_24, description_'+@table_2+' = description_24, picture_'+@table_2+' = picture_24, color_'+@table_2+' = color_24, t_show_'+@table_2+' = t_show_24;'"
        theSS = theSS & vbCrLf & " EXEC (@Query)"
        ' Clears scratch set 24 on every row once both sets have their new contents.
        theSS = theSS & vbCrLf & " update quickProducts set productID_24 = 0, description_24 = '', picture_24 = '', color_24 = '', t_show_24 = 0;"
        ' These three statements repeat the same rotation for quickCategories rows, and each
        ' subquery reads the row as it stands at that moment. Row 24 must therefore be written
        ' before row table1 is overwritten, and row table2 must be written last.
        theSS = theSS & vbCrLf & " update quickCategories set category = (Select top 1 category from quickCategories where ID = " & table1 & "), t_show = (Select top 1 t_show from quickCategories where ID = " & table1 & ") where ID = 24;"
        theSS = theSS & vbCrLf & " update quickCategories set category = (Select top 1 category from quickCategories where ID = " & table2 & "), t_show = (Select top 1 t_show from quickCategories where ID = " & table2 & ") where ID = " & table1 & ";"
        theSS = theSS & vbCrLf & " update quickCategories set category = (Select top 1 category from quickCategories where ID = 24), t_show = (Select top 1 t_show from quickCategories where ID = 24) where ID = " & table2 & ";"
        theCommand = New SqlCommand
        theCommand.CommandText = theSS
        theCommand.Connection = DBConnection
        Dim rowsAdded As Integer
        Try
            DBConnection.Open()
            rowsAdded = theCommand.ExecuteNonQuery()
        Catch sqlExc As SqlException
            errorDAO.insertError("C55 " & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return rowsAdded
    End Function

    ''' <summary>
    ''' Returns the supplier of a visible product. It returns an empty string when the product is
    ''' hidden, missing, or has no supplier.
    ''' </summary>
    Public Function getSupplierForProduct(ByVal productID As Integer) As String Implements DAO.Product.productDAO.getSupplierForProduct
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "SELECT isnull(t_supplier, '') as t_supplier FROM products where t_productID = " & productID & " and t_show = 1"

        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim theSupplier As String = String.Empty
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                theSupplier = reader("t_supplier")
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C56" & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theSupplier
    End Function

    ''' <summary>
    ''' Returns the distinct non-empty supplier names of visible products in ascending order. The
    ''' isnull never takes effect, because the WHERE clause has already removed NULL suppliers.
    ''' </summary>
    Public Function getAllSuppliers() As List(Of String) Implements DAO.Product.productDAO.getAllSuppliers
        Dim theCommand As SqlCommand
        Dim sqlStatement As String = "SELECT distinct(isnull(t_supplier, '')) as t_supplier FROM products where t_show = 1 and t_supplier <> '' and t_supplier is not null order by t_supplier ASC"

        theCommand = New SqlCommand(sqlStatement, DBConnection)
        Dim theSuppliers As New List(Of String)
        Try
            theCommand.Connection.Open()
            Dim reader As SqlDataReader = theCommand.ExecuteReader()
            While reader.Read
                theSuppliers.Add(reader("t_supplier"))
            End While
        Catch sqlExc As Exception
            errorDAO.insertError("C57" & sqlExc.Message)
        Finally
            theCommand.Connection.Close()
        End Try
        Return theSuppliers
    End Function
End Class
End Namespace
