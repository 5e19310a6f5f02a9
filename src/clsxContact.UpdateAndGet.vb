' Reads and writes rows of the xContact table through SqlClient, with caller-supplied values
' always sent as command parameters. The writers come in three connection styles. Some open and
' close their own connection from g_strConnectionString. Some run on a connection the caller has
' already opened. Some also enlist a caller's SqlTransaction, which the caller must commit or roll
' back. The ParamArray forms of Update and GetDataSet turn each parameter name, minus its '@',
' into a column name, so the caller chooses which columns are written or filtered. Several readers
' share FillDataSet, and every method rethrows a thread abort unchanged but wraps any other
' failure in an ApplicationException that names the method and the table.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsxContact

#Region "Insert Methods"

    ''' <summary>
    ''' Adds one contact row on the caller's connection inside the caller's transaction. The
    ''' connection must already be open. Nothing is committed here, so the row only persists once
    ''' the caller commits the transaction. ContactID is taken from the caller, not generated, so
    ''' the caller decides the new key. Every column of xContact is written in one statement, so the
    ''' caller must supply every value, including the active flag.
    ''' </summary>
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidContactID As Guid, ByVal guidCompanyID As Guid, ByVal guidDepartmentID As Nullable(Of Guid), ByVal guidPositionID As Nullable(Of Guid), ByVal strContactCode As String, ByVal guidSalutationID As Nullable(Of Guid), ByVal strContactFirstName As String, ByVal strContactInitials As String, ByVal strContactLastName As String, ByVal strContactPhone As String, ByVal strContactMobile As String, ByVal strContactFax As String, ByVal strContactEmail As String, ByVal strContactNote As String, ByVal abytContactPicture() As Byte, ByVal guidAddressID As Nullable(Of Guid), ByVal blnContactIsActive As Boolean)

        Try
            ' The parameters are matched by name, not by position. Each @name in the VALUES list
            ' must therefore have a matching Parameters.Add below, and a name added here without a
            ' parameter makes the statement fail when it runs.
            Dim strSQL As String = "INSERT INTO [xContact] " & _
                "([ContactID], [CompanyID], [DepartmentID], [PositionID], " & _
                "[ContactCode], [SalutationID], [ContactFirstName], " & _
                "[ContactInitials], [ContactLastName], [ContactPhone], " & _
                "[ContactMobile], [ContactFax], [ContactEmail], " & _
                "[ContactNote], [ContactPicture], [AddressID], " & _
                "[ContactIsActive]) " & _
                "VALUES (@ContactID, @CompanyID, @DepartmentID, @PositionID, " & _
                "@ContactCode, @SalutationID, @ContactFirstName, " & _
                "@ContactInitials, @ContactLastName, @ContactPhone, " & _
                "@ContactMobile, @ContactFax, @ContactEmail, " & _
                "@ContactNote, @ContactPicture, @AddressID, " & _
                "@ContactIsActive)"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                ' A Nullable(Of Guid) with no value is sent as DBNull, so the column receives SQL
                ' NULL. With a value, the boxed Nullable becomes a plain Guid. The same pattern
                ' repeats for position, salutation and address.
                If Not guidDepartmentID.HasValue Then
                    scCommand.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = guidDepartmentID
                End If
                If Not guidPositionID.HasValue Then
                    scCommand.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = guidPositionID
                End If
                ' Strings are assigned exactly as given. The Update overload that opens its own
                ' connection converts a Nothing string to DBNull, but that step is not taken here.
                scCommand.Parameters.Add("@ContactCode", SqlDbType.VarChar).Value = strContactCode
                If Not guidSalutationID.HasValue Then
                    scCommand.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = guidSalutationID
                End If
                scCommand.Parameters.Add("@ContactFirstName", SqlDbType.VarChar).Value = strContactFirstName
                scCommand.Parameters.Add("@ContactInitials", SqlDbType.VarChar).Value = strContactInitials
                scCommand.Parameters.Add("@ContactLastName", SqlDbType.VarChar).Value = strContactLastName
                scCommand.Parameters.Add("@ContactPhone", SqlDbType.VarChar).Value = strContactPhone
                scCommand.Parameters.Add("@ContactMobile", SqlDbType.VarChar).Value = strContactMobile
                scCommand.Parameters.Add("@ContactFax", SqlDbType.VarChar).Value = strContactFax
                scCommand.Parameters.Add("@ContactEmail", SqlDbType.VarChar).Value = strContactEmail
                scCommand.Parameters.Add("@ContactNote", SqlDbType.VarChar).Value = strContactNote
                ' A Nothing array is stored as NULL. Any other array, including a zero-length one,
                ' is sent as the image value.
                If abytContactPicture Is Nothing Then
                    scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
                End If
                If Not guidAddressID.HasValue Then
                    scCommand.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
                End If
                scCommand.Parameters.Add("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive
                ' The row count returned by ExecuteNonQuery is not examined, so the method reports
                ' nothing back to the caller on success.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This handler comes before the general one so that a thread abort propagates as
            ' itself instead of being wrapped in an ApplicationException.
            Throw
        Catch ex As System.Exception
            ' Any other failure, such as a SqlException from the server, is wrapped with the
            ' method and table name. The original exception stays reachable as InnerException.
            Throw New System.ApplicationException("clsxContact.Insert: Error inserting record to table ""xContact"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Overwrites every column of the contact ContactID, using a connection opened and closed for
    ''' this call alone and no transaction. Every column is replaced, so callers must pass the
    ''' current values of fields they mean to keep. A ContactID that matches no row changes nothing
    ''' and raises no error, because the affected-row count is ignored.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidContactID As Guid, ByVal guidCompanyID As Guid, ByVal guidDepartmentID As Nullable(Of Guid), ByVal guidPositionID As Nullable(Of Guid), ByVal strContactCode As String, ByVal guidSalutationID As Nullable(Of Guid), ByVal strContactFirstName As String, ByVal strContactInitials As String, ByVal strContactLastName As String, ByVal strContactPhone As String, ByVal strContactMobile As String, ByVal strContactFax As String, ByVal strContactEmail As String, ByVal strContactNote As String, ByVal abytContactPicture() As Byte, ByVal guidAddressID As Nullable(Of Guid), ByVal blnContactIsActive As Boolean)

        Try
            Dim strSQL As String = "UPDATE [xContact] SET " & _
                "[CompanyID] = @CompanyID, [DepartmentID] = @DepartmentID, " & _
                "[PositionID] = @PositionID, [ContactCode] = @ContactCode, " & _
                "[SalutationID] = @SalutationID, [ContactFirstName] = @ContactFirstName, " & _
                "[ContactInitials] = @ContactInitials, [ContactLastName] = @ContactLastName, " & _
                "[ContactPhone] = @ContactPhone, [ContactMobile] = @ContactMobile, " & _
                "[ContactFax] = @ContactFax, [ContactEmail] = @ContactEmail, " & _
                "[ContactNote] = @ContactNote, [ContactPicture] = @ContactPicture, " & _
                "[AddressID] = @AddressID, " & _
                "[ContactIsActive] = @ContactIsActive " & _
                "WHERE [ContactID] = @ContactID"

            ' The Using block disposes the connection even when the command throws, so a failed
            ' update does not leave it open.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                    If Not guidDepartmentID.HasValue Then
                        scCommand.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = guidDepartmentID
                    End If
                    If Not guidPositionID.HasValue Then
                        scCommand.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = guidPositionID
                    End If
                    scCommand.Parameters.Add("@ContactCode", SqlDbType.VarChar).Value = strContactCode
                    If Not guidSalutationID.HasValue Then
                        scCommand.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = guidSalutationID
                    End If
                    ' If(CObj(s), DBNull.Value) sends a Nothing string as SQL NULL, while an empty
                    ' string stays an empty string. The CObj gives both operands the type Object,
                    ' which lets the If operator choose between a String and DBNull.
                    scCommand.Parameters.Add("@ContactFirstName", SqlDbType.VarChar).Value = If(CObj(strContactFirstName), System.DBNull.Value)
                    scCommand.Parameters.Add("@ContactInitials", SqlDbType.VarChar).Value = If(CObj(strContactInitials), System.DBNull.Value)
                    scCommand.Parameters.Add("@ContactLastName", SqlDbType.VarChar).Value = If(CObj(strContactLastName), System.DBNull.Value)
                    scCommand.Parameters.Add("@ContactPhone", SqlDbType.VarChar).Value = If(CObj(strContactPhone), System.DBNull.Value)
                    scCommand.Parameters.Add("@ContactMobile", SqlDbType.VarChar).Value = If(CObj(strContactMobile), System.DBNull.Value)
                    scCommand.Parameters.Add("@ContactFax", SqlDbType.VarChar).Value = If(CObj(strContactFax), System.DBNull.Value)
                    scCommand.Parameters.Add("@ContactEmail", SqlDbType.VarChar).Value = If(CObj(strContactEmail), System.DBNull.Value)
                    scCommand.Parameters.Add("@ContactNote", SqlDbType.VarChar).Value = If(CObj(strContactNote), System.DBNull.Value)
                    If abytContactPicture Is Nothing Then
                        scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
                    End If
                    If Not guidAddressID.HasValue Then
                        scCommand.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
                    End If
                    scCommand.Parameters.Add("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsxContact.Update: Error updating record in table ""xContact"": " & ex.Message, ex)
        End Try

    End Sub

    Friend Shared Sub Update(ByVal guidContactID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        Dim alstSetSQL As New List(Of String)

        Try
            For Each pParam As SqlParameter In aspParams
                ' A name without '@' is rejected before any SQL is built. Because the general
                ' handler below catches it, this ApplicationException reaches the caller as the
                ' InnerException of the wrapper.
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                alstSetSQL.Add("[" & pParam.ParameterName.TrimStart("@"c) & "] = " & pParam.ParameterName)
            Next
            ' With no parameters, the SET list is empty and the statement is not valid SQL. It
            ' then fails at ExecuteNonQuery and is wrapped like any other error. @ContactID is
            ' added separately below, so it belongs in guidContactID and not among the parameters.
            Dim strSQL As String = "UPDATE [xContact] SET " & String.Join(", ", alstSetSQL.ToArray()) & " WHERE [ContactID] = @ContactID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    ' AddRange attaches the caller's SqlParameter objects themselves. ADO.NET
                    ' refuses a parameter that already belongs to another command's collection, so
                    ' callers must pass new instances on each call.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsxContact.Update: Error updating record in table ""xContact"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Performs the same full-row overwrite as the first Update, but on the caller's connection,
    ''' which must already be open and is left open afterwards. The command has no transaction, so
    ''' this form suits a connection with no pending transaction. When one is pending, use the
    ''' overload that takes the SqlTransaction.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidContactID As Guid, ByVal guidCompanyID As Guid, ByVal guidDepartmentID As Nullable(Of Guid), ByVal guidPositionID As Nullable(Of Guid), ByVal strContactCode As String, ByVal guidSalutationID As Nullable(Of Guid), ByVal strContactFirstName As String, ByVal strContactInitials As String, ByVal strContactLastName As String, ByVal strContactPhone As String, ByVal strContactMobile As String, ByVal strContactFax As String, ByVal strContactEmail As String, ByVal strContactNote As String, ByVal abytContactPicture() As Byte, ByVal guidAddressID As Nullable(Of Guid), ByVal blnContactIsActive As Boolean)

        Try
            Dim strSQL As String = "UPDATE [xContact] SET " & _
                "[CompanyID] = @CompanyID, [DepartmentID] = @DepartmentID, " & _
                "[PositionID] = @PositionID, [ContactCode] = @ContactCode, " & _
                "[SalutationID] = @SalutationID, [ContactFirstName] = @ContactFirstName, " & _
                "[ContactInitials] = @ContactInitials, [ContactLastName] = @ContactLastName, " & _
                "[ContactPhone] = @ContactPhone, [ContactMobile] = @ContactMobile, " & _
                "[ContactFax] = @ContactFax, [ContactEmail] = @ContactEmail, " & _
                "[ContactNote] = @ContactNote, [ContactPicture] = @ContactPicture, " & _
                "[AddressID] = @AddressID, " & _
                "[ContactIsActive] = @ContactIsActive " & _
                "WHERE [ContactID] = @ContactID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                If Not guidDepartmentID.HasValue Then
                    scCommand.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = guidDepartmentID
                End If
                If Not guidPositionID.HasValue Then
                    scCommand.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = guidPositionID
                End If
                scCommand.Parameters.Add("@ContactCode", SqlDbType.VarChar).Value = strContactCode
                If Not guidSalutationID.HasValue Then
                    scCommand.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = guidSalutationID
                End If
                ' Strings go in as given here, without the Nothing-to-DBNull step of the overload
                ' that opens its own connection.
                scCommand.Parameters.Add("@ContactFirstName", SqlDbType.VarChar).Value = strContactFirstName
                scCommand.Parameters.Add("@ContactInitials", SqlDbType.VarChar).Value = strContactInitials
                scCommand.Parameters.Add("@ContactLastName", SqlDbType.VarChar).Value = strContactLastName
                scCommand.Parameters.Add("@ContactPhone", SqlDbType.VarChar).Value = strContactPhone
                scCommand.Parameters.Add("@ContactMobile", SqlDbType.VarChar).Value = strContactMobile
                scCommand.Parameters.Add("@ContactFax", SqlDbType.VarChar).Value = strContactFax
                scCommand.Parameters.Add("@ContactEmail", SqlDbType.VarChar).Value = strContactEmail
                scCommand.Parameters.Add("@ContactNote", SqlDbType.VarChar).Value = strContactNote
                If abytContactPicture Is Nothing Then
                    scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
                End If
                If Not guidAddressID.HasValue Then
                    scCommand.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
                End If
                scCommand.Parameters.Add("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsxContact.Update: Error updating record in table ""xContact"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Performs the partial update of the ParamArray overload on the caller's open connection,
    ''' which is not closed here. The same rules hold: every name needs its '@', and an empty list
    ''' produces invalid SQL.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidContactID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        Dim alstSetSQL As New List(Of String)

        Try
            For Each pParam As SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                ' For example, a parameter named @ContactPhone yields the fragment [ContactPhone]
                ' = @ContactPhone.
                alstSetSQL.Add("[" & pParam.ParameterName.TrimStart("@"c) & "] = " & pParam.ParameterName)
            Next
            Dim strSQL As String = "UPDATE [xContact] SET " & String.Join(", ", alstSetSQL.ToArray()) & " WHERE [ContactID] = @ContactID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsxContact.Update: Error updating record in table ""xContact"": " & ex.Message, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Performs the full-row overwrite inside the caller's transaction. The transaction must belong
    ''' to scConnection, and nothing is committed here, so the change is only visible to other
    ''' connections once the caller commits.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidContactID As Guid, ByVal guidCompanyID As Guid, ByVal guidDepartmentID As Nullable(Of Guid), ByVal guidPositionID As Nullable(Of Guid), ByVal strContactCode As String, ByVal guidSalutationID As Nullable(Of Guid), ByVal strContactFirstName As String, ByVal strContactInitials As String, ByVal strContactLastName As String, ByVal strContactPhone As String, ByVal strContactMobile As String, ByVal strContactFax As String, ByVal strContactEmail As String, ByVal strContactNote As String, ByVal abytContactPicture() As Byte, ByVal guidAddressID As Nullable(Of Guid), ByVal blnContactIsActive As Boolean)

        Try
            Dim strSQL As String = "UPDATE [xContact] SET " & _
                "[CompanyID] = @CompanyID, [DepartmentID] = @DepartmentID, " & _
                "[PositionID] = @PositionID, [ContactCode] = @ContactCode, " & _
                "[SalutationID] = @SalutationID, [ContactFirstName] = @ContactFirstName, " & _
                "[ContactInitials] = @ContactInitials, [ContactLastName] = @ContactLastName, " & _
                "[ContactPhone] = @ContactPhone, [ContactMobile] = @ContactMobile, " & _
                "[ContactFax] = @ContactFax, [ContactEmail] = @ContactEmail, " & _
                "[ContactNote] = @ContactNote, [ContactPicture] = @ContactPicture, " & _
                "[AddressID] = @AddressID, " & _
                "[ContactIsActive] = @ContactIsActive " & _
                "WHERE [ContactID] = @ContactID"

            ' Passing stTransaction ties the command to the pending transaction. SqlClient
            ' requires this whenever the connection has a local transaction open.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
                If Not guidDepartmentID.HasValue Then
                    scCommand.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = guidDepartmentID
                End If
                If Not guidPositionID.HasValue Then
                    scCommand.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = guidPositionID
                End If
                scCommand.Parameters.Add("@ContactCode", SqlDbType.VarChar).Value = strContactCode
                If Not guidSalutationID.HasValue Then
                    scCommand.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = guidSalutationID
                End If
                scCommand.Parameters.Add("@ContactFirstName", SqlDbType.VarChar).Value = strContactFirstName
                scCommand.Parameters.Add("@ContactInitials", SqlDbType.VarChar).Value = strContactInitials
                scCommand.Parameters.Add("@ContactLastName", SqlDbType.VarChar).Value = strContactLastName
                scCommand.Parameters.Add("@ContactPhone", SqlDbType.VarChar).Value = strContactPhone
                scCommand.Parameters.Add("@ContactMobile", SqlDbType.VarChar).Value = strContactMobile
                scCommand.Parameters.Add("@ContactFax", SqlDbType.VarChar).Value = strContactFax
                scCommand.Parameters.Add("@ContactEmail", SqlDbType.VarChar).Value = strContactEmail
                scCommand.Parameters.Add("@ContactNote", SqlDbType.VarChar).Value = strContactNote
                If abytContactPicture Is Nothing Then
                    scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
                End If
                If Not guidAddressID.HasValue Then
                    scCommand.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
                End If
                scCommand.Parameters.Add("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsxContact.Update: Error updating record in table ""xContact"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Performs the partial update inside the caller's transaction. The column names come from the
    ''' parameter names exactly as in the other ParamArray overloads, and nothing is committed here.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidContactID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        Dim alstSetSQL As New List(Of String)

        Try
            For Each pParam As SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                alstSetSQL.Add("[" & pParam.ParameterName.TrimStart("@"c) & "] = " & pParam.ParameterName)
            Next
            Dim strSQL As String = "UPDATE [xContact] SET " & String.Join(", ", alstSetSQL.ToArray()) & " WHERE [ContactID] = @ContactID"

            ' The command runs inside the caller's transaction, so a rollback by the caller undoes
            ' this update along with the rest of its work.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsxContact.Update: Error updating record in table ""xContact"": " & ex.Message, ex)
        End Try

    End Sub

#End Region


#Region "Get Data Methods"

    ''' <summary>
    ''' Loads every row of xContact into a typed clsDtxContact and returns the first row, cast to
    ''' clsDrxContact. It returns Nothing when the table is empty. The query has no WHERE or ORDER
    ''' BY, so which row comes first is up to the server.
    ''' </summary>
    Friend Shared Function GetDataRow() As clsDrxContact
        Dim drContacts As clsDrxContact = Nothing

        Try
            Dim strSQL As String = "SELECT " & _
                "[ContactID], [CompanyID], [DepartmentID], [PositionID], " & _
                "[ContactCode], [SalutationID], [ContactFirstName], " & _
                "[ContactInitials], [ContactLastName], [ContactPhone], " & _
                "[ContactMobile], [ContactFax], [ContactEmail], " & _
                "[ContactNote], [ContactPicture], [AddressID], " & _
                "[ContactIsActive] " & _
                "FROM [xContact]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtContacts As New clsDtxContact
                            ' Fill reads the whole table into memory before only one row is kept,
                            ' so the cost grows with the row count.
                            sdaAdapter.Fill(dtContacts)
                            ' When no rows were read, the Nothing set at the start is returned.
                            If dtContacts.Rows.Count > 0 Then
                                drContacts = CType(dtContacts.Rows(0), clsDrxContact)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsxContact.GetDataRow: Error retrieving data from table ""xContact"": " & ex.Message, ex)
        End Try

        Return drContacts
    End Function

    ''' <summary>
    ''' Returns the contacts where every parameter equals its column (the name minus '@', e.g.
    ''' "@CompanyID"), with every column of xContact, by last and first name. With no parameters
    ''' every contact is returned.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' The DataSet is created before the Try, so a successful call always returns a set. A
        ' failing call throws instead of returning a partial one.
        Dim dsContacts As New DataSet

        Try
            Dim aList As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For example, @CompanyID and @ContactIsActive build the conditions [CompanyID] =
                ' @CompanyID and [ContactIsActive] = @ContactIsActive, which are joined with AND
                ' below. A name without '@' stops the call before any query runs.
                aList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String = "SELECT " & _
                "[ContactID], [CompanyID], [DepartmentID], [PositionID], " & _
                "[ContactCode], [SalutationID], [ContactFirstName], " & _
                "[ContactInitials], [ContactLastName], [ContactPhone], " & _
                "[ContactMobile], [ContactFax], [ContactEmail], " & _
                "[ContactNote], [ContactPicture], [AddressID], " & _
                "[ContactIsActive] " & _
                "FROM [xContact]"
            ' Join here is Strings.Join from the VB runtime, which takes the array first and the
            ' separator second.
            If aList.Count > 0 Then strSQL = strSQL & " WHERE " & Join(aList.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY [ContactLastName], [ContactFirstName]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's SqlParameter objects join this command's collection, so each
                    ' call needs fresh instances.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' The rows land in a table named "xContact" inside the DataSet. Because
                        ' the DataSet starts empty, that table is also Tables(0).
                        sdaAdapter.Fill(dsContacts, "xContact")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsxContact.GetDataSet: Error retrieving data from table ""xContact"": " & ex.Message, ex)
        End Try

        Return dsContacts
    End Function

    ''' <summary>
    ''' Returns the contacts of the company guidCompanyID whose "Last, First" name contains strName
    ''' and whose active flag equals blnContactIsActive, with every column of xContact.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal guidCompanyID As Guid, ByVal strName As String, ByVal blnContactIsActive As Boolean) As DataSet
        ' The name filter is tested against the text "Last, First". So "Smi" finds "Smith, Anna",
        ' and ", An" finds first names that begin with An. The characters %, _ and [ typed into
        ' strName keep their LIKE meaning. Both the company and the active-flag conditions must
        ' also hold.
        Dim strSQL As String = "SELECT " & _
            "[ContactID], [CompanyID], [DepartmentID], [PositionID], " & _
            "[ContactCode], [SalutationID], [ContactFirstName], " & _
            "[ContactInitials], [ContactLastName], [ContactPhone], " & _
            "[ContactMobile], [ContactFax], [ContactEmail], " & _
            "[ContactNote], [ContactPicture], [AddressID], " & _
            "[ContactIsActive] " & _
            "FROM [xContact] " & _
            "WHERE [CompanyID] = @CompanyID AND [ContactIsActive] = @ContactIsActive " & _
            "AND [ContactLastName] + ', ' + [ContactFirstName] LIKE @Name " & _
            "ORDER BY [ContactLastName], [ContactFirstName]"

        ' An empty name gives "%%", which matches every contact.
        Return FillDataSet("GetDataSet", strSQL, New SqlParameter("@CompanyID", guidCompanyID), _
                                                 New SqlParameter("@ContactIsActive", blnContactIsActive), _
                                                 New SqlParameter("@Name", "%" & strName & "%"))
    End Function

    ''' <summary>
    ''' Returns ContactID and Name ("Last, First") of the contacts whose active flag equals
    ''' blnContactIsActive, by name, for the contact lists.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal blnContactIsActive As Boolean) As DataSet
        ' The Name column is built in SQL with the same "Last, First" format as GetName. The
        ' ContactIsActive value is sent as a Boolean parameter, which SqlClient maps to bit.
        Return FillDataSet("GetDataSet", "SELECT [ContactID], [ContactLastName] + ', ' + [ContactFirstName] AS [Name] " & _
            "FROM [xContact] WHERE [ContactIsActive] = @ContactIsActive " & _
            "ORDER BY [ContactLastName], [ContactFirstName]", New SqlParameter("@ContactIsActive", blnContactIsActive))
    End Function

    ''' <summary>
    ''' Returns the ContactID of every contact that has at least one active transaction, that is
    ''' every contact the reconcile has work for.
    ''' </summary>
    Friend Shared Function GetDatasetReconcile() As DataSet
        ' IN lists each contact once, however many active transactions it has. Contacts with none
        ' are left out. There is no ORDER BY, so the row order is not fixed.
        Return FillDataSet("GetDatasetReconcile", "SELECT [ContactID] FROM [xContact] " & _
            "WHERE [ContactID] IN (SELECT [ContactID] FROM [tTransactions] WHERE [TransactionIsActive] = 1)")
    End Function

    ''' <summary>
    ''' Runs strSQL with the parameters and returns its rows in a new DataSet, table "xContact";
    ''' strMethod names the caller in the error message.
    ''' </summary>
    Private Shared Function FillDataSet(ByVal strMethod As String, ByVal strSQL As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Every caller gets its own new DataSet. It is returned only when the query succeeded,
        ' because any error is thrown before the Return.
        Dim dsContacts As New DataSet

        Try
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The parameters are attached as given, so each call must pass SqlParameter
                    ' objects not yet used by another command. The wrappers above create new ones
                    ' on every call.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' As in the filtered GetDataSet, the table is named "xContact", so callers
                        ' of either method can read it the same way.
                        sdaAdapter.Fill(dsContacts, "xContact")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' strMethod puts the caller's name into the message. For example,
            ' "GetDatasetReconcile" gives "clsxContact.GetDatasetReconcile: Error retrieving
            ' data…".
            Throw New System.ApplicationException("clsxContact." & strMethod & ": Error retrieving data from table ""xContact"": " & ex.Message, ex)
        End Try

        Return dsContacts
    End Function

    ''' <summary>
    ''' Returns the ContactID of the active contact whose ContactCode is strContactCode (the code
    ''' typed on the kiosk keypad), or Guid.Empty when there is none.
    ''' </summary>
    Friend Shared Function GetIDLogonCode(ByVal strContactCode As String) As Guid
        ' Guid.Empty is the value for no match, so callers must compare against it instead of
        ' expecting an exception.
        Dim guidContactID As Guid = Guid.Empty

        Try
            ' TOP (1) has no ORDER BY, so if several active contacts share a code, which one is
            ' returned is not fixed. Inactive contacts never match, whatever their code.
            Dim strSQL As String = "SELECT TOP (1) [ContactID] FROM [xContact] " & _
                "WHERE [ContactCode] = @ContactCode AND [ContactIsActive] = 1"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ContactCode", SqlDbType.VarChar).Value = strContactCode
                    Dim objValue As Object = scCommand.ExecuteScalar()
                    ' ExecuteScalar returns Nothing when no row matches and DBNull when the value
                    ' read is NULL. Both cases leave Guid.Empty; otherwise the boxed Guid is
                    ' unboxed.
                    If objValue IsNot Nothing AndAlso objValue IsNot DBNull.Value Then
                        guidContactID = CType(objValue, Guid)
                    End If
                End Using
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsxContact.GetIDLogonCode: Error retrieving data from table ""xContact"": " & ex.Message, ex)
        End Try

        Return guidContactID
    End Function

    ''' <summary>
    ''' Returns the contact's name as "Last, First", or "" when there is no such contact.
    ''' </summary>
    Friend Shared Function GetName(ByVal guidContactID As Guid) As String
        ' The empty default is what callers receive when no contact matches.
        Dim strName As String = ""

        Try
            ' The name is concatenated in SQL, so the format "Last, First" is set here and matches
            ' the Name column built in the GetDataSet overload that takes only the active flag.
            Dim strSQL As String = "SELECT [ContactLastName] + ', ' + [ContactFirstName] FROM [xContact] WHERE [ContactID] = @ContactID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    Dim objValue As Object = scCommand.ExecuteScalar()
                    ' A missing row gives Nothing from ExecuteScalar and a NULL result gives
                    ' DBNull. Both keep the empty default, so a blank name and an unknown
                    ' ContactID look the same to the caller.
                    If objValue IsNot Nothing AndAlso objValue IsNot DBNull.Value Then
                        strName = CStr(objValue)
                    End If
                End Using
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsxContact.GetName: Error retrieving data from table ""xContact"": " & ex.Message, ex)
        End Try

        Return strName
    End Function

    ''' <summary>
    ''' Returns the contact guidContactID as a DataSet whose first table is empty when there is no
    ''' such contact.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal guidContactID As Guid) As DataSet
        ' Reuses the filtered GetDataSet with a single ContactID condition. The result therefore
        ' has every xContact column, a table named "xContact", and a new SqlParameter on each
        ' call.
        Return GetDataSet(New SqlParameter("@ContactID", guidContactID))
    End Function

#End Region


End Class
