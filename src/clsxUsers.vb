Partial Friend NotInheritable Class clsxUsers

#Region " Insert, Update "

    ''' <summary>
    ''' Inserts one user with the id chosen by the caller, on its own connection.
    ''' </summary>
    Friend Shared Sub Insert(ByVal guidUserID As Guid, ByVal strUserName As String, ByVal strUserPassword As String, ByVal guidPrivilegeID As Guid, ByVal blnUserIsActive As Boolean)
        ' Each call opens and closes its own connection from g_strConnectionString, so every
        ' insert runs on a fresh connection, separate from the caller's work.
        Try
            Dim strSQL As String = "INSERT INTO [xUsers] ([UserID], [UserName], [UserPassword], [PrivilegeID], [UserIsActive])" & _
                                   " VALUES (@UserID, @UserName, @UserPassword, @PrivilegeID, @UserIsActive)"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' All five values go in as typed parameters, so the name and password text is
                    ' never spliced into the SQL string.
                    scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                    scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                    scCommand.Parameters.Add("@UserPassword", SqlDbType.NVarChar).Value = strUserPassword
                    scCommand.Parameters.Add("@PrivilegeID", SqlDbType.UniqueIdentifier).Value = guidPrivilegeID
                    scCommand.Parameters.Add("@UserIsActive", SqlDbType.Bit).Value = blnUserIsActive

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' This clause comes first, so a thread abort leaves as itself instead of being wrapped
            ' by the general clause below.
            Throw

        Catch exError As Exception

            ' Any other failure, whether in opening the connection or in running the insert,
            ' becomes an ApplicationException that names this method and keeps the original as
            ' InnerException.
            Throw New ApplicationException("clsxUsers.Insert: Error inserting record to table ""xUsers"": " & exError.Message, exError)

        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the name, password, privilege and active flag of the user guidUserID.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidUserID As Guid, ByVal strUserName As String, ByVal strUserPassword As String, ByVal guidPrivilegeID As Guid, ByVal blnUserIsActive As Boolean)
        Try
            ' Every column is overwritten, so a caller changing only one field must still pass the
            ' current values of the others.
            Dim strSQL As String = "UPDATE [xUsers] SET [UserName] = @UserName, [UserPassword] = @UserPassword, [PrivilegeID] = @PrivilegeID" & _
                                   ", [UserIsActive] = @UserIsActive WHERE [UserID] = @UserID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                    scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                    scCommand.Parameters.Add("@UserPassword", SqlDbType.NVarChar).Value = strUserPassword
                    scCommand.Parameters.Add("@PrivilegeID", SqlDbType.UniqueIdentifier).Value = guidPrivilegeID
                    scCommand.Parameters.Add("@UserIsActive", SqlDbType.Bit).Value = blnUserIsActive

                    ' The affected-row count is not checked, so an unknown guidUserID changes no
                    ' row and raises no error.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' As in Insert, a thread abort is rethrown unchanged before the general wrapper can
            ' catch it.
            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxUsers.Update: Error updating record in table ""xUsers"": " & exError.Message, exError)

        End Try
    End Sub

#End Region

#Region " Select "

    ''' <summary>
    ''' Returns the users matching every parameter, whose name minus '@' is the column. With
    ''' blnWildcard True a string value is compared with LIKE, so it may carry % and _.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal blnWildcard As Boolean, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Dim dsRetVal As New DataSet
        Try
            Dim aList As New List(Of String)
            Dim strSQL As String = "SELECT [UserID], [UserName], [UserPassword], [PrivilegeID], [UserIsActive] FROM [xUsers]"

            ' Each parameter name, minus its '@', is pasted into the SQL as a bracketed column
            ' name, while its value stays a parameter. A name without '@' throws here, and the
            ' Catch below wraps that exception like any other.
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only String values use LIKE. Guid, Boolean and other values always use =, even
                ' when blnWildcard is True.
                If blnWildcard AndAlso TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' Example: blnWildcard True with @UserName = "jo%" and @UserIsActive = True gives
            ' WHERE [UserName] LIKE @UserName AND [UserIsActive] = @UserIsActive. With no
            ' parameters the WHERE is left out and all users are returned.
            If aList.Count > 0 Then strSQL = strSQL & " WHERE " & Join(aList.ToArray, " AND ")
            ' The sort is applied whether or not there is a filter.
            strSQL = strSQL & " ORDER BY [UserName]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The caller's own SqlParameter objects are attached to this command, so their
                    ' names must match the placeholders built above.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' Rows go into a table named xUsers inside dsRetVal.
                        sdaAdapter.Fill(dsRetVal, "xUsers")
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & exError.Message, exError)

        End Try

        ' This line is reached only when no exception was thrown, so a caller never receives a
        ' DataSet from a failed fill.
        Return dsRetVal
    End Function

    ''' <summary>
    ''' Returns the name of the user guidUserID, or "" when there is no such user.
    ''' </summary>
    Friend Shared Function GetName(ByVal guidUserID As Guid) As String
        ' The result stays "" when no user has this ID or when the stored UserName is NULL.
        Dim strRetVal As String = ""
        Try
            Dim strSQL As String = "SELECT [UserName] FROM [xUsers] WHERE [UserID] = @UserID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID

                    ' ExecuteScalar returns the first column of the first row. It gives Nothing
                    ' when no row matches and DBNull when the name is NULL, and both cases keep
                    ' "".
                    Dim objValue As Object = scCommand.ExecuteScalar()
                    If objValue IsNot Nothing AndAlso objValue IsNot DBNull.Value Then
                        strRetVal = CStr(objValue)
                    End If
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            ' The error is wrapped the same way as in the other methods, so callers see one
            ' exception type from this class.
            Throw New ApplicationException("clsxUsers.GetName: Error retrieving data from table ""xUsers"": " & exError.Message, exError)

        End Try

        Return strRetVal
    End Function

#End Region

End Class
