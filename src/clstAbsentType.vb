Partial Friend NotInheritable Class clstAbsentType

    ''' <summary>
    ''' Returns the AbsentTypeID of the row whose AbsentTypeDescription equals strAbsentTypeDescription, or Guid.Empty when there is none.
    ''' </summary>
    Friend Shared Function GetID(ByVal strAbsentTypeDescription As String) As Guid
        ' Guid.Empty stays the result when no row matches or the stored value is NULL.
        Dim guidRetVal As Guid = Guid.Empty
        Try
            ' When several rows share the description, TOP (1) returns just one of them, and
            ' without ORDER BY which one is not fixed.
            Dim strSQL As String = "SELECT TOP (1) [AbsentTypeID] FROM [tAbsentType] WHERE [AbsentTypeDescription] = @AbsentTypeDescription"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@AbsentTypeDescription", SqlDbType.NVarChar).Value = strAbsentTypeDescription

                    Dim objValue As Object = scCommand.ExecuteScalar()
                    ' ExecuteScalar gives Nothing when no row matches and DBNull.Value for a NULL
                    ' column, and both cases leave Guid.Empty.
                    If objValue IsNot Nothing AndAlso objValue IsNot DBNull.Value Then
                        guidRetVal = CType(objValue, Guid)
                    End If
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' Thread aborts are rethrown unchanged so the general handler below does not wrap
            ' them.
            Throw

        Catch exError As Exception

            ' Any other failure is wrapped with the method and table name, keeping the original as
            ' the inner exception.
            Throw New ApplicationException("clstAbsentType.GetID: Error retrieving data from table ""tAbsentType"": " & exError.Message, exError)

        End Try

        Return guidRetVal
    End Function

End Class
