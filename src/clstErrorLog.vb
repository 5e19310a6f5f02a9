' Reads and writes rows of the tErrorLog table through parameterized SQL Server commands. The
' overloads differ in who owns the connection: those without a SqlConnection argument open their
' own from g_strConnectionString and close it, while the others run on the caller's open
' connection and, when given one, inside the caller's SqlTransaction. Insert either makes the
' ErrorLogID key with Guid.NewGuid and returns it, or takes a key from the caller and returns
' nothing. Update either overwrites all four non-key columns, or builds its SET list from the
' SqlParameter objects passed in. Every method rethrows ThreadAbortException unchanged and wraps
' any other failure in an ApplicationException whose inner exception is the original error.
Imports System.Data.SqlClient


Partial Friend NotInheritable Class clstErrorLog

    ''' <summary>
    ''' Opens its own connection, inserts one row under a newly made key, and returns that key so
    ''' the caller can refer to the new row later.
    ''' </summary>
    Friend Shared Function Insert(ByVal dtErrorLogDateTime As Date, ByVal guidTransactionID As Guid?, ByVal strErrorLogDescription As String, ByVal blnErrorLogIsActive As Boolean) As Guid
        Try
            Dim strSQL As String

            ' Each @name in the VALUES list must match a name passed to Parameters.Add below. If a
            ' name is misspelled on either side, SQL Server rejects the statement when
            ' ExecuteNonQuery runs, and the error reaches the caller wrapped by the catch at the
            ' end.
            strSQL = "INSERT INTO [tErrorLog]" & _
                                       " ([ErrorLogID]" & _
                                       ", [ErrorLogDateTime]" & _
                                       ", [TransactionID]" & _
                                       ", [ErrorLogDescription]" & _
                                       ", [ErrorLogIsActive])" & _
                                       " VALUES (@ErrorLogID" & _
                                       ", @ErrorLogDateTime" & _
                                       ", @TransactionID" & _
                                       ", @ErrorLogDescription" & _
                                       ", @ErrorLogIsActive)"

            Dim guidErrorLogID As Guid

            ' The key is made on the client before the insert, so it is known without reading it
            ' back from the database. It is returned only after ExecuteNonQuery succeeds, so when
            ' the insert fails the caller gets the exception and never a key.
            guidErrorLogID = Guid.NewGuid()

            ' The Using block disposes the connection on every exit path, including when the
            ' command throws, so a failed insert does not leave the connection open.
            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.Add("@ErrorLogID", SqlDbType.UniqueIdentifier).Value = guidErrorLogID
                    ' SqlDbType.DateTime only holds dates from the year 1753 onward. A Date
                    ' outside that range, such as an uninitialised Date (Date.MinValue), fails
                    ' when the command executes rather than being stored.
                    scCommand.Parameters.Add("@ErrorLogDateTime", SqlDbType.DateTime).Value = dtErrorLogDateTime

                    ' Nothing in a Nullable(Of Guid) cannot be sent as-is, so an empty
                    ' TransactionID is sent as DBNull.Value and the column receives NULL. A Guid
                    ' that has a value is passed through unchanged.
                    If Not guidTransactionID.HasValue Then
                        scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = guidTransactionID
                    End If

                    ' Only TransactionID gets a DBNull substitution. A description of Nothing
                    ' leaves the parameter value null, which ADO.NET treats as a parameter that
                    ' was never supplied, so the command fails. No size is given, so the size is
                    ' taken from the string's length.
                    scCommand.Parameters.Add("@ErrorLogDescription", SqlDbType.NVarChar).Value = strErrorLogDescription
                    scCommand.Parameters.Add("@ErrorLogIsActive", SqlDbType.Bit).Value = blnErrorLogIsActive

                    ' The count of affected rows is ignored. Success is judged only by the absence
                    ' of an exception.
                    scCommand.ExecuteNonQuery()

                End Using

                ' Disposal at End Using would also close the connection. This line is reached only
                ' after the insert has succeeded.
                scConnection.Close()

            End Using

            Return guidErrorLogID

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' ThreadAbortException is caught ahead of the general handler so it goes on unchanged
            ' rather than being wrapped. A bare Throw keeps its original stack trace.
            Throw

        Catch exError As Exception

            ' The message gets a prefix naming the method and the table, and the original
            ' exception is kept as InnerException so its details survive.
            Throw New ApplicationException("clstErrorLog.Insert: Error inserting record to table ""tErrorLog"": " & exError.Message, exError)

        End Try
    End Function

    ''' <summary>
    ''' Works like the generating overload, but the key comes from the caller. Keeping that key
    ''' unique is therefore the caller's job, and nothing is returned.
    ''' </summary>
    Friend Shared Sub Insert(ByVal guidErrorLogID As Guid, ByVal dtErrorLogDateTime As Date, ByVal guidTransactionID As Guid?, ByVal strErrorLogDescription As String, ByVal blnErrorLogIsActive As Boolean)
        Try
            Dim strSQL As String

            strSQL = "INSERT INTO [tErrorLog]" & _
                                       " ([ErrorLogID]" & _
                                       ", [ErrorLogDateTime]" & _
                                       ", [TransactionID]" & _
                                       ", [ErrorLogDescription]" & _
                                       ", [ErrorLogIsActive])" & _
                                       " VALUES (@ErrorLogID" & _
                                       ", @ErrorLogDateTime" & _
                                       ", @TransactionID" & _
                                       ", @ErrorLogDescription" & _
                                       ", @ErrorLogIsActive)"

            ' This overload manages its own connection the same way as the one above: it opens the
            ' connection here, and disposal closes it on every path.
            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.Add("@ErrorLogID", SqlDbType.UniqueIdentifier).Value = guidErrorLogID
                    scCommand.Parameters.Add("@ErrorLogDateTime", SqlDbType.DateTime).Value = dtErrorLogDateTime

                    If Not guidTransactionID.HasValue Then
                        scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = guidTransactionID
                    End If

                    scCommand.Parameters.Add("@ErrorLogDescription", SqlDbType.NVarChar).Value = strErrorLogDescription
                    scCommand.Parameters.Add("@ErrorLogIsActive", SqlDbType.Bit).Value = blnErrorLogIsActive

                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstErrorLog.Insert: Error inserting record to table ""tErrorLog"": " & exError.Message, exError)

        End Try
    End Sub

    ''' <summary>
    ''' Runs on the caller's connection, which must already be open, because ExecuteNonQuery throws
    ''' InvalidOperationException on a closed connection. The connection is neither opened nor
    ''' closed here, so one connection can serve several calls.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal dtErrorLogDateTime As Date, ByVal guidTransactionID As Guid?, ByVal strErrorLogDescription As String, ByVal blnErrorLogIsActive As Boolean) As Guid
        Try
            Dim strSQL As String

            strSQL = "INSERT INTO [tErrorLog]" & _
                                       " ([ErrorLogID]" & _
                                       ", [ErrorLogDateTime]" & _
                                       ", [TransactionID]" & _
                                       ", [ErrorLogDescription]" & _
                                       ", [ErrorLogIsActive])" & _
                                       " VALUES (@ErrorLogID" & _
                                       ", @ErrorLogDateTime" & _
                                       ", @TransactionID" & _
                                       ", @ErrorLogDescription" & _
                                       ", @ErrorLogIsActive)"

            Dim guidErrorLogID As Guid

            guidErrorLogID = Guid.NewGuid()

            ' Only the command is disposed. The caller's connection stays open after both success
            ' and failure.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@ErrorLogID", SqlDbType.UniqueIdentifier).Value = guidErrorLogID
                scCommand.Parameters.Add("@ErrorLogDateTime", SqlDbType.DateTime).Value = dtErrorLogDateTime

                If Not guidTransactionID.HasValue Then
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = guidTransactionID
                End If

                scCommand.Parameters.Add("@ErrorLogDescription", SqlDbType.NVarChar).Value = strErrorLogDescription
                scCommand.Parameters.Add("@ErrorLogIsActive", SqlDbType.Bit).Value = blnErrorLogIsActive

                ' If a transaction is pending on this connection, SqlClient refuses to run a
                ' command that has no transaction set. Such callers must use the transaction
                ' overloads instead.
                scCommand.ExecuteNonQuery()

            End Using

            Return guidErrorLogID

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstErrorLog.Insert: Error inserting record to table ""tErrorLog"": " & exError.Message, exError)

        End Try
    End Function

    ''' <summary>
    ''' Takes both the connection and the key from the caller. It returns nothing, since the caller
    ''' already holds the key.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidErrorLogID As Guid, ByVal dtErrorLogDateTime As Date, ByVal guidTransactionID As Guid?, ByVal strErrorLogDescription As String, ByVal blnErrorLogIsActive As Boolean)
        Try
            Dim strSQL As String

            strSQL = "INSERT INTO [tErrorLog]" & _
                                       " ([ErrorLogID]" & _
                                       ", [ErrorLogDateTime]" & _
                                       ", [TransactionID]" & _
                                       ", [ErrorLogDescription]" & _
                                       ", [ErrorLogIsActive])" & _
                                       " VALUES (@ErrorLogID" & _
                                       ", @ErrorLogDateTime" & _
                                       ", @TransactionID" & _
                                       ", @ErrorLogDescription" & _
                                       ", @ErrorLogIsActive)"

            Using scCommand As New SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@ErrorLogID", SqlDbType.UniqueIdentifier).Value = guidErrorLogID
                scCommand.Parameters.Add("@ErrorLogDateTime", SqlDbType.DateTime).Value = dtErrorLogDateTime

                If Not guidTransactionID.HasValue Then
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = guidTransactionID
                End If

                scCommand.Parameters.Add("@ErrorLogDescription", SqlDbType.NVarChar).Value = strErrorLogDescription
                scCommand.Parameters.Add("@ErrorLogIsActive", SqlDbType.Bit).Value = blnErrorLogIsActive

                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstErrorLog.Insert: Error inserting record to table ""tErrorLog"": " & exError.Message, exError)

        End Try
    End Sub

    ''' <summary>
    ''' The command is enlisted in the caller's transaction, so the row is committed or rolled back
    ''' with it. The key is returned as soon as the insert runs, and if the caller later rolls back,
    ''' no row with that key will exist.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal dtErrorLogDateTime As Date, ByVal guidTransactionID As Guid?, ByVal strErrorLogDescription As String, ByVal blnErrorLogIsActive As Boolean) As Guid
        Try
            Dim strSQL As String

            strSQL = "INSERT INTO [tErrorLog]" & _
                                       " ([ErrorLogID]" & _
                                       ", [ErrorLogDateTime]" & _
                                       ", [TransactionID]" & _
                                       ", [ErrorLogDescription]" & _
                                       ", [ErrorLogIsActive])" & _
                                       " VALUES (@ErrorLogID" & _
                                       ", @ErrorLogDateTime" & _
                                       ", @TransactionID" & _
                                       ", @ErrorLogDescription" & _
                                       ", @ErrorLogIsActive)"

            Dim guidErrorLogID As Guid

            guidErrorLogID = Guid.NewGuid()

            ' The three-argument constructor sets the command's Transaction. This is required when
            ' the connection has an open SqlTransaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@ErrorLogID", SqlDbType.UniqueIdentifier).Value = guidErrorLogID
                scCommand.Parameters.Add("@ErrorLogDateTime", SqlDbType.DateTime).Value = dtErrorLogDateTime

                If Not guidTransactionID.HasValue Then
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = guidTransactionID
                End If

                scCommand.Parameters.Add("@ErrorLogDescription", SqlDbType.NVarChar).Value = strErrorLogDescription
                scCommand.Parameters.Add("@ErrorLogIsActive", SqlDbType.Bit).Value = blnErrorLogIsActive

                scCommand.ExecuteNonQuery()

            End Using

            Return guidErrorLogID

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstErrorLog.Insert: Error inserting record to table ""tErrorLog"": " & exError.Message, exError)

        End Try
    End Function

    ''' <summary>
    ''' Transactional insert with a caller-supplied key. The caller's Commit or Rollback decides
    ''' whether the row persists.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidErrorLogID As Guid, ByVal dtErrorLogDateTime As Date, ByVal guidTransactionID As Guid?, ByVal strErrorLogDescription As String, ByVal blnErrorLogIsActive As Boolean)
        Try
            Dim strSQL As String

            strSQL = "INSERT INTO [tErrorLog]" & _
                                       " ([ErrorLogID]" & _
                                       ", [ErrorLogDateTime]" & _
                                       ", [TransactionID]" & _
                                       ", [ErrorLogDescription]" & _
                                       ", [ErrorLogIsActive])" & _
                                       " VALUES (@ErrorLogID" & _
                                       ", @ErrorLogDateTime" & _
                                       ", @TransactionID" & _
                                       ", @ErrorLogDescription" & _
                                       ", @ErrorLogIsActive)"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@ErrorLogID", SqlDbType.UniqueIdentifier).Value = guidErrorLogID
                scCommand.Parameters.Add("@ErrorLogDateTime", SqlDbType.DateTime).Value = dtErrorLogDateTime

                If Not guidTransactionID.HasValue Then
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = guidTransactionID
                End If

                scCommand.Parameters.Add("@ErrorLogDescription", SqlDbType.NVarChar).Value = strErrorLogDescription
                scCommand.Parameters.Add("@ErrorLogIsActive", SqlDbType.Bit).Value = blnErrorLogIsActive

                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstErrorLog.Insert: Error inserting record to table ""tErrorLog"": " & exError.Message, exError)

        End Try
    End Sub


    ''' <summary>
    ''' Overwrites every non-key column of the row whose ErrorLogID matches. If no row matches, the
    ''' UPDATE affects zero rows and no error is raised, because the affected-row count is never
    ''' checked.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidErrorLogID As Guid, ByVal dtErrorLogDateTime As Date, ByVal guidTransactionID As Guid?, ByVal strErrorLogDescription As String, ByVal blnErrorLogIsActive As Boolean)
        Try
            Dim strSQL As String

            ' ErrorLogID appears only in the WHERE clause. The key therefore selects the row and
            ' is never changed by this statement.
            strSQL = "UPDATE [tErrorLog] SET" & _
                                       " [ErrorLogDateTime] = @ErrorLogDateTime" & _
                                       ", [TransactionID] = @TransactionID" & _
                                       ", [ErrorLogDescription] = @ErrorLogDescription" & _
                                       ", [ErrorLogIsActive] = @ErrorLogIsActive" & _
                                       " WHERE [ErrorLogID] = @ErrorLogID"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.Add("@ErrorLogID", SqlDbType.UniqueIdentifier).Value = guidErrorLogID
                    scCommand.Parameters.Add("@ErrorLogDateTime", SqlDbType.DateTime).Value = dtErrorLogDateTime

                    If Not guidTransactionID.HasValue Then
                        scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = guidTransactionID
                    End If

                    scCommand.Parameters.Add("@ErrorLogDescription", SqlDbType.NVarChar).Value = strErrorLogDescription
                    scCommand.Parameters.Add("@ErrorLogIsActive", SqlDbType.Bit).Value = blnErrorLogIsActive

                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstErrorLog.Update: Error updating record in table ""tErrorLog"": " & exError.Message, exError)

        End Try
    End Sub
    Friend Shared Sub Update(ByVal guidErrorLogID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            Dim asColumns As New List(Of String)

            ' Names are checked before any SQL is built. The ApplicationException thrown here is
            ' raised inside the Try, so the outer catch wraps it again and the caller sees the
            ' Update prefix followed by this text.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' TrimStart removes every leading "@". For example, "@ErrorLogDescription" becomes
                ' the column [ErrorLogDescription], while the parameter placeholder keeps its full
                ' name.
                asColumns.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With an empty ParamArray, the join yields an empty SET list and the text "SET
            ' WHERE" is not valid SQL. That failure shows up at ExecuteNonQuery and is wrapped
            ' like any other error.
            strSQL = "UPDATE [tErrorLog] SET " & String.Join(", ", asColumns.ToArray()) & " WHERE [ErrorLogID] = @ErrorLogID"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' The key parameter is added separately, because the loop above only builds
                    ' SET entries from the supplied parameters and never touches the WHERE clause.
                    scCommand.Parameters.Add("@ErrorLogID", SqlDbType.UniqueIdentifier).Value = guidErrorLogID
                    ' AddRange attaches the caller's own SqlParameter objects, which are not
                    ' copied. A parameter already held by another command's collection is
                    ' rejected, so each call needs fresh parameter objects.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstErrorLog.Update: Error updating record in table ""tErrorLog"": " & exError.Message, exError)

        End Try
    End Sub

    ''' <summary>
    ''' Full update on the caller's already-open connection. The connection is left open for the
    ''' caller to close.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidErrorLogID As Guid, ByVal dtErrorLogDateTime As Date, ByVal guidTransactionID As Guid?, ByVal strErrorLogDescription As String, ByVal blnErrorLogIsActive As Boolean)
        Try
            Dim strSQL As String

            strSQL = "UPDATE [tErrorLog] SET" & _
                                       " [ErrorLogDateTime] = @ErrorLogDateTime" & _
                                       ", [TransactionID] = @TransactionID" & _
                                       ", [ErrorLogDescription] = @ErrorLogDescription" & _
                                       ", [ErrorLogIsActive] = @ErrorLogIsActive" & _
                                       " WHERE [ErrorLogID] = @ErrorLogID"

            Using scCommand As New SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@ErrorLogID", SqlDbType.UniqueIdentifier).Value = guidErrorLogID
                scCommand.Parameters.Add("@ErrorLogDateTime", SqlDbType.DateTime).Value = dtErrorLogDateTime

                If Not guidTransactionID.HasValue Then
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = guidTransactionID
                End If

                scCommand.Parameters.Add("@ErrorLogDescription", SqlDbType.NVarChar).Value = strErrorLogDescription
                scCommand.Parameters.Add("@ErrorLogIsActive", SqlDbType.Bit).Value = blnErrorLogIsActive

                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstErrorLog.Update: Error updating record in table ""tErrorLog"": " & exError.Message, exError)

        End Try
    End Sub
    ''' <summary>
    ''' Partial update on the caller's open connection. It builds the SET list the same way as the
    ''' self-connecting overload, and the same empty-list and leading "@" rules apply.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidErrorLogID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            Dim asColumns As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asColumns.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            strSQL = "UPDATE [tErrorLog] SET " & String.Join(", ", asColumns.ToArray()) & " WHERE [ErrorLogID] = @ErrorLogID"

            ' No transaction is set here, so this overload fails if the caller has begun a
            ' transaction on the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@ErrorLogID", SqlDbType.UniqueIdentifier).Value = guidErrorLogID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstErrorLog.Update: Error updating record in table ""tErrorLog"": " & exError.Message, exError)

        End Try
    End Sub

    ''' <summary>
    ''' Full update enlisted in the caller's transaction. The change becomes permanent only when the
    ''' caller commits.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidErrorLogID As Guid, ByVal dtErrorLogDateTime As Date, ByVal guidTransactionID As Guid?, ByVal strErrorLogDescription As String, ByVal blnErrorLogIsActive As Boolean)
        Try
            Dim strSQL As String

            strSQL = "UPDATE [tErrorLog] SET" & _
                                       " [ErrorLogDateTime] = @ErrorLogDateTime" & _
                                       ", [TransactionID] = @TransactionID" & _
                                       ", [ErrorLogDescription] = @ErrorLogDescription" & _
                                       ", [ErrorLogIsActive] = @ErrorLogIsActive" & _
                                       " WHERE [ErrorLogID] = @ErrorLogID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@ErrorLogID", SqlDbType.UniqueIdentifier).Value = guidErrorLogID
                scCommand.Parameters.Add("@ErrorLogDateTime", SqlDbType.DateTime).Value = dtErrorLogDateTime

                If Not guidTransactionID.HasValue Then
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.UniqueIdentifier).Value = guidTransactionID
                End If

                scCommand.Parameters.Add("@ErrorLogDescription", SqlDbType.NVarChar).Value = strErrorLogDescription
                scCommand.Parameters.Add("@ErrorLogIsActive", SqlDbType.Bit).Value = blnErrorLogIsActive

                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstErrorLog.Update: Error updating record in table ""tErrorLog"": " & exError.Message, exError)

        End Try
    End Sub
    ''' <summary>
    ''' Partial update enlisted in the caller's transaction. The SET list is built from the
    ''' parameter names, just as in the other ParamArray overloads.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidErrorLogID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            Dim asColumns As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asColumns.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            strSQL = "UPDATE [tErrorLog] SET " & String.Join(", ", asColumns.ToArray()) & " WHERE [ErrorLogID] = @ErrorLogID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@ErrorLogID", SqlDbType.UniqueIdentifier).Value = guidErrorLogID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstErrorLog.Update: Error updating record in table ""tErrorLog"": " & exError.Message, exError)

        End Try
    End Sub

    ''' <summary>
    ''' Reads the whole table, with no filter, and returns only its first row as a typed row, or
    ''' Nothing when the table is empty. There is no ORDER BY, so which row comes first is decided
    ''' by the database.
    ''' </summary>
    Friend Shared Function GetDataRow() As clsDrtErrorLog
        ' Starts as Nothing, so an empty result falls through to the Return and yields Nothing
        ' instead of throwing.
        Dim drtErrorLog As clsDrtErrorLog = Nothing

        Try
            Dim strSQL As String

            strSQL = "SELECT [ErrorLogID], [ErrorLogDateTime], [TransactionID], [ErrorLogDescription], [ErrorLogIsActive] FROM [tErrorLog]"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' The connection is already open, so Fill uses it as it is and leaves it open.
                    ' The explicit Close below and the Using block then end its life.
                    Using sdaDataAdaptor As New SqlDataAdapter(scCommand)

                        Using dttErrorLog As New clsDttErrorLog

                            ' Fill loads every row of tErrorLog into memory, even though only one
                            ' of them is returned.
                            sdaDataAdaptor.Fill(dttErrorLog)

                            If dttErrorLog.Rows.Count > 0 Then
                                ' Rows(0) is cast to the typed row class. The row keeps its link
                                ' to the typed table after the table's Using block ends.
                                drtErrorLog = CType(dttErrorLog.Rows(0), clsDrtErrorLog)
                            End If
                        End Using
                    End Using
                End Using

                ' The connection is closed only after the adapter and the table have been
                ' disposed, and disposal at End Using would also close it.
                scConnection.Close()

            End Using

            Return drtErrorLog

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            ' Failures from opening, querying or casting are all wrapped with the GetDataRow
            ' prefix, with the original exception kept as InnerException.
            Throw New ApplicationException("clstErrorLog.GetDataRow: Error retrieving data from table ""tErrorLog"": " & exError.Message, exError)

        End Try
    End Function

End Class
