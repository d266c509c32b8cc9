''' <summary>
''' Declares a single parameterless check that reports its answer as an Integer.
''' </summary>
Public Interface deliveryAddressDAO
    Function checkIfDeliveryAddressExist() As Integer
End Interface
