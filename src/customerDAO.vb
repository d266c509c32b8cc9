' Declares customer data access. It covers paged customer search, credit and sales totals,
' recorded transactions, saved usual orders, voucher search and export, and owings and points
' reports that reuse the till-balance printing DTO.
Imports jalraTix.DTO

Public Interface customerDAO

    ''' <summary>
    ''' Takes a query and a search option, plus a starting ID and a direction value for stepping
    ''' through results.
    ''' </summary>
    Function getCustomer(ByVal searchQuery As String, ByVal searchOption As String, ByVal nextID As Integer, ByVal nextDirection As Integer) As List(Of DTO.Customer.customerDTO)

    Function getTotalCreditRemaining(ByVal CustomerID As Integer) As Double

    Function recordTransaction(ByVal CustomerID As Integer, ByVal t_invoice As Integer, ByVal total As Double) As Integer

    Function getAllUsuals(ByVal customerID As Integer) As List(Of DTO.Customer.usualDTO)

    Function saveUsual(ByVal customerID As Integer, ByVal t_orderID As Integer, ByVal t_name As String) As Integer

    Function anyUsuals() As Integer

    Function checkUsualName(ByVal customerID As Integer, ByVal t_name As String) As Integer

    Function searchVoucherToUse(ByVal search As String) As List(Of DTO.Customer.giftVoucherDTO)

    ''' <summary>
    ''' Owings and the points log both return printTillBalanceDTO rows, the same row type printDAO's
    ''' till reports return.
    ''' </summary>
    Function getCustomerOwings() As List(Of DTO.Printing.printTillBalanceDTO)
    Function getCustomerPointsLog(ByVal customerID As Integer) As List(Of DTO.Printing.printTillBalanceDTO)

    Function getSalesForCustomer(ByVal customerID As Integer) As Double

    Function exportVouchers() As List(Of DTO.Customer.voucherExportDTO)

End Interface
