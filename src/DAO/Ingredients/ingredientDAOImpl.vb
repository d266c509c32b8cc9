' Writes a batch of ingredient stock-adjustment log rows and the matching stock updates to SQL
' Server as one transaction. saveLog builds a single command text with one parameterised insert
' per log entry, then one stock update per entry, then any caller-supplied SQL. The batch runs
' once on the class's shared connection, which is opened and closed on each call. On a
' SqlException the transaction is rolled back, the message is recorded through errorDAO and 0 is
' returned.
Imports System.Data.SqlClient
Imports jalraTix.Common
Imports jalraTix.DTO.Ingredients
Imports jalraTix.DAO.simplyTouchForTakeaway


Namespace DAO.Ingredients


    Public Class ingredientDAOImpl
        Implements ingredientDAO

        ''' <summary>
        ''' Shared by every call on this instance: saveLog opens it and closes it in Finally, so
        ''' calls on one instance must not overlap.
        ''' </summary>
        Private DBConnection As SqlConnection = New SqlConnection(Constants.dbConnectionString)
        Public errorDAO As simplyTouchDAOImpl = New simplyTouchDAOImpl


        '******************************************
        '******************************************
        '       LOGS (STOCK ADJUSTMENTS LOG
        '******************************************
        '******************************************

        'in this transaction, we do two transactions
        'first we insert a new log then we update
        'the stock amount of the ingredient
        Function saveLog(
            ByVal logDTO As List(Of ingredientLogDTO), ByVal updateStockSQL As String) As Integer Implements ingredientDAO.saveLog

            Dim insertSQL = ""
            Dim updateSQL As String = ""
            Dim rowID As Integer
            Dim SQLCommand As New SqlCommand

            '*****************************************
            'insert into i_ing_logs
            If logDTO.Count > 0 Then
                For index As Integer = 0 To logDTO.Count - 1
                    ' The index suffix keeps parameter names unique across entries, e.g. entry 2
                    ' binds @logNow2 and @logIngID2.
                    Dim suffix As String = index.ToString()
                    insertSQL = insertSQL & " insert into i_ing_logs (t_orderID, t_productID, " & _
                    "t_qty, t_ingID, t_was, t_used, t_now, t_cost, t_date) values (" & _
                    "@logOrderID" & suffix & ", " & _
                    "@logProductID" & suffix & ", " & _
                    "@logQty" & suffix & ", " & _
                    "@logIngID" & suffix & ", " & _
                    "@logWas" & suffix & ", " & _
                    "@logUsed" & suffix & ", " & _
                    "@logNow" & suffix & ", " & _
                    "@logCost" & suffix & ", " & _
                    " {fn now()});"

                    SQLCommand.Parameters.AddWithValue("@logOrderID" & suffix, logDTO(index).t_orderIDProperty)
                    SQLCommand.Parameters.AddWithValue("@logProductID" & suffix, logDTO(index).t_productIDProperty)
                    SQLCommand.Parameters.AddWithValue("@logQty" & suffix, logDTO(index).t_quantityProperty)
                    SQLCommand.Parameters.AddWithValue("@logIngID" & suffix, logDTO(index).t_ingIDProperty)
                    SQLCommand.Parameters.AddWithValue("@logWas" & suffix, logDTO(index).t_wasProperty)
                    SQLCommand.Parameters.AddWithValue("@logUsed" & suffix, logDTO(index).t_usedProperty)
                    SQLCommand.Parameters.AddWithValue("@logNow" & suffix, logDTO(index).t_nowProperty)
                    SQLCommand.Parameters.AddWithValue("@logCost" & suffix, logDTO(index).t_costProperty)

                    ' Each update reuses that entry's insert parameters, so the ingredient's stock
                    ' becomes the entry's t_now. If one ingredient appears twice, the later
                    ' entry's value is the one left, because the updates run in list order.
                    updateSQL = updateSQL & " update i_ingredients set t_stock = " & _
                           "@logNow" & suffix & " where ID = @logIngID" & suffix & ";"
                Next

                ' Every insert runs before any update.
                insertSQL = insertSQL & updateSQL

                ' Caller SQL is appended only when it is non-blank, and it must not be Nothing
                ' because Trim is called on it.
                If insertSQL.Trim.Length > 0 And updateStockSQL.Trim.Length > 0 Then
                    insertSQL = insertSQL & "; " & updateStockSQL
                End If
            Else
                ' With no log entries only the caller SQL runs; if that is blank, nothing executes
                ' and 0 is returned.
                insertSQL = updateStockSQL
            End If

            If insertSQL.Trim.Length > 0 Then
                SQLCommand.CommandText = insertSQL
                SQLCommand.Connection = DBConnection
                Dim transaction As SqlTransaction = Nothing
                Try
                    ' Open the connection
                    DBConnection.Open()
                    transaction = DBConnection.BeginTransaction()
                    SQLCommand.Transaction = transaction
                    ' This is the total of rows affected across the batch, e.g. two entries that
                    ' each match one row give 2 inserts + 2 updates = 4.
                    rowID = SQLCommand.ExecuteNonQuery()
                    transaction.Commit()
                Catch SQLexp As SqlException
                    rowID = 0
                    If transaction IsNot Nothing Then
                        Try
                            ' A failed rollback is ignored so the original SQL error is still
                            ' logged.
                            transaction.Rollback()
                        Catch ex As InvalidOperationException
                        End Try
                    End If
                    errorDAO.insertError("G18 " & SQLexp.Message)
                Finally
                    ' Runs on success or failure, so the next call can reopen the connection;
                    ' exceptions other than SqlException still propagate after this.
                    SQLCommand.Connection.Close()
                End Try
            End If

            Return rowID
        End Function


    End Class
End Namespace
