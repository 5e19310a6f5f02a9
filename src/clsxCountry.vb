Partial Friend NotInheritable Class clsxCountry

    ''' <summary>
    ''' Returns every row of xCountry (CountryID, CountryName) in order of CountryName.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        ' Returned only after Fill succeeds, because a failed query ends in the
        ' ApplicationException below. An empty table in the result therefore means xCountry has no
        ' rows.
        Dim dsRetVal As New DataSet
        Try
            Dim strSQL As String = "SELECT [CountryID], [CountryName] FROM [xCountry] ORDER BY [CountryName]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' Fill adds a DataTable named "xCountry" to dsRetVal, and callers must use
                        ' that name to find it. The connection was opened above, so Fill leaves it
                        ' open instead of closing it itself.
                        sdaAdapter.Fill(dsRetVal, "xCountry")
                    End Using
                End Using

                ' This Close is skipped if Fill throws, but leaving the Using block still disposes
                ' and closes the connection.
                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' Rethrown unchanged so that a thread abort is not wrapped by the general handler
            ' below. This clause must stay first, because Catch clauses are tried in order.
            Throw

        Catch exError As Exception

            ' A database or cast failure is wrapped with the method and table name in the message,
            ' and the original error is kept as InnerException.
            Throw New ApplicationException("clsxCountry.GetDataSet: Error retrieving data from table ""xCountry"": " & exError.Message, exError)

        End Try

        Return dsRetVal
    End Function

    ''' <summary>
    ''' Returns the CountryID of the row whose CountryName equals strCountryName, or Guid.Empty when there is none.
    ''' </summary>
    Friend Shared Function GetID(ByVal strCountryName As String) As Guid
        Dim guidRetVal As Guid = Guid.Empty
        Try
            ' If several rows share the name, TOP (1) with no ORDER BY returns one of them, and
            ' which one is not fixed. Whether the comparison ignores case depends on the column's
            ' collation.
            Dim strSQL As String = "SELECT TOP (1) [CountryID] FROM [xCountry] WHERE [CountryName] = @CountryName"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@CountryName", SqlDbType.NVarChar).Value = strCountryName

                    ' ExecuteScalar gives Nothing when no row matches and DBNull when the matched
                    ' CountryID is NULL. Either case leaves guidRetVal as Guid.Empty.
                    Dim objValue As Object = scCommand.ExecuteScalar()
                    If objValue IsNot Nothing AndAlso objValue IsNot DBNull.Value Then
                        ' Unboxes the value as a Guid. A column of any other type throws
                        ' InvalidCastException, which the handler below wraps.
                        guidRetVal = CType(objValue, Guid)
                    End If
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxCountry.GetID: Error retrieving data from table ""xCountry"": " & exError.Message, exError)

        End Try

        Return guidRetVal
    End Function

    ''' <summary>
    ''' Inserts one row with CountryName = strCountryName on its own connection and returns the new CountryID.
    ''' </summary>
    Friend Shared Function Insert(ByVal strCountryName As String) As Guid
        ' The id is made on the client before the Try, so the returned value is exactly the one
        ' written. If the insert fails, the exception replaces the return and the id is discarded.
        Dim guidCountryID As Guid = Guid.NewGuid()
        Try
            Dim strSQL As String = "INSERT INTO [xCountry] ([CountryID], [CountryName]) VALUES (@CountryID, @CountryName)"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@CountryID", SqlDbType.UniqueIdentifier).Value = guidCountryID
                    scCommand.Parameters.Add("@CountryName", SqlDbType.NVarChar).Value = strCountryName

                    ' The name is not checked against existing rows. Inserting a name twice adds a
                    ' second row unless the table forbids it, and GetID may then return either id.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxCountry.Insert: Error inserting record to table ""xCountry"": " & exError.Message, exError)

        End Try

        Return guidCountryID
    End Function

End Class
