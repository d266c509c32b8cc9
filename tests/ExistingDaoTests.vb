' The first commit's customer, product, cache and reservation DAOs against the SQL Server stand-in
' (TestSupport). Each test adds the rows it needs with unique values, so reruns on one database pass.
Public Class ExistingDaoTests

    ''' <summary>
    ''' One generator, shared by the class's tests, for the unique tags.
    ''' </summary>
    Shared ReadOnly rnd As New Random()

    Public Sub New()
        ' A new instance is built for each test, so the database is selected before every one.
        TestSupport.UseDatabase()
    End Sub

    ''' <summary>
    ''' Nine random digits, so the names and searches of one run don't meet rows left by earlier
    ''' runs.
    ''' </summary>
    Private Function tag() As String
        Return rnd.Next(100000000, 999999999).ToString()
    End Function

    ''' <summary>
    ''' show defaults to 1, and passing 0 adds a hidden customer; the new ID comes from
    ''' scope_identity.
    ''' </summary>
    Private Function addCustomer(ByVal name As String, ByVal surname As String, Optional ByVal show As Integer = 1) As Integer
        Return CInt(TestSupport.Sql("insert into customers (t_name, t_surname, t_show) values (@p0, @p1, @p2); select scope_identity() as ID;", name, surname, show))
    End Function

    <Fact>
    Public Sub Customer_FoundByPartOfNameInAnyCase()
        Dim t As String = tag()
        Dim id As Integer = addCustomer("Margot" & t & "Quill", "Sample")
        ' A hidden customer with the same name, which the search must leave out.
        addCustomer("Margot" & t & "Quill", "Hidden", 0)

        ' The search text is a middle part of the name in a different case, so a single match
        ' means the search ignores case and skips hidden rows.
        Dim found = New DAO.Customer.CustomerDAOImpl().getCustomer("GOT" & t & "qu", "Name / Phone Number", 0, 0)
        Assert.Equal(1, found.Count)
        Assert.Equal(id, found(0).t_customerIDProperty)
        ' Name and surname come back joined with one space.
        Assert.Equal("Margot" & t & "Quill Sample", found(0).t_customer_nameProperty)
        Assert.Equal(1940, found(0).t_yearProperty)
    End Sub

    <Fact>
    Public Sub Customer_ShowAll_CappedAt200_LowestIDsFirst()
        ' Tops up to at least 201 shown customers, one more than the cap, so the cap is what
        ' limits the count; with 150 shown, 51 are added.
        Dim missing As Integer = 201 - CInt(TestSupport.Sql("select count(*) from customers where t_show = 1"))
        If missing > 0 Then TestSupport.Sql("insert into customers (t_name, t_surname, t_show) values " & String.Join(", ", Enumerable.Repeat("('Show', 'All', 1)", missing)))

        Dim all = New DAO.Customer.CustomerDAOImpl().getCustomer("", "Show All", 0, 0)
        Assert.Equal(200, all.Count)
        Assert.Equal(CInt(TestSupport.Sql("select min(t_customerID) from customers where t_show = 1")), all(0).t_customerIDProperty)
        ' Zip pairs each customer with the next, so All holds only if the IDs rise strictly.
        Assert.True(all.Zip(all.Skip(1), Function(a, b) a.t_customerIDProperty < b.t_customerIDProperty).All(Function(x) x))
    End Sub

    <Fact>
    Public Sub Customer_FirstPreviousNextLast_SkipHidden()
        ' A, a hidden customer, then B get rising IDs with the hidden one between them, so moving
        ' from A to B or back has to skip it.
        Dim a As Integer = addCustomer("Nav", "A")
        addCustomer("Nav", "Hidden", 0)
        Dim b As Integer = addCustomer("Nav", "B")
        Dim dao As New DAO.Customer.CustomerDAOImpl

        ' Mode 1 gives the first shown customer, 2 the previous one before the given ID, 3 the
        ' next one after it and 4 the last; after B there is no next, so that list is empty.
        Assert.Equal(CInt(TestSupport.Sql("select min(t_customerID) from customers where t_show = 1")), dao.getCustomer("", "", 0, 1).Single().t_customerIDProperty)
        Assert.Equal(a, dao.getCustomer("", "", b, 2).Single().t_customerIDProperty)
        Assert.Equal(b, dao.getCustomer("", "", a, 3).Single().t_customerIDProperty)
        Assert.Equal(b, dao.getCustomer("", "", 0, 4).Single().t_customerIDProperty)
        Assert.Empty(dao.getCustomer("", "", b, 3))
    End Sub

    <Fact>
    Public Sub Customer_CreditRemainingAfterChargeAndPayment()
        Dim id As Integer = addCustomer("Credit", "Holder")
        Dim dao As New DAO.Customer.CustomerDAOImpl
        ' With no loyalty rows, the remaining credit is 0.
        Assert.Equal(0.0, dao.getTotalCreditRemaining(id))

        ' A charge of 100 is added directly; recording 30.5 against it leaves 100 - 30.5 = 69.5,
        ' compared to two decimal places.
        TestSupport.Sql("insert into customerLoyalty (t_customerID, t_charge, t_charge_how, t_date) values (@p0, 100, 'Cash', {fn now()})", id)
        Assert.Equal(1, dao.recordTransaction(id, 0, 30.5))
        Assert.Equal(69.5, dao.getTotalCreditRemaining(id), 2)
    End Sub

    <Fact>
    Public Sub Product_AddedThenReadBackWithItsNewID()
        Dim dao As New DAO.Product.ProductDAOImpl
        ' The highest product ID before the add, which the new product's ID must exceed.
        Dim before As Integer = CInt(TestSupport.Sql("select isnull(max(t_productID), 0) from products"))
        Dim name As String = "Baker's loaf " & tag()
        Dim product As New DTO.Cache.productsDTO With {
            .t_productProperty = name, .t_product_longProperty = name, .t_barcodeProperty = "", .t_line1Property = "",
            .t_line2Property = "", .t_categoryProperty = "Bread", .t_locationProperty = "", .t_pictureProperty = "loaf.png",
            .t_Tax_sProperty = 1, .t_ExTax_sProperty = 4.09, .t_IncTax_sProperty = 4.5, .t_stockProperty = 12}
        ' The supplier is passed apart from the product and is read back through
        ' getSupplierForProduct.
        Assert.Equal(1, dao.addProduct(product, "Mill"))

        Dim added = dao.getLastProduct()
        Assert.True(added.t_productIDProperty > before)
        Assert.Equal(name, added.t_productProperty)
        ' The search by ID takes the ID as text together with the "Product ID" mode.
        Dim read = dao.getProduct(CStr(added.t_productIDProperty), "Product ID", 0, 0).Single()
        Assert.Equal(name, read.t_productProperty)
        Assert.Equal("Bread", read.t_categoryProperty)
        Assert.Equal(4.5, read.t_IncTax_sProperty)
        Assert.Equal(12, read.t_stockProperty)
        Assert.Equal(99.0, read.t_halfProperty)
        Assert.Equal("Mill", dao.getSupplierForProduct(added.t_productIDProperty))
    End Sub

    <Fact>
    Public Sub Cache_LoadsShownProductsAndQuickButtons()
        Dim t As String = tag()
        ' Only the shown product gets a picture, which the quick button must then report as its
        ' own.
        Dim addProduct As String = "insert into products (t_product, t_category, t_picture, t_IncTax_s, t_show) values (@p0, 'Cache', @p1, 7.25, @p2); select scope_identity() as ID;"
        Dim shown As Integer = CInt(TestSupport.Sql(addProduct, "Shown" & t, "pic" & t & ".png", 1))
        Dim hidden As Integer = CInt(TestSupport.Sql(addProduct, "Hidden" & t, "", 0))
        ' Only slot 1 of the button row is filled, so slot 2 must come back as product 0 with an
        ' empty picture.
        Dim slot As Integer = CInt(TestSupport.Sql("insert into quickProducts (productID_1, description_1, t_show_1) values (@p0, @p1, 1); select scope_identity() as ID;", shown, "Button" & t))

        Dim dao As New DAO.Cache.cacheDAOImpl
        ' Both calls fill the shared caches in Common.Constants and report 1.
        Assert.Equal(1, dao.doProducts())
        Assert.Equal(1, dao.doQuickProduct())

        Dim products = Common.Constants.cachedDTO_Products
        Dim cached = products.Single(Function(p) p.t_productID = shown)
        Assert.Equal("Shown" & t, cached.t_product)
        Assert.Equal(7.25, cached.t_IncTax_s)
        Assert.Equal(0, cached.t_stock)
        Assert.Equal(99.0, cached.t_half)
        Assert.DoesNotContain(products, Function(p) p.t_productID = hidden)
        ' The first cached product has the highest ID, so the cache starts with the newest
        ' product.
        Assert.Equal(products.Max(Function(p) p.t_productID), products(0).t_productID)
        Assert.Equal(7.25, dao.getProductPriceCache(shown))

        Dim button = Common.Constants.cachedDTO_QuickProduct.Single(Function(q) q.ID = slot)
        Assert.Equal(shown, button.productID_1)
        Assert.Equal("Button" & t, button.description_1)
        ' The picture comes from the product row, since the insert gives the button row no
        ' picture; the colour comes back as green though none is set.
        Assert.Equal("pic" & t & ".png", button.picture_1)
        Assert.Equal("green", button.color_1)
        Assert.Equal(1, button.t_show_1)
        Assert.Equal(0, button.productID_2)
        Assert.Equal("", button.picture_2)
    End Sub

    <Fact>
    Public Sub Reservation_SavedAndListedForItsDay()
        ' An unused table number is given a name, so the listing can show the name in place of the
        ' number.
        Dim table As Integer = TestSupport.Unique("tableRename", "tableNumber")
        TestSupport.Sql("insert into tableRename (tableNumber, tableName) values (@p0, @p1)", table, "Window " & table)
        Dim staffID As Integer = CInt(TestSupport.Sql("insert into staff (t_name, t_show) values ('Host', 1); select scope_identity() as ID;"))
        Dim day As Date = Today.AddDays(3)
        Dim dao As New DAO.Reservations.reservationDAOImpl

        Dim bookingID As Integer = dao.addReservation(New DTO.Reservations.reservationDTO With {
            .t_staffIDProperty = staffID, .tableIDProperty = table, .t_yearProperty = day.Year, .t_monthProperty = day.Month,
            .t_dayProperty = day.Day, .t_durationProperty = 1.5, .t_notesProperty = "window seat", .t_KitchenNotesProperty = ""})
        Assert.True(bookingID > 0)
        Assert.Equal(1, dao.addReservationContact(New DTO.Reservations.reservationContactDTO With {
            .reservationIDProperty = bookingID, .t_nameProperty = "O'Hara", .t_contactProperty = "0400 000 000", .t_emailProperty = "", .t_coversProperty = "4"}))
        ' The time slots are written as a full insert statement; marking t_7, t_7_half and t_8
        ' books three half-hour slots.
        Assert.Equal(1, dao.addReservationTime("insert into reservationTime (reservationID, t_7, t_7_half, t_8) values (" & bookingID & ", 1, 1, 1)"))
        ' isAvailable takes its condition as a where clause; here it asks about the booked
        ' t_7_half slot.
        Assert.Equal(1, dao.isAvailable(day.Year, day.Month, day.Day, table, " where t_7_half = 1"))

        Dim booking = dao.getReservations(day.Year, day.Month, day.Day).Single(Function(r) r.t_bookingIDProperty = bookingID)
        Assert.Equal("O'Hara", booking.t_nameProperty)
        Assert.Equal("Window " & table, booking.t_tableProperty)
        Assert.Equal("4", booking.t_coversProperty)
        ' Three slots from 7.00 span 1.5 hours, so the end is 8.30, held as 850 with half an hour
        ' written as 50 and shown as 7.00 AM - 8.30 AM.
        Assert.Equal(700, booking.t_startingProperty)
        Assert.Equal(850, booking.t_endProperty)
        Assert.Equal("7.00 AM - 8.30 AM", booking.t_timeProperty)
        Dim nextDay As Date = day.AddDays(1)
        ' The booking is missing from the next day's list, so the listing is filtered by the
        ' booking's day.
        Assert.DoesNotContain(dao.getReservations(nextDay.Year, nextDay.Month, nextDay.Day), Function(r) r.t_bookingIDProperty = bookingID)
    End Sub

End Class
