' Declares kitchen display access: adding a log for a kitchen ID, reading entries by index, and
' replacing an order's text.
Imports jalraTix.DTO

Public Interface kitchenDisplayDAO

    ''' <summary>
    ''' KitchenDisplay.kitchenDisplayDTO has no DTO prefix, so it resolves through the jalraTix.DTO
    ''' import.
    ''' </summary>
    Function addLog(ByVal kitchenItems As KitchenDisplay.kitchenDisplayDTO, ByVal kitchenID As Integer) As Integer

    Function getKitchenDisplay(ByVal theIndex As Integer) As List(Of DTO.Order.kitchenDisplayGetDTO)

    Function updateKitchenDisplay(ByVal orderID As Integer, ByVal newText As String) As Integer

End Interface
