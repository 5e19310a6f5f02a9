Partial Friend NotInheritable Class clsxDepartment

    ''' <summary>
    ''' Returns every row of xDepartment (DepartmentID, DepartmentName) in order of DepartmentName.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        ' Returned only once Fill has finished; any error ends in the wrapped exception below. An
        ' empty DataTable therefore means the query ran and xDepartment has no rows.
        Dim dsRetVal As New DataSet
        Try
            Dim strSQL As String = "SELECT [DepartmentID], [DepartmentName] FROM [xDepartment] ORDER BY [DepartmentName]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' The connection is opened explicitly before Fill, so the adapter leaves it open
                ' and the Close further down is what shuts it when no error occurs.
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' Creates the DataTable "xDepartment" inside dsRetVal. Code that reads the
                        ' result by table name must use exactly this string.
                        sdaAdapter.Fill(dsRetVal, "xDepartment")
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' A ThreadAbortException passes through as is. If this clause were placed after the
            ' general Exception clause, that clause would catch and wrap it first.
            Throw

        Catch exError As Exception

            ' The method name, table name and original message form the new message, and the
            ' original exception stays reachable as InnerException.
            Throw New ApplicationException("clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " & exError.Message, exError)

        End Try

        Return dsRetVal
    End Function

    ''' <summary>
    ''' Returns the DepartmentID of the row whose DepartmentName equals strDepartmentName, or Guid.Empty when there is none.
    ''' </summary>
    Friend Shared Function GetID(ByVal strDepartmentName As String) As Guid
        Dim guidRetVal As Guid = Guid.Empty
        Try
            ' If two rows hold the same DepartmentName, TOP (1) without ORDER BY picks one of them
            ' in no fixed way. Case and accent matching follow the column's collation.
            Dim strSQL As String = "SELECT TOP (1) [DepartmentID] FROM [xDepartment] WHERE [DepartmentName] = @DepartmentName"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The name is sent as a parameter value, so quotes or other characters in it
                    ' are compared literally and not parsed as SQL. With no size given, SqlClient
                    ' sizes the NVarChar from the value.
                    scCommand.Parameters.Add("@DepartmentName", SqlDbType.NVarChar).Value = strDepartmentName

                    ' No matching row gives Nothing and a NULL DepartmentID gives DBNull. Both are
                    ' filtered out below, so the method returns Guid.Empty in either case.
                    Dim objValue As Object = scCommand.ExecuteScalar()
                    If objValue IsNot Nothing AndAlso objValue IsNot DBNull.Value Then
                        guidRetVal = CType(objValue, Guid)
                    End If
                End Using

                ' An exception skips this line, but the enclosing Using still closes the
                ' connection on the way out.
                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxDepartment.GetID: Error retrieving data from table ""xDepartment"": " & exError.Message, exError)

        End Try

        Return guidRetVal
    End Function

    ''' <summary>
    ''' Inserts one row with DepartmentName = strDepartmentName on its own connection and returns the new DepartmentID.
    ''' </summary>
    Friend Shared Function Insert(ByVal strDepartmentName As String) As Guid
        ' Generated before the Try so the caller receives the same id that was sent to the
        ' database. On failure, the exception replaces the return and this id is lost.
        Dim guidDepartmentID As Guid = Guid.NewGuid()
        Try
            Dim strSQL As String = "INSERT INTO [xDepartment] ([DepartmentID], [DepartmentName]) VALUES (@DepartmentID, @DepartmentName)"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@DepartmentID", SqlDbType.UniqueIdentifier).Value = guidDepartmentID
                    scCommand.Parameters.Add("@DepartmentName", SqlDbType.NVarChar).Value = strDepartmentName

                    ' The affected-row count is ignored and no check for an existing name is made,
                    ' so a repeated name yields another row unless the table has a constraint
                    ' against it.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxDepartment.Insert: Error inserting record to table ""xDepartment"": " & exError.Message, exError)

        End Try

        Return guidDepartmentID
    End Function

End Class
