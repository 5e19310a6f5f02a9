' Wraps the xCompany table in shared SqlClient methods that insert, update and read rows, each
' building a parameterized SQL text and running it with ExecuteNonQuery or a SqlDataAdapter. The
' insert overloads differ only in who supplies CompanyID (a GUID made here and returned, or one
' from the caller) and in who owns the connection: one opened from g_strConnectionString and
' disposed per call, a caller's open connection, or a caller's connection plus transaction. The
' ParamArray Update and GetDataSet overloads turn each SqlParameter name, minus its '@', into a
' column name, so those names must match xCompany columns. GetRecord and the one-argument
' GetDataSet both end in the two-argument GetDataSet. Any failure other than a thread abort
' reaches the caller as an ApplicationException that names the method and keeps the original error
' as InnerException.
Partial Friend NotInheritable Class clsxCompany
    'Exposes insertion as shared methods:
    'Insert method (version 1): 
    'Adds a new record to the xCompany table using the supplied field values and returns its auto-generated ID as a GUID
    'Supply all field values in order of column definition, excluding any that built automatically by DBMS
    Friend Overloads Shared Function Insert(ByVal guidCompanyTypeID As Guid, _
                                            ByVal strCompanyCode As String, _
                                            ByVal strCompanyName As String, _
                                            ByVal strCompanyABN As String, _
                                            ByVal strCompanyPhone As String, _
                                            ByVal strCompanyFax As String, _
                                            ByVal strCompanyEmail As String, _
                                            ByVal strCompanyWebsite As String, _
                                            ByVal strCompanyNote As String, _
                                            ByVal blnCompanyIsActive As Boolean, _
                                            ByVal dtCompanyCreatedDate As DateTime, _
                                            ByVal dtCompanyModifiedDate As DateTime) As Guid
        ' The key column is listed and filled from a GUID made in .NET rather than by a database
        ' default, which is what lets the method return the ID without a second query. SqlClient
        ' binds the @ placeholders by name, so the order of the Parameters.Add calls below need
        ' not follow the column list.
        Const strSQL As String = "INSERT INTO [xCompany] ([CompanyID], [CompanyTypeID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyPhone], [CompanyFax], [CompanyEmail], [CompanyWebsite], [CompanyNote], [CompanyIsActive], [CompanyCreatedDate], [CompanyModifiedDate]) VALUES (@CompanyID, @CompanyTypeID, @CompanyCode, @CompanyName, @CompanyABN, @CompanyPhone, @CompanyFax, @CompanyEmail, @CompanyWebsite, @CompanyNote, @CompanyIsActive, @CompanyCreatedDate, @CompanyModifiedDate)"
        ' Made before the Try so the same value is both written and returned. Each call yields a
        ' new random GUID, so two calls with identical field values still create two rows with
        ' distinct IDs.
        Dim guidCompanyID As Guid = Guid.NewGuid()
        Try
            ' A new connection per call, built from g_strConnectionString. The Using block
            ' disposes it even when Open or the insert throws, so the error path releases it too.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                    scCommand.Parameters.Add("@CompanyTypeID", SqlDbType.UniqueIdentifier).Value = guidCompanyTypeID
                    ' String parameters carry no declared size, so SqlClient sizes each from its
                    ' value. A string argument left as Nothing counts to SqlClient as an omitted
                    ' parameter, the server then rejects the statement, and this surfaces as the
                    ' ApplicationException below; an empty string is stored as an empty string.
                    scCommand.Parameters.Add("@CompanyCode", SqlDbType.NVarChar).Value = strCompanyCode
                    scCommand.Parameters.Add("@CompanyName", SqlDbType.NVarChar).Value = strCompanyName
                    scCommand.Parameters.Add("@CompanyABN", SqlDbType.NVarChar).Value = strCompanyABN
                    scCommand.Parameters.Add("@CompanyPhone", SqlDbType.NVarChar).Value = strCompanyPhone
                    scCommand.Parameters.Add("@CompanyFax", SqlDbType.NVarChar).Value = strCompanyFax
                    scCommand.Parameters.Add("@CompanyEmail", SqlDbType.NVarChar).Value = strCompanyEmail
                    scCommand.Parameters.Add("@CompanyWebsite", SqlDbType.NVarChar).Value = strCompanyWebsite
                    scCommand.Parameters.Add("@CompanyNote", SqlDbType.NVarChar).Value = strCompanyNote
                    ' The Boolean is sent as a bit: 1 for True, 0 for False.
                    scCommand.Parameters.Add("@CompanyIsActive", SqlDbType.Bit).Value = blnCompanyIsActive
                    ' SqlDbType.DateTime covers a narrower range than .NET DateTime and keeps time
                    ' only to about a 3 ms step. An unset DateTime (DateTime.MinValue) is
                    ' therefore rejected, and stored values may read back slightly rounded.
                    scCommand.Parameters.Add("@CompanyCreatedDate", SqlDbType.DateTime).Value = dtCompanyCreatedDate
                    scCommand.Parameters.Add("@CompanyModifiedDate", SqlDbType.DateTime).Value = dtCompanyModifiedDate
                    ' The affected-row count is discarded; success means only that no exception
                    ' was thrown.
                    scCommand.ExecuteNonQuery()
                End Using
                ' Returns the connection to the pool on the normal path; on the error path the End
                ' Using disposal closes it instead.
                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            ' Every other failure, such as a bad connection string, a failed Open or a server
            ' error, is wrapped here. The prefix names the method and table, and the original
            ' error stays in InnerException.
            Throw New ApplicationException("clsxCompany.Insert: Error inserting record to table ""xCompany"": " & exError.Message, exError)
        End Try
        ' Reached only after a successful insert, because each failure leaves through one of the
        ' Throw statements above.
        Return guidCompanyID
    End Function
    'Insert method (version 2): 
    'Adds a new record to the xCompany table using the supplied field values and explicitly specified ID as a GUID
    'Supply all field values in order of column definition, excluding any that built automatically by DBMS
    Friend Overloads Shared Sub Insert(ByVal guidCompanyID As Guid, _
                                       ByVal guidCompanyTypeID As Guid, _
                                       ByVal strCompanyCode As String, _
                                       ByVal strCompanyName As String, _
                                       ByVal strCompanyABN As String, _
                                       ByVal strCompanyPhone As String, _
                                       ByVal strCompanyFax As String, _
                                       ByVal strCompanyEmail As String, _
                                       ByVal strCompanyWebsite As String, _
                                       ByVal strCompanyNote As String, _
                                       ByVal blnCompanyIsActive As Boolean, _
                                       ByVal dtCompanyCreatedDate As DateTime, _
                                       ByVal dtCompanyModifiedDate As DateTime)
        ' Same statement as the first overload, but CompanyID comes from the caller, who therefore
        ' knows the ID before the row exists. A repeated ID is refused only if the database
        ' enforces uniqueness on CompanyID; that refusal also comes back wrapped.
        Const strSQL As String = "INSERT INTO [xCompany] ([CompanyID], [CompanyTypeID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyPhone], [CompanyFax], [CompanyEmail], [CompanyWebsite], [CompanyNote], [CompanyIsActive], [CompanyCreatedDate], [CompanyModifiedDate]) VALUES (@CompanyID, @CompanyTypeID, @CompanyCode, @CompanyName, @CompanyABN, @CompanyPhone, @CompanyFax, @CompanyEmail, @CompanyWebsite, @CompanyNote, @CompanyIsActive, @CompanyCreatedDate, @CompanyModifiedDate)"
        Try
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                    scCommand.Parameters.Add("@CompanyTypeID", SqlDbType.UniqueIdentifier).Value = guidCompanyTypeID
                    scCommand.Parameters.Add("@CompanyCode", SqlDbType.NVarChar).Value = strCompanyCode
                    scCommand.Parameters.Add("@CompanyName", SqlDbType.NVarChar).Value = strCompanyName
                    scCommand.Parameters.Add("@CompanyABN", SqlDbType.NVarChar).Value = strCompanyABN
                    scCommand.Parameters.Add("@CompanyPhone", SqlDbType.NVarChar).Value = strCompanyPhone
                    scCommand.Parameters.Add("@CompanyFax", SqlDbType.NVarChar).Value = strCompanyFax
                    scCommand.Parameters.Add("@CompanyEmail", SqlDbType.NVarChar).Value = strCompanyEmail
                    scCommand.Parameters.Add("@CompanyWebsite", SqlDbType.NVarChar).Value = strCompanyWebsite
                    scCommand.Parameters.Add("@CompanyNote", SqlDbType.NVarChar).Value = strCompanyNote
                    scCommand.Parameters.Add("@CompanyIsActive", SqlDbType.Bit).Value = blnCompanyIsActive
                    scCommand.Parameters.Add("@CompanyCreatedDate", SqlDbType.DateTime).Value = dtCompanyCreatedDate
                    scCommand.Parameters.Add("@CompanyModifiedDate", SqlDbType.DateTime).Value = dtCompanyModifiedDate
                    ' Nothing is returned, since the caller already holds the ID it passed in.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            ' Both Insert overloads use the same message text, so the message alone does not show
            ' which overload failed.
            Throw New ApplicationException("clsxCompany.Insert: Error inserting record to table ""xCompany"": " & exError.Message, exError)
        End Try
    End Sub
    'Overloads version of the insert method, accepting an existing SQL connection as a parameter to maintain transactional integrity.
    'Adds a new record to the xCompany table using the supplied field values and returns its auto-generated ID as a GUID
    'Supply all field values in order of column definition, excluding any that built automatically by DBMS
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                            ByVal guidCompanyTypeID As Guid, _
                                            ByVal strCompanyCode As String, _
                                            ByVal strCompanyName As String, _
                                            ByVal strCompanyABN As String, _
                                            ByVal strCompanyPhone As String, _
                                            ByVal strCompanyFax As String, _
                                            ByVal strCompanyEmail As String, _
                                            ByVal strCompanyWebsite As String, _
                                            ByVal strCompanyNote As String, _
                                            ByVal blnCompanyIsActive As Boolean, _
                                            ByVal dtCompanyCreatedDate As DateTime, _
                                            ByVal dtCompanyModifiedDate As DateTime) As Guid
        ' The caller owns scConnection. It must already be open, and this method never opens,
        ' closes or disposes it, so several calls can share one connection.
        Const strSQL As String = "INSERT INTO [xCompany] ([CompanyID], [CompanyTypeID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyPhone], [CompanyFax], [CompanyEmail], [CompanyWebsite], [CompanyNote], [CompanyIsActive], [CompanyCreatedDate], [CompanyModifiedDate]) VALUES (@CompanyID, @CompanyTypeID, @CompanyCode, @CompanyName, @CompanyABN, @CompanyPhone, @CompanyFax, @CompanyEmail, @CompanyWebsite, @CompanyNote, @CompanyIsActive, @CompanyCreatedDate, @CompanyModifiedDate)"
        ' Made before the insert and returned on success, as in the first overload.
        Dim guidCompanyID As Guid = Guid.NewGuid()
        Try
            ' Only the command is created and disposed here. No transaction is attached, so if
            ' scConnection has a pending local transaction from BeginTransaction, SqlClient throws
            ' InvalidOperationException, which arrives wrapped; that case needs the overloads
            ' taking stTransaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                scCommand.Parameters.Add("@CompanyTypeID", SqlDbType.UniqueIdentifier).Value = guidCompanyTypeID
                scCommand.Parameters.Add("@CompanyCode", SqlDbType.NVarChar).Value = strCompanyCode
                scCommand.Parameters.Add("@CompanyName", SqlDbType.NVarChar).Value = strCompanyName
                scCommand.Parameters.Add("@CompanyABN", SqlDbType.NVarChar).Value = strCompanyABN
                scCommand.Parameters.Add("@CompanyPhone", SqlDbType.NVarChar).Value = strCompanyPhone
                scCommand.Parameters.Add("@CompanyFax", SqlDbType.NVarChar).Value = strCompanyFax
                scCommand.Parameters.Add("@CompanyEmail", SqlDbType.NVarChar).Value = strCompanyEmail
                scCommand.Parameters.Add("@CompanyWebsite", SqlDbType.NVarChar).Value = strCompanyWebsite
                scCommand.Parameters.Add("@CompanyNote", SqlDbType.NVarChar).Value = strCompanyNote
                scCommand.Parameters.Add("@CompanyIsActive", SqlDbType.Bit).Value = blnCompanyIsActive
                scCommand.Parameters.Add("@CompanyCreatedDate", SqlDbType.DateTime).Value = dtCompanyCreatedDate
                scCommand.Parameters.Add("@CompanyModifiedDate", SqlDbType.DateTime).Value = dtCompanyModifiedDate
                ' Unless the connection is enlisted in an ambient transaction, the row is
                ' committed as soon as this returns, and a later failure in the caller does not
                ' undo it.
                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            ' A closed connection, or Nothing passed for scConnection, also ends here and is
            ' wrapped like a server error.
            Throw New ApplicationException("clsxCompany.Insert: Error inserting record to table ""xCompany"": " & exError.Message, exError)
        End Try
        ' Returned only when ExecuteNonQuery completed without throwing.
        Return guidCompanyID
    End Function
    'Overloads version of the insert method, accepting an existing SQL connection as a parameter to maintain transactional integrity.
    'Adds a new record to the xCompany table using the supplied field values and explicitly specified ID as a GUID
    'Supply all field values in order of column definition, excluding any that built automatically by DBMS
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                       ByVal guidCompanyID As Guid, _
                                       ByVal guidCompanyTypeID As Guid, _
                                       ByVal strCompanyCode As String, _
                                       ByVal strCompanyName As String, _
                                       ByVal strCompanyABN As String, _
                                       ByVal strCompanyPhone As String, _
                                       ByVal strCompanyFax As String, _
                                       ByVal strCompanyEmail As String, _
                                       ByVal strCompanyWebsite As String, _
                                       ByVal strCompanyNote As String, _
                                       ByVal blnCompanyIsActive As Boolean, _
                                       ByVal dtCompanyCreatedDate As DateTime, _
                                       ByVal dtCompanyModifiedDate As DateTime)
        ' Combines a caller-supplied ID with a caller-owned connection; the statement and
        ' parameter binding match the overloads above.
        Const strSQL As String = "INSERT INTO [xCompany] ([CompanyID], [CompanyTypeID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyPhone], [CompanyFax], [CompanyEmail], [CompanyWebsite], [CompanyNote], [CompanyIsActive], [CompanyCreatedDate], [CompanyModifiedDate]) VALUES (@CompanyID, @CompanyTypeID, @CompanyCode, @CompanyName, @CompanyABN, @CompanyPhone, @CompanyFax, @CompanyEmail, @CompanyWebsite, @CompanyNote, @CompanyIsActive, @CompanyCreatedDate, @CompanyModifiedDate)"
        Try
            ' The command is disposed at End Using, but scConnection stays open for the caller.
            ' The same pending-transaction rule as the overload above applies.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                scCommand.Parameters.Add("@CompanyTypeID", SqlDbType.UniqueIdentifier).Value = guidCompanyTypeID
                scCommand.Parameters.Add("@CompanyCode", SqlDbType.NVarChar).Value = strCompanyCode
                scCommand.Parameters.Add("@CompanyName", SqlDbType.NVarChar).Value = strCompanyName
                scCommand.Parameters.Add("@CompanyABN", SqlDbType.NVarChar).Value = strCompanyABN
                scCommand.Parameters.Add("@CompanyPhone", SqlDbType.NVarChar).Value = strCompanyPhone
                scCommand.Parameters.Add("@CompanyFax", SqlDbType.NVarChar).Value = strCompanyFax
                scCommand.Parameters.Add("@CompanyEmail", SqlDbType.NVarChar).Value = strCompanyEmail
                scCommand.Parameters.Add("@CompanyWebsite", SqlDbType.NVarChar).Value = strCompanyWebsite
                scCommand.Parameters.Add("@CompanyNote", SqlDbType.NVarChar).Value = strCompanyNote
                scCommand.Parameters.Add("@CompanyIsActive", SqlDbType.Bit).Value = blnCompanyIsActive
                scCommand.Parameters.Add("@CompanyCreatedDate", SqlDbType.DateTime).Value = dtCompanyCreatedDate
                scCommand.Parameters.Add("@CompanyModifiedDate", SqlDbType.DateTime).Value = dtCompanyModifiedDate
                scCommand.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            ' Wraps the failure; the caller's connection is left in whatever state the error left
            ' it.
            Throw New ApplicationException("clsxCompany.Insert: Error inserting record to table ""xCompany"": " & exError.Message, exError)
        End Try
    End Sub
    'Overloads version of the insert method, accepting an existing SQL connection and transaction as parameters to maintain transactional integrity.
    'Adds a new record to the xCompany table using the supplied field values and returns its auto-generated ID as a GUID
    'Supply all field values in order of column definition, excluding any that are built automatically by DBMS
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                            ByVal stTransaction As SqlClient.SqlTransaction, _
                                            ByVal guidCompanyTypeID As Guid, _
                                            ByVal strCompanyCode As String, _
                                            ByVal strCompanyName As String, _
                                            ByVal strCompanyABN As String, _
                                            ByVal strCompanyPhone As String, _
                                            ByVal strCompanyFax As String, _
                                            ByVal strCompanyEmail As String, _
                                            ByVal strCompanyWebsite As String, _
                                            ByVal strCompanyNote As String, _
                                            ByVal blnCompanyIsActive As Boolean, _
                                            ByVal dtCompanyCreatedDate As DateTime, _
                                            ByVal dtCompanyModifiedDate As DateTime) As Guid
        ' Same statement, run inside the caller's transaction.
        Const strSQL As String = "INSERT INTO [xCompany] ([CompanyID], [CompanyTypeID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyPhone], [CompanyFax], [CompanyEmail], [CompanyWebsite], [CompanyNote], [CompanyIsActive], [CompanyCreatedDate], [CompanyModifiedDate]) VALUES (@CompanyID, @CompanyTypeID, @CompanyCode, @CompanyName, @CompanyABN, @CompanyPhone, @CompanyFax, @CompanyEmail, @CompanyWebsite, @CompanyNote, @CompanyIsActive, @CompanyCreatedDate, @CompanyModifiedDate)"
        ' If the caller later rolls back stTransaction, the returned GUID names a row that no
        ' longer exists, so the ID is dependable only after commit or inside the same transaction.
        Dim guidCompanyID As Guid = Guid.NewGuid()
        Try
            ' Attaching stTransaction makes the insert part of the caller's unit of work.
            ' SqlClient requires stTransaction to belong to scConnection, otherwise the execute
            ' throws and the error is wrapped; passing Nothing makes this act like the
            ' connection-only overload.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                scCommand.Parameters.Add("@CompanyTypeID", SqlDbType.UniqueIdentifier).Value = guidCompanyTypeID
                scCommand.Parameters.Add("@CompanyCode", SqlDbType.NVarChar).Value = strCompanyCode
                scCommand.Parameters.Add("@CompanyName", SqlDbType.NVarChar).Value = strCompanyName
                scCommand.Parameters.Add("@CompanyABN", SqlDbType.NVarChar).Value = strCompanyABN
                scCommand.Parameters.Add("@CompanyPhone", SqlDbType.NVarChar).Value = strCompanyPhone
                scCommand.Parameters.Add("@CompanyFax", SqlDbType.NVarChar).Value = strCompanyFax
                scCommand.Parameters.Add("@CompanyEmail", SqlDbType.NVarChar).Value = strCompanyEmail
                scCommand.Parameters.Add("@CompanyWebsite", SqlDbType.NVarChar).Value = strCompanyWebsite
                scCommand.Parameters.Add("@CompanyNote", SqlDbType.NVarChar).Value = strCompanyNote
                scCommand.Parameters.Add("@CompanyIsActive", SqlDbType.Bit).Value = blnCompanyIsActive
                scCommand.Parameters.Add("@CompanyCreatedDate", SqlDbType.DateTime).Value = dtCompanyCreatedDate
                scCommand.Parameters.Add("@CompanyModifiedDate", SqlDbType.DateTime).Value = dtCompanyModifiedDate
                scCommand.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            ' This method does not roll back stTransaction. The exception leaves with the
            ' transaction still open, and committing or rolling back stays with the caller.
            Throw New ApplicationException("clsxCompany.Insert: Error inserting record to table ""xCompany"": " & exError.Message, exError)
        End Try
        ' The ID is handed back while the row is still uncommitted, visible only inside
        ' stTransaction until the caller commits.
        Return guidCompanyID
    End Function
    'Overloads version of the insert method, accepting an existing SQL connection and transaction as parameters to maintain transactional integrity.
    'Adds a new record to the xCompany table using the supplied field values and explicitly specified ID as a GUID
    'Supply all field values in order of column definition, excluding any that are built automatically by DBMS
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                       ByVal stTransaction As SqlClient.SqlTransaction, _
                                       ByVal guidCompanyID As Guid, _
                                       ByVal guidCompanyTypeID As Guid, _
                                       ByVal strCompanyCode As String, _
                                       ByVal strCompanyName As String, _
                                       ByVal strCompanyABN As String, _
                                       ByVal strCompanyPhone As String, _
                                       ByVal strCompanyFax As String, _
                                       ByVal strCompanyEmail As String, _
                                       ByVal strCompanyWebsite As String, _
                                       ByVal strCompanyNote As String, _
                                       ByVal blnCompanyIsActive As Boolean, _
                                       ByVal dtCompanyCreatedDate As DateTime, _
                                       ByVal dtCompanyModifiedDate As DateTime)
        ' The caller supplies both the ID and the transaction, so it knows the key before the row
        ' is written and can use it in later statements of the same transaction.
        Const strSQL As String = "INSERT INTO [xCompany] ([CompanyID], [CompanyTypeID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyPhone], [CompanyFax], [CompanyEmail], [CompanyWebsite], [CompanyNote], [CompanyIsActive], [CompanyCreatedDate], [CompanyModifiedDate]) VALUES (@CompanyID, @CompanyTypeID, @CompanyCode, @CompanyName, @CompanyABN, @CompanyPhone, @CompanyFax, @CompanyEmail, @CompanyWebsite, @CompanyNote, @CompanyIsActive, @CompanyCreatedDate, @CompanyModifiedDate)"
        Try
            ' The same transaction rules as the overload above apply: stTransaction must belong to
            ' scConnection, and committing or rolling back is left to the caller.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                scCommand.Parameters.Add("@CompanyTypeID", SqlDbType.UniqueIdentifier).Value = guidCompanyTypeID
                scCommand.Parameters.Add("@CompanyCode", SqlDbType.NVarChar).Value = strCompanyCode
                scCommand.Parameters.Add("@CompanyName", SqlDbType.NVarChar).Value = strCompanyName
                scCommand.Parameters.Add("@CompanyABN", SqlDbType.NVarChar).Value = strCompanyABN
                scCommand.Parameters.Add("@CompanyPhone", SqlDbType.NVarChar).Value = strCompanyPhone
                scCommand.Parameters.Add("@CompanyFax", SqlDbType.NVarChar).Value = strCompanyFax
                scCommand.Parameters.Add("@CompanyEmail", SqlDbType.NVarChar).Value = strCompanyEmail
                scCommand.Parameters.Add("@CompanyWebsite", SqlDbType.NVarChar).Value = strCompanyWebsite
                scCommand.Parameters.Add("@CompanyNote", SqlDbType.NVarChar).Value = strCompanyNote
                scCommand.Parameters.Add("@CompanyIsActive", SqlDbType.Bit).Value = blnCompanyIsActive
                scCommand.Parameters.Add("@CompanyCreatedDate", SqlDbType.DateTime).Value = dtCompanyCreatedDate
                scCommand.Parameters.Add("@CompanyModifiedDate", SqlDbType.DateTime).Value = dtCompanyModifiedDate
                scCommand.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            ' Wrapped without touching stTransaction, as in the overload above.
            Throw New ApplicationException("clsxCompany.Insert: Error inserting record to table ""xCompany"": " & exError.Message, exError)
        End Try
    End Sub
    'Exposes update options as shared methods
    'Update method (version 1): Updates an existing record in the xCompany table using the supplied field values and explicitly specified ID as a GUID
    'To update explicit field values, specify them in order of column definition
    Friend Overloads Shared Sub Update(ByVal guidCompanyID As Guid, _
                                       ByVal guidCompanyTypeID As Guid, _
                                       ByVal strCompanyCode As String, _
                                       ByVal strCompanyName As String, _
                                       ByVal strCompanyABN As String, _
                                       ByVal strCompanyPhone As String, _
                                       ByVal strCompanyFax As String, _
                                       ByVal strCompanyEmail As String, _
                                       ByVal strCompanyWebsite As String, _
                                       ByVal strCompanyNote As String, _
                                       ByVal blnCompanyIsActive As Boolean, _
                                       ByVal dtCompanyCreatedDate As DateTime, _
                                       ByVal dtCompanyModifiedDate As DateTime)
        ' Every non-key column is overwritten, CompanyCreatedDate included, so a caller that wants
        ' to keep the creation date must pass the stored value back in. Only the WHERE clause
        ' picks the row.
        Const strSQL As String = "UPDATE [xCompany] SET [CompanyTypeID] = @CompanyTypeID, [CompanyCode] = @CompanyCode, [CompanyName] = @CompanyName, [CompanyABN] = @CompanyABN, [CompanyPhone] = @CompanyPhone, [CompanyFax] = @CompanyFax, [CompanyEmail] = @CompanyEmail, [CompanyWebsite] = @CompanyWebsite, [CompanyNote] = @CompanyNote, [CompanyIsActive] = @CompanyIsActive, [CompanyCreatedDate] = @CompanyCreatedDate, [CompanyModifiedDate] = @CompanyModifiedDate WHERE [CompanyID] = @CompanyID"
        Try
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                    scCommand.Parameters.Add("@CompanyTypeID", SqlDbType.UniqueIdentifier).Value = guidCompanyTypeID
                    scCommand.Parameters.Add("@CompanyCode", SqlDbType.NVarChar).Value = strCompanyCode
                    scCommand.Parameters.Add("@CompanyName", SqlDbType.NVarChar).Value = strCompanyName
                    scCommand.Parameters.Add("@CompanyABN", SqlDbType.NVarChar).Value = strCompanyABN
                    scCommand.Parameters.Add("@CompanyPhone", SqlDbType.NVarChar).Value = strCompanyPhone
                    scCommand.Parameters.Add("@CompanyFax", SqlDbType.NVarChar).Value = strCompanyFax
                    scCommand.Parameters.Add("@CompanyEmail", SqlDbType.NVarChar).Value = strCompanyEmail
                    scCommand.Parameters.Add("@CompanyWebsite", SqlDbType.NVarChar).Value = strCompanyWebsite
                    scCommand.Parameters.Add("@CompanyNote", SqlDbType.NVarChar).Value = strCompanyNote
                    scCommand.Parameters.Add("@CompanyIsActive", SqlDbType.Bit).Value = blnCompanyIsActive
                    scCommand.Parameters.Add("@CompanyCreatedDate", SqlDbType.DateTime).Value = dtCompanyCreatedDate
                    scCommand.Parameters.Add("@CompanyModifiedDate", SqlDbType.DateTime).Value = dtCompanyModifiedDate
                    ' When no row has guidCompanyID, nothing is affected. The count is ignored, so
                    ' the call still returns normally with no sign that nothing changed.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            ' Same wrapping as Insert, with an Update prefix.
            Throw New ApplicationException("clsxCompany.Update: Error updating record in table ""xCompany"": " & exError.Message, exError)
        End Try
    End Sub
    'Update method (version 2): Updates an existing record in the xCompany table using the supplied parameter name-value pairs and explicitly specified ID as a GUID
    'To update explicit field values, specify them using arbitrary SqlParameter objects
    Friend Overloads Shared Sub Update(ByVal guidCompanyID As Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Collects one "[Column] = @Column" fragment per parameter, so only the columns named in
        ' aspParams change.
        Dim lstParameters As New List(Of String)
        Try
            ' Example: aspParams holding "@CompanyName" = "New name" and "@CompanyIsActive" =
            ' False produce UPDATE [xCompany] SET [CompanyName] = @CompanyName, [CompanyIsActive]
            ' = @CompanyIsActive WHERE [CompanyID] = @CompanyID, and every other column keeps its
            ' value.
            For Each spParameter As SqlClient.SqlParameter In aspParams
                ' Only the '@' prefix is checked; the rest of the name becomes the column name as
                ' written, so it must match an xCompany column or the server rejects the
                ' statement. This exception is thrown inside the Try, so the general catch wraps
                ' it again and the caller sees it after the Update prefix.
                If Not spParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' TrimStart strips the '@' to form the bracketed column name. The full name stays
                ' as the placeholder that SqlClient binds by name.
                lstParameters.Add("[" & spParameter.ParameterName.TrimStart("@"c) & "] = " & spParameter.ParameterName)
            Next
            ' With an empty aspParams the SET list is empty, and the resulting "SET  WHERE" text
            ' is rejected by the server and surfaces wrapped, so at least one parameter is needed.
            Dim strSQL As String = "UPDATE [xCompany] SET " & String.Join(", ", lstParameters.ToArray) & " WHERE [CompanyID] = @CompanyID"
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key parameter is added here, so aspParams must not hold "@CompanyID"
                    ' too: the command would carry two parameters of that name, which the server
                    ' rejects. This overload therefore cannot change a company's ID.
                    scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                    ' Adds the caller's own SqlParameter objects with their type, size and value
                    ' as the caller set them. A SqlParameter can belong to only one collection, so
                    ' each call needs newly made parameters. A Value of Nothing counts as an
                    ' omitted parameter, while DBNull.Value stores NULL.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsxCompany.Update: Error updating record in table ""xCompany"": " & exError.Message, exError)
        End Try
    End Sub
    'GetDataSet method (version 1): Returns the xCompany rows where every parameter equals its column (the parameter name minus '@')
    ''' <summary>
    ''' Returns the companies matching every parameter, with every column of xCompany, in order of
    ''' CompanyName. With no parameters every company is returned.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' Passes blnWildcard False, so every condition is an equality test; results and errors are
        ' exactly those of the two-argument overload.
        Return GetDataSet(False, aspParams)
    End Function
    'GetDataSet method (version 2): As version 1, but with blnWildcard True a String value is compared with LIKE
    ''' <summary>
    ''' Same as GetDataSet(aspParams), except that with blnWildcard True a String value is compared
    ''' with LIKE, so "@CompanyName" with "%ab%" finds every name containing "ab".
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal blnWildcard As Boolean, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' Declared outside the Try so it can be returned after it; if anything throws, the partly
        ' filled DataSet is dropped.
        Dim dsRetVal As New DataSet
        Dim lstParameters As New List(Of String)
        Try
            ' Builds one condition per parameter and joins them with AND, so each extra parameter
            ' narrows the result.
            For Each spParameter As SqlClient.SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' Only String values switch to LIKE; Guid, Boolean and DateTime values keep "="
                ' even when blnWildcard is True. Example: True with "@CompanyCode" = "A%" and
                ' "@CompanyIsActive" = True gives WHERE [CompanyCode] LIKE @CompanyCode AND
                ' [CompanyIsActive] = @CompanyIsActive, meaning active companies whose code starts
                ' with A.
                If blnWildcard AndAlso TypeOf spParameter.Value Is String Then
                    lstParameters.Add("[" & spParameter.ParameterName.TrimStart("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    ' A Value of DBNull.Value yields a comparison with NULL, which under the
                    ' default ANSI_NULLS setting matches no row. A Value of Nothing is not a
                    ' String, so it also takes this branch and then fails as an omitted parameter.
                    lstParameters.Add("[" & spParameter.ParameterName.TrimStart("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next
            ' The column list is fixed, so the returned table always has all thirteen xCompany
            ' columns, whatever the filters.
            Dim strSQL As String = "SELECT [CompanyID], [CompanyTypeID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyPhone], [CompanyFax], [CompanyEmail], [CompanyWebsite], [CompanyNote], [CompanyIsActive], [CompanyCreatedDate], [CompanyModifiedDate] FROM [xCompany]"
            ' With no parameters the WHERE clause is left out and the whole table is read.
            If lstParameters.Count > 0 Then strSQL = strSQL & " WHERE " & String.Join(" AND ", lstParameters.ToArray)
            ' Added after any WHERE clause, so filtered results are sorted by name too; rows with
            ' equal names come in no guaranteed order.
            strSQL = strSQL & " ORDER BY [CompanyName]"
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Binds the caller's parameters by name to the placeholders built above; the
                    ' one-collection rule of Update applies here as well.
                    scCommand.Parameters.AddRange(aspParams)
                    ' The adapter gets an already open connection, so Fill leaves it open and the
                    ' Close below ends it. The table is named "xCompany", so callers can read it
                    ' as Tables("xCompany") or Tables(0), and it is created with its columns even
                    ' when no row matches.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        sdaAdapter.Fill(dsRetVal, "xCompany")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsxCompany.GetDataSet: Error retrieving data from table ""xCompany"": " & exError.Message, exError)
        End Try
        ' Reached only on success; each failure leaves earlier through a Throw.
        Return dsRetVal
    End Function
    'GetRecord method: Returns the xCompany row with the specified ID
    ''' <summary>
    ''' Returns the company guidCompanyID as a DataSet whose first table is empty when there is no
    ''' such company.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal guidCompanyID As Guid) As DataSet
        ' The two-argument SqlParameter constructor infers UniqueIdentifier from the Guid value. A
        ' new parameter is made on each call, as AddRange requires. Sorting by CompanyName only
        ' matters if more than one row carries this ID.
        Return GetDataSet(New SqlClient.SqlParameter("@CompanyID", guidCompanyID))
    End Function
End Class
