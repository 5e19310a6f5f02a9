' Reads and writes rows of the tTransactionType table (key, description, active flag and optional
' order) through parameterized ADO.NET commands. Insert and Update each come in pairs for three
' connection modes: one opens its own connection from g_strConnectionString, one runs on a
' connection the caller has already opened, and one also enlists the command in the caller's
' SqlTransaction so that several statements commit or roll back together. Within each Insert pair,
' one overload generates the Guid key here and returns it, and the other takes the key from the
' caller. Within each Update pair, one overload writes all three non-key columns, and the other
' writes only the columns named by SqlParameter objects. The read methods always open their own
' connection, and every method passes ThreadAbortException through unchanged while wrapping any
' other failure in an ApplicationException that keeps the original as InnerException.
Partial Friend NotInheritable Class clstTransactionType

#Region " Insert Methods "

    ''' <summary>
    ''' Inserts a row under a key generated here and returns that key. It opens and closes its own
    ''' connection, so the insert commits by itself once ExecuteNonQuery returns.
    ''' </summary>
    Friend Shared Function Insert(ByVal strTransactionTypeDescription As String, _
                                  ByVal blnTransactionTypeIsActive As Boolean, _
                                  ByVal intTransactionTypeOrder As Nullable(Of Int32)) As System.Guid
        Try

            ' The statement names all four columns, so TransactionTypeID is always given
            ' explicitly. Every Insert overload uses this same text.
            Dim strSQL As String = "INSERT INTO [tTransactionType] " & _
                                   "([TransactionTypeID], [TransactionTypeDescription], [TransactionTypeIsActive], [TransactionTypeOrder]) " & _
                                   "VALUES (@TransactionTypeID, @TransactionTypeDescription, @TransactionTypeIsActive, @TransactionTypeOrder)"

            ' The key is created on the client before the insert, so the returned value is known
            ' without reading the row back. If the insert fails, the exception leaves the method
            ' before any key is returned.
            Dim guidTransactionTypeID As System.Guid = System.Guid.NewGuid

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' The connection is opened here and released by End Using, so each call is its own
                ' unit of work and shares no transaction with other calls.
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.UniqueIdentifier).Value = guidTransactionTypeID
                    ' NVarChar without a size takes its length from the value. A description of
                    ' Nothing is not converted to DBNull, so SqlClient treats the parameter as not
                    ' supplied, and the failure comes back as the wrapped ApplicationException.
                    scCommand.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                    scCommand.Parameters.Add("@TransactionTypeIsActive", SqlDbType.Bit).Value = blnTransactionTypeIsActive
                    ' An empty Nullable is mapped to DBNull.Value because SqlClient treats a
                    ' parameter whose Value is Nothing as not supplied, whereas DBNull stores SQL
                    ' NULL. With a value such as 5, the boxed Int32 5 is sent.
                    If Not intTransactionTypeOrder.HasValue Then
                        scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = intTransactionTypeOrder
                    End If

                    ' The affected-row count is discarded. A duplicate key or any other constraint
                    ' failure raises a SqlException here, which the general Catch wraps.
                    scCommand.ExecuteNonQuery()

                End Using

                ' This explicit Close runs only on success; End Using still closes the connection
                ' when an exception leaves early.
                scConnection.Close()

            End Using

            Return guidTransactionTypeID

        Catch excp As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown as is. Its clause must stay ahead of the general
            ' Catch so that a thread abort is never wrapped into ApplicationException.
            Throw
        Catch excp As Exception
            ' Any other failure becomes an ApplicationException whose message starts with the
            ' method and table names and ends with the original message. The original exception
            ' stays as InnerException, so callers can still inspect the SQL error details.
            Throw New ApplicationException("clstTransactionType.Insert: Error inserting record to table ""tTransactionType"": " & excp.Message, excp)
        End Try
    End Function

    ''' <summary>
    ''' Same insert, but with a key chosen by the caller. Nothing checks the key beforehand, so a
    ''' collision is left to whatever constraint the table has on TransactionTypeID.
    ''' </summary>
    Friend Shared Sub Insert(ByVal guidTransactionTypeID As System.Guid, _
                             ByVal strTransactionTypeDescription As String, _
                             ByVal blnTransactionTypeIsActive As Boolean, _
                             ByVal intTransactionTypeOrder As Nullable(Of Int32))
        Try

            Dim strSQL As String = "INSERT INTO [tTransactionType] " & _
                                   "([TransactionTypeID], [TransactionTypeDescription], [TransactionTypeIsActive], [TransactionTypeOrder]) " & _
                                   "VALUES (@TransactionTypeID, @TransactionTypeDescription, @TransactionTypeIsActive, @TransactionTypeOrder)"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' The caller's key is sent unchanged, Guid.Empty included; nothing here
                    ' rejects it.
                    scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.UniqueIdentifier).Value = guidTransactionTypeID
                    scCommand.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                    scCommand.Parameters.Add("@TransactionTypeIsActive", SqlDbType.Bit).Value = blnTransactionTypeIsActive
                    If Not intTransactionTypeOrder.HasValue Then
                        scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = intTransactionTypeOrder
                    End If

                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch excp As System.Threading.ThreadAbortException
            Throw
        Catch excp As Exception
            Throw New ApplicationException("clstTransactionType.Insert: Error inserting record to table ""tTransactionType"": " & excp.Message, excp)
        End Try
    End Sub


    ''' <summary>
    ''' Runs on a connection the caller owns, which must already be open because nothing here opens
    ''' or closes it. On a closed connection, ExecuteNonQuery throws InvalidOperationException,
    ''' which is wrapped like any other error, and the connection stays open for the caller's next
    ''' command.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                  ByVal strTransactionTypeDescription As String, _
                                  ByVal blnTransactionTypeIsActive As Boolean, _
                                  ByVal intTransactionTypeOrder As Nullable(Of Int32)) As System.Guid
        Try

            Dim strSQL As String = "INSERT INTO [tTransactionType] " & _
                                   "([TransactionTypeID], [TransactionTypeDescription], [TransactionTypeIsActive], [TransactionTypeOrder]) " & _
                                   "VALUES (@TransactionTypeID, @TransactionTypeDescription, @TransactionTypeIsActive, @TransactionTypeOrder)"

            Dim guidTransactionTypeID As System.Guid = System.Guid.NewGuid

            ' Only the command is disposed; the caller's connection outlives this Using block.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.UniqueIdentifier).Value = guidTransactionTypeID
                scCommand.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                scCommand.Parameters.Add("@TransactionTypeIsActive", SqlDbType.Bit).Value = blnTransactionTypeIsActive
                If Not intTransactionTypeOrder.HasValue Then
                    scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = intTransactionTypeOrder
                End If

                scCommand.ExecuteNonQuery()

            End Using

            Return guidTransactionTypeID

        Catch excp As System.Threading.ThreadAbortException
            Throw
        Catch excp As Exception
            Throw New ApplicationException("clstTransactionType.Insert: Error inserting record to table ""tTransactionType"": " & excp.Message, excp)
        End Try
    End Function

    ''' <summary>
    ''' Caller-connection variant with a caller-chosen key; the connection must already be open, and
    ''' it is left open afterwards.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal guidTransactionTypeID As System.Guid, _
                             ByVal strTransactionTypeDescription As String, _
                             ByVal blnTransactionTypeIsActive As Boolean, _
                             ByVal intTransactionTypeOrder As Nullable(Of Int32))
        Try

            Dim strSQL As String = "INSERT INTO [tTransactionType] " & _
                                   "([TransactionTypeID], [TransactionTypeDescription], [TransactionTypeIsActive], [TransactionTypeOrder]) " & _
                                   "VALUES (@TransactionTypeID, @TransactionTypeDescription, @TransactionTypeIsActive, @TransactionTypeOrder)"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.UniqueIdentifier).Value = guidTransactionTypeID
                scCommand.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                scCommand.Parameters.Add("@TransactionTypeIsActive", SqlDbType.Bit).Value = blnTransactionTypeIsActive
                If Not intTransactionTypeOrder.HasValue Then
                    scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = intTransactionTypeOrder
                End If

                scCommand.ExecuteNonQuery()

            End Using

        Catch excp As System.Threading.ThreadAbortException
            Throw
        Catch excp As Exception
            Throw New ApplicationException("clstTransactionType.Insert: Error inserting record to table ""tTransactionType"": " & excp.Message, excp)
        End Try
    End Sub


    ''' <summary>
    ''' Enlists the insert in stTransaction so that it commits or rolls back together with the
    ''' caller's other statements. stTransaction must belong to scConnection, and the commit or
    ''' rollback is left to the caller.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                  ByVal stTransaction As SqlClient.SqlTransaction, _
                                  ByVal strTransactionTypeDescription As String, _
                                  ByVal blnTransactionTypeIsActive As Boolean, _
                                  ByVal intTransactionTypeOrder As Nullable(Of Int32)) As System.Guid
        Try

            Dim strSQL As String = "INSERT INTO [tTransactionType] " & _
                                   "([TransactionTypeID], [TransactionTypeDescription], [TransactionTypeIsActive], [TransactionTypeOrder]) " & _
                                   "VALUES (@TransactionTypeID, @TransactionTypeDescription, @TransactionTypeIsActive, @TransactionTypeOrder)"

            Dim guidTransactionTypeID As System.Guid = System.Guid.NewGuid

            ' Passing the transaction to the constructor is required: on a connection with a
            ' pending local transaction, SqlClient throws InvalidOperationException for a command
            ' that has no transaction set.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.UniqueIdentifier).Value = guidTransactionTypeID
                scCommand.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                scCommand.Parameters.Add("@TransactionTypeIsActive", SqlDbType.Bit).Value = blnTransactionTypeIsActive
                If Not intTransactionTypeOrder.HasValue Then
                    scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = intTransactionTypeOrder
                End If

                scCommand.ExecuteNonQuery()

            End Using

            ' A failure here does not roll back the transaction; the caller decides what to do
            ' after catching the ApplicationException.
            Return guidTransactionTypeID

        Catch excp As System.Threading.ThreadAbortException
            Throw
        Catch excp As Exception
            Throw New ApplicationException("clstTransactionType.Insert: Error inserting record to table ""tTransactionType"": " & excp.Message, excp)
        End Try
    End Function

    ''' <summary>
    ''' Transactional insert with a caller-chosen key, for use when the key must be known before the
    ''' statement runs inside the caller's transaction.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As SqlClient.SqlTransaction, _
                             ByVal guidTransactionTypeID As System.Guid, _
                             ByVal strTransactionTypeDescription As String, _
                             ByVal blnTransactionTypeIsActive As Boolean, _
                             ByVal intTransactionTypeOrder As Nullable(Of Int32))
        Try

            Dim strSQL As String = "INSERT INTO [tTransactionType] " & _
                                   "([TransactionTypeID], [TransactionTypeDescription], [TransactionTypeIsActive], [TransactionTypeOrder]) " & _
                                   "VALUES (@TransactionTypeID, @TransactionTypeDescription, @TransactionTypeIsActive, @TransactionTypeOrder)"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.UniqueIdentifier).Value = guidTransactionTypeID
                scCommand.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                scCommand.Parameters.Add("@TransactionTypeIsActive", SqlDbType.Bit).Value = blnTransactionTypeIsActive
                If Not intTransactionTypeOrder.HasValue Then
                    scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = intTransactionTypeOrder
                End If

                scCommand.ExecuteNonQuery()

            End Using

        Catch excp As System.Threading.ThreadAbortException
            Throw
        Catch excp As Exception
            Throw New ApplicationException("clstTransactionType.Insert: Error inserting record to table ""tTransactionType"": " & excp.Message, excp)
        End Try
    End Sub

#End Region

#Region " Update Methods "

    ''' <summary>
    ''' Overwrites description, active flag and order together for the row with this key, on its own
    ''' connection. An unknown key matches no rows and is not an error: the affected-row count is
    ''' discarded, so the call returns normally.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidTransactionTypeID As System.Guid, _
                             ByVal strTransactionTypeDescription As String, _
                             ByVal blnTransactionTypeIsActive As Boolean, _
                             ByVal intTransactionTypeOrder As Nullable(Of Int32))
        Try

            ' TransactionTypeID appears only in the WHERE clause, so an update never changes the
            ' key itself.
            Dim strSQL As String = "UPDATE [tTransactionType] SET " & _
                                   "[TransactionTypeDescription] = @TransactionTypeDescription, [TransactionTypeIsActive] = @TransactionTypeIsActive, [TransactionTypeOrder] = @TransactionTypeOrder " & _
                                   "WHERE [TransactionTypeID] = @TransactionTypeID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.UniqueIdentifier).Value = guidTransactionTypeID
                    scCommand.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                    scCommand.Parameters.Add("@TransactionTypeIsActive", SqlDbType.Bit).Value = blnTransactionTypeIsActive
                    ' Passing no order sets the stored value to NULL rather than leaving it
                    ' unchanged. To change other columns without touching TransactionTypeOrder,
                    ' use a ParamArray overload.
                    If Not intTransactionTypeOrder.HasValue Then
                        scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = intTransactionTypeOrder
                    End If


                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch excp As System.Threading.ThreadAbortException
            Throw
        Catch excp As Exception
            Throw New ApplicationException("clstTransactionType.Update: Error updating record in table ""tTransactionType"": " & excp.Message, excp)
        End Try
    End Sub

    ''' <summary>
    ''' Partial update that sets only the columns named by aspParams and leaves the rest as stored.
    ''' Each parameter name must be the column name with a leading '@', because the same name
    ''' supplies both the column and the placeholder.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidTransactionTypeID As System.Guid, _
                             ByVal ParamArray aspParams As SqlClient.SqlParameter())
        Try

            ' Collects one assignment per parameter, in the order the caller passed them.
            Dim astrSQL As New List(Of String)
            For Each spCur As SqlClient.SqlParameter In aspParams
                ' This guard throws inside Try, so the caller receives it wrapped by the general
                ' Catch: the Update prefix goes in front of this message, and the guard's
                ' exception becomes the InnerException.
                If Not spCur.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCur.ParameterName)
                End If
                ' For example, a parameter named '@TransactionTypeOrder' yields
                ' '[TransactionTypeOrder] = @TransactionTypeOrder', and two parameters are joined
                ' as '[A] = @A, [B] = @B'. TrimStart removes every leading '@', not just the first
                ' one.
                astrSQL.Add("[" & spCur.ParameterName.TrimStart("@"c) & "] = " & spCur.ParameterName)
            Next spCur

            ' With an empty aspParams, nothing follows SET, so the server rejects the statement
            ' and the call fails with the wrapped ApplicationException.
            Dim strSQL As String = "UPDATE [tTransactionType] SET " & _
                                    String.Join(", ", astrSQL.ToArray) & " " & _
                                    "WHERE [TransactionTypeID] = @TransactionTypeID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' The key parameter is added separately for the WHERE clause. A parameter
                    ' named '@TransactionTypeID' in aspParams would also land in the SET list and
                    ' add that name to the collection a second time.
                    scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.UniqueIdentifier).Value = guidTransactionTypeID
                    ' AddRange attaches the caller's own SqlParameter objects, so each must
                    ' already carry its type and value. For example, SqlDbType.Int with
                    ' DBNull.Value clears the order.
                    scCommand.Parameters.AddRange(aspParams)

                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch excp As System.Threading.ThreadAbortException
            Throw
        Catch excp As Exception
            Throw New ApplicationException("clstTransactionType.Update: Error updating record in table ""tTransactionType"": " & excp.Message, excp)
        End Try
    End Sub


    ''' <summary>
    ''' Full update on a connection the caller owns; it must already be open, and it is left open
    ''' afterwards.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal guidTransactionTypeID As System.Guid, _
                             ByVal strTransactionTypeDescription As String, _
                             ByVal blnTransactionTypeIsActive As Boolean, _
                             ByVal intTransactionTypeOrder As Nullable(Of Int32))
        Try

            Dim strSQL As String = "UPDATE [tTransactionType] SET " & _
                                   "[TransactionTypeDescription] = @TransactionTypeDescription, [TransactionTypeIsActive] = @TransactionTypeIsActive, [TransactionTypeOrder] = @TransactionTypeOrder " & _
                                   "WHERE [TransactionTypeID] = @TransactionTypeID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.UniqueIdentifier).Value = guidTransactionTypeID
                scCommand.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                scCommand.Parameters.Add("@TransactionTypeIsActive", SqlDbType.Bit).Value = blnTransactionTypeIsActive
                If Not intTransactionTypeOrder.HasValue Then
                    scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = intTransactionTypeOrder
                End If


                scCommand.ExecuteNonQuery()

            End Using

        Catch excp As System.Threading.ThreadAbortException
            Throw
        Catch excp As Exception
            Throw New ApplicationException("clstTransactionType.Update: Error updating record in table ""tTransactionType"": " & excp.Message, excp)
        End Try
    End Sub

    ''' <summary>
    ''' Partial update on a connection the caller has opened. The SET list is built from aspParams
    ''' exactly as in the overload that opens its own connection.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal guidTransactionTypeID As System.Guid, _
                             ByVal ParamArray aspParams As SqlClient.SqlParameter())
        Try

            Dim astrSQL As New List(Of String)
            For Each spCur As SqlClient.SqlParameter In aspParams
                If Not spCur.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCur.ParameterName)
                End If
                ' The parameter's name alone decides which column is assigned.
                astrSQL.Add("[" & spCur.ParameterName.TrimStart("@"c) & "] = " & spCur.ParameterName)
            Next spCur

            Dim strSQL As String = "UPDATE [tTransactionType] SET " & _
                                    String.Join(", ", astrSQL.ToArray) & " " & _
                                    "WHERE [TransactionTypeID] = @TransactionTypeID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.UniqueIdentifier).Value = guidTransactionTypeID
                ' The caller's parameter objects become part of this command's collection
                ' alongside the key.
                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()

            End Using

        Catch excp As System.Threading.ThreadAbortException
            Throw
        Catch excp As Exception
            Throw New ApplicationException("clstTransactionType.Update: Error updating record in table ""tTransactionType"": " & excp.Message, excp)
        End Try
    End Sub


    ''' <summary>
    ''' Full update inside the caller's transaction. stTransaction must belong to scConnection, and
    ''' the change is undone if the caller rolls back.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As SqlClient.SqlTransaction, _
                             ByVal guidTransactionTypeID As System.Guid, _
                             ByVal strTransactionTypeDescription As String, _
                             ByVal blnTransactionTypeIsActive As Boolean, _
                             ByVal intTransactionTypeOrder As Nullable(Of Int32))
        Try

            Dim strSQL As String = "UPDATE [tTransactionType] SET " & _
                                   "[TransactionTypeDescription] = @TransactionTypeDescription, [TransactionTypeIsActive] = @TransactionTypeIsActive, [TransactionTypeOrder] = @TransactionTypeOrder " & _
                                   "WHERE [TransactionTypeID] = @TransactionTypeID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.UniqueIdentifier).Value = guidTransactionTypeID
                scCommand.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                scCommand.Parameters.Add("@TransactionTypeIsActive", SqlDbType.Bit).Value = blnTransactionTypeIsActive
                If Not intTransactionTypeOrder.HasValue Then
                    scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TransactionTypeOrder", SqlDbType.Int).Value = intTransactionTypeOrder
                End If


                scCommand.ExecuteNonQuery()

            End Using

        Catch excp As System.Threading.ThreadAbortException
            Throw
        Catch excp As Exception
            Throw New ApplicationException("clstTransactionType.Update: Error updating record in table ""tTransactionType"": " & excp.Message, excp)
        End Try
    End Sub

    ''' <summary>
    ''' Partial update inside the caller's transaction: it combines the SET list built from
    ''' parameter names with enlistment in stTransaction, and commit or rollback stays with the
    ''' caller.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As SqlClient.SqlTransaction, _
                             ByVal guidTransactionTypeID As System.Guid, _
                             ByVal ParamArray aspParams As SqlClient.SqlParameter())
        Try

            Dim astrSQL As New List(Of String)
            For Each spCur As SqlClient.SqlParameter In aspParams
                If Not spCur.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCur.ParameterName)
                End If
                astrSQL.Add("[" & spCur.ParameterName.TrimStart("@"c) & "] = " & spCur.ParameterName)
            Next spCur

            ' Same composition as the other partial updates: columns come from the parameter
            ' names, and the key is used only in WHERE.
            Dim strSQL As String = "UPDATE [tTransactionType] SET " & _
                                    String.Join(", ", astrSQL.ToArray) & " " & _
                                    "WHERE [TransactionTypeID] = @TransactionTypeID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.UniqueIdentifier).Value = guidTransactionTypeID
                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()

            End Using

        Catch excp As System.Threading.ThreadAbortException
            Throw
        Catch excp As Exception
            Throw New ApplicationException("clstTransactionType.Update: Error updating record in table ""tTransactionType"": " & excp.Message, excp)
        End Try
    End Sub

#End Region

#Region " GetDataRow Methods "

    ''' <summary>
    ''' Returns the first row of an unfiltered select over the whole table as a typed row, or
    ''' Nothing when the table is empty. The query has no WHERE or ORDER BY, so with several rows
    ''' the server decides which one comes first.
    ''' </summary>
    Friend Shared Function GetDataRow() As clsDrtTransactionType
        ' Starts as Nothing, so an empty result returns Nothing instead of failing.
        Dim drCurrent As clsDrtTransactionType = Nothing
        Try

            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeIsActive], [TransactionTypeOrder] " & _
                                    "FROM [tTransactionType]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' The DirectCast below relies on this table creating its rows as
                        ' clsDrtTransactionType. Fill loads every row of tTransactionType even
                        ' though at most one is returned.
                        Using dtCurrent As New clsDttTransactionType()

                            sdaAdapter.Fill(dtCurrent)

                            ' The row count is checked first because Rows(0) on an empty table
                            ' would throw.
                            If dtCurrent.Rows.Count > 0 Then
                                drCurrent = DirectCast(dtCurrent.Rows(0), clsDrtTransactionType)
                            End If

                        End Using

                    End Using

                End Using

                scConnection.Close()

            End Using

            Return drCurrent

        Catch excp As System.Threading.ThreadAbortException
            Throw
        Catch excp As Exception
            Throw New ApplicationException("clstTransactionType.GetDataRow: Error retrieving data from table ""tTransactionType"": " & excp.Message, excp)
        End Try
    End Function

#End Region

#Region " GetDataSet and GetID Methods "

    ''' <summary>
    ''' Returns the transaction types whose active flag equals blnTransactionTypeIsActive, with
    ''' every column of tTransactionType, in TransactionTypeOrder.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal blnTransactionTypeIsActive As Boolean) As DataSet
        ' When no rows match, the DataSet is still returned, holding an empty tTransactionType
        ' table.
        Dim dsCurrent As New DataSet
        Try

            ' SQL Server sorts NULL ahead of every value in ascending order, so rows without a
            ' TransactionTypeOrder come first. Rows with equal order values have no fixed order
            ' relative to each other.
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeIsActive], [TransactionTypeOrder] " & _
                                    "FROM [tTransactionType] WHERE [TransactionTypeIsActive] = @TransactionTypeIsActive ORDER BY [TransactionTypeOrder]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' Only one flag value is selected per call, so getting active and inactive
                    ' rows together takes two calls.
                    scCommand.Parameters.Add("@TransactionTypeIsActive", SqlDbType.Bit).Value = blnTransactionTypeIsActive

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' The DataTable is named tTransactionType inside the DataSet, so callers
                        ' can reach it by that name as well as by index.
                        sdaAdapter.Fill(dsCurrent, "tTransactionType")

                    End Using

                End Using

                scConnection.Close()

            End Using

            Return dsCurrent

        Catch excp As System.Threading.ThreadAbortException
            Throw
        Catch excp As Exception
            Throw New ApplicationException("clstTransactionType.GetDataSet: Error retrieving data from table ""tTransactionType"": " & excp.Message, excp)
        End Try
    End Function

    ''' <summary>
    ''' Returns the id of the transaction type described as strTransactionTypeDescription (for
    ''' example "Start Shift"), or Guid.Empty when there is none.
    ''' </summary>
    Friend Shared Function GetID(ByVal strTransactionTypeDescription As String) As System.Guid
        ' Guid.Empty is the fallback, kept when the query yields no row or a NULL.
        Dim guidTransactionTypeID As System.Guid = System.Guid.Empty
        Try

            ' TOP (1) has no ORDER BY, so if several rows share the description, the server
            ' decides which key is returned. The equality test uses the column's collation, so
            ' whether case matters depends on the database.
            Dim strSQL As String = "SELECT TOP (1) [TransactionTypeID] FROM [tTransactionType] " & _
                                    "WHERE [TransactionTypeDescription] = @TransactionTypeDescription"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription

                    ' ExecuteScalar returns Nothing when no row matches and DBNull.Value when the
                    ' column holds NULL; both cases leave the result at Guid.Empty.
                    Dim objValue As Object = scCommand.ExecuteScalar()
                    If objValue IsNot Nothing AndAlso objValue IsNot DBNull.Value Then
                        ' CType unboxes the uniqueidentifier value, which SqlClient returns as
                        ' System.Guid.
                        guidTransactionTypeID = CType(objValue, System.Guid)
                    End If

                End Using

                scConnection.Close()

            End Using

            Return guidTransactionTypeID

        Catch excp As System.Threading.ThreadAbortException
            Throw
        Catch excp As Exception
            Throw New ApplicationException("clstTransactionType.GetID: Error retrieving data from table ""tTransactionType"": " & excp.Message, excp)
        End Try
    End Function

#End Region

End Class
