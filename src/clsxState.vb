Partial Friend NotInheritable Class clsxState

    ''' <summary>
    ''' Returns every row of xState (StateID, StateName) in order of StateName.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        ' Reaches the Return only if Fill succeeded, since errors are rethrown below. An empty
        ' table therefore means xState holds no rows.
        Dim dsRetVal As New DataSet
        Try
            Dim strSQL As String = "SELECT [StateID], [StateName] FROM [xState] ORDER BY [StateName]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' An explicitly opened connection is left open by Fill, so the Close below is what
                ' ends it on the normal path.
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' Names the DataTable "xState" in dsRetVal; callers must use that name to
                        ' read it.
                        sdaAdapter.Fill(dsRetVal, "xState")
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' A thread abort is rethrown without wrapping. This clause only works while it comes
            ' before the general Exception clause.
            Throw

        Catch exError As Exception

            ' Wraps the cause with the method and table name, keeping it as InnerException.
            Throw New ApplicationException("clsxState.GetDataSet: Error retrieving data from table ""xState"": " & exError.Message, exError)

        End Try

        Return dsRetVal
    End Function

    ''' <summary>
    ''' Returns the StateID of the row whose StateName equals strStateName, or Guid.Empty when there is none.
    ''' </summary>
    Friend Shared Function GetID(ByVal strStateName As String) As Guid
        Dim guidRetVal As Guid = Guid.Empty
        Try
            ' If StateName is duplicated, TOP (1) returns one of the matching ids, not in a fixed
            ' order. Matching follows the column collation.
            Dim strSQL As String = "SELECT TOP (1) [StateID] FROM [xState] WHERE [StateName] = @StateName"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The name is sent as parameter data, not SQL text. Without an explicit size,
                    ' SqlClient sizes the NVarChar from the value's length.
                    scCommand.Parameters.Add("@StateName", SqlDbType.NVarChar).Value = strStateName

                    ' Nothing when no row matches and DBNull when StateID is NULL. Either way the
                    ' method returns Guid.Empty.
                    Dim objValue As Object = scCommand.ExecuteScalar()
                    If objValue IsNot Nothing AndAlso objValue IsNot DBNull.Value Then
                        guidRetVal = CType(objValue, Guid)
                    End If
                End Using

                ' Not reached on an exception, but the Using block still closes the connection.
                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxState.GetID: Error retrieving data from table ""xState"": " & exError.Message, exError)

        End Try

        Return guidRetVal
    End Function

    ''' <summary>
    ''' Inserts one row with StateName = strStateName on its own connection and returns the new StateID.
    ''' </summary>
    Friend Shared Function Insert(ByVal strStateName As String) As Guid
        ' The id is created client-side before the Try, so the returned id matches the inserted
        ' row. If the insert fails, the exception takes the place of the return.
        Dim guidStateID As Guid = Guid.NewGuid()
        Try
            Dim strSQL As String = "INSERT INTO [xState] ([StateID], [StateName]) VALUES (@StateID, @StateName)"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@StateID", SqlDbType.UniqueIdentifier).Value = guidStateID
                    scCommand.Parameters.Add("@StateName", SqlDbType.NVarChar).Value = strStateName

                    ' The row count is ignored and no duplicate-name check is made, so repeated
                    ' names add rows unless the table rejects them.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxState.Insert: Error inserting record to table ""xState"": " & exError.Message, exError)

        End Try

        Return guidStateID
    End Function

End Class
