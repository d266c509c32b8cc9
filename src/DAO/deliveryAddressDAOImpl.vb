Imports System.Data.SqlClient
Imports jalraTix.Common
Imports jalraTix.DAO.simplyTouchForTakeaway

Namespace DAO

    ''' <summary>
    ''' Reports whether the deliveryAddress table can be queried, using whether the count runs
    ''' rather than the value it returns. count(*) always returns one row, so any successful query
    ''' sets 0, even for an empty table. Only an exception, such as a missing table, leaves the
    ''' starting 1, after it is logged with the DA1 prefix.
    ''' </summary>
    Public Class deliveryAddressDAOImpl
        Implements deliveryAddressDAO

        Dim DBConnection As New SqlConnection(Constants.dbConnectionString)
        Public errorDAO As New simplyTouchDAOImpl

        ' 0 when the delivery address table can be read (delivery enabled), 1 when it cannot.
        Public Function checkIfDeliveryAddressExist() As Integer Implements deliveryAddressDAO.checkIfDeliveryAddressExist
            Dim command As New SqlCommand("select count(*) as total from deliveryAddress", DBConnection)
            Dim result As Integer = 1
            Try
                command.Connection.Open()
                Dim reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    result = 0
                End While
            Catch ex As Exception
                errorDAO.insertError("DA1 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return result
        End Function

    End Class
End Namespace
