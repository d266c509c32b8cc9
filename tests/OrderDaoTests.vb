' orderDAOImpl against the SQL Server stand-in (TestSupport). Each test uses its own table
' label or customer name; takeaway orders it opens are deleted (hidden) again at the end.
Public Class OrderDaoTests

    ''' <summary>
    ''' One shared Random gives each test in the class its own table label and customer name.
    ''' </summary>
    Shared ReadOnly rnd As New Random()

    Public Sub New()
        TestSupport.UseDatabase()
    End Sub

    Private Function newOrder(ByVal dao As DAO.Order.orderDAOImpl, ByVal label As String, ByVal customer As String, ByVal total As Double) As Integer
        ' GST is total / 11 and the amount given equals the total. The label goes into
        ' t_orderNotes, which is what the table and takeaway lookups match.
        Dim order As New DTO.Order.orderDTO With {
            .t_customerProperty = customer, .t_customerIDProperty = 1000, .t_dateProperty = Now, .t_gstProperty = total / 11,
            .t_orderTotalProperty = total, .t_givenProperty = total, .t_staffProperty = 1, .t_staffStringProperty = "tester",
            .t_soldTo1Property = customer, .t_soldTo2Property = "", .t_soldTo3Property = "", .t_deliveredTo1Property = "",
            .t_deliveredTo2Property = "", .t_deliveredTo3Property = "", .NumberOfPeopleProperty = 2, .t_orderNotesProperty = label, .t_showProperty = 1}
        Return dao.createOrder(order)
    End Function

    Private Function pay(ByVal dao As DAO.Order.orderDAOImpl, ByVal orderID As Integer, ByVal method As String, ByVal amount As Double) As Integer
        Return dao.addPayment(New DTO.Order.paymentDTO With {.t_orderIDProperty = orderID, .t_datePaidProperty = Now, .t_paymentMethodProperty = method, .paidProperty = amount}, "")
    End Function

    <Fact>
    Public Sub CreateOrder_WithItemsAndPayment_ReadsBack()
        Dim dao As New DAO.Order.orderDAOImpl
        ' A nine-digit random label keeps this test's table apart from other rows.
        Dim tableName As String = "t" & rnd.Next(100000000, 999999999)
        Dim customer As String = "cust" & tableName
        Dim orderID As Integer = newOrder(dao, "TABLE: " & tableName, customer, 33)
        Assert.True(orderID > 0)

        Dim items As New List(Of DTO.Order.orderItemsDTO)
        items.Add(New DTO.Order.orderItemsDTO With {.t_orderIDProperty = orderID, .t_productIDProperty = 5, .t_dscaProperty = "Pizza", .t_amtaProperty = 20, .t_coprProperty = 4, .t_qanaProperty = 2, .t_taxProperty = 10})
        items.Add(New DTO.Order.orderItemsDTO With {.t_orderIDProperty = orderID, .t_productIDProperty = 6, .t_dscaProperty = "Cola", .t_amtaProperty = 10, .t_coprProperty = 1, .t_qanaProperty = 1, .t_taxProperty = 10})
        Dim printList As New List(Of DTO.Order.orderItemsDTO)(items)
        ' The print list holds the two items plus a heading line at the front. createOrderItems is
        ' expected to return 5 for the two items and three print lines.
        printList.Insert(0, New DTO.Order.orderItemsDTO With {.t_orderIDProperty = orderID, .t_dscaProperty = "******** ENTREE ********", .P1_Property = 1})
        Assert.Equal(5, dao.createOrderItems(items, printList))

        ' Pay later: the "Account" payment leaves the order open.
        Assert.Equal(1, pay(dao, orderID, "Account", 33))
        ' The Account payment leaves the order active: isOrderActive returns 1.
        Assert.Equal(1, dao.isOrderActive(orderID))
        Dim totals = dao.getRestaurantTotalOrder("TABLE: " & tableName, 0)
        Assert.Equal(1, totals.Count)
        Assert.Equal(orderID, totals(0).OrderIDProperty)
        ' The table's total lists this one order with all 33 still remaining.
        Assert.Equal(33.0, totals(0).OrderRemainingProperty, 2)

        Dim readItems = dao.getOrderItems(orderID, 0)
        Assert.Equal(2, readItems.Count)
        Assert.Equal("Pizza", readItems(0).t_dscaProperty)
        Assert.Equal(2.0, readItems(0).t_qanaProperty)
        ' 20 plus 10% tax gives an amount including GST of 22.
        Assert.Equal(22.0, readItems(0).t_amtaIncGst_Property, 2)
        ' The last item ID is the P1 value read back for the second item.
        Assert.Equal(readItems(1).P1_Property, dao.updateOrderGetLastItemID(orderID))
        Assert.Equal(2, dao.getOrderItemsByTable(tableName).Count)
        ' The fast query carries the order's two people onto its rows.
        Assert.Equal(2, dao.getOrderItemsByTableFast(tableName)(0).numberOfPeople_Property)

        ' A cash payment for the rest closes it.
        Assert.Equal(1, pay(dao, orderID, "Cash", 33))
        Assert.Equal(0, dao.isOrderActive(orderID))
        Assert.Equal(0, dao.getRestaurantTotalOrder("TABLE: " & tableName, 0).Count)
        ' The payment method reads back as "Cash: " with 33 formatted as currency in the current
        ' culture.
        Assert.Equal("Cash: " & String.Format("{0:C}", 33.0), dao.getPaymentMethod(orderID, 0))

        ' Searching by customer name finds the one order this test created.
        Dim found = dao.searchOrder(customer, "Customer Name")
        Assert.Equal(1, found.Count)
        Assert.Equal(orderID, found(0).t_orderIDProperty)
        Assert.Equal("TABLE: " & tableName, found(0).t_orderNotesProperty)
        Assert.Equal(33.0, found(0).t_orderTotalProperty, 2)
    End Sub

    <Fact>
    Public Sub NextTakeawayID_SkipsOpenOnes_WrapsWithin51To100()
        Dim dao As New DAO.Order.orderDAOImpl
        Dim opened As New List(Of Integer)
        Try
            ' Takeaways 99, 100 and 51 each get an Account payment, which keeps them open.
            For Each number In {99, 100, 51}
                Dim orderID As Integer = newOrder(dao, "TAKEAWAY: " & number, "takeaway test", 10)
                opened.Add(orderID)
                pay(dao, orderID, "Account", 10)
            Next
            Dim inUse As New List(Of String)
            For Each openOrder In dao.getOpenTakeawayOrders()
                inUse.Add(openOrder.TableNameProperty)
            Next
            Assert.Contains("TAKEAWAY: 100", inUse)

            ' The expected number is the first one from 52 upward not held by an open takeaway.
            Dim expected As Integer = 52
            While inUse.Contains("TAKEAWAY: " & expected)
                expected += 1
            End While
            ' 99 and 100 are taken, so it goes round past 51 (also taken).
            Assert.Equal(expected, dao.getNextAvailableTakeawayID(98))
            ' Starting at 100 wraps the same way as starting at 98.
            Assert.Equal(expected, dao.getNextAvailableTakeawayID(100))
            Assert.StartsWith("TAKEAWAY: ", dao.getLastTakeawayID())
        Finally
            ' The Finally block deletes every order opened, even when an assertion fails.
            For Each orderID In opened
                dao.deleteOrder(orderID)
            Next
        End Try
        ' After deleteOrder, the first takeaway is no longer active.
        Assert.Equal(0, dao.isOrderActive(opened(0)))
    End Sub

End Class
