Partial Friend NotInheritable Class clsxSalutation

    ''' <summary>
    ''' Returns every row of xSalutation (SalutationID, SalutationName) in order of SalutationName.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        ' Returned only after Fill completes. Failures leave through the ApplicationException
        ' below, so an empty table means xSalutation has no rows.
        Dim dsRetVal As New DataSet
        Try
            Dim strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] ORDER BY [SalutationName]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Because the connection is already open when Fill runs, the adapter does not
                ' close it, and the Close below does so on success.
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' Adds the DataTable "xSalutation" to dsRetVal. Callers that look the
                        ' table up by name depend on this exact string.
                        sdaAdapter.Fill(dsRetVal, "xSalutation")
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' Keeps a thread abort unwrapped. Moving this clause below the general clause would
            ' let that clause catch it first.
            Throw

        Catch exError As Exception

            ' The new message carries the method and table name, and the original exception stays
            ' available as InnerException.
            Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & exError.Message, exError)

        End Try

        Return dsRetVal
    End Function

    ''' <summary>
    ''' Returns the SalutationID of the row whose SalutationName equals strSalutationName, or Guid.Empty when there is none.
    ''' </summary>
    Friend Shared Function GetID(ByVal strSalutationName As String) As Guid
        Dim guidRetVal As Guid = Guid.Empty
        Try
            ' TOP (1) with no ORDER BY returns an arbitrary one of several rows with the same
            ' SalutationName. Case sensitivity comes from the column collation.
            Dim strSQL As String = "SELECT TOP (1) [SalutationID] FROM [xSalutation] WHERE [SalutationName] = @SalutationName"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The name is bound as a parameter, so characters such as quotes are compared
                    ' literally. Its NVarChar size is inferred from the value.
                    scCommand.Parameters.Add("@SalutationName", SqlDbType.NVarChar).Value = strSalutationName

                    ' Nothing means no row matched and DBNull means the matched SalutationID is
                    ' NULL. The check below turns both into Guid.Empty.
                    Dim objValue As Object = scCommand.ExecuteScalar()
                    If objValue IsNot Nothing AndAlso objValue IsNot DBNull.Value Then
                        guidRetVal = CType(objValue, Guid)
                    End If
                End Using

                ' Skipped if the query throws, though the Using block still disposes the
                ' connection.
                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxSalutation.GetID: Error retrieving data from table ""xSalutation"": " & exError.Message, exError)

        End Try

        Return guidRetVal
    End Function

    ''' <summary>
    ''' Inserts one row with SalutationName = strSalutationName on its own connection and returns the new SalutationID.
    ''' </summary>
    Friend Shared Function Insert(ByVal strSalutationName As String) As Guid
        ' The id is made before the Try, so the caller gets the value that was inserted. On
        ' failure, the exception replaces the return.
        Dim guidSalutationID As Guid = Guid.NewGuid()
        Try
            Dim strSQL As String = "INSERT INTO [xSalutation] ([SalutationID], [SalutationName]) VALUES (@SalutationID, @SalutationName)"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@SalutationID", SqlDbType.UniqueIdentifier).Value = guidSalutationID
                    scCommand.Parameters.Add("@SalutationName", SqlDbType.NVarChar).Value = strSalutationName

                    ' The row count is not read and the name is not checked for an existing row,
                    ' so the same salutation can be inserted more than once unless the table
                    ' prevents it.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxSalutation.Insert: Error inserting record to table ""xSalutation"": " & exError.Message, exError)

        End Try

        Return guidSalutationID
    End Function

End Class
