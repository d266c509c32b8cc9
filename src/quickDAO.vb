' Declares quick-button editing: listing categories and their products, and writing a category or
' product into a numbered slot, where products are placed by column and product ID.
Imports jalraTix.DTO

Public Interface quickDAO


    Function getAllCategories() As List(Of String)

    Function updateCategory(ByVal category As String, ByVal ID As Integer) As Integer

    Function getAllProductForCategory(ByVal category As String) As List(Of DTO.Cache.productsDTO)

    Function updateProduct(ByVal ID As Integer, ByVal Column As Integer, ByVal productID As Integer, ByVal Product As String) As Integer

End Interface
