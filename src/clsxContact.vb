' Adds rows to the xContact table through five Shared Insert overloads that all run the same
' parameterized INSERT statement and differ only in where the contact ID and the connection come
' from. Three Function overloads create a new Guid on the client and return it, while two Sub
' overloads take the ID from the caller. The first two overloads open and close their own
' connection from g_strConnectionString, the rest run on a connection the caller has already
' opened, and the last also enlists the command in the caller's transaction. Optional foreign keys
' arrive as Nullable Guids and become DBNull when they have no value. Any failure other than a
' thread abort is rethrown as an ApplicationException that keeps the original exception as
' InnerException.
Imports System.Data.SqlClient
Partial Friend NotInheritable Class clsxContact

    '''--------------------------------------------------------------------------------
    ''' <summary>
    '''     Inserts a record into the "xContact" table. </summary>
    ''' <param name="guidCompanyID"> Value for "CompanyID" column. </param>
    ''' <param name="guidDepartmentID"> Value for "DepartmentID" column. </param>
    ''' <param name="guidPositionID"> Value for "PositionID" column. </param>
    ''' <param name="strContactCode"> Value for "ContactCode" column. </param>
    ''' <param name="guidSalutationID"> Value for "SalutationID" column. </param>
    ''' <param name="strContactFirstName"> Value for "ContactFirstName" column. </param>
    ''' <param name="strContactInitials"> Value for "ContactInitials" column. </param>
    ''' <param name="strContactLastName"> Value for "ContactLastName" column. </param>
    ''' <param name="strContactPhone"> Value for "ContactPhone" column. </param>
    ''' <param name="strContactMobile"> Value for "ContactMobile" column. </param>
    ''' <param name="strContactFax"> Value for "ContactFax" column. </param>
    ''' <param name="strContactEmail"> Value for "ContactEmail" column. </param>
    ''' <param name="strContactNote"> Value for "ContactNote" column. </param>
    ''' <param name="abytContactPicture"> Value for "ContactPicture" column. </param>
    ''' <param name="guidAddressID"> Value for "AddressID" column. </param>
    ''' <param name="blnContactIsActive"> Value for "ContactIsActive" column. </param>
    ''' <returns>     New record's ID. </returns>
    '''--------------------------------------------------------------------------------
    Friend Overloads Shared Function Insert(ByVal guidCompanyID As Guid, _
                ByVal guidDepartmentID As Guid?, _
                ByVal guidPositionID As Guid?, _
                ByVal strContactCode As String, _
                ByVal guidSalutationID As Guid?, _
                ByVal strContactFirstName As String, _
                ByVal strContactInitials As String, _
                ByVal strContactLastName As String, _
                ByVal strContactPhone As String, _
                ByVal strContactMobile As String, _
                ByVal strContactFax As String, _
                ByVal strContactEmail As String, _
                ByVal strContactNote As String, _
                ByVal abytContactPicture() As Byte, _
                ByVal guidAddressID As Guid?, _
                ByVal blnContactIsActive As Boolean) As Guid

        ' The statement names all seventeen columns, including ContactID, so the key is always
        ' supplied from the client rather than left to the database. Each @name placeholder must
        ' have a parameter of the same name added below. SqlClient binds them by name, so the
        ' order of the Add calls does not have to follow this list. The same text is repeated in
        ' every overload, so adding or renaming a column means editing all five copies and their
        ' parameter code.
        Const cstrSQLInsert As String = _
            "INSERT INTO [xContact] (" & _
            "[ContactID], " & _
            "[CompanyID], " & _
            "[DepartmentID], " & _
            "[PositionID], " & _
            "[ContactCode], " & _
            "[SalutationID], " & _
            "[ContactFirstName], " & _
            "[ContactInitials], " & _
            "[ContactLastName], " & _
            "[ContactPhone], " & _
            "[ContactMobile], " & _
            "[ContactFax], " & _
            "[ContactEmail], " & _
            "[ContactNote], " & _
            "[ContactPicture], " & _
            "[AddressID], " & _
            "[ContactIsActive]" & _
            ") VALUES (" & _
            "@ContactID, " & _
            "@CompanyID, " & _
            "@DepartmentID, " & _
            "@PositionID, " & _
            "@ContactCode, " & _
            "@SalutationID, " & _
            "@ContactFirstName, " & _
            "@ContactInitials, " & _
            "@ContactLastName, " & _
            "@ContactPhone, " & _
            "@ContactMobile, " & _
            "@ContactFax, " & _
            "@ContactEmail, " & _
            "@ContactNote, " & _
            "@ContactPicture, " & _
            "@AddressID, " & _
            "@ContactIsActive" & _
            ")"

        ' Declared outside the Try so that the Return after End Try can read it. That Return is
        ' reached only when no exception escaped, because both Catch blocks rethrow.
        Dim guidID As Guid
        ' Failures from opening the connection, building the parameters or running the insert all
        ' land in the Catch blocks below.
        Try
            ' The key is produced on the client with Guid.NewGuid, so the caller learns the new ID
            ' without a second query. Example: if NewGuid yields G, the row's ContactID is G and
            ' the function returns G.
            guidID = Guid.NewGuid

            ' Each call opens its own connection from the shared connection string, so this insert
            ' runs outside any transaction the caller may hold on another connection.
            Using cnn As New SqlConnection(g_strConnectionString)
                ' The connection must be open before ExecuteNonQuery runs; a failure here, such as
                ' an unreachable server, is wrapped like any other error.
                cnn.Open()

                ' The command is disposed at End Using even when ExecuteNonQuery throws, so no
                ' command object outlives the call.
                Using cmdToExecute As New SqlCommand(cstrSQLInsert, cnn)

                    ' Add parameters.
                    cmdToExecute.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidID
                    ' CompanyID is a plain Guid, not a Nullable, so every overload always sends it
                    ' as a value and never as NULL.
                    cmdToExecute.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                    ' A Guid? without a value compares equal to Nothing here, so an absent
                    ' department is stored as SQL NULL through DBNull.Value.
                    If guidDepartmentID Is Nothing Then
                        cmdToExecute.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        ' With a value present, boxing the Nullable yields the underlying Guid,
                        ' which is what the UniqueIdentifier parameter receives.
                        cmdToExecute.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = guidDepartmentID
                    End If
                    ' Same rule as for the department: a Guid? without a value stores NULL in
                    ' PositionID.
                    If guidPositionID Is Nothing Then
                        cmdToExecute.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = guidPositionID
                    End If
                    ' No Size is set on the VarChar parameters, so SqlClient derives each size
                    ' from the string passed in.
                    cmdToExecute.Parameters.Add("@ContactCode", SqlDbType.VarChar).Value = strContactCode
                    ' SalutationID follows the same pattern: Nothing becomes DBNull and a present
                    ' value is passed through unchanged.
                    If guidSalutationID Is Nothing Then
                        cmdToExecute.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = guidSalutationID
                    End If
                    ' CObj widens the string to Object so that both operands of If have the same
                    ' type. The two-argument If then yields DBNull.Value only when the string is
                    ' Nothing. Example: Nothing stores NULL in ContactFirstName, while an empty
                    ' string is not Nothing and is stored as an empty string.
                    cmdToExecute.Parameters.Add("@ContactFirstName", SqlDbType.VarChar).Value = If(CObj(strContactFirstName), System.DBNull.Value)
                    cmdToExecute.Parameters.Add("@ContactInitials", SqlDbType.VarChar).Value = If(CObj(strContactInitials), System.DBNull.Value)
                    cmdToExecute.Parameters.Add("@ContactLastName", SqlDbType.VarChar).Value = If(CObj(strContactLastName), System.DBNull.Value)
                    ' The same coalescing applies to every optional text column through
                    ' ContactNote, so a caller can pass Nothing for any of them to leave that
                    ' column NULL.
                    cmdToExecute.Parameters.Add("@ContactPhone", SqlDbType.VarChar).Value = If(CObj(strContactPhone), System.DBNull.Value)
                    cmdToExecute.Parameters.Add("@ContactMobile", SqlDbType.VarChar).Value = If(CObj(strContactMobile), System.DBNull.Value)
                    cmdToExecute.Parameters.Add("@ContactFax", SqlDbType.VarChar).Value = If(CObj(strContactFax), System.DBNull.Value)
                    cmdToExecute.Parameters.Add("@ContactEmail", SqlDbType.VarChar).Value = If(CObj(strContactEmail), System.DBNull.Value)
                    cmdToExecute.Parameters.Add("@ContactNote", SqlDbType.VarChar).Value = If(CObj(strContactNote), System.DBNull.Value)
                    ' Only a Nothing array becomes NULL. A zero-length array is still an object,
                    ' so it is sent as an empty binary value rather than NULL.
                    If abytContactPicture Is Nothing Then
                        cmdToExecute.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = System.DBNull.Value
                    Else
                        ' The byte array is sent as binary data through the Image parameter type.
                        cmdToExecute.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
                    End If
                    ' AddressID uses the same Nothing-to-DBNull mapping as the other optional keys
                    ' above.
                    If guidAddressID Is Nothing Then
                        cmdToExecute.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
                    End If
                    ' The Boolean is sent as a Bit: True is stored as 1 and False as 0.
                    cmdToExecute.Parameters.Add("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive

                    ' Excute query.
                    cmdToExecute.ExecuteNonQuery()

                End Using

                ' The connection is closed once the command is done. If an exception skips this
                ' line, End Using still disposes and closes the connection.
                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A ThreadAbortException is rethrown with a bare Throw, which keeps its original stack
            ' trace and keeps it from being wrapped by the general handler below.
            Throw
        Catch ex As Exception
            ' Any other failure is wrapped in an ApplicationException whose message names the
            ' method and table and then appends the original message. The original exception stays
            ' available as InnerException, so callers that need SqlException details such as the
            ' error number must read them there.
            Throw New ApplicationException("clsxContact.Insert: Error inserting record to table ""xContact"": " & ex.Message, ex)
        End Try

        ' Returned only after ExecuteNonQuery completed without throwing, so the ID belongs to the
        ' row this call inserted.
        Return guidID

    End Function

    '''--------------------------------------------------------------------------------
    ''' <summary>
    '''     Inserts a record into the "xContact" table. </summary>
    ''' <param name="guidContactID"> Value for "ContactID" column. </param>
    ''' <param name="guidCompanyID"> Value for "CompanyID" column. </param>
    ''' <param name="guidDepartmentID"> Value for "DepartmentID" column. </param>
    ''' <param name="guidPositionID"> Value for "PositionID" column. </param>
    ''' <param name="strContactCode"> Value for "ContactCode" column. </param>
    ''' <param name="guidSalutationID"> Value for "SalutationID" column. </param>
    ''' <param name="strContactFirstName"> Value for "ContactFirstName" column. </param>
    ''' <param name="strContactInitials"> Value for "ContactInitials" column. </param>
    ''' <param name="strContactLastName"> Value for "ContactLastName" column. </param>
    ''' <param name="strContactPhone"> Value for "ContactPhone" column. </param>
    ''' <param name="strContactMobile"> Value for "ContactMobile" column. </param>
    ''' <param name="strContactFax"> Value for "ContactFax" column. </param>
    ''' <param name="strContactEmail"> Value for "ContactEmail" column. </param>
    ''' <param name="strContactNote"> Value for "ContactNote" column. </param>
    ''' <param name="abytContactPicture"> Value for "ContactPicture" column. </param>
    ''' <param name="guidAddressID"> Value for "AddressID" column. </param>
    ''' <param name="blnContactIsActive"> Value for "ContactIsActive" column. </param>
    '''--------------------------------------------------------------------------------
    Friend Overloads Shared Sub Insert(ByVal guidContactID As Guid, _
                ByVal guidCompanyID As Guid, _
                ByVal guidDepartmentID As Guid?, _
                ByVal guidPositionID As Guid?, _
                ByVal strContactCode As String, _
                ByVal guidSalutationID As Guid?, _
                ByVal strContactFirstName As String, _
                ByVal strContactInitials As String, _
                ByVal strContactLastName As String, _
                ByVal strContactPhone As String, _
                ByVal strContactMobile As String, _
                ByVal strContactFax As String, _
                ByVal strContactEmail As String, _
                ByVal strContactNote As String, _
                ByVal abytContactPicture() As Byte, _
                ByVal guidAddressID As Guid?, _
                ByVal blnContactIsActive As Boolean)

        ' Same statement as in the first overload; here the ContactID value comes from the caller
        ' instead of Guid.NewGuid.
        Const cstrSQLInsert As String = _
            "INSERT INTO [xContact] (" & _
            "[ContactID], " & _
            "[CompanyID], " & _
            "[DepartmentID], " & _
            "[PositionID], " & _
            "[ContactCode], " & _
            "[SalutationID], " & _
            "[ContactFirstName], " & _
            "[ContactInitials], " & _
            "[ContactLastName], " & _
            "[ContactPhone], " & _
            "[ContactMobile], " & _
            "[ContactFax], " & _
            "[ContactEmail], " & _
            "[ContactNote], " & _
            "[ContactPicture], " & _
            "[AddressID], " & _
            "[ContactIsActive]" & _
            ") VALUES (" & _
            "@ContactID, " & _
            "@CompanyID, " & _
            "@DepartmentID, " & _
            "@PositionID, " & _
            "@ContactCode, " & _
            "@SalutationID, " & _
            "@ContactFirstName, " & _
            "@ContactInitials, " & _
            "@ContactLastName, " & _
            "@ContactPhone, " & _
            "@ContactMobile, " & _
            "@ContactFax, " & _
            "@ContactEmail, " & _
            "@ContactNote, " & _
            "@ContactPicture, " & _
            "@AddressID, " & _
            "@ContactIsActive" & _
            ")"

        ' No ID is generated in this overload. The caller's guidContactID goes straight into
        ' ContactID, so the caller is responsible for choosing a value the table accepts. If the
        ' database rejects it, the SqlException comes back wrapped in an ApplicationException.
        Try
            ' Like the first overload, this one opens and closes its own connection, so it cannot
            ' share a transaction with other work the caller is doing.
            Using cnn As New SqlConnection(g_strConnectionString)
                ' Opened inside the Try so that a connection failure is wrapped by the same
                ' handler as an insert failure.
                cnn.Open()

                ' The command lives only for this insert and is disposed at End Using, whether or
                ' not execution throws.
                Using cmdToExecute As New SqlCommand(cstrSQLInsert, cnn)

                    ' Add parameters.
                    cmdToExecute.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    ' As in every overload, CompanyID has no null branch, so each inserted row
                    ' carries a company value.
                    cmdToExecute.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                    ' An empty Guid? stores NULL in DepartmentID; a present value is passed
                    ' through unchanged.
                    If guidDepartmentID Is Nothing Then
                        cmdToExecute.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = guidDepartmentID
                    End If
                    ' PositionID follows the same Nothing-to-DBNull rule.
                    If guidPositionID Is Nothing Then
                        cmdToExecute.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = guidPositionID
                    End If
                    cmdToExecute.Parameters.Add("@ContactCode", SqlDbType.VarChar).Value = strContactCode
                    ' SalutationID follows the same Nothing-to-DBNull rule.
                    If guidSalutationID Is Nothing Then
                        cmdToExecute.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = guidSalutationID
                    End If
                    ' The optional text columns use the same If(CObj(...), DBNull.Value) form as
                    ' the first overload: Nothing stores NULL and an empty string is kept as an
                    ' empty string.
                    cmdToExecute.Parameters.Add("@ContactFirstName", SqlDbType.VarChar).Value = If(CObj(strContactFirstName), System.DBNull.Value)
                    cmdToExecute.Parameters.Add("@ContactInitials", SqlDbType.VarChar).Value = If(CObj(strContactInitials), System.DBNull.Value)
                    cmdToExecute.Parameters.Add("@ContactLastName", SqlDbType.VarChar).Value = If(CObj(strContactLastName), System.DBNull.Value)
                    cmdToExecute.Parameters.Add("@ContactPhone", SqlDbType.VarChar).Value = If(CObj(strContactPhone), System.DBNull.Value)
                    cmdToExecute.Parameters.Add("@ContactMobile", SqlDbType.VarChar).Value = If(CObj(strContactMobile), System.DBNull.Value)
                    cmdToExecute.Parameters.Add("@ContactFax", SqlDbType.VarChar).Value = If(CObj(strContactFax), System.DBNull.Value)
                    cmdToExecute.Parameters.Add("@ContactEmail", SqlDbType.VarChar).Value = If(CObj(strContactEmail), System.DBNull.Value)
                    cmdToExecute.Parameters.Add("@ContactNote", SqlDbType.VarChar).Value = If(CObj(strContactNote), System.DBNull.Value)
                    ' A Nothing picture is stored as NULL; any other array, even one with no
                    ' bytes, is written as given.
                    If abytContactPicture Is Nothing Then
                        cmdToExecute.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
                    End If
                    ' An AddressID without a value is stored as NULL.
                    If guidAddressID Is Nothing Then
                        cmdToExecute.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
                    End If
                    ' True is sent as 1 and False as 0 in the Bit column.
                    cmdToExecute.Parameters.Add("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive

                    ' Excute query.
                    cmdToExecute.ExecuteNonQuery()

                End Using

                ' Closing here releases the connection before the Using block ends; End Using
                ' still closes it if an exception skips this line.
                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Rethrowing with Throw keeps the thread abort unwrapped and preserves its stack
            ' trace.
            Throw
        Catch ex As Exception
            ' The message reads clsxContact.Insert for every overload, so the text alone does not
            ' show which of the five overloads failed. The original exception remains in
            ' InnerException.
            Throw New ApplicationException("clsxContact.Insert: Error inserting record to table ""xContact"": " & ex.Message, ex)
        End Try

    End Sub

    '''--------------------------------------------------------------------------------
    ''' <summary>
    '''     Inserts a record into the "xContact" table. </summary>
    ''' <param name="scConnection"> Existing SQL Connection. </param>
    ''' <param name="guidCompanyID"> Value for "CompanyID" column. </param>
    ''' <param name="guidDepartmentID"> Value for "DepartmentID" column. </param>
    ''' <param name="guidPositionID"> Value for "PositionID" column. </param>
    ''' <param name="strContactCode"> Value for "ContactCode" column. </param>
    ''' <param name="guidSalutationID"> Value for "SalutationID" column. </param>
    ''' <param name="strContactFirstName"> Value for "ContactFirstName" column. </param>
    ''' <param name="strContactInitials"> Value for "ContactInitials" column. </param>
    ''' <param name="strContactLastName"> Value for "ContactLastName" column. </param>
    ''' <param name="strContactPhone"> Value for "ContactPhone" column. </param>
    ''' <param name="strContactMobile"> Value for "ContactMobile" column. </param>
    ''' <param name="strContactFax"> Value for "ContactFax" column. </param>
    ''' <param name="strContactEmail"> Value for "ContactEmail" column. </param>
    ''' <param name="strContactNote"> Value for "ContactNote" column. </param>
    ''' <param name="abytContactPicture"> Value for "ContactPicture" column. </param>
    ''' <param name="guidAddressID"> Value for "AddressID" column. </param>
    ''' <param name="blnContactIsActive"> Value for "ContactIsActive" column. </param>
    ''' <returns>     New record's ID. </returns>
    '''--------------------------------------------------------------------------------
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlConnection, _
                ByVal guidCompanyID As Guid, _
                ByVal guidDepartmentID As Guid?, _
                ByVal guidPositionID As Guid?, _
                ByVal strContactCode As String, _
                ByVal guidSalutationID As Guid?, _
                ByVal strContactFirstName As String, _
                ByVal strContactInitials As String, _
                ByVal strContactLastName As String, _
                ByVal strContactPhone As String, _
                ByVal strContactMobile As String, _
                ByVal strContactFax As String, _
                ByVal strContactEmail As String, _
                ByVal strContactNote As String, _
                ByVal abytContactPicture() As Byte, _
                ByVal guidAddressID As Guid?, _
                ByVal blnContactIsActive As Boolean) As Guid

        ' The statement is identical to the other overloads; this one sends it over a connection
        ' owned by the caller.
        Const cstrSQLInsert As String = _
            "INSERT INTO [xContact] (" & _
            "[ContactID], " & _
            "[CompanyID], " & _
            "[DepartmentID], " & _
            "[PositionID], " & _
            "[ContactCode], " & _
            "[SalutationID], " & _
            "[ContactFirstName], " & _
            "[ContactInitials], " & _
            "[ContactLastName], " & _
            "[ContactPhone], " & _
            "[ContactMobile], " & _
            "[ContactFax], " & _
            "[ContactEmail], " & _
            "[ContactNote], " & _
            "[ContactPicture], " & _
            "[AddressID], " & _
            "[ContactIsActive]" & _
            ") VALUES (" & _
            "@ContactID, " & _
            "@CompanyID, " & _
            "@DepartmentID, " & _
            "@PositionID, " & _
            "@ContactCode, " & _
            "@SalutationID, " & _
            "@ContactFirstName, " & _
            "@ContactInitials, " & _
            "@ContactLastName, " & _
            "@ContactPhone, " & _
            "@ContactMobile, " & _
            "@ContactFax, " & _
            "@ContactEmail, " & _
            "@ContactNote, " & _
            "@ContactPicture, " & _
            "@AddressID, " & _
            "@ContactIsActive" & _
            ")"

        ' Declared before the Try so that the Return after End Try can use it; both Catch blocks
        ' rethrow, so that Return only runs on success.
        Dim guidID As Guid
        Try
            ' A fresh Guid is generated for ContactID and returned, just as in the first overload.
            guidID = Guid.NewGuid

            ' The command uses scConnection as given and never opens, closes or disposes it. The
            ' caller must pass a connection that is already open, because ExecuteNonQuery fails on
            ' a closed one, and the connection stays open for further work after this call. If the
            ' connection has a pending local transaction, SqlClient rejects a command that is not
            ' assigned to it, so the SqlTransaction overload is needed in that case.
            Using cmdToExecute As New SqlCommand(cstrSQLInsert, scConnection)

                ' Add parameters.
                cmdToExecute.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidID
                ' CompanyID is always sent as a value, never as NULL.
                cmdToExecute.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                ' A department Guid? without a value becomes DBNull, and so NULL in the row.
                If guidDepartmentID Is Nothing Then
                    cmdToExecute.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = guidDepartmentID
                End If
                ' PositionID follows the same Nothing-to-DBNull rule.
                If guidPositionID Is Nothing Then
                    cmdToExecute.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = guidPositionID
                End If
                cmdToExecute.Parameters.Add("@ContactCode", SqlDbType.VarChar).Value = strContactCode
                ' SalutationID follows the same Nothing-to-DBNull rule.
                If guidSalutationID Is Nothing Then
                    cmdToExecute.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = guidSalutationID
                End If
                cmdToExecute.Parameters.Add("@ContactFirstName", SqlDbType.VarChar).Value = strContactFirstName
                cmdToExecute.Parameters.Add("@ContactInitials", SqlDbType.VarChar).Value = strContactInitials
                cmdToExecute.Parameters.Add("@ContactLastName", SqlDbType.VarChar).Value = strContactLastName
                cmdToExecute.Parameters.Add("@ContactPhone", SqlDbType.VarChar).Value = strContactPhone
                cmdToExecute.Parameters.Add("@ContactMobile", SqlDbType.VarChar).Value = strContactMobile
                cmdToExecute.Parameters.Add("@ContactFax", SqlDbType.VarChar).Value = strContactFax
                cmdToExecute.Parameters.Add("@ContactEmail", SqlDbType.VarChar).Value = strContactEmail
                cmdToExecute.Parameters.Add("@ContactNote", SqlDbType.VarChar).Value = strContactNote
                ' Only a Nothing array is stored as NULL; a zero-length array is sent as an empty
                ' binary value.
                If abytContactPicture Is Nothing Then
                    cmdToExecute.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
                End If
                ' An AddressID without a value is stored as NULL.
                If guidAddressID Is Nothing Then
                    cmdToExecute.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
                End If
                ' The Boolean is written to the Bit column as 1 or 0.
                cmdToExecute.Parameters.Add("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive

                ' Excute query.
                cmdToExecute.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort passes through unwrapped, with its stack trace intact.
            Throw
        Catch ex As Exception
            ' Errors on the caller's connection are wrapped the same way. This method does not
            ' close or reset the connection after a failure, so its state is left for the caller
            ' to handle.
            Throw New ApplicationException("clsxContact.Insert: Error inserting record to table ""xContact"": " & ex.Message, ex)
        End Try

        ' The generated ID is returned only when the insert ran without throwing.
        Return guidID

    End Function

    '''--------------------------------------------------------------------------------
    ''' <summary>
    '''     Inserts a record into the "xContact" table. </summary>
    ''' <param name="scConnection"> Existing SQL Connection. </param>
    ''' <param name="guidContactID"> Value for "ContactID" column. </param>
    ''' <param name="guidCompanyID"> Value for "CompanyID" column. </param>
    ''' <param name="guidDepartmentID"> Value for "DepartmentID" column. </param>
    ''' <param name="guidPositionID"> Value for "PositionID" column. </param>
    ''' <param name="strContactCode"> Value for "ContactCode" column. </param>
    ''' <param name="guidSalutationID"> Value for "SalutationID" column. </param>
    ''' <param name="strContactFirstName"> Value for "ContactFirstName" column. </param>
    ''' <param name="strContactInitials"> Value for "ContactInitials" column. </param>
    ''' <param name="strContactLastName"> Value for "ContactLastName" column. </param>
    ''' <param name="strContactPhone"> Value for "ContactPhone" column. </param>
    ''' <param name="strContactMobile"> Value for "ContactMobile" column. </param>
    ''' <param name="strContactFax"> Value for "ContactFax" column. </param>
    ''' <param name="strContactEmail"> Value for "ContactEmail" column. </param>
    ''' <param name="strContactNote"> Value for "ContactNote" column. </param>
    ''' <param name="abytContactPicture"> Value for "ContactPicture" column. </param>
    ''' <param name="guidAddressID"> Value for "AddressID" column. </param>
    ''' <param name="blnContactIsActive"> Value for "ContactIsActive" column. </param>
    '''--------------------------------------------------------------------------------
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlConnection, _
                ByVal guidContactID As Guid, _
                ByVal guidCompanyID As Guid, _
                ByVal guidDepartmentID As Guid?, _
                ByVal guidPositionID As Guid?, _
                ByVal strContactCode As String, _
                ByVal guidSalutationID As Guid?, _
                ByVal strContactFirstName As String, _
                ByVal strContactInitials As String, _
                ByVal strContactLastName As String, _
                ByVal strContactPhone As String, _
                ByVal strContactMobile As String, _
                ByVal strContactFax As String, _
                ByVal strContactEmail As String, _
                ByVal strContactNote As String, _
                ByVal abytContactPicture() As Byte, _
                ByVal guidAddressID As Guid?, _
                ByVal blnContactIsActive As Boolean)

        ' The statement is the same as in the other overloads; the caller supplies both the
        ' connection and the ContactID value.
        Const cstrSQLInsert As String = _
            "INSERT INTO [xContact] (" & _
            "[ContactID], " & _
            "[CompanyID], " & _
            "[DepartmentID], " & _
            "[PositionID], " & _
            "[ContactCode], " & _
            "[SalutationID], " & _
            "[ContactFirstName], " & _
            "[ContactInitials], " & _
            "[ContactLastName], " & _
            "[ContactPhone], " & _
            "[ContactMobile], " & _
            "[ContactFax], " & _
            "[ContactEmail], " & _
            "[ContactNote], " & _
            "[ContactPicture], " & _
            "[AddressID], " & _
            "[ContactIsActive]" & _
            ") VALUES (" & _
            "@ContactID, " & _
            "@CompanyID, " & _
            "@DepartmentID, " & _
            "@PositionID, " & _
            "@ContactCode, " & _
            "@SalutationID, " & _
            "@ContactFirstName, " & _
            "@ContactInitials, " & _
            "@ContactLastName, " & _
            "@ContactPhone, " & _
            "@ContactMobile, " & _
            "@ContactFax, " & _
            "@ContactEmail, " & _
            "@ContactNote, " & _
            "@ContactPicture, " & _
            "@AddressID, " & _
            "@ContactIsActive" & _
            ")"

        ' Nothing is generated or opened here: the caller provides the key and an open connection,
        ' and this method only builds and runs the command.
        Try
            ' scConnection must already be open and is left open afterwards. Because no
            ' transaction is attached, this overload cannot run on a connection that has a pending
            ' local transaction.
            Using cmdToExecute As New SqlCommand(cstrSQLInsert, scConnection)

                ' Add parameters.
                cmdToExecute.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                ' CompanyID is always sent as a value.
                cmdToExecute.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                ' An empty department Guid? is stored as NULL.
                If guidDepartmentID Is Nothing Then
                    cmdToExecute.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = guidDepartmentID
                End If
                ' PositionID follows the same Nothing-to-DBNull rule.
                If guidPositionID Is Nothing Then
                    cmdToExecute.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = guidPositionID
                End If
                cmdToExecute.Parameters.Add("@ContactCode", SqlDbType.VarChar).Value = strContactCode
                ' SalutationID follows the same Nothing-to-DBNull rule.
                If guidSalutationID Is Nothing Then
                    cmdToExecute.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = guidSalutationID
                End If
                cmdToExecute.Parameters.Add("@ContactFirstName", SqlDbType.VarChar).Value = strContactFirstName
                cmdToExecute.Parameters.Add("@ContactInitials", SqlDbType.VarChar).Value = strContactInitials
                cmdToExecute.Parameters.Add("@ContactLastName", SqlDbType.VarChar).Value = strContactLastName
                cmdToExecute.Parameters.Add("@ContactPhone", SqlDbType.VarChar).Value = strContactPhone
                cmdToExecute.Parameters.Add("@ContactMobile", SqlDbType.VarChar).Value = strContactMobile
                cmdToExecute.Parameters.Add("@ContactFax", SqlDbType.VarChar).Value = strContactFax
                cmdToExecute.Parameters.Add("@ContactEmail", SqlDbType.VarChar).Value = strContactEmail
                cmdToExecute.Parameters.Add("@ContactNote", SqlDbType.VarChar).Value = strContactNote
                ' A Nothing picture becomes NULL; any other array is sent as binary data, even an
                ' empty one.
                If abytContactPicture Is Nothing Then
                    cmdToExecute.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
                End If
                ' An AddressID without a value is stored as NULL.
                If guidAddressID Is Nothing Then
                    cmdToExecute.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
                End If
                ' True is stored as 1 and False as 0.
                cmdToExecute.Parameters.Add("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive

                ' Excute query.
                cmdToExecute.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown as is rather than being wrapped.
            Throw
        Catch ex As Exception
            ' Other failures, including a rejected caller-supplied ContactID, reach the caller as
            ' an ApplicationException with the original exception in InnerException.
            Throw New ApplicationException("clsxContact.Insert: Error inserting record to table ""xContact"": " & ex.Message, ex)
        End Try

    End Sub

    '''--------------------------------------------------------------------------------
    ''' <summary>
    '''     Inserts a record into the "xContact" table. </summary>
    ''' <param name="scConnection"> Existing SQL Connection. </param>
    ''' <param name="stTransaction"> Existing SQL Transaction. </param>
    ''' <param name="guidCompanyID"> Value for "CompanyID" column. </param>
    ''' <param name="guidDepartmentID"> Value for "DepartmentID" column. </param>
    ''' <param name="guidPositionID"> Value for "PositionID" column. </param>
    ''' <param name="strContactCode"> Value for "ContactCode" column. </param>
    ''' <param name="guidSalutationID"> Value for "SalutationID" column. </param>
    ''' <param name="strContactFirstName"> Value for "ContactFirstName" column. </param>
    ''' <param name="strContactInitials"> Value for "ContactInitials" column. </param>
    ''' <param name="strContactLastName"> Value for "ContactLastName" column. </param>
    ''' <param name="strContactPhone"> Value for "ContactPhone" column. </param>
    ''' <param name="strContactMobile"> Value for "ContactMobile" column. </param>
    ''' <param name="strContactFax"> Value for "ContactFax" column. </param>
    ''' <param name="strContactEmail"> Value for "ContactEmail" column. </param>
    ''' <param name="strContactNote"> Value for "ContactNote" column. </param>
    ''' <param name="abytContactPicture"> Value for "ContactPicture" column. </param>
    ''' <param name="guidAddressID"> Value for "AddressID" column. </param>
    ''' <param name="blnContactIsActive"> Value for "ContactIsActive" column. </param>
    ''' <returns>     New record's ID. </returns>
    '''--------------------------------------------------------------------------------
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal guidCompanyID As Guid, _
                ByVal guidDepartmentID As Guid?, _
                ByVal guidPositionID As Guid?, _
                ByVal strContactCode As String, _
                ByVal guidSalutationID As Guid?, _
                ByVal strContactFirstName As String, _
                ByVal strContactInitials As String, _
                ByVal strContactLastName As String, _
                ByVal strContactPhone As String, _
                ByVal strContactMobile As String, _
                ByVal strContactFax As String, _
                ByVal strContactEmail As String, _
                ByVal strContactNote As String, _
                ByVal abytContactPicture() As Byte, _
                ByVal guidAddressID As Guid?, _
                ByVal blnContactIsActive As Boolean) As Guid

        ' The statement is the same as in the other overloads; this one runs it inside the
        ' caller's transaction.
        Const cstrSQLInsert As String = _
            "INSERT INTO [xContact] (" & _
            "[ContactID], " & _
            "[CompanyID], " & _
            "[DepartmentID], " & _
            "[PositionID], " & _
            "[ContactCode], " & _
            "[SalutationID], " & _
            "[ContactFirstName], " & _
            "[ContactInitials], " & _
            "[ContactLastName], " & _
            "[ContactPhone], " & _
            "[ContactMobile], " & _
            "[ContactFax], " & _
            "[ContactEmail], " & _
            "[ContactNote], " & _
            "[ContactPicture], " & _
            "[AddressID], " & _
            "[ContactIsActive]" & _
            ") VALUES (" & _
            "@ContactID, " & _
            "@CompanyID, " & _
            "@DepartmentID, " & _
            "@PositionID, " & _
            "@ContactCode, " & _
            "@SalutationID, " & _
            "@ContactFirstName, " & _
            "@ContactInitials, " & _
            "@ContactLastName, " & _
            "@ContactPhone, " & _
            "@ContactMobile, " & _
            "@ContactFax, " & _
            "@ContactEmail, " & _
            "@ContactNote, " & _
            "@ContactPicture, " & _
            "@AddressID, " & _
            "@ContactIsActive" & _
            ")"

        ' Declared outside the Try so that the Return after End Try can read it.
        Dim guidID As Guid
        ' Errors from building or executing the command are handled by the Catch blocks below.
        Try
            ' A new client-side Guid becomes ContactID and is returned to the caller.
            guidID = Guid.NewGuid

            ' Passing stTransaction enlists the command, so the row becomes permanent only when
            ' the caller commits; a rollback removes it. stTransaction must belong to scConnection
            ' and still be active, otherwise SqlClient refuses to run the command. The connection
            ' must already be open and is left open.
            Using cmdToExecute As New SqlCommand(cstrSQLInsert, scConnection, stTransaction)

                ' Add parameters.
                cmdToExecute.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidID
                ' CompanyID is always sent as a value.
                cmdToExecute.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                ' An empty department Guid? is stored as NULL.
                If guidDepartmentID Is Nothing Then
                    cmdToExecute.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = guidDepartmentID
                End If
                ' PositionID follows the same Nothing-to-DBNull rule.
                If guidPositionID Is Nothing Then
                    cmdToExecute.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = guidPositionID
                End If
                cmdToExecute.Parameters.Add("@ContactCode", SqlDbType.VarChar).Value = strContactCode
                ' SalutationID follows the same Nothing-to-DBNull rule.
                If guidSalutationID Is Nothing Then
                    cmdToExecute.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = guidSalutationID
                End If
                cmdToExecute.Parameters.Add("@ContactFirstName", SqlDbType.VarChar).Value = strContactFirstName
                cmdToExecute.Parameters.Add("@ContactInitials", SqlDbType.VarChar).Value = strContactInitials
                cmdToExecute.Parameters.Add("@ContactLastName", SqlDbType.VarChar).Value = strContactLastName
                cmdToExecute.Parameters.Add("@ContactPhone", SqlDbType.VarChar).Value = strContactPhone
                cmdToExecute.Parameters.Add("@ContactMobile", SqlDbType.VarChar).Value = strContactMobile
                cmdToExecute.Parameters.Add("@ContactFax", SqlDbType.VarChar).Value = strContactFax
                cmdToExecute.Parameters.Add("@ContactEmail", SqlDbType.VarChar).Value = strContactEmail
                cmdToExecute.Parameters.Add("@ContactNote", SqlDbType.VarChar).Value = strContactNote
                ' A Nothing picture becomes NULL; any other array, including an empty one, is sent
                ' as binary data.
                If abytContactPicture Is Nothing Then
                    cmdToExecute.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
                End If
                ' An AddressID without a value is stored as NULL.
                If guidAddressID Is Nothing Then
                    cmdToExecute.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
                End If
                ' True is stored as 1 and False as 0 in the Bit column.
                cmdToExecute.Parameters.Add("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive

                ' Excute query.
                cmdToExecute.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort passes through unwrapped, with its stack trace intact.
            Throw
        Catch ex As Exception
            ' Wrapping the error does not roll anything back. The transaction stays with the
            ' caller, who decides whether to commit or roll back after catching this exception.
            Throw New ApplicationException("clsxContact.Insert: Error inserting record to table ""xContact"": " & ex.Message, ex)
        End Try

        ' The ID is returned before the caller commits. If the transaction is later rolled back,
        ' this ID refers to no stored row.
        Return guidID

    End Function

End Class
