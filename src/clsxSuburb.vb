Partial Friend NotInheritable Class clsxSuburb

    ''' <summary>
    ''' Returns every row of xSuburb (SuburbID, SuburbName) in order of SuburbName.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        ' Only returned after Fill succeeds; failures are rethrown as ApplicationException. An
        ' empty table means xSuburb has no rows.
        Dim dsRetVal As New DataSet
        Try
            Dim strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburb] ORDER BY [SuburbName]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Opened before Fill so the adapter leaves the connection open. The Close below
                ' shuts it when no error occurs.
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' The DataTable inside dsRetVal is named "xSuburb", the name callers must
                        ' use to read it.
                        sdaAdapter.Fill(dsRetVal, "xSuburb")
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' Rethrows a thread abort unwrapped. The clause must stay ahead of the general
            ' Exception clause, because Catch clauses are tested in order.
            Throw

        Catch exError As Exception

            ' The cause is wrapped with the method and table name and kept as InnerException.
            Throw New ApplicationException("clsxSuburb.GetDataSet: Error retrieving data from table ""xSuburb"": " & exError.Message, exError)

        End Try

        Return dsRetVal
    End Function

    ''' <summary>
    ''' Returns the SuburbID of the row whose SuburbName equals strSuburbName, or Guid.Empty when there is none.
    ''' </summary>
    Friend Shared Function GetID(ByVal strSuburbName As String) As Guid
        Dim guidRetVal As Guid = Guid.Empty
        Try
            ' With duplicate SuburbName values, TOP (1) and no ORDER BY return one id, not in a
            ' fixed order. Case matching depends on the collation.
            Dim strSQL As String = "SELECT TOP (1) [SuburbID] FROM [xSuburb] WHERE [SuburbName] = @SuburbName"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The suburb name is passed as a parameter, so its characters are matched
                    ' literally. The NVarChar size comes from the value.
                    scCommand.Parameters.Add("@SuburbName", SqlDbType.NVarChar).Value = strSuburbName

                    ' ExecuteScalar returns Nothing for no match and DBNull for a NULL SuburbID.
                    ' Both leave Guid.Empty as the result.
                    Dim objValue As Object = scCommand.ExecuteScalar()
                    If objValue IsNot Nothing AndAlso objValue IsNot DBNull.Value Then
                        guidRetVal = CType(objValue, Guid)
                    End If
                End Using

                ' Skipped when the query throws; the Using block still disposes the connection.
                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxSuburb.GetID: Error retrieving data from table ""xSuburb"": " & exError.Message, exError)

        End Try

        Return guidRetVal
    End Function

    ''' <summary>
    ''' Inserts one row with SuburbName = strSuburbName on its own connection and returns the new SuburbID.
    ''' </summary>
    Friend Shared Function Insert(ByVal strSuburbName As String) As Guid
        ' Made before the Try, so the returned id is exactly the one sent in the insert. A failure
        ' replaces the return with the wrapped exception.
        Dim guidSuburbID As Guid = Guid.NewGuid()
        Try
            Dim strSQL As String = "INSERT INTO [xSuburb] ([SuburbID], [SuburbName]) VALUES (@SuburbID, @SuburbName)"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@SuburbID", SqlDbType.UniqueIdentifier).Value = guidSuburbID
                    scCommand.Parameters.Add("@SuburbName", SqlDbType.NVarChar).Value = strSuburbName

                    ' The affected-row count is discarded and no existing-name check is made, so a
                    ' suburb name can appear in several rows unless the table prevents it.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxSuburb.Insert: Error inserting record to table ""xSuburb"": " & exError.Message, exError)

        End Try

        Return guidSuburbID
    End Function

End Class
