Partial Friend NotInheritable Class clstConfiguration


#Region " Insert methods "

    ''' <summary>
    ''' Inserts a record into the "tConfiguration" table in the database, using a new connection.
    ''' </summary>
    ''' <param name="strConfigurationKey">Field: [ConfigurationKey]</param>
    ''' <param name="strConfigurationValue">Field: [ConfigurationValue]</param>
    ''' <param name="strConfigurationDescription">Field: [ConfigurationDescription]</param>
    ''' <returns>Primary key: [ConfigurationID]</returns>
    Friend Shared Function Insert(ByVal strConfigurationKey As String, ByVal strConfigurationValue As String, ByVal strConfigurationDescription As String) As System.Guid
        ' Each call inserts exactly one row under a freshly created key and returns that key. The
        ' method opens and closes its own connection, so it cannot take part in a caller's
        ' transaction.
        Try
            Dim strSQL As String = "INSERT INTO [tConfiguration] ([ConfigurationID], [ConfigurationKey], [ConfigurationValue], [ConfigurationDescription]) VALUES (@ConfigurationID, @ConfigurationKey, @ConfigurationValue, @ConfigurationDescription)"
            ' The key is created on the client so the same value can be bound and returned without
            ' a second query. If the insert fails, the exception leaves before the return, so no
            ' ID is handed out for a row that was not written.
            Dim guidConfigurationID As Guid = Guid.NewGuid

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ConfigurationID", SqlDbType.UniqueIdentifier).Value = guidConfigurationID
                    scCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                    scCommand.Parameters.Add("@ConfigurationValue", SqlDbType.NVarChar).Value = strConfigurationValue
                    ' SqlClient treats a parameter whose Value is Nothing as not supplied, and the
                    ' command then fails. A missing description is therefore sent as DBNull and
                    ' stored as SQL NULL. Key and value are bound exactly as given.
                    If strConfigurationDescription Is Nothing Then
                        scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = strConfigurationDescription
                    End If

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

            Return guidConfigurationID

        Catch ex As Threading.ThreadAbortException
            ' A thread abort is passed on unchanged rather than wrapped, so callers still see it
            ' as an abort.
            Throw

        Catch ex As Exception
            ' Every other failure, including SQL errors, is wrapped with the method and table
            ' name, and the original is kept as InnerException.
            Throw New ApplicationException("clstConfiguration.Insert: Error inserting record to table ""tConfiguration"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts a record into the "tConfiguration" table in the database, using a new connection.
    ''' </summary>
    ''' <param name="guidConfigurationID">Primary key and field: [ConfigurationID]</param>
    ''' <param name="strConfigurationKey">Field: [ConfigurationKey]</param>
    ''' <param name="strConfigurationValue">Field: [ConfigurationValue]</param>
    ''' <param name="strConfigurationDescription">Field: [ConfigurationDescription]</param>
    Friend Shared Sub Insert(ByVal guidConfigurationID As System.Guid, ByVal strConfigurationKey As String, ByVal strConfigurationValue As String, ByVal strConfigurationDescription As String)
        ' The caller supplies the key. If it is already in use and the column is unique, the
        ' database rejects the insert and the error comes back as an ApplicationException.
        Try
            Dim strSQL As String = "INSERT INTO [tConfiguration] ([ConfigurationID], [ConfigurationKey], [ConfigurationValue], [ConfigurationDescription]) VALUES (@ConfigurationID, @ConfigurationKey, @ConfigurationValue, @ConfigurationDescription)"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ConfigurationID", SqlDbType.UniqueIdentifier).Value = guidConfigurationID
                    scCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                    scCommand.Parameters.Add("@ConfigurationValue", SqlDbType.NVarChar).Value = strConfigurationValue
                    If strConfigurationDescription Is Nothing Then
                        scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = strConfigurationDescription
                    End If

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clstConfiguration.Insert: Error inserting record to table ""tConfiguration"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a record into the "tConfiguration" table in the database, using the open connection scConnection.
    ''' </summary>
    ''' <param name="scConnection">An open instance of SqlClient.SqlConnection</param>
    ''' <param name="strConfigurationKey">Field: [ConfigurationKey]</param>
    ''' <param name="strConfigurationValue">Field: [ConfigurationValue]</param>
    ''' <param name="strConfigurationDescription">Field: [ConfigurationDescription]</param>
    ''' <returns>Primary key: [ConfigurationID]</returns>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal strConfigurationKey As String, ByVal strConfigurationValue As String, ByVal strConfigurationDescription As String) As System.Guid
        ' This uses the caller's connection, which must already be open. The connection is neither
        ' opened nor closed here, so its lifetime stays with the caller. If that connection has a
        ' pending local transaction, SqlClient refuses a command without it; use the transaction
        ' overload instead.
        Try
            Dim strSQL As String = "INSERT INTO [tConfiguration] ([ConfigurationID], [ConfigurationKey], [ConfigurationValue], [ConfigurationDescription]) VALUES (@ConfigurationID, @ConfigurationKey, @ConfigurationValue, @ConfigurationDescription)"
            Dim guidConfigurationID As Guid = Guid.NewGuid

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@ConfigurationID", SqlDbType.UniqueIdentifier).Value = guidConfigurationID
                scCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                scCommand.Parameters.Add("@ConfigurationValue", SqlDbType.NVarChar).Value = strConfigurationValue
                If strConfigurationDescription Is Nothing Then
                    scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = strConfigurationDescription
                End If

                scCommand.ExecuteNonQuery()
            End Using

            Return guidConfigurationID

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clstConfiguration.Insert: Error inserting record to table ""tConfiguration"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts a record into the "tConfiguration" table in the database, using the open connection scConnection.
    ''' </summary>
    ''' <param name="scConnection">An open instance of SqlClient.SqlConnection</param>
    ''' <param name="guidConfigurationID">Primary key and field: [ConfigurationID]</param>
    ''' <param name="strConfigurationKey">Field: [ConfigurationKey]</param>
    ''' <param name="strConfigurationValue">Field: [ConfigurationValue]</param>
    ''' <param name="strConfigurationDescription">Field: [ConfigurationDescription]</param>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal guidConfigurationID As System.Guid, ByVal strConfigurationKey As String, ByVal strConfigurationValue As String, ByVal strConfigurationDescription As String)
        ' This combines a caller-supplied key with the caller's open connection. The same rules
        ' apply: the connection must be open and is left open, and the key must not already be in
        ' use.
        Try
            Dim strSQL As String = "INSERT INTO [tConfiguration] ([ConfigurationID], [ConfigurationKey], [ConfigurationValue], [ConfigurationDescription]) VALUES (@ConfigurationID, @ConfigurationKey, @ConfigurationValue, @ConfigurationDescription)"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@ConfigurationID", SqlDbType.UniqueIdentifier).Value = guidConfigurationID
                scCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                scCommand.Parameters.Add("@ConfigurationValue", SqlDbType.NVarChar).Value = strConfigurationValue
                If strConfigurationDescription Is Nothing Then
                    scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = strConfigurationDescription
                End If

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clstConfiguration.Insert: Error inserting record to table ""tConfiguration"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a record into the "tConfiguration" table in the database, using the open connection scConnection and the SqlClient.SqlTransaction stTransaction.
    ''' </summary>
    ''' <param name="scConnection">An open instance of SqlClient.SqlConnection</param>
    ''' <param name="stTransaction">A database transaction in which the command will run.</param>
    ''' <param name="strConfigurationKey">Field: [ConfigurationKey]</param>
    ''' <param name="strConfigurationValue">Field: [ConfigurationValue]</param>
    ''' <param name="strConfigurationDescription">Field: [ConfigurationDescription]</param>
    ''' <returns>Primary key: [ConfigurationID]</returns>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal strConfigurationKey As String, ByVal strConfigurationValue As String, ByVal strConfigurationDescription As String) As System.Guid
        ' The transaction must belong to scConnection. Commit and rollback are left to the caller.
        ' After a rollback, the returned ID refers to a row that no longer exists.
        Try
            Dim strSQL As String = "INSERT INTO [tConfiguration] ([ConfigurationID], [ConfigurationKey], [ConfigurationValue], [ConfigurationDescription]) VALUES (@ConfigurationID, @ConfigurationKey, @ConfigurationValue, @ConfigurationDescription)"
            Dim guidConfigurationID As Guid = Guid.NewGuid

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ConfigurationID", SqlDbType.UniqueIdentifier).Value = guidConfigurationID
                scCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                scCommand.Parameters.Add("@ConfigurationValue", SqlDbType.NVarChar).Value = strConfigurationValue
                If strConfigurationDescription Is Nothing Then
                    scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = strConfigurationDescription
                End If

                scCommand.ExecuteNonQuery()
            End Using

            Return guidConfigurationID

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clstConfiguration.Insert: Error inserting record to table ""tConfiguration"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts a record into the "tConfiguration" table in the database, using the open connection scConnection and the SqlClient.SqlTransaction stTransaction.
    ''' </summary>
    ''' <param name="scConnection">An open instance of SqlClient.SqlConnection</param>
    ''' <param name="stTransaction">A database transaction in which the command will run.</param>
    ''' <param name="guidConfigurationID">Primary key and field: [ConfigurationID]</param>
    ''' <param name="strConfigurationKey">Field: [ConfigurationKey]</param>
    ''' <param name="strConfigurationValue">Field: [ConfigurationValue]</param>
    ''' <param name="strConfigurationDescription">Field: [ConfigurationDescription]</param>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidConfigurationID As System.Guid, ByVal strConfigurationKey As String, ByVal strConfigurationValue As String, ByVal strConfigurationDescription As String)
        ' This combines a caller-supplied key, the caller's open connection and its transaction.
        ' The transaction must belong to scConnection, and the row becomes permanent only when the
        ' caller commits.
        Try
            Dim strSQL As String = "INSERT INTO [tConfiguration] ([ConfigurationID], [ConfigurationKey], [ConfigurationValue], [ConfigurationDescription]) VALUES (@ConfigurationID, @ConfigurationKey, @ConfigurationValue, @ConfigurationDescription)"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ConfigurationID", SqlDbType.UniqueIdentifier).Value = guidConfigurationID
                scCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                scCommand.Parameters.Add("@ConfigurationValue", SqlDbType.NVarChar).Value = strConfigurationValue
                If strConfigurationDescription Is Nothing Then
                    scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = strConfigurationDescription
                End If

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clstConfiguration.Insert: Error inserting record to table ""tConfiguration"": " & ex.Message, ex)
        End Try
    End Sub


#End Region


#Region " Update methods "

    ''' <summary>
    ''' Updates a record in the "tConfiguration" table in the database, using a new connection.
    ''' </summary>
    ''' <param name="guidConfigurationID">Field: [ConfigurationID]</param>
    ''' <param name="strConfigurationKey">Field: [ConfigurationKey]</param>
    ''' <param name="strConfigurationValue">Field: [ConfigurationValue]</param>
    ''' <param name="strConfigurationDescription">Field: [ConfigurationDescription]</param>
    Friend Shared Sub Update(ByVal guidConfigurationID As System.Guid, ByVal strConfigurationKey As String, ByVal strConfigurationValue As String, ByVal strConfigurationDescription As String)
        ' All three columns are overwritten, and a description of Nothing clears the column to
        ' NULL. An ID with no matching row changes nothing and raises no error, because the
        ' affected-row count is ignored.
        Try
            Dim strSQL As String = "UPDATE [tConfiguration] SET [ConfigurationKey] = @ConfigurationKey, [ConfigurationValue] = @ConfigurationValue, [ConfigurationDescription] = @ConfigurationDescription WHERE [ConfigurationID] = @ConfigurationID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ConfigurationID", SqlDbType.UniqueIdentifier).Value = guidConfigurationID
                    scCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                    scCommand.Parameters.Add("@ConfigurationValue", SqlDbType.NVarChar).Value = strConfigurationValue
                    If strConfigurationDescription Is Nothing Then
                        scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = strConfigurationDescription
                    End If

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clstConfiguration.Update: Error updating record in table ""tConfiguration"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the "tConfiguration" table in the database, using a new connection and the SqClient.SqlParameter(s) provided.
    ''' </summary>
    ''' <param name="guidConfigurationID">Primary key and field: [ConfigurationID]</param>
    ''' <param name="aspParams">One or more SqlClient.SqlParameters (field names and values) which will be updated.</param>
    Friend Shared Sub Update(ByVal guidConfigurationID As System.Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Dim aList As New List(Of String)
        Try
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' A name without a leading '@' is rejected before any SQL is built or run, so
                ' nothing is written.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Each parameter name becomes a column name in the SQL text, so it must match a
                ' column of tConfiguration exactly. For example, "@ConfigurationValue" becomes
                ' "[ConfigurationValue] = @ConfigurationValue".
                aList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With an empty parameter list the SET clause has no assignments and SQL Server
            ' rejects the statement. That error arrives here as an ApplicationException.
            Dim strSQL As String = "UPDATE [tConfiguration] SET " & String.Join(", ", aList.ToArray) & " WHERE [ConfigurationID] = @ConfigurationID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ConfigurationID", SqlDbType.UniqueIdentifier).Value = guidConfigurationID
                    ' SqlClient keeps each SqlParameter attached to this command's collection
                    ' after the call, so the same instances cannot be passed to a later call. None
                    ' of them may be named @ConfigurationID, because that name is already bound to
                    ' the key.
                    scCommand.Parameters.AddRange(aspParams)

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clstConfiguration.Update: Error updating record in table ""tConfiguration"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the "tConfiguration" table in the database, using the open connection scConnection.
    ''' </summary>
    ''' <param name="scConnection">An open instance of SqlClient.SqlConnection</param>
    ''' <param name="guidConfigurationID">Field: [ConfigurationID]</param>
    ''' <param name="strConfigurationKey">Field: [ConfigurationKey]</param>
    ''' <param name="strConfigurationValue">Field: [ConfigurationValue]</param>
    ''' <param name="strConfigurationDescription">Field: [ConfigurationDescription]</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidConfigurationID As System.Guid, ByVal strConfigurationKey As String, ByVal strConfigurationValue As String, ByVal strConfigurationDescription As String)
        ' This uses the caller's open connection and leaves it open. Like the other full update,
        ' it overwrites all three columns and ignores a missing ID.
        Try
            Dim strSQL As String = "UPDATE [tConfiguration] SET [ConfigurationKey] = @ConfigurationKey, [ConfigurationValue] = @ConfigurationValue, [ConfigurationDescription] = @ConfigurationDescription WHERE [ConfigurationID] = @ConfigurationID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@ConfigurationID", SqlDbType.UniqueIdentifier).Value = guidConfigurationID
                scCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                scCommand.Parameters.Add("@ConfigurationValue", SqlDbType.NVarChar).Value = strConfigurationValue
                If strConfigurationDescription Is Nothing Then
                    scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = strConfigurationDescription
                End If

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clstConfiguration.Update: Error updating record in table ""tConfiguration"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the "tConfiguration" table in the database, using the open connection scConnection and the SqClient.SqlParameter(s) provided.
    ''' </summary>
    ''' <param name="scConnection">An open instance of SqlClient.SqlConnection</param>
    ''' <param name="guidConfigurationID">Primary key and field: [ConfigurationID]</param>
    ''' <param name="aspParams">One or more SqlClient.SqlParameters (field names and values) which will be updated.</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidConfigurationID As System.Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' This follows the same SET-building rules as the new-connection overload, but runs on the
        ' caller's open connection and leaves it open.
        Dim aList As New List(Of String)
        Try
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            Dim strSQL As String = "UPDATE [tConfiguration] SET " & String.Join(", ", aList.ToArray) & " WHERE [ConfigurationID] = @ConfigurationID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@ConfigurationID", SqlDbType.UniqueIdentifier).Value = guidConfigurationID
                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clstConfiguration.Update: Error updating record in table ""tConfiguration"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the "tConfiguration" table in the database, using the open connection scConnection and the SqlClient.SqlTransaction stTransaction.
    ''' </summary>
    ''' <param name="scConnection">An open instance of SqlClient.SqlConnection</param>
    ''' <param name="stTransaction">A database transaction in which the command will run.</param>
    ''' <param name="guidConfigurationID">Field: [ConfigurationID]</param>
    ''' <param name="strConfigurationKey">Field: [ConfigurationKey]</param>
    ''' <param name="strConfigurationValue">Field: [ConfigurationValue]</param>
    ''' <param name="strConfigurationDescription">Field: [ConfigurationDescription]</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidConfigurationID As System.Guid, ByVal strConfigurationKey As String, ByVal strConfigurationValue As String, ByVal strConfigurationDescription As String)
        ' The transaction must belong to scConnection. The change is undone if the caller rolls
        ' back.
        Try
            Dim strSQL As String = "UPDATE [tConfiguration] SET [ConfigurationKey] = @ConfigurationKey, [ConfigurationValue] = @ConfigurationValue, [ConfigurationDescription] = @ConfigurationDescription WHERE [ConfigurationID] = @ConfigurationID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ConfigurationID", SqlDbType.UniqueIdentifier).Value = guidConfigurationID
                scCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                scCommand.Parameters.Add("@ConfigurationValue", SqlDbType.NVarChar).Value = strConfigurationValue
                If strConfigurationDescription Is Nothing Then
                    scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ConfigurationDescription", SqlDbType.NVarChar).Value = strConfigurationDescription
                End If

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clstConfiguration.Update: Error updating record in table ""tConfiguration"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the "tConfiguration" table in the database, using the open connection scConnection, the SqClient.SqlParameter(s) provided, and the SqlClient.SqlTransaction stTransaction.
    ''' </summary>
    ''' <param name="scConnection">An open instance of SqlClient.SqlConnection</param>
    ''' <param name="stTransaction">A database transaction in which the command will run.</param>
    ''' <param name="guidConfigurationID">Primary key and field: [ConfigurationID]</param>
    ''' <param name="aspParams">One or more SqlClient.SqlParameters (field names and values) which will be updated.</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidConfigurationID As System.Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' This follows the same SET-building rules, run inside the caller's transaction on its
        ' connection. Parameter names must match columns, and an empty list fails.
        Dim aList As New List(Of String)
        Try
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            ' An empty parameter list fails here just as in the other overloads, and the error is
            ' wrapped as an ApplicationException.
            Dim strSQL As String = "UPDATE [tConfiguration] SET " & String.Join(", ", aList.ToArray) & " WHERE [ConfigurationID] = @ConfigurationID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ConfigurationID", SqlDbType.UniqueIdentifier).Value = guidConfigurationID
                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clstConfiguration.Update: Error updating record in table ""tConfiguration"": " & ex.Message, ex)
        End Try
    End Sub


#End Region


#Region " Select methods "

    ''' <summary>
    ''' Retrieves the first record of the "tConfiguration" table in the database, using a new connection.
    ''' </summary>
    ''' <returns>The first data row, or Nothing if the table is empty.</returns>
    Friend Shared Function GetDataRow() As clsDrtConfiguration
        ' The query has no ORDER BY, so when several rows exist, which one comes first is not
        ' fixed. All rows are loaded even though only the first is kept.
        Dim drtConfiguration As clsDrtConfiguration = Nothing
        Try
            Dim strSQL As String = "SELECT [ConfigurationID], [ConfigurationKey], [ConfigurationValue], [ConfigurationDescription] FROM [tConfiguration]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dttConfiguration As New clsDttConfiguration
                            sdaAdapter.Fill(dttConfiguration)
                            If dttConfiguration.Rows.Count > 0 Then
                                ' This cast only succeeds if clsDttConfiguration creates its rows
                                ' as clsDrtConfiguration. Otherwise the InvalidCastException is
                                ' wrapped below like any other failure.
                                drtConfiguration = CType(CObj(dttConfiguration.Rows(0)), clsDrtConfiguration)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clstConfiguration.GetDataRow: Error retrieving data from table ""tConfiguration"": " & ex.Message, ex)
        End Try

        ' This stays Nothing when the table is empty.
        Return drtConfiguration
    End Function

    ''' <summary>
    ''' Retrieves the first record of the "tConfiguration" table in the database matching the SqClient.SqlParameter(s) provided, using a new connection.
    ''' </summary>
    ''' <param name="aspParams">Zero or more SqlClient.SqlParameters (field names and values) which the record must match.</param>
    ''' <returns>The first matching data row, or Nothing if none matches.</returns>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtConfiguration
        ' Filters come only from the parameter names and values, and every name must carry a
        ' leading '@'.
        Dim drtConfiguration As clsDrtConfiguration = Nothing
        Try
            Dim aList As New List(Of String)
            Dim strSQL As String = "SELECT [ConfigurationID], [ConfigurationKey], [ConfigurationValue], [ConfigurationDescription] FROM [tConfiguration]"
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim strips '@' from both ends, while the update methods use TrimStart. For
                ' example, "@ConfigurationKey" becomes "[ConfigurationKey] = @ConfigurationKey". A
                ' DBNull filter value compares with "=", and under SQL Server's default ANSI_NULLS
                ' that never matches, so it finds no row.
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With zero parameters there is no WHERE clause, and the query behaves like the
            ' parameterless overload. Several parameters are combined with AND. For example, a key
            ' and a value parameter give "WHERE [ConfigurationKey] = @ConfigurationKey AND
            ' [ConfigurationValue] = @ConfigurationValue".
            If aList.Count > 0 Then strSQL = strSQL & " WHERE " & Join(aList.ToArray, " AND ")

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' These parameter objects also stay attached to this command, so they cannot
                    ' be reused in another call.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dttConfiguration As New clsDttConfiguration
                            sdaAdapter.Fill(dttConfiguration)
                            If dttConfiguration.Rows.Count > 0 Then
                                drtConfiguration = CType(CObj(dttConfiguration.Rows(0)), clsDrtConfiguration)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clstConfiguration.GetDataRow: Error retrieving data from table ""tConfiguration"": " & ex.Message, ex)
        End Try

        ' This stays Nothing when no row matches the filters, or when the table is empty and no
        ' filter was given.
        Return drtConfiguration
    End Function


    ''' <summary>
    ''' Returns the ConfigurationValue stored under strConfigurationKey, or Nothing when no row has
    ''' that key. It reads the row through GetDataRow.
    ''' </summary>
    ''' <param name="strConfigurationKey">Field: [ConfigurationKey]</param>
    ''' <returns>The value text, or Nothing.</returns>
    Friend Shared Function GetValue(ByVal strConfigurationKey As String) As String
        Dim drtConfiguration As clsDrtConfiguration = GetDataRow(New SqlClient.SqlParameter("@ConfigurationKey", strConfigurationKey))

        If drtConfiguration Is Nothing Then
            Return Nothing
        End If

        Return CStr(drtConfiguration("ConfigurationValue"))
    End Function


#End Region


End Class
