' Implements the quickDAO interface with four members, for categories and for products by
' category, and every one of them raises NotImplementedException when called, so no caller gets a
' list, row count or other result back from this class.
Namespace DAO.Quick

    ''' <summary>
    ''' Constructed by frmMain.22; none of its methods is called.
    ''' </summary>
    Public Class quickDAOImpl
        Implements quickDAO

        Public Function getAllCategories() As List(Of String) Implements quickDAO.getAllCategories
            Throw New NotImplementedException()
        End Function

        Public Function updateCategory(ByVal category As String, ByVal ID As Integer) As Integer Implements quickDAO.updateCategory
            Throw New NotImplementedException()
        End Function

        Public Function getAllProductForCategory(ByVal category As String) As List(Of DTO.Cache.productsDTO) Implements quickDAO.getAllProductForCategory
            Throw New NotImplementedException()
        End Function

        Public Function updateProduct(ByVal ID As Integer, ByVal Column As Integer, ByVal productID As Integer, ByVal Product As String) As Integer Implements quickDAO.updateProduct
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
