Imports jalraTix.DTO

Public Interface orderDAO

    ''' <summary>
    ''' voucherID is a String here, while the other IDs in this interface are Integers.
    ''' </summary>
    Function addPayment(ByVal payment As DTO.Order.paymentDTO, ByVal voucherID As String) As Integer

    Function getPayments(ByVal t_orderID As Integer) As List(Of DTO.Order.paymentDTO)

    ''' <summary>
    ''' Creates a new order in the system, completing all the statistics and orderItems
    ''' </summary>
    ''' <param name="order"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function createOrder(ByVal order As DTO.Order.orderDTO) As Integer

    ''' <summary>
    ''' Takes two lists of the same DTO type side by side, so swapping them compiles without
    ''' warning.
    ''' </summary>
    Function createOrderItems(ByVal orderItems As List(Of DTO.Order.orderItemsDTO), ByVal orderItemsNew As List(Of DTO.Order.orderItemsDTO)) As Integer

    Function searchOrder(ByVal searchQuery As String, ByVal searchOption As String) As List(Of DTO.Order.orderDTO)

    Function searchUnpaidOrders(ByVal searchQuery As String, ByVal searchOption As String) As List(Of DTO.Order.orderDTO)

    Function searchCustomerOrders(ByVal searchQuery As String, ByVal searchOption As String, ByVal customerID As Integer, ByVal unpaidOnly As Integer) As List(Of DTO.Order.orderDTO)

    Function getLatestOrders() As List(Of DTO.Order.orderDTO)

    ''' <summary>
    ''' The stock change arrives as one string rather than as DTOs, so its form is set by the caller
    ''' that builds it.
    ''' </summary>
    Function updateBulkStock(ByVal t_sql As String) As Integer

#Region "syncing"

    Function getOrders(ByVal orderID As Integer) As DTO.Order.orderDTO
    ''' <summary>
    ''' getOrderItems_partTwo has the identical signature, so callers must pick between them by
    ''' name, not by type.
    ''' </summary>
    Function getOrderItems(ByVal orderID As Integer, ByVal startingFromOrderItemID As Integer) As List(Of DTO.Order.orderItemsDTO)

    Function getOrderItemsToPrint(ByVal orderID As Integer, ByVal startingID As Integer) As List(Of DTO.Order.orderItemsDTO)
    Function getMultiOrderItems(ByVal listOfInvoices As List(Of Integer)) As List(Of DTO.Order.orderItemsDTO)

    Function syncGetOrders(ByVal orderID As Integer) As List(Of DTO.Order.orderDTO) 'used for syncing

    Function syncGetOrderItems(ByVal orderID As Integer) As List(Of DTO.Order.orderItemsDTO)

    Function deleteOrder(ByVal orderID As Integer) As Integer

    Function getAllDeletedOrders() As List(Of Integer)

#End Region


    ''' <summary>
    ''' Gets the last payment ID, used when adding a payment
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function getLastPaymentID() As Integer
    ''' <summary>
    ''' includeDate is an Integer rather than a Boolean, and the type does not fix which values it
    ''' accepts.
    ''' </summary>
    Function getPaymentMethod(ByVal orderID As Integer, ByVal includeDate As Integer) As String

    ''' <summary>
    ''' Dates travel as strings, so their format is an agreement with the implementation, not
    ''' something the compiler checks.
    ''' </summary>
    Function getTotalDiscount(ByVal fromDate As String, ByVal toDate As String) As Double


    ''' <summary>
    ''' Gets a count of all the online orders left to be printed
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function getUnprintedMobileOrders() As Integer
    Function searchUnprintedOrders(ByVal searchQuery As String, ByVal searchOption As String) As List(Of DTO.Order.orderDTO)
    Function updateUnprintedOrderStatus(ByVal orderID As Integer) As Integer

    ''' <summary>
    ''' Gets the last takeaway ID, used when adding an order
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function getLastTakeawayID() As String

    ''' <summary>
    ''' Gets all the restaurant table orders that are open
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function getOpenRestaurantOrders() As List(Of DTO.Order.openOrders)

    ''' <summary>
    ''' Gets all the orders that are takeaway that are open
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function getOpenTakeawayOrders() As List(Of DTO.Order.openOrders)

    ''' <summary>
    ''' Gets all the open orders for a specific table
    ''' </summary>
    ''' <param name="tableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function getOpenRestaurantOrdersForTable(ByVal tableName As String) As List(Of DTO.Order.orderDTO)

    ''' <summary>
    ''' Gets a Restaurant Total for the order(s) in a table
    ''' </summary>
    ''' <param name="tableName"></param>
    ''' <param name="tableOrTakeaway"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function getRestaurantTotalOrder(ByVal tableName As String, ByVal tableOrTakeaway As Integer) As List(Of DTO.Order.paymentRestaurantDTO)

    ''' <summary>
    ''' Checks if the order is active or paid
    ''' </summary>
    ''' <param name="orderID"></param>
    ''' <returns>1 = active, 0 = paid</returns>
    ''' <remarks></remarks>
    Function isOrderActive(ByVal orderID As Integer) As Integer

    Function listOfPrintersAffected(ByVal orderID As Integer) As List(Of Integer)

    ''' <summary>
    ''' kitchenOrBar and startingFromOrder are both Integers, so their order is not checked by type.
    ''' </summary>
    Function getOrderTotalSummary(ByVal listOfOrders As List(Of Integer), ByVal kitchenOrBar As Integer, ByVal startingFromOrder As Integer) As Double

    Function getOrderItemsByTable(ByVal tableName As String) As List(Of DTO.Order.orderItemsDTO)
    ''' <summary>
    ''' Returns orderItemsFastDTO rather than orderItemsDTO, so the results of the two table lookups
    ''' are not interchangeable.
    ''' </summary>
    Function getOrderItemsByTableFast(ByVal tableName As String) As List(Of DTO.Order.orderItemsFastDTO)

    ''' <summary>
    ''' Update Table Number for all the orders that are in the list
    ''' </summary>
    ''' <param name="listOfOrderIDs"></param>
    ''' <param name="newTable"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function updateTableNumbers(ByVal listOfOrderIDs As List(Of Integer), ByVal newTable As String) As Integer

    ''' <summary>
    ''' Gets the number of people that are in the last order for that table (if any)
    ''' </summary>
    ''' <param name="fromOrderID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function getNumberOfPeople(ByVal fromOrderID As Integer) As Integer
    Function updateNumberOfPeople(ByVal orderID As Integer, ByVal newCount As Integer) As Integer
    Function getNumberOfPeopleForTable(ByVal tableID As Integer) As List(Of Integer)


    ''' <summary>
    ''' Takes the table as an Integer, while updateTableNumbers and the other table lookups here
    ''' take a String name.
    ''' </summary>
    Function updateTableNumber(ByVal orderID As Integer, ByVal newTable As Integer) As Integer

    Function addAwayLog(ByVal awayLogs As DTO.Order.awayLogsDTO) As Integer
    ''' <summary>
    ''' Returns a Date, the type printAwayLogs expects for t_date.
    ''' </summary>
    Function getFirstOrder(ByVal tableName As String) As Date
    Function printAwayLogs(ByVal tableNumber As String, ByVal t_date As Date) As List(Of DTO.Order.awayLogsDTO)

    Function addDiscountToOrder(ByVal orderID As Integer, ByVal theDiscount As Double) As Integer

    Function addToKitchenMonitor(ByVal t_orderID As Integer, ByVal t_monitor As Integer, ByVal t_text As String, ByVal t_qty As Integer) As Integer

    ''' <summary>
    ''' Five of the eight parameters are Doubles, and most of them sit side by side, so a swapped
    ''' amount still compiles.
    ''' </summary>
    Function updateItemFromOrder(ByVal orderID As Integer, ByVal t_dsca As String, ByVal t_amta As Double, ByVal t_tax As Double, ByVal t_amtaIncGst As Double, ByVal t_qty As Integer, ByVal t_oldAmount As Double, ByVal t_amtaNEW As Double) As Integer


    Function addTips(ByVal orderID As Integer, ByVal t_amount As Double) As Integer

    Function getTips(ByVal orderID As Integer) As Double
    Function getDiscount(ByVal orderID As Integer) As Double
    ''' <summary>
    ''' Returns a Double, unlike the other insert and add methods here, which return Integer.
    ''' </summary>
    Function insertTyroTransaction(ByVal tyro As Order.tyroDTO) As Double

    ''' <summary>
    ''' given and change are Doubles, so a subtraction can show rounding. For example, 20 - 19.9
    ''' gives 0.10000000000000142.
    ''' </summary>
    Function updateOrderChange(ByVal orderID As Integer, ByVal t_given As Double, ByVal t_change As Double) As Integer

    Function getOrderNotes(ByVal orderID As Integer) As String

    Function getLastPaidTables() As List(Of Order.reCallTableDTO)

    Function reOpenInvoice(ByVal orderID As Integer) As Integer
    Function addDiscountNotesToOrder(ByVal orderID As Integer, ByVal theNote As String) As Integer

    ''' <summary>
    ''' gst, discount, orderTotal and given are four Doubles in a row, so swapping two of them
    ''' compiles.
    ''' </summary>
    Function updateOrder(ByVal orderID As Integer, ByVal gst As Double, ByVal discount As Double, ByVal orderTotal As Double, ByVal given As Double) As Integer

    Function updateOrderGetLastItemID(ByVal orderID As Integer) As Integer
    ''' <summary>
    ''' Has the same signature as updateOrderGetLastItemID, so callers must choose between them by
    ''' name.
    ''' </summary>
    Function updateOrderGetLastItemID_2(ByVal orderID As Integer) As Integer
    Function updateOrderPayment(ByVal orderID As Integer, ByVal paid As Double) As Integer

    Function getOrderItems_partTwo(ByVal orderID As Integer, ByVal startingFromOrderItemID As Integer) As List(Of Order.orderItemsDTO)

    ''' <summary>
    ''' Covers are read and written by the table name as a String, not by an Integer table ID.
    ''' </summary>
    Function getCoversByTable(ByVal tableName As String) As Integer
    Function updateCoversByTable(ByVal tableName As String, ByVal newCovers As Integer) As Integer

    Function addRePrintTable(ByVal tableName As String, ByVal theCount As Integer) As Integer
    Function addRePrintInvoices(ByVal tableID As Integer, ByVal allInvoices As List(Of Integer)) As Integer
    Function searchReprint() As List(Of DTO.Order.rePrintDTO)
    Function getReprintByID(ByVal ID As Integer) As List(Of Integer)
    ''' <summary>
    ''' Returns Object, so callers need a cast before they can use the result.
    ''' </summary>
    Function addTapDetails(ByVal tableNumber As Integer, ByVal tapName As String, ByVal tapNumber As String) As Object
    ''' <summary>
    ''' nameOrNumber is an Integer selector, and the type does not fix which value picks which
    ''' field.
    ''' </summary>
    Function getTapDetails(ByVal tableNumber As Integer, ByVal nameOrNumber As Integer) As String
    Function isTakeawayPaid(ByVal orderID As Integer) As Integer

    ''' <summary>
    ''' Takes a list, so several partial-pay rows go through one call.
    ''' </summary>
    Function addPartialPay(ByVal theIDs As List(Of Order.partialPayDTO)) As Integer

    Function isPartialPayIDExist(ByVal theID As Integer) As Integer

    Function addToPrintLog(ByVal tableName As String) As Integer

    Function updateOrderIDforCustomer(ByVal orderID As Integer, ByVal customerID As Integer) As Integer

    Function recordDeleteLog(ByVal orderID As Integer, ByVal theReason As String) As Integer

    Function getPartialPaymentType(ByVal theID As Integer) As Integer

    Function getOpenTakeawayCount() As Integer

    Function getOpenTableCount() As Integer

    Function getTapNameByTable(ByVal tableNumber As Integer) As String

    Function getFirstOrderID(ByVal tableName As String) As Integer

    Function addOrderDiscountNote(ByVal t_orderID As Integer, ByVal orderNote As String) As Integer
    Function deletePrintLogs(ByVal tableName As String, ByVal orderID As Integer) As Integer

    Function returnDiscountNote(ByVal invoice As Integer) As String
    Function returnJalmedorUnpaidTables() As List(Of String)

    ''' <summary>
    ''' Has the same signature as getRestaurantTotalOrder.
    ''' </summary>
    Function getRestaurantTotalOrderAnyDay(ByVal tableName As String, ByVal tableOrTakeaway As Integer) As List(Of Order.paymentRestaurantDTO)

    ''' <summary>
    ''' Returns a String, while getOpenTableCount returns an Integer.
    ''' </summary>
    Function getOpenTableCountString() As String

    ''' <summary>
    ''' Takes an Integer, while getLastTakeawayID returns a String, so the caller must convert
    ''' between them, for example "42" to 42.
    ''' </summary>
    Function getNextAvailableTakeawayID(ByVal theLastID As Integer) As Integer

    Function returnPartialPayment(ByVal orderID As Integer) As String

End Interface
