Partial Friend NotInheritable Class clsxPosition

    ''' <summary>
    ''' Returns every row of xPosition (PositionID, PositionDescription) in order of PositionDescription.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        ' Only returned after a successful Fill; every failure leaves through the
        ' ApplicationException below. An empty table in the result thus means xPosition has no
        ' rows.
        Dim dsRetVal As New DataSet
        Try
            Dim strSQL As String = "SELECT [PositionID], [PositionDescription] FROM [xPosition] ORDER BY [PositionDescription]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Opening here means Fill finds the connection open and leaves it that way, so the
                ' explicit Close below runs on the normal path.
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' The DataTable inside dsRetVal is named "xPosition", which is the name
                        ' callers must use to read it.
                        sdaAdapter.Fill(dsRetVal, "xPosition")
                    End Using
                End Using

                ' This line is not reached when Fill throws. Ending the Using block still disposes
                ' the connection, which closes it.
                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' Rethrows a thread abort without wrapping it. The clause must precede the Exception
            ' clause, because VB tests Catch clauses top to bottom.
            Throw

        Catch exError As Exception

            ' Wraps the failure with the method and table name, keeping the original as
            ' InnerException for the caller to inspect.
            Throw New ApplicationException("clsxPosition.GetDataSet: Error retrieving data from table ""xPosition"": " & exError.Message, exError)

        End Try

        Return dsRetVal
    End Function

    ''' <summary>
    ''' Returns the PositionID of the row whose PositionDescription equals strPositionDescription, or Guid.Empty when there is none.
    ''' </summary>
    Friend Shared Function GetID(ByVal strPositionDescription As String) As Guid
        Dim guidRetVal As Guid = Guid.Empty
        Try
            ' With duplicate descriptions, TOP (1) and no ORDER BY return one PositionID chosen in
            ' no fixed order. The equality test follows the column's collation for case.
            Dim strSQL As String = "SELECT TOP (1) [PositionID] FROM [xPosition] WHERE [PositionDescription] = @PositionDescription"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The description travels as parameter data, so its characters are matched
                    ' literally. The NVarChar length is taken from the value, because no size is
                    ' given.
                    scCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = strPositionDescription

                    Dim objValue As Object = scCommand.ExecuteScalar()
                    ' ExecuteScalar yields Nothing when no row matches and DBNull when PositionID
                    ' is NULL. In both cases guidRetVal stays Guid.Empty.
                    If objValue IsNot Nothing AndAlso objValue IsNot DBNull.Value Then
                        ' If the column is not a uniqueidentifier, this unboxing throws
                        ' InvalidCastException, and the handler below wraps it.
                        guidRetVal = CType(objValue, Guid)
                    End If
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxPosition.GetID: Error retrieving data from table ""xPosition"": " & exError.Message, exError)

        End Try

        Return guidRetVal
    End Function

    ''' <summary>
    ''' Inserts one row with PositionDescription = strPositionDescription on its own connection and returns the new PositionID.
    ''' </summary>
    Friend Shared Function Insert(ByVal strPositionDescription As String) As Guid
        ' Created before the Try, so the id returned is the one inserted. If ExecuteNonQuery
        ' fails, the exception replaces the return value.
        Dim guidPositionID As Guid = Guid.NewGuid()
        Try
            Dim strSQL As String = "INSERT INTO [xPosition] ([PositionID], [PositionDescription]) VALUES (@PositionID, @PositionDescription)"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@PositionID", SqlDbType.UniqueIdentifier).Value = guidPositionID
                    scCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = strPositionDescription

                    ' The number of affected rows is not read, and the description is not checked
                    ' for duplicates. A second insert of the same text adds another row unless the
                    ' table prevents it.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            ' The message names the method and table, and the database error remains the
            ' InnerException.
            Throw New ApplicationException("clsxPosition.Insert: Error inserting record to table ""xPosition"": " & exError.Message, exError)

        End Try

        Return guidPositionID
    End Function

End Class
