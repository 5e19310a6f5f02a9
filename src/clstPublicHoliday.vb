Partial Friend NotInheritable Class clstPublicHoliday

#Region " Insert, Update, Delete "

    ''' <summary>
    ''' Inserts one holiday on its own connection and returns the new id.
    ''' </summary>
    Friend Shared Function Insert(ByVal dtPublicHolidayDate As Date, ByVal strPublicHolidayDescription As String, ByVal blnPublicHolidayIsActive As Boolean) As Guid
        ' The id is made on the client, so it is known without reading it back from the server.
        ' Any failure throws before the return, so a returned id names a row that was written.
        Dim guidPublicHolidayID As Guid = Guid.NewGuid()
        Try
            ' Every value is sent as a parameter, so quotes or brackets in the description are
            ' stored as text and never become part of the statement.
            Dim strSQL As String = "INSERT INTO [tPublicHoliday] ([PublicHolidayID], [PublicHolidayDate], [PublicHolidayDescription], [PublicHolidayIsActive])" & _
                                   " VALUES (@PublicHolidayID, @PublicHolidayDate, @PublicHolidayDescription, @PublicHolidayIsActive)"

            ' Each call opens and disposes its own connection from g_strConnectionString, so this
            ' insert joins no caller transaction and commits on its own as soon as it runs.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@PublicHolidayID", SqlDbType.UniqueIdentifier).Value = guidPublicHolidayID
                    ' SqlDbType.DateTime holds only the years 1753 to 9999. An unset Date, which
                    ' is Date.MinValue, therefore fails when it is sent, and the error comes back
                    ' wrapped.
                    scCommand.Parameters.Add("@PublicHolidayDate", SqlDbType.DateTime).Value = dtPublicHolidayDate
                    ' A Nothing description leaves the parameter without a value, and the server
                    ' rejects the statement as missing it. Pass an empty string when there is no
                    ' text.
                    scCommand.Parameters.Add("@PublicHolidayDescription", SqlDbType.NVarChar).Value = strPublicHolidayDescription
                    scCommand.Parameters.Add("@PublicHolidayIsActive", SqlDbType.Bit).Value = blnPublicHolidayIsActive

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' A thread abort passes through as it is, instead of being folded into an
            ' ApplicationException with the other errors.
            Throw

        Catch exError As Exception

            ' The message starts with the method and table so the failing call can be located, and
            ' InnerException keeps the server's own error for the details.
            Throw New ApplicationException("clstPublicHoliday.Insert: Error inserting record to table ""tPublicHoliday"": " & exError.Message, exError)

        End Try

        Return guidPublicHolidayID
    End Function

    ''' <summary>
    ''' Overwrites the date, description and active flag of the holiday guidPublicHolidayID.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidPublicHolidayID As Guid, ByVal dtPublicHolidayDate As Date, ByVal strPublicHolidayDescription As String, ByVal blnPublicHolidayIsActive As Boolean)
        Try
            ' The statement is keyed on PublicHolidayID alone. An id with no row changes nothing
            ' and raises no error, because the affected-row count is never read.
            Dim strSQL As String = "UPDATE [tPublicHoliday] SET [PublicHolidayDate] = @PublicHolidayDate, [PublicHolidayDescription] = @PublicHolidayDescription" & _
                                   ", [PublicHolidayIsActive] = @PublicHolidayIsActive WHERE [PublicHolidayID] = @PublicHolidayID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@PublicHolidayID", SqlDbType.UniqueIdentifier).Value = guidPublicHolidayID
                    scCommand.Parameters.Add("@PublicHolidayDate", SqlDbType.DateTime).Value = dtPublicHolidayDate
                    scCommand.Parameters.Add("@PublicHolidayDescription", SqlDbType.NVarChar).Value = strPublicHolidayDescription
                    scCommand.Parameters.Add("@PublicHolidayIsActive", SqlDbType.Bit).Value = blnPublicHolidayIsActive

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstPublicHoliday.Update: Error updating record in table ""tPublicHoliday"": " & exError.Message, exError)

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the holiday guidPublicHolidayID.
    ''' </summary>
    Friend Shared Sub Delete(ByVal guidPublicHolidayID As Guid)
        Try
            ' Deleting an id that has no row succeeds silently, so callers cannot tell from this
            ' call whether anything was removed.
            Dim strSQL As String = "DELETE FROM [tPublicHoliday] WHERE [PublicHolidayID] = @PublicHolidayID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@PublicHolidayID", SqlDbType.UniqueIdentifier).Value = guidPublicHolidayID

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstPublicHoliday.Delete: Error deleting record from table ""tPublicHoliday"": " & exError.Message, exError)

        End Try
    End Sub

#End Region

#Region " Select "

    ''' <summary>
    ''' Returns every holiday with all columns of tPublicHoliday, in date order.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        ' The DataSet is created before the query. When no holiday exists, the caller gets it with
        ' an empty "tPublicHoliday" table, not Nothing.
        Dim dsRetVal As New DataSet
        Try
            Dim strSQL As String = "SELECT [PublicHolidayID], [PublicHolidayDate], [PublicHolidayDescription], [PublicHolidayIsActive]" & _
                                   " FROM [tPublicHoliday] ORDER BY [PublicHolidayDate]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' Inactive holidays are included as well. The rows arrive in a table named
                        ' "tPublicHoliday", which callers read by that name.
                        sdaAdapter.Fill(dsRetVal, "tPublicHoliday")
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstPublicHoliday.GetDataSet: Error retrieving data from table ""tPublicHoliday"": " & exError.Message, exError)

        End Try

        Return dsRetVal
    End Function

    ''' <summary>
    ''' Returns the id of the holiday on the day of dtPublicHolidayDate (its time of day is not
    ''' compared), or Guid.Empty when that day has none.
    ''' </summary>
    Friend Shared Function GetID(ByVal dtPublicHolidayDate As Date) As Guid
        ' The id stays Guid.Empty when the day has no holiday, so callers test against Guid.Empty
        ' instead of catching an error.
        Dim guidRetVal As Guid = Guid.Empty
        Try
            ' The half-open range covers the whole day, whatever time each stored date carries.
            ' Inactive holidays match too. With several holidays on one day, TOP (1) without ORDER
            ' BY lets the server pick which id comes back.
            Dim strSQL As String = "SELECT TOP (1) [PublicHolidayID] FROM [tPublicHoliday]" & _
                                   " WHERE [PublicHolidayDate] >= @DayStart AND [PublicHolidayDate] < @DayEnd"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' For a value on day D at 14:30, @DayStart is D 00:00 and @DayEnd is D+1
                    ' 00:00. A row stored at D 23:59 matches, and one stored at D+1 00:00 does
                    ' not.
                    scCommand.Parameters.Add("@DayStart", SqlDbType.DateTime).Value = dtPublicHolidayDate.Date
                    scCommand.Parameters.Add("@DayEnd", SqlDbType.DateTime).Value = dtPublicHolidayDate.Date.AddDays(1)

                    Dim objValue As Object = scCommand.ExecuteScalar()
                    ' ExecuteScalar gives Nothing when no row matches. The DBNull test covers a
                    ' NULL id column.
                    If objValue IsNot Nothing AndAlso objValue IsNot DBNull.Value Then
                        guidRetVal = CType(objValue, Guid)
                    End If
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clstPublicHoliday.GetID: Error retrieving data from table ""tPublicHoliday"": " & exError.Message, exError)

        End Try

        Return guidRetVal
    End Function

#End Region

End Class
