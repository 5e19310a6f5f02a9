' Wraps the reads and writes of the tMessage table as shared methods. Each one builds a single
' parameterized SQL statement, runs it through SqlClient and rethrows any failure as an
' ApplicationException that carries the method name and keeps the original exception, while a
' thread abort passes through unchanged. Inserts and full or partial updates come in three forms:
' one opens its own connection from g_strConnectionString, one runs on a connection the caller
' owns, and one also enlists in the caller's transaction so several writes commit or roll back
' together. No state is kept between calls; the connection string and any connection or
' transaction the caller passes in are the only things the methods share. Reads either fill a
' DataSet with a "tMessage" table or return the first row of a clstMessage.clsDttMessage table.
Partial Friend NotInheritable Class clstMessage
#Region " Public Methods "

    ''' <summary> 
    ''' Inserts a record into the "tMessage" table. 
    ''' </summary> 
    ''' <param name="strMessageDescription">A System.String value.</param> 
    ''' <param name="guidContactID">A System.Nullable(Of System.Guid) value.</param> 
    ''' <param name="dtMessageDateStart">A System.DateTime value.</param> 
    ''' <param name="dtMessageDateEnd">A System.DateTime value.</param> 
    ''' <param name="blnMessageIsActive">A System.Boolean value.</param> 
    ''' <returns>A System.Guid value.</returns> 
    Friend Shared Function Insert(ByVal strMessageDescription As String, _
                                  ByVal guidContactID As Nullable(Of Guid), _
                                  ByVal dtMessageDateStart As DateTime, _
                                  ByVal dtMessageDateEnd As DateTime, _
                                  ByVal blnMessageIsActive As Boolean) As Guid 

        ' The key is made here on the client, before the INSERT, so the caller learns it without
        ' reading it back. It is returned only after ExecuteNonQuery succeeds, because any failure
        ' leaves through the Throw in the Catch.
        Dim ReturnValue As Guid 
        Try 
            ' MessageID is listed among the inserted columns, so the stored key is always the
            ' value this method supplies, whatever default the table may define.
            Dim _SqlStatement As String = "INSERT INTO [tMessage] ([MessageID], [MessageDescription], [ContactID], [MessageDateStart], [MessageDateEnd], [MessageIsActive]) VALUES (@MessageID, @MessageDescription, @ContactID, @MessageDateStart, @MessageDateEnd, @MessageIsActive)"
            ReturnValue = Guid.NewGuid

            ' This overload owns its connection. It is opened from the shared connection string
            ' and disposed at End Using even when ExecuteNonQuery throws, so nothing is left open
            ' on the failure path.
            Using _SqlConnection As New SqlClient.SqlConnection(g_strConnectionString) 
                _SqlConnection.Open() 

                Using _SqlCommand As New SqlClient.SqlCommand(_SqlStatement, _SqlConnection) 
                    _SqlCommand.Parameters.Add("@MessageID", SqlDbType.UniqueIdentifier).Value = ReturnValue
                    ' No size is given, so SqlClient sizes the parameter from the string itself. A
                    ' Nothing description is not mapped to DBNull the way a missing ContactID is
                    ' below.
                    _SqlCommand.Parameters.Add("@MessageDescription", SqlDbType.NVarChar).Value = strMessageDescription
                    ' An empty Nullable has to become DBNull.Value to store SQL NULL. In the Else
                    ' branch a Nullable that holds a value boxes to a plain Guid.
                    If Not guidContactID.HasValue Then 
                        _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    End If 
                    ' Because the type is SqlDbType.DateTime, a value outside SQL Server's
                    ' datetime range, such as DateTime.MinValue, fails at execution and comes back
                    ' as the ApplicationException below.
                    _SqlCommand.Parameters.Add("@MessageDateStart", SqlDbType.DateTime).Value = dtMessageDateStart
                    _SqlCommand.Parameters.Add("@MessageDateEnd", SqlDbType.DateTime).Value = dtMessageDateEnd
                    _SqlCommand.Parameters.Add("@MessageIsActive", SqlDbType.Bit).Value = blnMessageIsActive
                    ' The affected-row count is discarded. A duplicate key or a broken constraint
                    ' raises a SqlException, which the general Catch wraps.
                    _SqlCommand.ExecuteNonQuery() 

                End Using 

                ' Only the success path reaches this Close; on failure the connection is closed by
                ' disposal at End Using instead.
                _SqlConnection.Close() 

            End Using 

        Catch _ThreadAbortException As System.Threading.ThreadAbortException 
            ' A bare Throw keeps the thread abort's own type and stack, so it is not wrapped like
            ' every other error.
            Throw 
        Catch _Exception As Exception 
            ' The original exception is kept as InnerException and its message is appended, so
            ' callers can still reach the SqlException details.
            Throw New System.ApplicationException("clstMessage.Insert: Error inserting record to table ""tMessage"": " & _Exception.Message, _Exception) 
        End Try 

        Return ReturnValue

    End Function 

    ''' <summary> 
    ''' Inserts a record into the "tMessage" table. 
    ''' </summary> 
    ''' <param name="guidMessageID">A System.Guid value.</param> 
    ''' <param name="strMessageDescription">A System.String value.</param> 
    ''' <param name="guidContactID">A System.Nullable(Of System.Guid) value.</param> 
    ''' <param name="dtMessageDateStart">A System.DateTime value.</param> 
    ''' <param name="dtMessageDateEnd">A System.DateTime value.</param> 
    ''' <param name="blnMessageIsActive">A System.Boolean value.</param> 
    Friend Shared Sub Insert(ByVal guidMessageID As Guid, _
                             ByVal strMessageDescription As String, _
                             ByVal guidContactID As Nullable(Of Guid), _
                             ByVal dtMessageDateStart As DateTime, _
                             ByVal dtMessageDateEnd As DateTime, _
                             ByVal blnMessageIsActive As Boolean) 

        ' This overload runs the same statement and parameters as the Guid-returning one, but the
        ' caller supplies MessageID. That lets the caller know and use the key before the row
        ' exists.
        Try 
            Dim _SqlStatement As String = "INSERT INTO [tMessage] ([MessageID], [MessageDescription], [ContactID], [MessageDateStart], [MessageDateEnd], [MessageIsActive]) VALUES (@MessageID, @MessageDescription, @ContactID, @MessageDateStart, @MessageDateEnd, @MessageIsActive)"

            Using _SqlConnection As New SqlClient.SqlConnection(g_strConnectionString) 
                _SqlConnection.Open() 

                Using _SqlCommand As New SqlClient.SqlCommand(_SqlStatement, _SqlConnection) 
                    ' The caller's Guid is stored exactly as given; nothing here rejects
                    ' Guid.Empty or an ID that is already in use.
                    _SqlCommand.Parameters.Add("@MessageID", SqlDbType.UniqueIdentifier).Value = guidMessageID
                    _SqlCommand.Parameters.Add("@MessageDescription", SqlDbType.NVarChar).Value = strMessageDescription
                    If Not guidContactID.HasValue Then 
                        ' Same NULL mapping as before: no ContactID becomes DBNull, otherwise the
                        ' boxed Guid is stored.
                        _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    End If 
                    _SqlCommand.Parameters.Add("@MessageDateStart", SqlDbType.DateTime).Value = dtMessageDateStart
                    _SqlCommand.Parameters.Add("@MessageDateEnd", SqlDbType.DateTime).Value = dtMessageDateEnd
                    _SqlCommand.Parameters.Add("@MessageIsActive", SqlDbType.Bit).Value = blnMessageIsActive
                    _SqlCommand.ExecuteNonQuery() 

                End Using 

                _SqlConnection.Close() 

            End Using 

        Catch _ThreadAbortException As System.Threading.ThreadAbortException 
            Throw 
        Catch _Exception As Exception 
            ' Every Insert overload uses the same "clstMessage.Insert" text, so the message alone
            ' does not show which overload failed.
            Throw New System.ApplicationException("clstMessage.Insert: Error inserting record to table ""tMessage"": " & _Exception.Message, _Exception) 
        End Try 

    End Sub 

    ''' <summary> 
    ''' Inserts a record into the "tMessage" table. 
    ''' </summary> 
    ''' <param name="scConnection">An open database connection to use for the command.</param> 
    ''' <param name="strMessageDescription">A System.String value.</param> 
    ''' <param name="guidContactID">A System.Nullable(Of System.Guid) value.</param> 
    ''' <param name="dtMessageDateStart">A System.DateTime value.</param> 
    ''' <param name="dtMessageDateEnd">A System.DateTime value.</param> 
    ''' <param name="blnMessageIsActive">A System.Boolean value.</param> 
    ''' <returns>A System.Guid value.</returns> 
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                  ByVal strMessageDescription As String, _
                                  ByVal guidContactID As Nullable(Of Guid), _
                                  ByVal dtMessageDateStart As DateTime, _
                                  ByVal dtMessageDateEnd As DateTime, _
                                  ByVal blnMessageIsActive As Boolean) As Guid 

        Dim ReturnValue As Guid 
        ' The caller owns scConnection. This method never opens, closes or disposes it, which lets
        ' several statements share one open connection.
        Try 
            Dim _SqlStatement As String = "INSERT INTO [tMessage] ([MessageID], [MessageDescription], [ContactID], [MessageDateStart], [MessageDateEnd], [MessageIsActive]) VALUES (@MessageID, @MessageDescription, @ContactID, @MessageDateStart, @MessageDateEnd, @MessageIsActive)"
            ' The key is generated before execution, as in the first overload, and returned only
            ' if the INSERT succeeds.
            ReturnValue = Guid.NewGuid

            ' Only the command is disposed here; the caller's connection stays in whatever state
            ' it was in, on success or failure.
            Using _SqlCommand As New SqlClient.SqlCommand(_SqlStatement, scConnection) 
                _SqlCommand.Parameters.Add("@MessageID", SqlDbType.UniqueIdentifier).Value = ReturnValue
                _SqlCommand.Parameters.Add("@MessageDescription", SqlDbType.NVarChar).Value = strMessageDescription
                If Not guidContactID.HasValue Then 
                    _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                End If 
                _SqlCommand.Parameters.Add("@MessageDateStart", SqlDbType.DateTime).Value = dtMessageDateStart
                _SqlCommand.Parameters.Add("@MessageDateEnd", SqlDbType.DateTime).Value = dtMessageDateEnd
                _SqlCommand.Parameters.Add("@MessageIsActive", SqlDbType.Bit).Value = blnMessageIsActive
                ' If the caller's connection has a pending transaction, SqlClient refuses to run a
                ' command whose Transaction is not set and throws InvalidOperationException. For
                ' that case the overload that takes stTransaction is required.
                _SqlCommand.ExecuteNonQuery() 

            End Using 

        Catch _ThreadAbortException As System.Threading.ThreadAbortException 
            Throw 
        Catch _Exception As Exception 
            Throw New System.ApplicationException("clstMessage.Insert: Error inserting record to table ""tMessage"": " & _Exception.Message, _Exception) 
        End Try 

        Return ReturnValue

    End Function 

    ''' <summary> 
    ''' Inserts a record into the "tMessage" table. 
    ''' </summary> 
    ''' <param name="scConnection">An open database connection to use for the command.</param> 
    ''' <param name="guidMessageID">A System.Guid value.</param> 
    ''' <param name="strMessageDescription">A System.String value.</param> 
    ''' <param name="guidContactID">A System.Nullable(Of System.Guid) value.</param> 
    ''' <param name="dtMessageDateStart">A System.DateTime value.</param> 
    ''' <param name="dtMessageDateEnd">A System.DateTime value.</param> 
    ''' <param name="blnMessageIsActive">A System.Boolean value.</param> 
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal guidMessageID As Guid, _
                             ByVal strMessageDescription As String, _
                             ByVal guidContactID As Nullable(Of Guid), _
                             ByVal dtMessageDateStart As DateTime, _
                             ByVal dtMessageDateEnd As DateTime, _
                             ByVal blnMessageIsActive As Boolean) 

        ' Both the connection and the key come from the caller, so this overload creates neither a
        ' connection nor an ID.
        Try 
            Dim _SqlStatement As String = "INSERT INTO [tMessage] ([MessageID], [MessageDescription], [ContactID], [MessageDateStart], [MessageDateEnd], [MessageIsActive]) VALUES (@MessageID, @MessageDescription, @ContactID, @MessageDateStart, @MessageDateEnd, @MessageIsActive)"

            Using _SqlCommand As New SqlClient.SqlCommand(_SqlStatement, scConnection) 
                ' The given ID is written as-is; any clash with an existing row surfaces as a
                ' wrapped SqlException.
                _SqlCommand.Parameters.Add("@MessageID", SqlDbType.UniqueIdentifier).Value = guidMessageID
                _SqlCommand.Parameters.Add("@MessageDescription", SqlDbType.NVarChar).Value = strMessageDescription
                If Not guidContactID.HasValue Then 
                    _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                End If 
                _SqlCommand.Parameters.Add("@MessageDateStart", SqlDbType.DateTime).Value = dtMessageDateStart
                _SqlCommand.Parameters.Add("@MessageDateEnd", SqlDbType.DateTime).Value = dtMessageDateEnd
                _SqlCommand.Parameters.Add("@MessageIsActive", SqlDbType.Bit).Value = blnMessageIsActive
                ' The connection is left open afterwards for the caller to reuse or close.
                _SqlCommand.ExecuteNonQuery() 

            End Using 

        Catch _ThreadAbortException As System.Threading.ThreadAbortException 
            Throw 
        Catch _Exception As Exception 
            Throw New System.ApplicationException("clstMessage.Insert: Error inserting record to table ""tMessage"": " & _Exception.Message, _Exception) 
        End Try 

    End Sub 

    ''' <summary> 
    ''' Inserts a record into the "tMessage" table. 
    ''' </summary> 
    ''' <param name="scConnection">An open database connection to use for the command.</param> 
    ''' <param name="stTransaction">A valid transaction object.</param> 
    ''' <param name="strMessageDescription">A System.String value.</param> 
    ''' <param name="guidContactID">A System.Nullable(Of System.Guid) value.</param> 
    ''' <param name="dtMessageDateStart">A System.DateTime value.</param> 
    ''' <param name="dtMessageDateEnd">A System.DateTime value.</param> 
    ''' <param name="blnMessageIsActive">A System.Boolean value.</param> 
    ''' <returns>A System.Guid value.</returns> 
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                  ByVal stTransaction As SqlClient.SqlTransaction, _
                                  ByVal strMessageDescription As String, _
                                  ByVal guidContactID As Nullable(Of Guid), _
                                  ByVal dtMessageDateStart As DateTime, _
                                  ByVal dtMessageDateEnd As DateTime, _
                                  ByVal blnMessageIsActive As Boolean) As Guid 

        Dim ReturnValue As Guid 
        Try 
            Dim _SqlStatement As String = "INSERT INTO [tMessage] ([MessageID], [MessageDescription], [ContactID], [MessageDateStart], [MessageDateEnd], [MessageIsActive]) VALUES (@MessageID, @MessageDescription, @ContactID, @MessageDateStart, @MessageDateEnd, @MessageIsActive)"
            ' The returned key names a row that other connections cannot see until the caller
            ' commits stTransaction, and the row is lost if the caller rolls back.
            ReturnValue = Guid.NewGuid

            ' Passing stTransaction enlists the command in the caller's unit of work. The
            ' transaction must belong to scConnection, or SqlClient throws when the command
            ' executes.
            Using _SqlCommand As New SqlClient.SqlCommand(_SqlStatement, scConnection, stTransaction) 
                _SqlCommand.Parameters.Add("@MessageID", SqlDbType.UniqueIdentifier).Value = ReturnValue
                _SqlCommand.Parameters.Add("@MessageDescription", SqlDbType.NVarChar).Value = strMessageDescription
                If Not guidContactID.HasValue Then 
                    _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                End If 
                _SqlCommand.Parameters.Add("@MessageDateStart", SqlDbType.DateTime).Value = dtMessageDateStart
                _SqlCommand.Parameters.Add("@MessageDateEnd", SqlDbType.DateTime).Value = dtMessageDateEnd
                _SqlCommand.Parameters.Add("@MessageIsActive", SqlDbType.Bit).Value = blnMessageIsActive
                _SqlCommand.ExecuteNonQuery() 

            End Using 

        Catch _ThreadAbortException As System.Threading.ThreadAbortException 
            ' Neither Catch rolls back, so after a failure the caller decides whether to roll back
            ' or continue with stTransaction.
            Throw 
        Catch _Exception As Exception 
            Throw New System.ApplicationException("clstMessage.Insert: Error inserting record to table ""tMessage"": " & _Exception.Message, _Exception) 
        End Try 

        Return ReturnValue

    End Function 

    ''' <summary> 
    ''' Inserts a record into the "tMessage" table. 
    ''' </summary> 
    ''' <param name="scConnection">An open database connection to use for the command.</param> 
    ''' <param name="stTransaction">A valid transaction object.</param> 
    ''' <param name="guidMessageID">A System.Guid value.</param> 
    ''' <param name="strMessageDescription">A System.String value.</param> 
    ''' <param name="guidContactID">A System.Nullable(Of System.Guid) value.</param> 
    ''' <param name="dtMessageDateStart">A System.DateTime value.</param> 
    ''' <param name="dtMessageDateEnd">A System.DateTime value.</param> 
    ''' <param name="blnMessageIsActive">A System.Boolean value.</param> 
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As SqlClient.SqlTransaction, _
                             ByVal guidMessageID As Guid, _
                             ByVal strMessageDescription As String, _
                             ByVal guidContactID As Nullable(Of Guid), _
                             ByVal dtMessageDateStart As DateTime, _
                             ByVal dtMessageDateEnd As DateTime, _
                             ByVal blnMessageIsActive As Boolean) 

        Try 
            Dim _SqlStatement As String = "INSERT INTO [tMessage] ([MessageID], [MessageDescription], [ContactID], [MessageDateStart], [MessageDateEnd], [MessageIsActive]) VALUES (@MessageID, @MessageDescription, @ContactID, @MessageDateStart, @MessageDateEnd, @MessageIsActive)"

            ' This combines the caller's key with the caller's transaction. The row becomes
            ' permanent only on the caller's commit.
            Using _SqlCommand As New SqlClient.SqlCommand(_SqlStatement, scConnection, stTransaction) 
                _SqlCommand.Parameters.Add("@MessageID", SqlDbType.UniqueIdentifier).Value = guidMessageID
                _SqlCommand.Parameters.Add("@MessageDescription", SqlDbType.NVarChar).Value = strMessageDescription
                If Not guidContactID.HasValue Then 
                    _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                End If 
                _SqlCommand.Parameters.Add("@MessageDateStart", SqlDbType.DateTime).Value = dtMessageDateStart
                _SqlCommand.Parameters.Add("@MessageDateEnd", SqlDbType.DateTime).Value = dtMessageDateEnd
                _SqlCommand.Parameters.Add("@MessageIsActive", SqlDbType.Bit).Value = blnMessageIsActive
                ' A failure here leaves stTransaction open and still owned by the caller; this
                ' method only reports the error.
                _SqlCommand.ExecuteNonQuery() 

            End Using 

        Catch _ThreadAbortException As System.Threading.ThreadAbortException 
            Throw 
        Catch _Exception As Exception 
            Throw New System.ApplicationException("clstMessage.Insert: Error inserting record to table ""tMessage"": " & _Exception.Message, _Exception) 
        End Try 

    End Sub 

    ''' <summary> 
    ''' Updates a record in the "tMessage" table. 
    ''' </summary> 
    ''' <param name="guidMessageID">A System.Guid value.</param> 
    ''' <param name="strMessageDescription">A System.String value.</param> 
    ''' <param name="guidContactID">A System.Nullable(Of System.Guid) value.</param> 
    ''' <param name="dtMessageDateStart">A System.DateTime value.</param> 
    ''' <param name="dtMessageDateEnd">A System.DateTime value.</param> 
    ''' <param name="blnMessageIsActive">A System.Boolean value.</param> 
    Friend Shared Sub Update(ByVal guidMessageID As Guid, _
                             ByVal strMessageDescription As String, _
                             ByVal guidContactID As Nullable(Of Guid), _
                             ByVal dtMessageDateStart As DateTime, _
                             ByVal dtMessageDateEnd As DateTime, _
                             ByVal blnMessageIsActive As Boolean) 

        Try 
            ' All five data columns of the matching row are overwritten. To leave a column
            ' unchanged the caller must pass its current value, or use a ParamArray overload
            ' instead.
            Dim _SqlStatement As String = "UPDATE [tMessage] SET [MessageDescription] = @MessageDescription, [ContactID] = @ContactID, [MessageDateStart] = @MessageDateStart, [MessageDateEnd] = @MessageDateEnd, [MessageIsActive] = @MessageIsActive WHERE [MessageID] = @MessageID"

            Using _SqlConnection As New SqlClient.SqlConnection(g_strConnectionString) 
                _SqlConnection.Open() 

                Using _SqlCommand As New SqlClient.SqlCommand(_SqlStatement, _SqlConnection) 
                    ' If no row has this ID, the UPDATE affects zero rows, and because the count
                    ' is discarded the call still returns normally.
                    _SqlCommand.Parameters.Add("@MessageID", SqlDbType.UniqueIdentifier).Value = guidMessageID
                    _SqlCommand.Parameters.Add("@MessageDescription", SqlDbType.NVarChar).Value = strMessageDescription
                    If Not guidContactID.HasValue Then 
                        ' A missing ContactID clears the stored contact to NULL, whereas the
                        ' ParamArray overloads leave any column they are not given untouched.
                        _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    End If 
                    _SqlCommand.Parameters.Add("@MessageDateStart", SqlDbType.DateTime).Value = dtMessageDateStart
                    _SqlCommand.Parameters.Add("@MessageDateEnd", SqlDbType.DateTime).Value = dtMessageDateEnd
                    _SqlCommand.Parameters.Add("@MessageIsActive", SqlDbType.Bit).Value = blnMessageIsActive
                    ' The affected-row count is not checked, so callers cannot tell an updated row
                    ' from an ID that matched nothing.
                    _SqlCommand.ExecuteNonQuery() 

                End Using 

                _SqlConnection.Close() 

            End Using 

        Catch _ThreadAbortException As System.Threading.ThreadAbortException 
            Throw 
        Catch _Exception As Exception 
            Throw New System.ApplicationException("clstMessage.Update: Error updating record in table ""tMessage"": " & _Exception.Message, _Exception) 
        End Try 

    End Sub 

    ''' <summary> 
    ''' Updates a record in the "tMessage" table. 
    ''' </summary> 
    ''' <param name="guidMessageID">A System.Guid value.</param> 
    ''' <param name="aspParams">SqlParameter objects to be updated.</param>
    Friend Shared Sub Update(ByVal guidMessageID As Guid, _
                             ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        ' Collects one "[Column] = @Column" fragment per caller parameter for the SET clause.
        Dim _alstUpdates As New List(Of String)
        Try
            For Each _SqlParameter As SqlClient.SqlParameter In aspParams
                ' The column name comes from the parameter name, so each ParameterName must be "@"
                ' followed by a tMessage column name.
                If Not _SqlParameter.ParameterName.StartsWith("@") Then
                    ' This exception is thrown inside the Try, so the general Catch below wraps it
                    ' again in an ApplicationException, with this one as InnerException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _SqlParameter.ParameterName)
                End If
                ' For example, "@MessageIsActive" yields "[MessageIsActive] = @MessageIsActive".
                ' TrimStart removes every leading '@', so "@@MessageIsActive" would also target
                ' the MessageIsActive column.
                _alstUpdates.Add("[" & _SqlParameter.ParameterName.TrimStart("@"c) & "] = " & _SqlParameter.ParameterName)
            Next
            ' For example, parameters @MessageDescription and @MessageDateEnd give "UPDATE
            ' [tMessage] SET [MessageDescription] = @MessageDescription, [MessageDateEnd] =
            ' @MessageDateEnd WHERE [MessageID] = @MessageID". With no parameters the SET list is
            ' empty, the server rejects the statement, and the error comes back wrapped.
            Dim _SqlStatement As String = "UPDATE [tMessage] SET " & String.Join(", ", _alstUpdates.ToArray) & " WHERE [MessageID] = @MessageID"
            Using _SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
                _SqlConnection.Open()
                Using _SqlCommand As New SqlClient.SqlCommand(_SqlStatement, _SqlConnection)
                    ' @MessageID is always added here for the WHERE clause. A caller parameter
                    ' named @MessageID would also put [MessageID] into the SET list.
                    _SqlCommand.Parameters.Add("@MessageID", SqlDbType.UniqueIdentifier).Value = guidMessageID
                    ' The caller's SqlParameter objects are attached to this command's collection.
                    ' SqlClient refuses a parameter that another collection still holds, so each
                    ' call needs fresh parameter objects.
                    _SqlCommand.Parameters.AddRange(aspParams)
                    _SqlCommand.ExecuteNonQuery()
                End Using
                _SqlConnection.Close()
            End Using
        Catch _ThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch _Exception As Exception
            Throw New System.ApplicationException("clstMessage.Update: Error updating record in table ""tMessage"": " & _Exception.Message, _Exception)
        End Try
    End Sub

    ''' <summary> 
    ''' Updates a record in the "tMessage" table. 
    ''' </summary> 
    ''' <param name="scConnection">An open database connection to use for the command.</param> 
    ''' <param name="guidMessageID">A System.Guid value.</param> 
    ''' <param name="strMessageDescription">A System.String value.</param> 
    ''' <param name="guidContactID">A System.Nullable(Of System.Guid) value.</param> 
    ''' <param name="dtMessageDateStart">A System.DateTime value.</param> 
    ''' <param name="dtMessageDateEnd">A System.DateTime value.</param> 
    ''' <param name="blnMessageIsActive">A System.Boolean value.</param> 
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal guidMessageID As Guid, _
                             ByVal strMessageDescription As String, _
                             ByVal guidContactID As Nullable(Of Guid), _
                             ByVal dtMessageDateStart As DateTime, _
                             ByVal dtMessageDateEnd As DateTime, _
                             ByVal blnMessageIsActive As Boolean) 

        Try 
            ' This has the same full-overwrite semantics as the self-connecting Update, but it
            ' runs on the caller's open connection.
            Dim _SqlStatement As String = "UPDATE [tMessage] SET [MessageDescription] = @MessageDescription, [ContactID] = @ContactID, [MessageDateStart] = @MessageDateStart, [MessageDateEnd] = @MessageDateEnd, [MessageIsActive] = @MessageIsActive WHERE [MessageID] = @MessageID"

            ' Only the command is disposed; the caller keeps the connection open and must close
            ' it.
            Using _SqlCommand As New SqlClient.SqlCommand(_SqlStatement, scConnection) 
                _SqlCommand.Parameters.Add("@MessageID", SqlDbType.UniqueIdentifier).Value = guidMessageID
                _SqlCommand.Parameters.Add("@MessageDescription", SqlDbType.NVarChar).Value = strMessageDescription
                If Not guidContactID.HasValue Then 
                    _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                End If 
                _SqlCommand.Parameters.Add("@MessageDateStart", SqlDbType.DateTime).Value = dtMessageDateStart
                _SqlCommand.Parameters.Add("@MessageDateEnd", SqlDbType.DateTime).Value = dtMessageDateEnd
                _SqlCommand.Parameters.Add("@MessageIsActive", SqlDbType.Bit).Value = blnMessageIsActive
                _SqlCommand.ExecuteNonQuery() 

            End Using 

        Catch _ThreadAbortException As System.Threading.ThreadAbortException 
            Throw 
        Catch _Exception As Exception 
            ' Both full-column and partial updates report failures under the same
            ' "clstMessage.Update" text.
            Throw New System.ApplicationException("clstMessage.Update: Error updating record in table ""tMessage"": " & _Exception.Message, _Exception) 
        End Try 

    End Sub 

    ''' <summary> 
    ''' Updates a record in the "tMessage" table. 
    ''' </summary> 
    ''' <param name="scConnection">An open database connection to use for the command.</param> 
    ''' <param name="guidMessageID">A System.Guid value.</param> 
    ''' <param name="aspParams">SqlParameter objects to be updated.</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal guidMessageID As Guid, _
                             ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Dim _alstUpdates As New List(Of String)
        Try
            For Each _SqlParameter As SqlClient.SqlParameter In aspParams
                If Not _SqlParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _SqlParameter.ParameterName)
                End If
                ' The column-from-name rule is the same as in the self-connecting partial update;
                ' a name without '@' is rejected before any SQL runs.
                _alstUpdates.Add("[" & _SqlParameter.ParameterName.TrimStart("@"c) & "] = " & _SqlParameter.ParameterName)
            Next
            ' Only the listed columns change, and an empty parameter list produces an invalid
            ' statement that the server rejects.
            Dim _SqlStatement As String = "UPDATE [tMessage] SET " & String.Join(", ", _alstUpdates.ToArray) & " WHERE [MessageID] = @MessageID"
            ' The statement runs on the caller's connection, which is neither opened nor closed
            ' here; if that connection has a pending transaction, the transaction overload is
            ' needed.
            Using _SqlCommand As New SqlClient.SqlCommand(_SqlStatement, scConnection)
                _SqlCommand.Parameters.Add("@MessageID", SqlDbType.UniqueIdentifier).Value = guidMessageID
                _SqlCommand.Parameters.AddRange(aspParams)
                _SqlCommand.ExecuteNonQuery()
            End Using
        Catch _ThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch _Exception As Exception
            Throw New System.ApplicationException("clstMessage.Update: Error updating record in table ""tMessage"": " & _Exception.Message, _Exception)
        End Try
    End Sub

    ''' <summary> 
    ''' Updates a record in the "tMessage" table. 
    ''' </summary> 
    ''' <param name="scConnection">An open database connection to use for the command.</param> 
    ''' <param name="stTransaction">A valid transaction object.</param> 
    ''' <param name="guidMessageID">A System.Guid value.</param> 
    ''' <param name="strMessageDescription">A System.String value.</param> 
    ''' <param name="guidContactID">A System.Nullable(Of System.Guid) value.</param> 
    ''' <param name="dtMessageDateStart">A System.DateTime value.</param> 
    ''' <param name="dtMessageDateEnd">A System.DateTime value.</param> 
    ''' <param name="blnMessageIsActive">A System.Boolean value.</param> 
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As SqlClient.SqlTransaction, _
                             ByVal guidMessageID As Guid, _
                             ByVal strMessageDescription As String, _
                             ByVal guidContactID As Nullable(Of Guid), _
                             ByVal dtMessageDateStart As DateTime, _
                             ByVal dtMessageDateEnd As DateTime, _
                             ByVal blnMessageIsActive As Boolean) 

        Try 
            Dim _SqlStatement As String = "UPDATE [tMessage] SET [MessageDescription] = @MessageDescription, [ContactID] = @ContactID, [MessageDateStart] = @MessageDateStart, [MessageDateEnd] = @MessageDateEnd, [MessageIsActive] = @MessageIsActive WHERE [MessageID] = @MessageID"

            ' Enlisting in stTransaction means the overwrite is undone if the caller rolls back; a
            ' failure here does not roll back on its own.
            Using _SqlCommand As New SqlClient.SqlCommand(_SqlStatement, scConnection, stTransaction) 
                _SqlCommand.Parameters.Add("@MessageID", SqlDbType.UniqueIdentifier).Value = guidMessageID
                _SqlCommand.Parameters.Add("@MessageDescription", SqlDbType.NVarChar).Value = strMessageDescription
                If Not guidContactID.HasValue Then 
                    _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    _SqlCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                End If 
                _SqlCommand.Parameters.Add("@MessageDateStart", SqlDbType.DateTime).Value = dtMessageDateStart
                _SqlCommand.Parameters.Add("@MessageDateEnd", SqlDbType.DateTime).Value = dtMessageDateEnd
                _SqlCommand.Parameters.Add("@MessageIsActive", SqlDbType.Bit).Value = blnMessageIsActive
                ' Because a zero-row update is not reported, a missing ID inside a transaction
                ' does not stop the caller's later steps.
                _SqlCommand.ExecuteNonQuery() 

            End Using 

        Catch _ThreadAbortException As System.Threading.ThreadAbortException 
            Throw 
        Catch _Exception As Exception 
            Throw New System.ApplicationException("clstMessage.Update: Error updating record in table ""tMessage"": " & _Exception.Message, _Exception) 
        End Try 

    End Sub 

    ''' <summary> 
    ''' Updates a record in the "tMessage" table. 
    ''' </summary> 
    ''' <param name="scConnection">An open database connection to use for the command.</param> 
    ''' <param name="stTransaction">A valid transaction object.</param> 
    ''' <param name="guidMessageID">A System.Guid value.</param> 
    ''' <param name="aspParams">SqlParameter objects to be updated.</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As SqlClient.SqlTransaction, _
                             ByVal guidMessageID As Guid, _
                             ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Dim _alstUpdates As New List(Of String)
        Try
            For Each _SqlParameter As SqlClient.SqlParameter In aspParams
                If Not _SqlParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _SqlParameter.ParameterName)
                End If
                ' The fragment is built from the parameter name as in the other partial updates,
                ' e.g. "@ContactID" becomes "[ContactID] = @ContactID".
                _alstUpdates.Add("[" & _SqlParameter.ParameterName.TrimStart("@"c) & "] = " & _SqlParameter.ParameterName)
            Next
            Dim _SqlStatement As String = "UPDATE [tMessage] SET " & String.Join(", ", _alstUpdates.ToArray) & " WHERE [MessageID] = @MessageID"
            ' Runs on the caller's connection within stTransaction, so only the listed columns
            ' change and only if the caller commits.
            Using _SqlCommand As New SqlClient.SqlCommand(_SqlStatement, scConnection, stTransaction)
                _SqlCommand.Parameters.Add("@MessageID", SqlDbType.UniqueIdentifier).Value = guidMessageID
                ' The same fresh-parameter rule applies: objects still held by an earlier
                ' command's collection are refused by SqlClient.
                _SqlCommand.Parameters.AddRange(aspParams)
                _SqlCommand.ExecuteNonQuery()
            End Using
        Catch _ThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch _Exception As Exception
            Throw New System.ApplicationException("clstMessage.Update: Error updating record in table ""tMessage"": " & _Exception.Message, _Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first row produced by an unfiltered SELECT over tMessage as
    ''' clstMessage.clsDrtMessage, or Nothing when the table is empty. With no WHERE or ORDER BY,
    ''' which row comes first is left to the server.
    ''' </summary>
    Friend Shared Function GetDataRow() As clstMessage.clsDrtMessage

        ' Nothing stays the result when the query returns no rows.
        Dim ReturnValue As clstMessage.clsDrtMessage = Nothing
        Try 
            Dim _SqlStatement As String = "SELECT [MessageID], [MessageDescription], [ContactID], [MessageDateStart], [MessageDateEnd], [MessageIsActive] FROM [tMessage]"

            Using _SqlConnection As New SqlClient.SqlConnection(g_strConnectionString) 
                _SqlConnection.Open() 

                Using _SqlCommand As New SqlClient.SqlCommand(_SqlStatement, _SqlConnection) 

                    Using _SqlDataAdapter As New SqlClient.SqlDataAdapter(_SqlCommand) 

                        ' Rows are loaded into a clstMessage.clsDttMessage so that the cast below
                        ' can treat the first row as clstMessage.clsDrtMessage; that row is
                        ' returned after this Using block ends.
                        Using _DttMessage As New clstMessage.clsDttMessage 
                            ' The connection is already open, so Fill uses it as it is and leaves
                            ' it open for the explicit Close below.
                            _SqlDataAdapter.Fill(_DttMessage) 
                            If _DttMessage.Rows.Count > 0 Then 
                                ' CType succeeds only if this table's rows are clsDrtMessage
                                ' instances; otherwise an InvalidCastException is wrapped by the
                                ' general Catch.
                                ReturnValue = CType(_DttMessage.Rows(0), clstMessage.clsDrtMessage)
                            End If 
                        End Using 

                    End Using 

                End Using 

                _SqlConnection.Close() 

            End Using 

        Catch _ThreadAbortException As System.Threading.ThreadAbortException 
            Throw 
        Catch _Exception As Exception 
            Throw New System.ApplicationException("clstMessage.GetDataRow: Error retrieving data from table ""tMessage"": " & _Exception.Message, _Exception) 
        End Try 

        Return ReturnValue

    End Function 

    ''' <summary>
    ''' Returns the messages to show now: active ones whose start is not after now and whose end
    ''' is not before today, with every column of tMessage, oldest start first.
    ''' </summary>
    Friend Shared Function GetDailyMessages() As DataSet

        ' The result is always a new DataSet; when no message matches, its "tMessage" table has no
        ' rows. A failure throws instead of returning an empty set.
        Dim ReturnValue As New DataSet
        Try
            ' Start is compared with the full time, end only with midnight. At 14:00 today, a
            ' message starting today at 09:00 and ending today at 00:00 is included, because 09:00
            ' <= 14:00 and 00:00 >= 00:00. The same message is dropped the next day, and one
            ' starting today at 15:00 is not shown yet.
            Dim _SqlStatement As String = "SELECT [MessageID], [MessageDescription], [ContactID], [MessageDateStart], [MessageDateEnd], [MessageIsActive] FROM [tMessage]" & _
                                          " WHERE [MessageIsActive] = 1 AND [MessageDateStart] <= @Now AND [MessageDateEnd] >= @Today ORDER BY [MessageDateStart]"

            Using _SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
                _SqlConnection.Open()

                Using _SqlCommand As New SqlClient.SqlCommand(_SqlStatement, _SqlConnection)
                    ' Now and Today come from the local clock of the machine running this code,
                    ' not the database server's, so results follow that machine's time zone.
                    _SqlCommand.Parameters.Add("@Now", SqlDbType.DateTime).Value = Now
                    ' An end date stored without a time still counts for the whole of that day.
                    _SqlCommand.Parameters.Add("@Today", SqlDbType.DateTime).Value = Today

                    Using _SqlDataAdapter As New SqlClient.SqlDataAdapter(_SqlCommand)
                        ' The filled table is named "tMessage", so callers find it as
                        ' Tables("tMessage") in the returned set.
                        _SqlDataAdapter.Fill(ReturnValue, "tMessage")
                    End Using

                End Using

                _SqlConnection.Close()

            End Using

        Catch _ThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch _Exception As Exception
            Throw New System.ApplicationException("clstMessage.GetDailyMessages: Error retrieving data from table ""tMessage"": " & _Exception.Message, _Exception)
        End Try

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Returns the messages where every parameter equals its column (the name minus '@'), with
    ''' every column of tMessage. With no parameters every message is returned.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' Always a new DataSet, holding a "tMessage" table even when no rows match.
        Dim ReturnValue As New DataSet
        Try
            Dim _List As New List(Of String)
            Dim _SqlStatement As String = "SELECT [MessageID], [MessageDescription], [ContactID], [MessageDateStart], [MessageDateEnd], [MessageIsActive] FROM [tMessage]"

            ' Each parameter adds one equality test; the same '@' rule applies as in the partial
            ' updates, and a rejected name is wrapped again by the general Catch.
            For Each _SqlParameter As SqlClient.SqlParameter In aspParams
                If Not _SqlParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _SqlParameter.ParameterName)
                End If
                ' For example, "@ContactID" yields "[ContactID] = @ContactID", so the parameter
                ' name must match a tMessage column.
                _List.Add("[" & _SqlParameter.ParameterName.TrimStart("@"c) & "] = " & _SqlParameter.ParameterName)
            Next
            ' For example, @ContactID and @MessageIsActive give "... WHERE [ContactID] =
            ' @ContactID AND [MessageIsActive] = @MessageIsActive". A parameter whose Value is
            ' DBNull compares with "= NULL", which matches no rows under the default ANSI_NULLS
            ' setting.
            If _List.Count > 0 Then _SqlStatement = _SqlStatement & " WHERE " & Join(_List.ToArray, " AND ")

            Using _SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
                _SqlConnection.Open()

                Using _SqlCommand As New SqlClient.SqlCommand(_SqlStatement, _SqlConnection)
                    ' The caller's parameters become owned by this command's collection, so a
                    ' later call must pass new SqlParameter objects.
                    _SqlCommand.Parameters.AddRange(aspParams)

                    Using _SqlDataAdapter As New SqlClient.SqlDataAdapter(_SqlCommand)
                        ' With no parameters there is no WHERE clause and the table is returned
                        ' whole, in whatever order the server produces.
                        _SqlDataAdapter.Fill(ReturnValue, "tMessage")
                    End Using

                End Using

                _SqlConnection.Close()

            End Using

        Catch _ThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch _Exception As Exception
            Throw New System.ApplicationException("clstMessage.GetDataSet: Error retrieving data from table ""tMessage"": " & _Exception.Message, _Exception)
        End Try

        Return ReturnValue

    End Function

#End Region
End Class
