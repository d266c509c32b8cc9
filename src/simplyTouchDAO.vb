''' <summary>
''' Declares till settings and reporting access. It covers till records, options, error logging,
''' software activation, expenses and history, scale and printer settings, the floor map and table
''' names, happy hour, and dated reports. Seven getters return printTillBalanceDTO rows, each taking
''' a starting-date string; these are the same rows that printDAO's till reports and customerDAO's
''' owings return. Options are read and written as one optionsDTO, and printer display flags travel
''' as a List(Of Integer) in both directions.
''' </summary>
Public Interface simplyTouchDAO

    Function getLastTill() As DTO.SimplyTouchTill.tillDTO
    Function insertTill(ByVal orderID As Integer, ByVal t_paymentID As Integer) As Integer

    'used by kitchen Display
    Function getInvoiceDetails() As DTO.SimplyTouchForTakeaway.invoiceDTO 'grab details of the invoice
    Function getOptions() As DTO.SimplyTouchForTakeaway.optionsDTO
    Function updateOptions(ByVal options As DTO.SimplyTouchForTakeaway.optionsDTO) As Integer
    Function getSQLDate(ByVal t_query As String) As Integer
    Function insertError(ByVal t_error As String) As Integer
    Function getRandomKey() As Integer
    Function activateSoftware(ByVal theKey As String, ByVal simplyKey As String) As Integer
    Function insertTillExpense(ByVal t_staff As String, ByVal t_notes As String, ByVal t_total As Double, ByVal t_wages As Integer) As Integer
    Function getTillExpenses(ByVal startingDate As String, ByVal showWages As Integer) As List(Of DTO.Printing.printTillBalanceDTO)

    Function getLoyaltyTransaction(ByVal startingDate As String) As List(Of DTO.Printing.printTillBalanceDTO)

    Function getDocketInformation() As DTO.SimplyTouchForTakeaway.docketOffersDTO

    Function getVoucherTransaction(ByVal startingDate As String) As List(Of DTO.Printing.printTillBalanceDTO)

    Function updatePrinterLabelNames(ByVal allPrinters As List(Of String)) As Integer

    Function getScaleSettings() As List(Of DTO.SimplyTouchForTakeaway.scaleSettingsDTO)

    Function addTillHistory(ByVal theTill As DTO.SimplyTouchForTakeaway.tillHistoryDTO) As Integer
    Function getTillHistory(ByVal startingDate As String) As List(Of DTO.Printing.printTillBalanceDTO)

    Function getFloorMap() As List(Of DTO.SimplyTouchForTakeaway.floorMapDTO)

    Function getTableNames() As List(Of DTO.SimplyTouchForTakeaway.tableNamesDTO)

    Function getHappyHour(ByVal theDay As Integer) As List(Of DTO.SimplyTouchForTakeaway.happyHourDTO)

    Function isHappyHourNow() As Integer

    Function getIsPrinterDisplay() As List(Of Integer)
    Function updateIsPrinterDisplay(ByVal theList As List(Of Integer)) As Integer

    Function getTableIDfromName(ByVal tableName As String) As Integer

    Function getVouchersRedeemed(ByVal startingDate As String) As List(Of DTO.Printing.printTillBalanceDTO)
    Function getENTReport(ByVal startingDate As String) As List(Of DTO.Printing.printTillBalanceDTO)

    Function getDeletedReport(ByVal startingDate As String) As List(Of DTO.Printing.printTillBalanceDTO)

    Function returnAllOpenOrders() As String

    ''' <summary>
    ''' Ran at default, updates all the settings into software
    ''' that may have been left blank from a previous update
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function setAllSettings() As Integer

End Interface
