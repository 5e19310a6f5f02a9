Partial Friend NotInheritable Class clsxCompanyType

    ''' <summary>
    ''' Returns the CompanyTypeID of the row whose CompanyTypeName equals strCompanyTypeName, or Guid.Empty when there is none.
    ''' </summary>
    Friend Shared Function GetID(ByVal strCompanyTypeName As String) As Guid
        Dim guidRetVal As Guid = Guid.Empty
        Try
            ' Whether the match ignores letter case depends on the column's collation on the
            ' server. With several rows of the same name, TOP (1) without ORDER BY lets the server
            ' choose which id comes back.
            Dim strSQL As String = "SELECT TOP (1) [CompanyTypeID] FROM [xCompanyType] WHERE [CompanyTypeName] = @CompanyTypeName"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' A Nothing name leaves the parameter without a value. The server then rejects
                    ' the statement, and the caller gets a wrapped error instead of Guid.Empty.
                    scCommand.Parameters.Add("@CompanyTypeName", SqlDbType.NVarChar).Value = strCompanyTypeName

                    Dim objValue As Object = scCommand.ExecuteScalar()
                    If objValue IsNot Nothing AndAlso objValue IsNot DBNull.Value Then
                        guidRetVal = CType(objValue, Guid)
                    End If
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxCompanyType.GetID: Error retrieving data from table ""xCompanyType"": " & exError.Message, exError)

        End Try

        Return guidRetVal
    End Function

End Class
