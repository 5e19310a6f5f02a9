Partial Friend NotInheritable Class clstTransactions

#Region " Insert "

    ''' <summary>
    ''' Inserts one clock transaction on its own connection and returns the new id. The absent type
    ''' and the sent flag may be left out; they are then stored as NULL and False.
    ''' </summary>
    Friend Shared Function Insert(ByVal dtTransactionDateTime As Date, ByVal guidTransactionTypeID As Guid, ByVal blnTransactionIsActive As Boolean, ByVal dtTransactionCreatedDate As Date, ByVal strTransactionComment As String, ByVal blnTransactionIsImported As Boolean, ByVal guidContactID As Guid, Optional ByVal guidAbsentTypeID As Guid? = Nothing, Optional ByVal blnTransactionsIsSent As Boolean = False) As Guid

        ' The id is made here and the row is written by the overload that takes the id.
        Dim guidTransactionID As Guid = Guid.NewGuid()

        ' The optional arguments are passed on as received. An omitted absent type arrives as a
        ' Guid? with no value, and an omitted sent flag arrives as False.
        Insert(guidTransactionID, dtTransactionDateTime, guidTransactionTypeID, blnTransactionIsActive, dtTransactionCreatedDate, strTransactionComment, blnTransactionIsImported, guidContactID, guidAbsentTypeID, blnTransactionsIsSent)

        ' This line is reached only when the insert did not throw, so the returned id names a row
        ' that was written.
        Return guidTransactionID

    End Function

    ''' <summary>
    ''' Inserts one clock transaction with an id chosen by the caller, on its own connection. An
    ''' absent type without a value is stored as NULL.
    ''' </summary>
    Friend Shared Sub Insert(ByVal guidTransactionID As Guid, ByVal dtTransactionDateTime As Date, ByVal guidTransactionTypeID As Guid, ByVal blnTransactionIsActive As Boolean, ByVal dtTransactionCreatedDate As Date, ByVal strTransactionComment As String, ByVal blnTransactionIsImported As Boolean, ByVal guidContactID As Guid, ByVal guidAbsentTypeID As Guid?, ByVal blnTransactionsIsSent As Boolean)
        Try
            Dim strSQL As String

            ' The column list and the VALUES list must stay in the same order. A new column needs
            ' an entry in both lists and its own Parameters.Add below.
            strSQL = "INSERT INTO [tTransactions]" & _
                     " ([TransactionID], [TransactionDateTime], [TransactionTypeID], [TransactionIsActive], [TransactionCreatedDate]" & _
                     ", [TransactionComment], [TransactionIsImported], [ContactID], [AbsentTypeID], [TransactionsIsSent])" & _
                     " VALUES (@TransactionID, @TransactionDateTime, @TransactionTypeID, @TransactionIsActive, @TransactionCreatedDate" & _
                     ", @TransactionComment, @TransactionIsImported, @ContactID, @AbsentTypeID, @TransactionsIsSent)"

            ' The connection is private to this call, so the insert commits on its own and cannot
            ' be rolled back together with other work of the caller.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = guidTransactionID
                    ' Both times are sent as SqlDbType.DateTime, which starts in 1753, so an unset
                    ' Date fails on send. DateTime also rounds to steps of about 3 ms, so two
                    ' stamps taken a millisecond apart may read back equal.
                    scCommand.Parameters.Add("@TransactionDateTime", SqlDbType.DateTime).Value = dtTransactionDateTime
                    scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.UniqueIdentifier).Value = guidTransactionTypeID
                    scCommand.Parameters.Add("@TransactionIsActive", SqlDbType.Bit).Value = blnTransactionIsActive
                    scCommand.Parameters.Add("@TransactionCreatedDate", SqlDbType.DateTime).Value = dtTransactionCreatedDate
                    ' A Nothing comment leaves the parameter without a value and the server
                    ' rejects the statement. An empty string stores an empty comment.
                    scCommand.Parameters.Add("@TransactionComment", SqlDbType.NVarChar).Value = strTransactionComment
                    scCommand.Parameters.Add("@TransactionIsImported", SqlDbType.Bit).Value = blnTransactionIsImported
                    scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID

                    ' A Guid? without a value would be sent as no value at all. DBNull is set
                    ' explicitly so that the column stores NULL.
                    If Not guidAbsentTypeID.HasValue Then
                        scCommand.Parameters.Add("@AbsentTypeID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        ' Only the branch with a value reaches this line, so the Guid inside the
                        ' Guid? is what is stored.
                        scCommand.Parameters.Add("@AbsentTypeID", SqlDbType.UniqueIdentifier).Value = guidAbsentTypeID
                    End If

                    ' The flag is stored as a bit. It is False whenever the caller of the
                    ' id-generating overload left it out.
                    scCommand.Parameters.Add("@TransactionsIsSent", SqlDbType.Bit).Value = blnTransactionsIsSent

                    ' No affected-row count is read. Any error from the server is raised here and
                    ' wrapped below.
                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' A thread abort is rethrown untouched, so it is not reported as a database error.
            Throw

        Catch exError As Exception

            ' The wrapper names the method and table. The server's error stays in InnerException.
            Throw New ApplicationException("clstTransactions.Insert: Error inserting record to table ""tTransactions"": " & exError.Message, exError)

        End Try
    End Sub

#End Region

#Region " Update "

    ''' <summary>
    ''' Sets only the columns named by the parameters ("@TransactionIsActive" sets
    ''' [TransactionIsActive]) on the transaction guidTransactionID.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidTransactionID As Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' This list collects one "[column] = @param" piece per parameter for the SET clause.
        Dim aList As New List(Of String)
        Try
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The check runs inside Try, so its message comes back nested inside the outer
                ' "clstTransactions.Update" wrapper.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For example, "@TransactionComment" becomes "[TransactionComment] =
                ' @TransactionComment". The name is pasted into the SQL text, so it must be a real
                ' tTransactions column and must come from code, not from data.
                aList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Two parameters give "SET [a] = @a, [b] = @b WHERE ...". An empty aspParams gives
            ' "SET  WHERE", which the server rejects, and the error returns wrapped.
            Dim strSQL As String = "UPDATE [tTransactions] SET " & String.Join(", ", aList.ToArray) & " WHERE [TransactionID] = @TransactionID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key is bound here, apart from aspParams, which only feed the SET list.
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = guidTransactionID
                    ' AddRange takes the caller's SqlParameter objects themselves. A parameter
                    ' already held by another command's collection makes it throw, so each call
                    ' needs fresh parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    ' A TransactionID with no row updates nothing, and no error is raised.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstTransactions.Update: Error updating record in table ""tTransactions"": " & exError.Message, exError)

        End Try
    End Sub

    ''' <summary>
    ''' Takes one reconciled cycle out of the active set: every active transaction of the contact
    ''' from the start shift to the end shift, both included, is set inactive.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidContactID As Guid, ByVal dtStartShift As Date, ByVal dtEndShift As Date)
        Try
            ' Only rows that are still active are touched, so repeating the call with the same
            ' range changes nothing. Both ends are inclusive. The filter matches GetOneCycle's, so
            ' with the same three values it deactivates the rows that call returned, unless rows
            ' were added or changed in between.
            Dim strSQL As String = "UPDATE [tTransactions] SET [TransactionIsActive] = 0" & _
                                   " WHERE [ContactID] = @ContactID AND [TransactionIsActive] = 1" & _
                                   " AND [TransactionDateTime] >= @StartShift AND [TransactionDateTime] <= @EndShift"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    ' For a shift from 08:00 to 17:00, rows at 08:00, 12:30 and 17:00 are set
                    ' inactive, while a row at 17:01 stays active.
                    scCommand.Parameters.Add("@StartShift", SqlDbType.DateTime).Value = dtStartShift
                    scCommand.Parameters.Add("@EndShift", SqlDbType.DateTime).Value = dtEndShift

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstTransactions.Update: Error updating record in table ""tTransactions"": " & exError.Message, exError)

        End Try
    End Sub

#End Region

#Region " Delete "

    ''' <summary>
    ''' Deletes the transaction guidTransactionID. An id with no row deletes nothing.
    ''' </summary>
    Friend Shared Sub Delete(ByVal guidTransactionID As Guid)
        Try
            Dim strSQL As String = "DELETE FROM [tTransactions] WHERE [TransactionID] = @TransactionID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = guidTransactionID

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstTransactions.Delete: Error deleting record from table ""tTransactions"": " & exError.Message, exError)

        End Try
    End Sub

#End Region

#Region " Select "

    ''' <summary>
    ''' Returns the contact's transactions from dtStartShift to dtEndShift, both included, whose
    ''' active flag equals blnTransactionIsActive, oldest first, with every column of tTransactions.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal guidContactID As Guid, ByVal dtStartShift As Date, ByVal dtEndShift As Date, ByVal blnTransactionIsActive As Boolean) As DataSet
        ' When nothing matches, the caller gets an empty "tTransactions" table, not Nothing.
        Dim dsRetVal As New DataSet
        Try
            ' Passing False returns the rows of the range that the range Update has already set
            ' inactive, and passing True returns those still pending. The bounds and the
            ' oldest-first order are the same as in GetOneCycle.
            Dim strSQL As String = "SELECT [TransactionID], [TransactionDateTime], [TransactionTypeID], [TransactionIsActive], [TransactionCreatedDate]" & _
                                   ", [TransactionComment], [TransactionIsImported], [ContactID], [AbsentTypeID], [TransactionsIsSent]" & _
                                   " FROM [tTransactions]" & _
                                   " WHERE [ContactID] = @ContactID AND [TransactionIsActive] = @TransactionIsActive" & _
                                   " AND [TransactionDateTime] >= @StartShift AND [TransactionDateTime] <= @EndShift" & _
                                   " ORDER BY [TransactionDateTime]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    scCommand.Parameters.Add("@TransactionIsActive", SqlDbType.Bit).Value = blnTransactionIsActive
                    scCommand.Parameters.Add("@StartShift", SqlDbType.DateTime).Value = dtStartShift
                    scCommand.Parameters.Add("@EndShift", SqlDbType.DateTime).Value = dtEndShift

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        sdaAdapter.Fill(dsRetVal, "tTransactions")
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstTransactions.GetDataSet: Error retrieving data from table ""tTransactions"": " & exError.Message, exError)

        End Try

        Return dsRetVal
    End Function

    ''' <summary>
    ''' Returns the time of the contact's latest transaction of the given type, or the default Date
    ''' when there is none.
    ''' </summary>
    Friend Shared Function GetDateTime(ByVal guidContactID As Guid, ByVal guidTransactionTypeID As Guid) As Date
        ' Date = Nothing is Date.MinValue, so callers compare against Date.MinValue to detect that
        ' the contact has no transaction of this type.
        Dim dtRetVal As Date = Nothing
        Try
            ' Active and inactive rows both count. Ties on the newest time return the same value
            ' whichever row wins, so no tie-break is needed here.
            Dim strSQL As String = "SELECT TOP (1) [TransactionDateTime] FROM [tTransactions]" & _
                                   " WHERE [ContactID] = @ContactID AND [TransactionTypeID] = @TransactionTypeID" & _
                                   " ORDER BY [TransactionDateTime] DESC"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.UniqueIdentifier).Value = guidTransactionTypeID

                    Dim objValue As Object = scCommand.ExecuteScalar()
                    If objValue IsNot Nothing AndAlso objValue IsNot DBNull.Value Then
                        ' CDate unboxes the DateTime value that ExecuteScalar returned for the
                        ' column.
                        dtRetVal = CDate(objValue)
                    End If
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstTransactions.GetDateTime: Error retrieving data from table ""tTransactions"": " & exError.Message, exError)

        End Try

        Return dtRetVal
    End Function

    ''' <summary>
    ''' Gives the time and the type description of the contact's latest transaction, the last one
    ''' entered when several share that time. With no transaction both ByRef arguments are left as
    ''' they were passed.
    ''' </summary>
    Friend Shared Sub GetLastAction(ByVal guidContactID As Guid, ByRef dtLastAction As Date, ByRef strLastAction As String)
        Try
            ' The INNER JOIN drops transactions whose type has no tTransactionType row, so an
            ' older joined row may be returned instead. Active and inactive rows both count. For
            ' two punches at 09:00 entered at 09:00:05 and 09:02, the one entered at 09:02 wins.
            Dim strSQL As String = "SELECT TOP (1) [tTransactions].[TransactionDateTime], [tTransactionType].[TransactionTypeDescription]" & _
                                   " FROM [tTransactions] INNER JOIN [tTransactionType]" & _
                                   " ON [tTransactions].[TransactionTypeID] = [tTransactionType].[TransactionTypeID]" & _
                                   " WHERE [tTransactions].[ContactID] = @ContactID" & _
                                   " ORDER BY [tTransactions].[TransactionDateTime] DESC, [tTransactions].[TransactionCreatedDate] DESC"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID

                    Using sdrReader As SqlClient.SqlDataReader = scCommand.ExecuteReader()
                        ' A NULL type description makes CStr throw, and a NULL time makes CDate
                        ' throw. Either error arrives wrapped, and the ByRef arguments may then be
                        ' half set.
                        If sdrReader.Read() Then
                            ' Columns are read by position, 0 for the time and 1 for the
                            ' description, following the SELECT list. Reordering that list means
                            ' changing these indexes too.
                            dtLastAction = CDate(sdrReader.Item(0))
                            strLastAction = CStr(sdrReader.Item(1))
                        End If
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstTransactions.GetLastAction: Error retrieving data from table ""tTransactions"": " & exError.Message, exError)

        End Try
    End Sub

    ''' <summary>
    ''' Returns one cycle of the contact: the active transactions from the start shift to the end
    ''' shift, both included, oldest first, as TransactionID, TransactionTypeDescription and
    ''' TransactionDateTime.
    ''' </summary>
    Friend Shared Function GetOneCycle(ByVal guidContactID As Guid, ByVal dtStartShift As Date, ByVal dtEndShift As Date) As DataSet
        Dim dsRetVal As New DataSet
        Try
            ' Only three columns come back, and the description comes from tTransactionType
            ' through the INNER JOIN. A transaction with an unknown type is therefore missing from
            ' the cycle.
            Dim strSQL As String = "SELECT [tTransactions].[TransactionID], [tTransactionType].[TransactionTypeDescription], [tTransactions].[TransactionDateTime]" & _
                                   " FROM [tTransactions] INNER JOIN [tTransactionType]" & _
                                   " ON [tTransactions].[TransactionTypeID] = [tTransactionType].[TransactionTypeID]" & _
                                   " WHERE [tTransactions].[ContactID] = @ContactID AND [tTransactions].[TransactionIsActive] = 1" & _
                                   " AND [tTransactions].[TransactionDateTime] >= @StartShift AND [tTransactions].[TransactionDateTime] <= @EndShift" & _
                                   " ORDER BY [tTransactions].[TransactionDateTime]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    scCommand.Parameters.Add("@StartShift", SqlDbType.DateTime).Value = dtStartShift
                    scCommand.Parameters.Add("@EndShift", SqlDbType.DateTime).Value = dtEndShift

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' The table is named "tTransactions" even though it holds a joined column.
                        ' Callers read it by that name.
                        sdaAdapter.Fill(dsRetVal, "tTransactions")
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstTransactions.GetOneCycle: Error retrieving data from table ""tTransactions"": " & exError.Message, exError)

        End Try

        Return dsRetVal
    End Function

#End Region

End Class
