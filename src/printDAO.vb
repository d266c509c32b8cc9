' Declares report queries for till, weekly and all-transaction printing. It also declares
' till-report covers and totals, which are filtered by a takeaway-or-table value and a payment ID.
Imports jalraTix.DTO

Public Interface printDAO


    ''' <summary>
    ''' Prints an entire till report
    ''' </summary>
    ''' <param name="lastID"></param>
    ''' <param name="startingDate"></param>
    ''' <param name="fromID"></param>
    ''' <param name="paymentID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function printTillReport(ByVal lastID As Integer, ByVal startingDate As String, ByVal fromID As Integer, ByVal paymentID As Integer) As List(Of DTO.Printing.printTillBalanceDTO)
    ''' <summary>
    ''' Has the same parameters and return type as printTillReport, so either can be called from the
    ''' same place.
    ''' </summary>
    Function printTillReportAdvanced(ByVal lastID As Integer, ByVal startingDate As String, ByVal fromID As Integer, ByVal paymentID As Integer) As List(Of DTO.Printing.printTillBalanceDTO)

    ''' <summary>
    ''' The weekly report is keyed by separate year, month and day integers, unlike the string dates
    ''' used by the till and transaction reports.
    ''' </summary>
    Function printWeeklyReport(ByVal theYear As Integer, ByVal theMonth As Integer, ByVal theDay As Integer) As List(Of DTO.Printing.printTillBalanceDTO)

    Function getTotalDiscount_ByOrder(ByVal lastID As Integer) As Double

    ''' <summary>
    ''' Takes a string date range and returns allTransactionsExcelDTO rows rather than till-balance
    ''' rows.
    ''' </summary>
    Function printAllTransactions(ByVal fromDate As String, ByVal toDate As String) As List(Of DTO.Order.allTransactionsExcelDTO)

    Function getTillReportCovers(ByVal takeawayOrTable As Integer, ByVal paymentID As Integer) As Integer

    ''' <summary>
    ''' Covers come back as an Integer count and totals as a Double, and both take the same two
    ''' arguments.
    ''' </summary>
    Function getTillReportTotal(ByVal takeawayOrTable As Integer, ByVal paymentID As Integer) As Double

End Interface
