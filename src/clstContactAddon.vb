' Reads and writes rows of the tContactAddon table through parameterized SqlClient commands:
' Insert and Update overloads plus three readers, GetDataRow, GetID and GetRecord. Each write
' comes in three connection modes: it opens and closes its own connection from
' g_strConnectionString, runs on a caller-supplied connection that the caller has already opened,
' or runs on that connection inside a caller-supplied transaction so that several statements
' commit or roll back together. Insert overloads either generate ContactAddonID with Guid.NewGuid
' and return it, or take it from the caller. Update overloads either overwrite all five non-key
' columns or build a SET list from SqlParameters the caller supplies. Every method rethrows
' ThreadAbortException unchanged and wraps any other failure in an ApplicationException that names
' the method and the table and keeps the original as InnerException.
Partial Friend NotInheritable Class clstContactAddon

#Region "Methods"

#Region "Insert"
    'Overload 1: Accepts no connection or transaction, auto-generates and returns arguments.
    Friend Shared Function Insert( _
            ByVal guidContactID As Guid, _
            ByVal guidPaymentTypeID As Guid, _
            ByVal strContactAddonEmployeeNumber As String, _
            ByVal strContactAddonEmployeeCode As String, _
            ByVal blnContactAddonIsActive As Boolean) _
            As Guid

        ' The column list and the VALUES list must stay in the same order, and each placeholder
        ' must match a parameter name added below exactly, or SqlClient reports a parameter that
        ' was not supplied; the same text is repeated in all six Insert overloads, so a column
        ' change must be made in each of them.
        Const c_strSQL As String = _
            "INSERT INTO [tContactAddon] " & _
            "([ContactAddonID], [ContactID], [PaymentTypeID], [ContactAddonEmployeeNumber], [ContactAddonEmployeeCode], [ContactAddonIsActive]) " & _
            "VALUES (@ContactAddonID, @ContactID, @PaymentTypeID, @ContactAddonEmployeeNumber, @ContactAddonEmployeeCode, @ContactAddonIsActive)"

        ' Set before the Try so the value can be returned after the connection is closed; it is
        ' only reached by the Return when no exception was thrown.
        Dim guidContactAddonID As Guid
        Dim scConnection As SqlClient.SqlConnection
        Dim scCommand As SqlClient.SqlCommand

        Try
            ' The key is generated on the client before the command runs, so the caller gets the
            ' new row's ID without a second query.
            guidContactAddonID = Guid.NewGuid
            scConnection = New SqlClient.SqlConnection(g_strConnectionString)
            ' Using on the existing variable disposes the connection when the block exits,
            ' including when ExecuteNonQuery throws, so the connection is released before the
            ' catch blocks wrap the error.
            Using (scConnection)
                scConnection.Open()
                scCommand = New SqlClient.SqlCommand(c_strSQL, scConnection)
                Using (scCommand)
                    scCommand.Parameters.Add("@ContactAddonID", SqlDbType.UniqueIdentifier).Value = guidContactAddonID
                    scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    scCommand.Parameters.Add("@PaymentTypeID", SqlDbType.UniqueIdentifier).Value = guidPaymentTypeID
                    ' VarChar is given without a size, so SqlClient infers the length from the
                    ' string value; a Nothing string leaves Value null, which SqlClient treats as
                    ' a parameter that was not supplied, so the insert fails and surfaces as the
                    ' wrapped ApplicationException.
                    scCommand.Parameters.Add("@ContactAddonEmployeeNumber", SqlDbType.VarChar).Value = strContactAddonEmployeeNumber
                    scCommand.Parameters.Add("@ContactAddonEmployeeCode", SqlDbType.VarChar).Value = strContactAddonEmployeeCode
                    ' A Boolean is sent as bit, so True is stored as 1 and False as 0.
                    scCommand.Parameters.Add("@ContactAddonIsActive", SqlDbType.Bit).Value = blnContactAddonIsActive
                    ' The affected-row count is discarded; a constraint or key violation raises a
                    ' SqlException, which reaches the general catch below.
                    scCommand.ExecuteNonQuery()
                End Using
                ' Close returns the connection to the pool on the normal path; if an exception
                ' skips this line, the Using block's Dispose does the same.
                scConnection.Close()
            End Using
        Catch threadEx As System.Threading.ThreadAbortException
            ' The abort is rethrown with its own type instead of being wrapped, so callers see the
            ' abort itself; the runtime would raise it again at the end of any catch block anyway.
            Throw
        Catch ex As Exception
            ' The inner message is copied into the outer text for logging, and the original
            ' exception stays available as InnerException with its SqlException details.
            Throw New ApplicationException("clstContactAddon.Insert: Error inserting record to table ""tContactAddon"": " & ex.Message, ex)
        End Try

        ' Returns the generated ID only after the insert succeeded; on failure the method exits
        ' through a throw and no ID is returned.
        Return guidContactAddonID

    End Function

    'Overload 2: Accepts no connection or transaction, specified arguments.
    Friend Shared Sub Insert( _
            ByVal guidContactAddonID As Guid, _
            ByVal guidContactID As Guid, _
            ByVal guidPaymentTypeID As Guid, _
            ByVal strContactAddonEmployeeNumber As String, _
            ByVal strContactAddonEmployeeCode As String, _
            ByVal blnContactAddonIsActive As Boolean)

        ' The statement is identical to overload 1; only the source of @ContactAddonID differs, so
        ' the caller is responsible for choosing a value that no existing row already uses.
        Const c_strSQL As String = _
            "INSERT INTO [tContactAddon] " & _
            "([ContactAddonID], [ContactID], [PaymentTypeID], [ContactAddonEmployeeNumber], [ContactAddonEmployeeCode], [ContactAddonIsActive]) " & _
            "VALUES (@ContactAddonID, @ContactID, @PaymentTypeID, @ContactAddonEmployeeNumber, @ContactAddonEmployeeCode, @ContactAddonIsActive)"

        Dim scConnection As SqlClient.SqlConnection
        Dim scCommand As SqlClient.SqlCommand

        Try
            ' This overload owns its connection: it is opened here and closed and disposed before
            ' the method returns, so the insert is committed on its own.
            scConnection = New SqlClient.SqlConnection(g_strConnectionString)
            Using (scConnection)
                scConnection.Open()
                scCommand = New SqlClient.SqlCommand(c_strSQL, scConnection)
                Using (scCommand)
                    scCommand.Parameters.Add("@ContactAddonID", SqlDbType.UniqueIdentifier).Value = guidContactAddonID
                    scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    scCommand.Parameters.Add("@PaymentTypeID", SqlDbType.UniqueIdentifier).Value = guidPaymentTypeID
                    scCommand.Parameters.Add("@ContactAddonEmployeeNumber", SqlDbType.VarChar).Value = strContactAddonEmployeeNumber
                    scCommand.Parameters.Add("@ContactAddonEmployeeCode", SqlDbType.VarChar).Value = strContactAddonEmployeeCode
                    scCommand.Parameters.Add("@ContactAddonIsActive", SqlDbType.Bit).Value = blnContactAddonIsActive
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clstContactAddon.Insert: Error inserting record to table ""tContactAddon"": " & ex.Message, ex)
        End Try

    End Sub

    'Overload 3: Accepts connection only, auto-generates and returns arguments.
    Friend Shared Function Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidContactID As Guid, _
            ByVal guidPaymentTypeID As Guid, _
            ByVal strContactAddonEmployeeNumber As String, _
            ByVal strContactAddonEmployeeCode As String, _
            ByVal blnContactAddonIsActive As Boolean) _
            As Guid

        ' Same statement as the other Insert overloads; this one runs on the caller's connection.
        Const c_strSQL As String = _
            "INSERT INTO [tContactAddon] " & _
            "([ContactAddonID], [ContactID], [PaymentTypeID], [ContactAddonEmployeeNumber], [ContactAddonEmployeeCode], [ContactAddonIsActive]) " & _
            "VALUES (@ContactAddonID, @ContactID, @PaymentTypeID, @ContactAddonEmployeeNumber, @ContactAddonEmployeeCode, @ContactAddonIsActive)"

        Dim guidContactAddonID As Guid
        Dim scCommand As SqlClient.SqlCommand

        Try
            ' The ID is generated before the command is built, just as in overload 1, and is
            ' returned to the caller only after ExecuteNonQuery succeeds.
            guidContactAddonID = Guid.NewGuid
            ' The command is bound to the caller's connection, which must already be open; this
            ' method never opens, closes or disposes it, so the caller can run several statements
            ' on one connection. If that connection has a pending local transaction, SqlClient
            ' refuses a command without it, so such callers must use the overloads that take
            ' stTransaction.
            scCommand = New SqlClient.SqlCommand(c_strSQL, scConnection)
            ' Only the command is disposed here; the connection stays open for the caller.
            Using (scCommand)
                scCommand.Parameters.Add("@ContactAddonID", SqlDbType.UniqueIdentifier).Value = guidContactAddonID
                scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                scCommand.Parameters.Add("@PaymentTypeID", SqlDbType.UniqueIdentifier).Value = guidPaymentTypeID
                scCommand.Parameters.Add("@ContactAddonEmployeeNumber", SqlDbType.VarChar).Value = strContactAddonEmployeeNumber
                scCommand.Parameters.Add("@ContactAddonEmployeeCode", SqlDbType.VarChar).Value = strContactAddonEmployeeCode
                scCommand.Parameters.Add("@ContactAddonIsActive", SqlDbType.Bit).Value = blnContactAddonIsActive
                scCommand.ExecuteNonQuery()
            End Using
        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clstContactAddon.Insert: Error inserting record to table ""tContactAddon"": " & ex.Message, ex)
        End Try

        ' The returned ID refers to a row that is already committed, since no transaction is
        ' attached to the command.
        Return guidContactAddonID

    End Function

    'Overload 4: Accepts connection only, specified arguments.
    Friend Shared Sub Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidContactAddonID As Guid, _
            ByVal guidContactID As Guid, _
            ByVal guidPaymentTypeID As Guid, _
            ByVal strContactAddonEmployeeNumber As String, _
            ByVal strContactAddonEmployeeCode As String, _
            ByVal blnContactAddonIsActive As Boolean)

        ' Same statement again; here the caller supplies both the open connection and the key.
        Const c_strSQL As String = _
            "INSERT INTO [tContactAddon] " & _
            "([ContactAddonID], [ContactID], [PaymentTypeID], [ContactAddonEmployeeNumber], [ContactAddonEmployeeCode], [ContactAddonIsActive]) " & _
            "VALUES (@ContactAddonID, @ContactID, @PaymentTypeID, @ContactAddonEmployeeNumber, @ContactAddonEmployeeCode, @ContactAddonIsActive)"

        Dim scCommand As SqlClient.SqlCommand

        Try
            ' As in overload 3, the caller's connection must already be open, and the caller keeps
            ' ownership of it after this method returns.
            scCommand = New SqlClient.SqlCommand(c_strSQL, scConnection)
            Using (scCommand)
                scCommand.Parameters.Add("@ContactAddonID", SqlDbType.UniqueIdentifier).Value = guidContactAddonID
                scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                scCommand.Parameters.Add("@PaymentTypeID", SqlDbType.UniqueIdentifier).Value = guidPaymentTypeID
                scCommand.Parameters.Add("@ContactAddonEmployeeNumber", SqlDbType.VarChar).Value = strContactAddonEmployeeNumber
                scCommand.Parameters.Add("@ContactAddonEmployeeCode", SqlDbType.VarChar).Value = strContactAddonEmployeeCode
                scCommand.Parameters.Add("@ContactAddonIsActive", SqlDbType.Bit).Value = blnContactAddonIsActive
                scCommand.ExecuteNonQuery()
            End Using
        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clstContactAddon.Insert: Error inserting record to table ""tContactAddon"": " & ex.Message, ex)
        End Try

    End Sub

    'Overload 5: Accepts connection and transaction, auto-generates and returns arguments.
    Friend Shared Function Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal guidContactID As Guid, _
            ByVal guidPaymentTypeID As Guid, _
            ByVal strContactAddonEmployeeNumber As String, _
            ByVal strContactAddonEmployeeCode As String, _
            ByVal blnContactAddonIsActive As Boolean) _
            As Guid

        ' Same statement; this overload runs inside the caller's transaction.
        Const c_strSQL As String = _
            "INSERT INTO [tContactAddon] " & _
            "([ContactAddonID], [ContactID], [PaymentTypeID], [ContactAddonEmployeeNumber], [ContactAddonEmployeeCode], [ContactAddonIsActive]) " & _
            "VALUES (@ContactAddonID, @ContactID, @PaymentTypeID, @ContactAddonEmployeeNumber, @ContactAddonEmployeeCode, @ContactAddonIsActive)"

        Dim guidContactAddonID As Guid
        Dim scCommand As SqlClient.SqlCommand

        Try
            ' The ID is returned as soon as the statement succeeds, but the row only becomes
            ' permanent when the caller commits; after a rollback the returned ID refers to no
            ' row.
            guidContactAddonID = Guid.NewGuid
            ' The transaction must belong to scConnection, or SqlClient rejects the command when
            ' it executes; commit and rollback are left entirely to the caller.
            scCommand = New SqlClient.SqlCommand(c_strSQL, scConnection, stTransaction)
            Using (scCommand)
                scCommand.Parameters.Add("@ContactAddonID", SqlDbType.UniqueIdentifier).Value = guidContactAddonID
                scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                scCommand.Parameters.Add("@PaymentTypeID", SqlDbType.UniqueIdentifier).Value = guidPaymentTypeID
                scCommand.Parameters.Add("@ContactAddonEmployeeNumber", SqlDbType.VarChar).Value = strContactAddonEmployeeNumber
                scCommand.Parameters.Add("@ContactAddonEmployeeCode", SqlDbType.VarChar).Value = strContactAddonEmployeeCode
                scCommand.Parameters.Add("@ContactAddonIsActive", SqlDbType.Bit).Value = blnContactAddonIsActive
                scCommand.ExecuteNonQuery()
            End Using
        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clstContactAddon.Insert: Error inserting record to table ""tContactAddon"": " & ex.Message, ex)
        End Try

        Return guidContactAddonID

    End Function

    'Overload 6: Accepts connection and transaction, specified arguments.
    Friend Shared Sub Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal guidContactAddonID As Guid, _
            ByVal guidContactID As Guid, _
            ByVal guidPaymentTypeID As Guid, _
            ByVal strContactAddonEmployeeNumber As String, _
            ByVal strContactAddonEmployeeCode As String, _
            ByVal blnContactAddonIsActive As Boolean)

        ' Same statement; the caller supplies the connection, the transaction and the key.
        Const c_strSQL As String = _
            "INSERT INTO [tContactAddon] " & _
            "([ContactAddonID], [ContactID], [PaymentTypeID], [ContactAddonEmployeeNumber], [ContactAddonEmployeeCode], [ContactAddonIsActive]) " & _
            "VALUES (@ContactAddonID, @ContactID, @PaymentTypeID, @ContactAddonEmployeeNumber, @ContactAddonEmployeeCode, @ContactAddonIsActive)"

        Dim scCommand As SqlClient.SqlCommand

        Try
            ' The command joins the caller's transaction, so this insert is undone if the caller
            ' rolls back; the transaction must have been started on scConnection.
            scCommand = New SqlClient.SqlCommand(c_strSQL, scConnection, stTransaction)
            Using (scCommand)
                scCommand.Parameters.Add("@ContactAddonID", SqlDbType.UniqueIdentifier).Value = guidContactAddonID
                scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                scCommand.Parameters.Add("@PaymentTypeID", SqlDbType.UniqueIdentifier).Value = guidPaymentTypeID
                scCommand.Parameters.Add("@ContactAddonEmployeeNumber", SqlDbType.VarChar).Value = strContactAddonEmployeeNumber
                scCommand.Parameters.Add("@ContactAddonEmployeeCode", SqlDbType.VarChar).Value = strContactAddonEmployeeCode
                scCommand.Parameters.Add("@ContactAddonIsActive", SqlDbType.Bit).Value = blnContactAddonIsActive
                scCommand.ExecuteNonQuery()
            End Using
        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clstContactAddon.Insert: Error inserting record to table ""tContactAddon"": " & ex.Message, ex)
        End Try

    End Sub
#End Region

#Region "Update"

    'Overload 1: No connection or transaction, useful for updating all fields.
    Friend Shared Sub Update( _
            ByVal guidContactAddonID As Guid, _
            ByVal guidContactID As Guid, _
            ByVal guidPaymentTypeID As Guid, _
            ByVal strContactAddonEmployeeNumber As String, _
            ByVal strContactAddonEmployeeCode As String, _
            ByVal blnContactAddonIsActive As Boolean)

        ' Every non-key column is overwritten, so a caller that wants to change one field must
        ' still pass the current values of the other four. If no row has this ContactAddonID, zero
        ' rows are affected and no error is raised.
        Const c_strSQL As String = _
            "UPDATE [tContactAddon] " & _
            "SET [ContactID] = @ContactID, [PaymentTypeID] = @PaymentTypeID, [ContactAddonEmployeeNumber] = @ContactAddonEmployeeNumber, [ContactAddonEmployeeCode] = @ContactAddonEmployeeCode, [ContactAddonIsActive] = @ContactAddonIsActive " & _
            "WHERE [ContactAddonID] = @ContactAddonID"

        Dim scConnection As SqlClient.SqlConnection
        Dim scCommand As SqlClient.SqlCommand

        Try
            ' Like Insert overload 1, this overload opens and closes its own connection, so the
            ' update commits immediately.
            scConnection = New SqlClient.SqlConnection(g_strConnectionString)
            Using (scConnection)
                scConnection.Open()
                scCommand = New SqlClient.SqlCommand(c_strSQL, scConnection)
                Using (scCommand)
                    scCommand.Parameters.Add("@ContactAddonID", SqlDbType.UniqueIdentifier).Value = guidContactAddonID
                    scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    scCommand.Parameters.Add("@PaymentTypeID", SqlDbType.UniqueIdentifier).Value = guidPaymentTypeID
                    scCommand.Parameters.Add("@ContactAddonEmployeeNumber", SqlDbType.VarChar).Value = strContactAddonEmployeeNumber
                    scCommand.Parameters.Add("@ContactAddonEmployeeCode", SqlDbType.VarChar).Value = strContactAddonEmployeeCode
                    scCommand.Parameters.Add("@ContactAddonIsActive", SqlDbType.Bit).Value = blnContactAddonIsActive
                    ' The affected-row count is discarded, so an ID that matches no row passes
                    ' silently.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clstContactAddon.Update: Error updating record in table ""tContactAddon"": " & ex.Message, ex)
        End Try

    End Sub

    'Overload 2: No connection or transaction, useful for updating specific fields.
    Friend Shared Sub Update(ByVal guidContactAddonID As Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Create a generic list to store field assignments
        Dim aggFieldAssignments As New List(Of String)
        ' Variable to store the SQL statement
        Dim strSQL As String
        ' Variable to store the parameter names
        Dim spParam As SqlClient.SqlParameter
        ' Connection to execute the statement
        Dim scConnection As SqlClient.SqlConnection
        ' Command to execute the statement
        Dim scCommand As SqlClient.SqlCommand

        ' The SET clause is built from the parameter names, so each name after its '@' must be an
        ' existing column. For example, passing @ContactID and @ContactAddonIsActive gives "UPDATE
        ' [tContactAddon] SET [ContactID] = @ContactID, [ContactAddonIsActive] =
        ' @ContactAddonIsActive WHERE [ContactAddonID] = @ContactAddonID". With an empty array the
        ' SET list is empty, the statement is not valid SQL, and the server error surfaces
        ' wrapped.
        Try
            ' Loop thru the param array and build the statement and paramater list
            For Each spParam In aspParams
                ' The name check happens before any connection is opened, so a badly named
                ' parameter fails without touching the database.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This throw is inside the Try, so the general catch wraps it again and
                    ' callers receive an ApplicationException whose InnerException carries this
                    ' message.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' TrimStart removes the leading '@' to form the bracketed column name, while
                    ' the placeholder keeps the name exactly as given; the two must line up with
                    ' the parameter that AddRange attaches below.
                    aggFieldAssignments.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            ' Build the statement
            strSQL = "UPDATE" & _
                " [tContactAddon] SET " & String.Join(", ", aggFieldAssignments.ToArray) & _
                " WHERE [ContactAddonID] = @ContactAddonID"

            ' Create the connection
            scConnection = New SqlClient.SqlConnection(g_strConnectionString)
            ' The connection is created only after the statement text has been built, so
            ' validation errors never open a connection.
            Using (scConnection)
                scConnection.Open()
                scCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                Using (scCommand)
                    ' The key parameter is added separately because the WHERE clause always
                    ' references @ContactAddonID, whatever the caller passes.
                    scCommand.Parameters.Add("@ContactAddonID", SqlDbType.UniqueIdentifier).Value = guidContactAddonID
                    ' Add the array of parameters to the command
                    scCommand.Parameters.AddRange(aspParams)
                    ' AddRange attaches the caller's own SqlParameter objects, so each must
                    ' already carry its type and value, and none may belong to another command's
                    ' parameter collection or SqlClient throws an ArgumentException.
                    scCommand.ExecuteNonQuery()
                End Using
                ' Closing here commits nothing extra; without a transaction the update was already
                ' applied when ExecuteNonQuery returned.
                scConnection.Close()
            End Using
        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clstContactAddon.Update: Error updating record in table ""tContactAddon"": " & ex.Message, ex)
        End Try

    End Sub

    'Overload 3: Connection only, useful for updating all fields.
    Friend Shared Sub Update( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidContactAddonID As Guid, _
            ByVal guidContactID As Guid, _
            ByVal guidPaymentTypeID As Guid, _
            ByVal strContactAddonEmployeeNumber As String, _
            ByVal strContactAddonEmployeeCode As String, _
            ByVal blnContactAddonIsActive As Boolean)

        ' Same full-row statement as overload 1, run on a connection the caller has already
        ' opened.
        Const c_strSQL As String = _
            "UPDATE [tContactAddon] " & _
            "SET [ContactID] = @ContactID, [PaymentTypeID] = @PaymentTypeID, [ContactAddonEmployeeNumber] = @ContactAddonEmployeeNumber, [ContactAddonEmployeeCode] = @ContactAddonEmployeeCode, [ContactAddonIsActive] = @ContactAddonIsActive " & _
            "WHERE [ContactAddonID] = @ContactAddonID"

        Dim scCommand As SqlClient.SqlCommand

        Try
            ' The caller's connection is used but never closed here; if that connection has a
            ' pending transaction, the overloads that take stTransaction must be used instead.
            scCommand = New SqlClient.SqlCommand(c_strSQL, scConnection)
            Using (scCommand)
                scCommand.Parameters.Add("@ContactAddonID", SqlDbType.UniqueIdentifier).Value = guidContactAddonID
                scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                scCommand.Parameters.Add("@PaymentTypeID", SqlDbType.UniqueIdentifier).Value = guidPaymentTypeID
                scCommand.Parameters.Add("@ContactAddonEmployeeNumber", SqlDbType.VarChar).Value = strContactAddonEmployeeNumber
                scCommand.Parameters.Add("@ContactAddonEmployeeCode", SqlDbType.VarChar).Value = strContactAddonEmployeeCode
                scCommand.Parameters.Add("@ContactAddonIsActive", SqlDbType.Bit).Value = blnContactAddonIsActive
                ' As in overload 1, a ContactAddonID with no matching row updates nothing and
                ' raises no error.
                scCommand.ExecuteNonQuery()
            End Using
        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clstContactAddon.Update: Error updating record in table ""tContactAddon"": " & ex.Message, ex)
        End Try

    End Sub

    'Overload 4: Connection only, useful for updating only specific fields.
    Friend Shared Sub Update( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidContactAddonID As Guid, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        ' Create a generic list to store field assignments
        Dim aggFieldAssignments As New List(Of String)
        ' Variable to store the SQL statement
        Dim strSQL As String
        ' Variable to store the parameter names
        Dim spParam As SqlClient.SqlParameter
        ' Command to execute the statement
        Dim scCommand As SqlClient.SqlCommand

        ' Same dynamic SET building as overload 2, but the statement runs on the caller's open
        ' connection.
        Try
            ' Loop thru the param array and build the statement and paramater list
            For Each spParam In aspParams
                ' Each name must start with '@', or the whole call fails before the command is
                ' created.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' The column name comes from the parameter name, so naming a parameter
                    ' "@PaymentTypeID" updates the PaymentTypeID column.
                    aggFieldAssignments.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            ' Build the statement
            strSQL = "UPDATE" & _
                " [tContactAddon] SET " & String.Join(", ", aggFieldAssignments.ToArray) & _
                " WHERE [ContactAddonID] = @ContactAddonID"

            ' Create the command to execute within the supplied connection
            scCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            ' Only the command is disposed; the caller keeps the connection and the parameter
            ' objects it passed.
            Using (scCommand)
                ' @ContactAddonID is always added by the method, so the caller's array should hold
                ' only the columns to change.
                scCommand.Parameters.Add("@ContactAddonID", SqlDbType.UniqueIdentifier).Value = guidContactAddonID
                ' Add the array of parameters to the command
                scCommand.Parameters.AddRange(aspParams)
                ' Runs with no transaction attached, so this succeeds only when the caller's
                ' connection has no pending local transaction.
                scCommand.ExecuteNonQuery()
            End Using
        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clstContactAddon.Update: Error updating record in table ""tContactAddon"": " & ex.Message, ex)
        End Try

    End Sub

    'Overload 5: Connection and transaction, useful for updating all fields.
    Friend Shared Sub Update( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal guidContactAddonID As Guid, _
            ByVal guidContactID As Guid, _
            ByVal guidPaymentTypeID As Guid, _
            ByVal strContactAddonEmployeeNumber As String, _
            ByVal strContactAddonEmployeeCode As String, _
            ByVal blnContactAddonIsActive As Boolean)

        ' Same full-row statement, run inside the caller's transaction.
        Const c_strSQL As String = _
            "UPDATE [tContactAddon] " & _
            "SET [ContactID] = @ContactID, [PaymentTypeID] = @PaymentTypeID, [ContactAddonEmployeeNumber] = @ContactAddonEmployeeNumber, [ContactAddonEmployeeCode] = @ContactAddonEmployeeCode, [ContactAddonIsActive] = @ContactAddonIsActive " & _
            "WHERE [ContactAddonID] = @ContactAddonID"

        Dim scCommand As SqlClient.SqlCommand

        Try
            ' Binding the transaction lets this update commit or roll back together with the
            ' caller's other statements; the transaction must have been started on scConnection.
            scCommand = New SqlClient.SqlCommand(c_strSQL, scConnection, stTransaction)
            Using (scCommand)
                scCommand.Parameters.Add("@ContactAddonID", SqlDbType.UniqueIdentifier).Value = guidContactAddonID
                scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                scCommand.Parameters.Add("@PaymentTypeID", SqlDbType.UniqueIdentifier).Value = guidPaymentTypeID
                scCommand.Parameters.Add("@ContactAddonEmployeeNumber", SqlDbType.VarChar).Value = strContactAddonEmployeeNumber
                scCommand.Parameters.Add("@ContactAddonEmployeeCode", SqlDbType.VarChar).Value = strContactAddonEmployeeCode
                scCommand.Parameters.Add("@ContactAddonIsActive", SqlDbType.Bit).Value = blnContactAddonIsActive
                ' A changed row stays provisional until the caller commits.
                scCommand.ExecuteNonQuery()
            End Using
        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clstContactAddon.Update: Error updating record in table ""tContactAddon"": " & ex.Message, ex)
        End Try

    End Sub

    'Overload 6: Connection and transaction, useful for updating only specific fields.
    Friend Shared Sub Update( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal guidContactAddonID As Guid, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        ' Create a generic list to store field assignments
        Dim aggFieldAssignments As New List(Of String)
        ' Variable to store the SQL statement
        Dim strSQL As String
        ' Variable to store the parameter names
        Dim spParam As SqlClient.SqlParameter
        ' Command to execute the statement
        Dim scCommand As SqlClient.SqlCommand

        ' Same dynamic SET building as overload 2, executed inside the caller's transaction.
        Try
            ' Loop thru the param array and build the statement and paramater list
            For Each spParam In aspParams
                ' An invalid name raises the exception before the command exists, so the
                ' transaction is left untouched; the caller still decides whether to roll it back.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' Builds one "[Column] = @Column" fragment per parameter, in the order the
                    ' caller passed them.
                    aggFieldAssignments.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            ' Build the statement
            strSQL = "UPDATE" & _
                " [tContactAddon] SET " & String.Join(", ", aggFieldAssignments.ToArray) & _
                " WHERE [ContactAddonID] = @ContactAddonID"

            ' Create the command to execute within the supplied connection
            scCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            ' The command carries both the caller's connection and its transaction; neither is
            ' closed or completed here.
            Using (scCommand)
                ' The key parameter is added before the caller's array, so the statement's WHERE
                ' clause always has its value.
                scCommand.Parameters.Add("@ContactAddonID", SqlDbType.UniqueIdentifier).Value = guidContactAddonID
                ' Add the array of parameters to the command
                scCommand.Parameters.AddRange(aspParams)
                ' Errors here leave the transaction open and pending; rolling back is the caller's
                ' responsibility.
                scCommand.ExecuteNonQuery()
            End Using
        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clstContactAddon.Update: Error updating record in table ""tContactAddon"": " & ex.Message, ex)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Returns the first row the query yields from the whole table, typed as clsDrtContactAddon, or
    ''' Nothing when the table has no rows.
    ''' </summary>
    Friend Shared Function GetDataRow() As clsDrtContactAddon

        ' Starts as Nothing so that an empty table, or a failure before the assignment, never
        ' returns a stale row.
        Dim drtContactAddon As clsDrtContactAddon = Nothing

        ' The SELECT has no WHERE and no ORDER BY, so which row comes first is decided by the
        ' server and is not fixed by this code.
        Const c_strSQL As String = _
            "SELECT" & _
                " [ContactAddonID]" & _
                ", [ContactID]" & _
                ", [PaymentTypeID]" & _
                ", [ContactAddonEmployeeNumber]" & _
                ", [ContactAddonEmployeeCode]" & _
                ", [ContactAddonIsActive]" & _
            " FROM [tContactAddon]"

        ' Connection, command and adapter are each wrapped in a Using block below, innermost
        ' first, so they are disposed in reverse order of creation.
        Dim scConnection As SqlClient.SqlConnection
        Dim scCommand As SqlClient.SqlCommand
        Dim sdaDataAdapter As SqlClient.SqlDataAdapter

        Try
            scConnection = New SqlClient.SqlConnection(g_strConnectionString)
            Using (scConnection)
                scConnection.Open()
                scCommand = New SqlClient.SqlCommand(c_strSQL, scConnection)
                Using (scCommand)
                    sdaDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    Using (sdaDataAdapter)
                        ' The typed table is created so that Fill produces rows that can be cast
                        ' to clsDrtContactAddon.
                        Dim dttContactAddon As New clsDttContactAddon
                        Using (dttContactAddon)
                            ' Fill reads every row the SELECT returns into memory, although only
                            ' the row at index 0 is kept.
                            sdaDataAdapter.Fill(dttContactAddon)
                            ' The count check keeps Rows(0) from throwing on an empty table, so an
                            ' empty table yields Nothing rather than an exception.
                            If dttContactAddon.Rows.Count > 0 Then
                                ' DirectCast throws InvalidCastException if the row is not a
                                ' clsDrtContactAddon, and that exception is wrapped by the catch
                                ' below.
                                drtContactAddon = DirectCast(dttContactAddon.Rows(0), clsDrtContactAddon)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped like the write methods, with this method's name in the message.
            Throw New ApplicationException("clstContactAddon.GetDataRow: Error retrieving data from table ""tContactAddon"": " & ex.Message, ex)
        End Try

        ' Nothing here means either that the table is empty or that the typed row was not reached;
        ' a failure throws instead of returning.
        Return drtContactAddon

    End Function

    ''' <summary>
    ''' Returns the ContactAddonID of the contact's addon row, or Guid.Empty when the contact has
    ''' none.
    ''' </summary>
    Friend Shared Function GetID(ByVal guidContactID As Guid) As Guid

        ' Guid.Empty is the value returned when the contact has no addon row, so callers test
        ' against Guid.Empty rather than Nothing.
        Dim guidContactAddonID As Guid = Guid.Empty

        ' TOP (1) with no ORDER BY means that, if one contact has several addon rows, which ID
        ' comes back is not fixed.
        Const c_strSQL As String = _
            "SELECT TOP (1) [ContactAddonID] FROM [tContactAddon] WHERE [ContactID] = @ContactID"

        Try
            ' Unlike the older overloads, the connection is declared inside the Using statement,
            ' so it exists only within this block.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(c_strSQL, scConnection)
                    ' The contact ID is sent as uniqueidentifier to match the ContactID column
                    ' compared in the WHERE clause.
                    scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    ' ExecuteScalar returns Nothing when no row matches and DBNull.Value when the
                    ' first column of the first row is null.
                    Dim objValue As Object = scCommand.ExecuteScalar()
                    ' Both empty cases are checked, so a missing row or a null ID leaves the
                    ' Guid.Empty default in place.
                    If objValue IsNot Nothing AndAlso objValue IsNot DBNull.Value Then
                        ' CType unboxes the Guid that SqlClient returns for a uniqueidentifier
                        ' column.
                        guidContactAddonID = CType(objValue, Guid)
                    End If
                End Using
                scConnection.Close()
            End Using
        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors are wrapped with the GetID prefix; an empty result is not an error and
            ' returns Guid.Empty.
            Throw New ApplicationException("clstContactAddon.GetID: Error retrieving data from table ""tContactAddon"": " & ex.Message, ex)
        End Try

        Return guidContactAddonID

    End Function

    ''' <summary>
    ''' Returns the addon row guidContactAddonID, with every column of tContactAddon, as a DataSet
    ''' whose first table is empty when there is no such row.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal guidContactAddonID As Guid) As DataSet

        ' The DataSet is created before the Try, so the same object is the one returned whether it
        ' received a table or not.
        Dim dsRetVal As New DataSet

        ' The WHERE clause on the key means at most one matching row is expected.
        Const c_strSQL As String = _
            "SELECT" & _
                " [ContactAddonID]" & _
                ", [ContactID]" & _
                ", [PaymentTypeID]" & _
                ", [ContactAddonEmployeeNumber]" & _
                ", [ContactAddonEmployeeCode]" & _
                ", [ContactAddonIsActive]" & _
            " FROM [tContactAddon] WHERE [ContactAddonID] = @ContactAddonID"

        Try
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(c_strSQL, scConnection)
                    ' Only the key parameter is needed; its value selects the single record that
                    ' is loaded.
                    scCommand.Parameters.Add("@ContactAddonID", SqlDbType.UniqueIdentifier).Value = guidContactAddonID
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' Naming the table "tContactAddon" lets callers use
                        ' Tables("tContactAddon") as well as index 0, and Fill builds the columns
                        ' even when no row matches.
                        sdaDataAdapter.Fill(dsRetVal, "tContactAddon")
                    End Using
                End Using
                ' The adapter has already read everything, so the returned DataSet keeps its data
                ' after the connection closes.
                scConnection.Close()
            End Using
        Catch threadEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clstContactAddon.GetRecord: Error retrieving data from table ""tContactAddon"": " & ex.Message, ex)
        End Try

        ' A failure exits through the throw above, so the caller never receives a partly filled
        ' DataSet.
        Return dsRetVal

    End Function

#End Region

End Class
