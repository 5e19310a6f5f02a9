Partial Friend NotInheritable Class clsxPrivilege

#Region " Insert, Update "

    ''' <summary>
    ''' Inserts one privilege with the id chosen by the caller, on its own connection.
    ''' </summary>
    Friend Shared Sub Insert(ByVal guidPrivilegeID As Guid, ByVal intPrivilegeLevel As Integer, ByVal strPrivilegeDescription As String)
        ' No id is generated here; the caller chooses guidPrivilegeID. A repeated id fails only if
        ' the table has a key or unique constraint on it, and that error comes back wrapped by the
        ' handler below.
        Try
            Dim strSQL As String = "INSERT INTO [xPrivilege] ([PrivilegeID], [PrivilegeLevel], [PrivilegeDescription])" & _
                                   " VALUES (@PrivilegeID, @PrivilegeLevel, @PrivilegeDescription)"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@PrivilegeID", SqlDbType.UniqueIdentifier).Value = guidPrivilegeID
                    ' The level is sent as an Int with no range check in this method, so any
                    ' Integer value reaches the table.
                    scCommand.Parameters.Add("@PrivilegeLevel", SqlDbType.Int).Value = intPrivilegeLevel
                    scCommand.Parameters.Add("@PrivilegeDescription", SqlDbType.NVarChar).Value = strPrivilegeDescription

                    ' The affected-row count is discarded. Success means only that the statement
                    ' ran without an error.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            ' Wraps the error with the method and table name and keeps the original as
            ' InnerException.
            Throw New ApplicationException("clsxPrivilege.Insert: Error inserting record to table ""xPrivilege"": " & exError.Message, exError)

        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the level and description of the privilege guidPrivilegeID.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidPrivilegeID As Guid, ByVal intPrivilegeLevel As Integer, ByVal strPrivilegeDescription As String)
        Try
            Dim strSQL As String = "UPDATE [xPrivilege] SET [PrivilegeLevel] = @PrivilegeLevel, [PrivilegeDescription] = @PrivilegeDescription" & _
                                   " WHERE [PrivilegeID] = @PrivilegeID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@PrivilegeID", SqlDbType.UniqueIdentifier).Value = guidPrivilegeID
                    scCommand.Parameters.Add("@PrivilegeLevel", SqlDbType.Int).Value = intPrivilegeLevel
                    scCommand.Parameters.Add("@PrivilegeDescription", SqlDbType.NVarChar).Value = strPrivilegeDescription

                    ' If no row has guidPrivilegeID, zero rows change and the method still returns
                    ' normally, because the count is not checked. Both level and description are
                    ' set on each call, so a caller changing one must pass the current value of
                    ' the other.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            ' Same wrapping as Insert, but with an update-specific message.
            Throw New ApplicationException("clsxPrivilege.Update: Error updating record in table ""xPrivilege"": " & exError.Message, exError)

        End Try
    End Sub

#End Region

#Region " Select "

    ''' <summary>
    ''' Returns every privilege (PrivilegeID, PrivilegeLevel, PrivilegeDescription) in no set order.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        Dim dsRetVal As New DataSet
        Try
            ' There is no ORDER BY, so rows come back in whatever order the server chooses.
            ' GetDataSetSort is the variant that fixes an order.
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivilege]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' The DataTable is named "xPrivileges", with a final s, unlike the
                        ' database table. Callers reading it by name must use this spelling.
                        sdaAdapter.Fill(dsRetVal, "xPrivileges")
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxPrivilege.GetDataSet: Error retrieving data from table ""xPrivilege"": " & exError.Message, exError)

        End Try

        Return dsRetVal
    End Function

    ''' <summary>
    ''' Returns every privilege sorted by strOrderBy. Each comma-separated part must be one column
    ''' of xPrivilege, optionally followed by ASC or DESC, as in clsappMainMenu.GetDataTableSort;
    ''' anything else throws before a query runs.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        Dim dsRetVal As New DataSet
        Try
            ' Array.IndexOf compares case-sensitively, so "privilegelevel" is rejected even if the
            ' server would accept it.
            Dim astrAllowedColumns() As String = {"PrivilegeID", "PrivilegeLevel", "PrivilegeDescription"}
            ' Example: "PrivilegeLevel DESC, [PrivilegeDescription]" splits into "PrivilegeLevel
            ' DESC" and " [PrivilegeDescription]". These give the tokens {PrivilegeLevel, DESC}
            ' and {[PrivilegeDescription]}; the brackets are trimmed before lookup, and both parts
            ' pass.
            For Each strOrderPart As String In strOrderBy.Split(","c)
                Dim astrTokens() As String = strOrderPart.Trim.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                ' Rejects an empty part (an empty string or a trailing comma), more than two
                ' tokens, a column not in the list, and a second token other than ASC or DESC in
                ' any letter case.
                If astrTokens.Length = 0 OrElse astrTokens.Length > 2 _
                        OrElse Array.IndexOf(astrAllowedColumns, astrTokens(0).Trim("["c, "]"c)) < 0 _
                        OrElse (astrTokens.Length = 2 AndAlso astrTokens(1).ToUpperInvariant <> "ASC" AndAlso astrTokens(1).ToUpperInvariant <> "DESC") Then
                    ' This throw is inside the Try, so the general handler wraps it again with the
                    ' GetDataSetSort message. A Nothing strOrderBy fails earlier at Split with a
                    ' NullReferenceException, which is wrapped the same way.
                    Throw New ApplicationException("Invalid sort order: " & strOrderBy)
                End If
            Next

            ' The original strOrderBy is appended as given, not rebuilt from the tokens. It is
            ' only used after every comma-separated part has passed the loop above.
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivilege] ORDER BY " & strOrderBy

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' The DataTable name matches GetDataSet, so callers can read either result
                        ' with the same name.
                        sdaAdapter.Fill(dsRetVal, "xPrivileges")
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            ' Validation errors and database errors both end up here under one message prefix,
            ' with the cause kept as InnerException.
            Throw New ApplicationException("clsxPrivilege.GetDataSetSort: Error retrieving data from table ""xPrivilege"": " & exError.Message, exError)

        End Try

        Return dsRetVal
    End Function

#End Region

End Class
