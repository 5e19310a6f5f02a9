Partial Friend NotInheritable Class clstDay

    ''' <summary>
    ''' Returns the days of tDay (DayID first, then DayDescription and DayIsActive). Without an
    ''' argument every day is returned; with one, only the days whose active flag equals it.
    ''' </summary>
    Friend Shared Function GetDataSet(Optional ByVal blnDayIsActive As Boolean? = Nothing) As DataSet
        Dim dsRetVal As New DataSet
        Try
            Dim strSQL As String = "SELECT [DayID], [DayDescription], [DayIsActive] FROM [tDay]"

            If blnDayIsActive.HasValue Then
                strSQL = strSQL & " WHERE [DayIsActive] = @DayIsActive"
            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    If blnDayIsActive.HasValue Then
                        scCommand.Parameters.Add("@DayIsActive", SqlDbType.Bit).Value = blnDayIsActive.Value
                    End If

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        sdaAdapter.Fill(dsRetVal, "tDay")
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstDay.GetDataSet: Error retrieving data from table ""tDay"": " & exError.Message, exError)

        End Try

        Return dsRetVal
    End Function

End Class
