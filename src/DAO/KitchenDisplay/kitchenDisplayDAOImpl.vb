Imports System.Data.SqlClient
Imports jalraTix.Common
Imports jalraTix.DAO.simplyTouchForTakeaway

Namespace DAO.KitchenDisplay

    ''' <summary>
    ''' The kitchen display log: one row per order and printer slot (kitchenID).
    ''' </summary>
    Public Class kitchenDisplayDAOImpl
        Implements kitchenDisplayDAO

        ''' <summary>
        ''' One connection per instance, built from Constants.dbConnectionString when the object is
        ''' created. Each method opens and closes it around its own command, so calls on one
        ''' instance must not overlap.
        ''' </summary>
        Dim DBConnection As New SqlConnection(Constants.dbConnectionString)
        ''' <summary>
        ''' Failures are logged through insertError with a code (KD1 to KD3), and the method then
        ''' returns its default value instead of throwing.
        ''' </summary>
        Public errorDAO As New simplyTouchDAOImpl

        ''' <summary>
        ''' Nothing text fields go in as empty strings. t_date is the server's time, and t_show
        ''' starts at 1, which getKitchenDisplay requires before it lists the row. Returns 1, or 0
        ''' after a logged failure.
        ''' </summary>
        Public Function addLog(ByVal kitchenItems As DTO.KitchenDisplay.kitchenDisplayDTO, ByVal kitchenID As Integer) As Integer Implements kitchenDisplayDAO.addLog
            Dim query As String = "insert into kitchenDisplay (t_orderID, t_kitchenID, t_tableName, t_orderItems, t_staffName, t_dateSent, t_date, t_show) values (@orderID, @kitchenID, @tableName, @orderItems, @staffName, @dateSent, {fn now()}, 1)"
            Dim command As New SqlCommand(query, DBConnection)
            command.Parameters.AddWithValue("@orderID", kitchenItems.orderIDProperty)
            command.Parameters.AddWithValue("@kitchenID", kitchenID)
            command.Parameters.AddWithValue("@tableName", If(kitchenItems.tableNameProperty, ""))
            command.Parameters.AddWithValue("@orderItems", If(kitchenItems.orderItemsProperty, ""))
            command.Parameters.AddWithValue("@staffName", If(kitchenItems.staffNameProperty, ""))
            command.Parameters.AddWithValue("@dateSent", If(kitchenItems.dateSentProperty, ""))
            Dim result As Integer = 0
            Try
                command.Connection.Open()
                result = command.ExecuteNonQuery()
            Catch ex As Exception
                errorDAO.insertError("KD1 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return result
        End Function

        ' The dockets sent to one printer slot, newest first.
        Public Function getKitchenDisplay(ByVal theIndex As Integer) As List(Of DTO.Order.kitchenDisplayGetDTO) Implements kitchenDisplayDAO.getKitchenDisplay
            ' Every row of the slot still flagged t_show = 1 comes back, with no row limit. Any
            ' text appended by updateKitchenDisplay is already part of t_orderItems.
            Dim command As New SqlCommand("select t_orderID, t_tableName, t_orderItems, t_staffName, t_dateSent from kitchenDisplay where t_kitchenID = @kitchenID and t_show = 1 order by ID desc", DBConnection)
            command.Parameters.AddWithValue("@kitchenID", theIndex)
            Dim result As New List(Of DTO.Order.kitchenDisplayGetDTO)
            Try
                command.Connection.Open()
                Dim dbReader As SqlDataReader = command.ExecuteReader()
                While dbReader.Read()
                    Dim row As New DTO.Order.kitchenDisplayGetDTO
                    ' A value that cannot be assigned throws inside the loop. The catch then logs
                    ' KD3, and the rows added before it are returned.
                    row.orderIDProperty = dbReader("t_orderID")
                    row.tableNameProperty = dbReader("t_tableName")
                    row.orderItemsProperty = dbReader("t_orderItems")
                    row.staffNameProperty = dbReader("t_staffName")
                    row.dateSentProperty = dbReader("t_dateSent")
                    result.Add(row)
                End While
            Catch ex As Exception
                errorDAO.insertError("KD3 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return result
        End Function

        ' Appends newText to the items of every display row of the order.
        Public Function updateKitchenDisplay(ByVal orderID As Integer, ByVal newText As String) As Integer Implements kitchenDisplayDAO.updateKitchenDisplay
            ' isnull keeps a NULL t_orderItems from turning the whole concatenation NULL. The text
            ' goes to the order's row in every slot. The result is 0 when the order has no rows or
            ' the update fails.
            Dim command As New SqlCommand("update kitchenDisplay set t_orderItems = isnull(t_orderItems, '') + @newText where t_orderID = @orderID", DBConnection)
            command.Parameters.AddWithValue("@newText", If(newText, ""))
            command.Parameters.AddWithValue("@orderID", orderID)
            Dim result As Integer = 0
            Try
                command.Connection.Open()
                result = command.ExecuteNonQuery()
            Catch ex As Exception
                errorDAO.insertError("KD2 " & ex.Message)
            Finally
                command.Connection.Close()
            End Try
            Return result
        End Function

    End Class
End Namespace
