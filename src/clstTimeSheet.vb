' Reads and writes rows of the tTimeSheet table through ADO.NET, using parameterised SQL for every
' statement. Any failure other than a thread abort is rethrown as an ApplicationException whose
' message names the method and whose InnerException keeps the original error. The six Insert
' overloads run the same INSERT and differ in two ways: who owns the connection (a new one built
' from the shared g_strConnectionString, a caller's open connection, or a caller's connection plus
' its transaction) and who picks the TimeSheetID (generated here and returned, or passed in).
' Delete and GetDataSetWeeklyView open their own connection from g_strConnectionString. Callers of
' the connection overloads must open the connection first; no overload that takes scConnection
' opens, closes, commits or rolls it back.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clstTimeSheet

#Region " Variables "

#End Region


#Region " Insert "

#Region " Insert (guidContactID, dtTimeSheetStartTime, dtTimeSheetEndTime, strTimeSheetShiftTotal, strTimeSheetBreakTotal, strTimeSheetNormalTime, strTimeSheetOneHalfTimes, strTimeSheetTwoTimes, strTimeSheetTwoHalfTimes, strTimeSheetSickTime, strTimeSheetAnnualTime, strTimeSheetOtherTime, strTimeSheetRDO, blnTimeSheetIsSentToMYOB, dtTimeSheetSentToMYOBDate, strTimeSheetComment) As Guid - Connection String "

    ''' <summary>
    ''' Inserts one row on a connection of its own and returns the TimeSheetID it generated, so the
    ''' caller learns the new key without reading the row back. Because the connection is created
    ''' and disposed inside the call, the insert commits by itself and cannot join a SqlTransaction
    ''' the caller holds; the transaction overloads exist for writes that must succeed or fail
    ''' together.
    ''' </summary>
    Friend Shared Function Insert(ByVal guidContactID As Guid _
     , ByVal dtTimeSheetStartTime As Date _
     , ByVal dtTimeSheetEndTime As Date _
     , ByVal strTimeSheetShiftTotal As String _
     , ByVal strTimeSheetBreakTotal As String _
     , ByVal strTimeSheetNormalTime As String _
     , ByVal strTimeSheetOneHalfTimes As String _
     , ByVal strTimeSheetTwoTimes As String _
     , ByVal strTimeSheetTwoHalfTimes As String _
     , ByVal strTimeSheetSickTime As String _
     , ByVal strTimeSheetAnnualTime As String _
     , ByVal strTimeSheetOtherTime As String _
     , ByVal strTimeSheetRDO As String _
     , ByVal blnTimeSheetIsSentToMYOB As Boolean _
     , ByVal dtTimeSheetSentToMYOBDate As Date _
     , ByVal strTimeSheetComment As String) As Guid

        Try

            ' The column list and the VALUES list must stay in the same order, and each @name in
            ' the text must have a matching Parameters.Add below; a name used in the text but
            ' never added makes the server reject the statement. The same text is repeated in all
            ' six overloads, so a column change has to be made in each of them.
            Dim strQuery As String = "INSERT INTO [tTimeSheet] ([TimeSheetID], " & _
                "[ContactID], [TimeSheetStartTime], [TimeSheetEndTime], " & _
                "[TimeSheetShiftTotal], [TimeSheetBreakTotal], " & _
                "[TimeSheetNormalTime], [TimeSheetOneHalfTimes], " & _
                "[TimeSheetTwoTimes], [TimeSheetTwoHalfTimes], " & _
                "[TimeSheetSickTime], [TimeSheetAnnualTime], " & _
                "[TimeSheetOtherTime], [TimeSheetRDO], " & _
                "[TimeSheetIsSentToMYOB], [TimeSheetSentToMYOBDate], " & _
                "[TimeSheetComment]) VALUES (" & _
                "@TimeSheetID, @ContactID, @TimeSheetStartTime, @TimeSheetEndTime, " & _
                "@TimeSheetShiftTotal, @TimeSheetBreakTotal, " & _
                "@TimeSheetNormalTime, @TimeSheetOneHalfTimes, " & _
                "@TimeSheetTwoTimes, @TimeSheetTwoHalfTimes, " & _
                "@TimeSheetSickTime, @TimeSheetAnnualTime, " & _
                "@TimeSheetOtherTime, @TimeSheetRDO, " & _
                "@TimeSheetIsSentToMYOB, @TimeSheetSentToMYOBDate, " & _
                "@TimeSheetComment)"

            ' The key is made on the client before the INSERT runs, so it is known even though the
            ' statement itself returns nothing. If the INSERT fails, the exception leaves the
            ' method and this Guid is simply discarded.
            Dim guidTimeSheetID As Guid = Guid.NewGuid

            ' The connection lives only for this call. End Using disposes it, which also closes
            ' it, so an exception thrown by Open or ExecuteNonQuery still releases the connection.
            Using cnConnection As New SqlConnection(g_strConnectionString)
                cnConnection.Open()

                Using cmdCommand As New SqlCommand(strQuery, cnConnection)
                    ' Parameter types are set explicitly rather than inferred from the values:
                    ' UniqueIdentifier for the two keys, DateTime for the three times, Bit for the
                    ' flag and VarChar for every total and the comment. The totals therefore reach
                    ' the database as text exactly as the caller formatted them, and nothing here
                    ' checks that they are numbers.
                    cmdCommand.Parameters.Add("@TimeSheetID", SqlDbType.UniqueIdentifier).Value = guidTimeSheetID
                    cmdCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    ' A SqlDbType.DateTime parameter holds only dates from the year 1753 onward.
                    ' Passing an unset Date (Nothing, which is year 1) for any of the three Date
                    ' arguments therefore fails with an overflow at execution, and that failure
                    ' surfaces as the wrapped ApplicationException.
                    cmdCommand.Parameters.Add("@TimeSheetStartTime", SqlDbType.DateTime).Value = dtTimeSheetStartTime
                    cmdCommand.Parameters.Add("@TimeSheetEndTime", SqlDbType.DateTime).Value = dtTimeSheetEndTime
                    ' A String argument of Nothing sets the parameter Value to null, which ADO.NET
                    ' treats as a parameter that was not supplied, so the server rejects the whole
                    ' statement. A blank total or comment has to be passed as String.Empty.
                    cmdCommand.Parameters.Add("@TimeSheetShiftTotal", SqlDbType.VarChar).Value = strTimeSheetShiftTotal
                    cmdCommand.Parameters.Add("@TimeSheetBreakTotal", SqlDbType.VarChar).Value = strTimeSheetBreakTotal
                    cmdCommand.Parameters.Add("@TimeSheetNormalTime", SqlDbType.VarChar).Value = strTimeSheetNormalTime
                    cmdCommand.Parameters.Add("@TimeSheetOneHalfTimes", SqlDbType.VarChar).Value = strTimeSheetOneHalfTimes
                    cmdCommand.Parameters.Add("@TimeSheetTwoTimes", SqlDbType.VarChar).Value = strTimeSheetTwoTimes
                    cmdCommand.Parameters.Add("@TimeSheetTwoHalfTimes", SqlDbType.VarChar).Value = strTimeSheetTwoHalfTimes
                    cmdCommand.Parameters.Add("@TimeSheetSickTime", SqlDbType.VarChar).Value = strTimeSheetSickTime
                    cmdCommand.Parameters.Add("@TimeSheetAnnualTime", SqlDbType.VarChar).Value = strTimeSheetAnnualTime
                    cmdCommand.Parameters.Add("@TimeSheetOtherTime", SqlDbType.VarChar).Value = strTimeSheetOtherTime
                    cmdCommand.Parameters.Add("@TimeSheetRDO", SqlDbType.VarChar).Value = strTimeSheetRDO
                    ' The flag and the sent date are stored exactly as given. Nothing here ties
                    ' them together, so a row marked as not sent still carries whatever date was
                    ' passed in.
                    cmdCommand.Parameters.Add("@TimeSheetIsSentToMYOB", SqlDbType.Bit).Value = blnTimeSheetIsSentToMYOB
                    cmdCommand.Parameters.Add("@TimeSheetSentToMYOBDate", SqlDbType.DateTime).Value = dtTimeSheetSentToMYOBDate
                    cmdCommand.Parameters.Add("@TimeSheetComment", SqlDbType.VarChar).Value = strTimeSheetComment

                    ' The affected-row count is not looked at; the insert counts as successful
                    ' when no exception is raised.
                    cmdCommand.ExecuteNonQuery()
                End Using

                ' Closing here is not needed for cleanup, because Dispose at End Using also closes
                ' the connection; on an exception this line is skipped and Dispose does the work.
                cnConnection.Close()
            End Using

            Return guidTimeSheetID

        Catch thrdAbort As System.Threading.ThreadAbortException
            ' A ThreadAbortException is rethrown untouched, so an aborting thread is not reported
            ' as an insert failure. This Catch must stay above the general one, because only the
            ' first matching clause runs.
            Throw
        Catch excError As Exception
            ' Every other error, whether from opening the connection, from a date or string value
            ' the parameter refuses, or from the server rejecting the row, comes back as this
            ' ApplicationException. The method and table are named in the message, and the
            ' original exception is kept in InnerException for callers that need the SQL error
            ' details.
            Throw New System.ApplicationException("clstTimeSheet.Insert: Error inserting record to table ""tTimeSheet"": " & excError.Message, excError)
        End Try

    End Function

#End Region

#Region " Insert (guidTimeSheetID, guidContactID, dtTimeSheetStartTime, dtTimeSheetEndTime, strTimeSheetShiftTotal, strTimeSheetBreakTotal, strTimeSheetNormalTime, strTimeSheetOneHalfTimes, strTimeSheetTwoTimes, strTimeSheetTwoHalfTimes, strTimeSheetSickTime, strTimeSheetAnnualTime, strTimeSheetOtherTime, strTimeSheetRDO, blnTimeSheetIsSentToMYOB, dtTimeSheetSentToMYOBDate, strTimeSheetComment) - Connection String "

    ''' <summary>
    ''' Runs the same INSERT on its own connection, but with a TimeSheetID supplied by the caller,
    ''' so it returns nothing. The caller is responsible for the id being new. If the table enforces
    ''' the key, a repeated id is rejected by the server and arrives as the wrapped
    ''' ApplicationException.
    ''' </summary>
    Friend Shared Sub Insert(ByVal guidTimeSheetID As Guid _
     , ByVal guidContactID As Guid _
     , ByVal dtTimeSheetStartTime As Date _
     , ByVal dtTimeSheetEndTime As Date _
     , ByVal strTimeSheetShiftTotal As String _
     , ByVal strTimeSheetBreakTotal As String _
     , ByVal strTimeSheetNormalTime As String _
     , ByVal strTimeSheetOneHalfTimes As String _
     , ByVal strTimeSheetTwoTimes As String _
     , ByVal strTimeSheetTwoHalfTimes As String _
     , ByVal strTimeSheetSickTime As String _
     , ByVal strTimeSheetAnnualTime As String _
     , ByVal strTimeSheetOtherTime As String _
     , ByVal strTimeSheetRDO As String _
     , ByVal blnTimeSheetIsSentToMYOB As Boolean _
     , ByVal dtTimeSheetSentToMYOBDate As Date _
     , ByVal strTimeSheetComment As String)

        Try

            ' This text is identical to the one in the overloads that generate the id; only the
            ' source of @TimeSheetID differs.
            Dim strQuery As String = "INSERT INTO [tTimeSheet] ([TimeSheetID], " & _
                "[ContactID], [TimeSheetStartTime], [TimeSheetEndTime], " & _
                "[TimeSheetShiftTotal], [TimeSheetBreakTotal], " & _
                "[TimeSheetNormalTime], [TimeSheetOneHalfTimes], " & _
                "[TimeSheetTwoTimes], [TimeSheetTwoHalfTimes], " & _
                "[TimeSheetSickTime], [TimeSheetAnnualTime], " & _
                "[TimeSheetOtherTime], [TimeSheetRDO], " & _
                "[TimeSheetIsSentToMYOB], [TimeSheetSentToMYOBDate], " & _
                "[TimeSheetComment]) VALUES (" & _
                "@TimeSheetID, @ContactID, @TimeSheetStartTime, @TimeSheetEndTime, " & _
                "@TimeSheetShiftTotal, @TimeSheetBreakTotal, " & _
                "@TimeSheetNormalTime, @TimeSheetOneHalfTimes, " & _
                "@TimeSheetTwoTimes, @TimeSheetTwoHalfTimes, " & _
                "@TimeSheetSickTime, @TimeSheetAnnualTime, " & _
                "@TimeSheetOtherTime, @TimeSheetRDO, " & _
                "@TimeSheetIsSentToMYOB, @TimeSheetSentToMYOBDate, " & _
                "@TimeSheetComment)"

            Using cnConnection As New SqlConnection(g_strConnectionString)
                cnConnection.Open()

                Using cmdCommand As New SqlCommand(strQuery, cnConnection)
                    ' The supplied id is written as it is. Guid.Empty is not refused here, so it
                    ' would be stored like any other value.
                    cmdCommand.Parameters.Add("@TimeSheetID", SqlDbType.UniqueIdentifier).Value = guidTimeSheetID
                    cmdCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    cmdCommand.Parameters.Add("@TimeSheetStartTime", SqlDbType.DateTime).Value = dtTimeSheetStartTime
                    cmdCommand.Parameters.Add("@TimeSheetEndTime", SqlDbType.DateTime).Value = dtTimeSheetEndTime
                    cmdCommand.Parameters.Add("@TimeSheetShiftTotal", SqlDbType.VarChar).Value = strTimeSheetShiftTotal
                    cmdCommand.Parameters.Add("@TimeSheetBreakTotal", SqlDbType.VarChar).Value = strTimeSheetBreakTotal
                    cmdCommand.Parameters.Add("@TimeSheetNormalTime", SqlDbType.VarChar).Value = strTimeSheetNormalTime
                    cmdCommand.Parameters.Add("@TimeSheetOneHalfTimes", SqlDbType.VarChar).Value = strTimeSheetOneHalfTimes
                    cmdCommand.Parameters.Add("@TimeSheetTwoTimes", SqlDbType.VarChar).Value = strTimeSheetTwoTimes
                    cmdCommand.Parameters.Add("@TimeSheetTwoHalfTimes", SqlDbType.VarChar).Value = strTimeSheetTwoHalfTimes
                    cmdCommand.Parameters.Add("@TimeSheetSickTime", SqlDbType.VarChar).Value = strTimeSheetSickTime
                    cmdCommand.Parameters.Add("@TimeSheetAnnualTime", SqlDbType.VarChar).Value = strTimeSheetAnnualTime
                    cmdCommand.Parameters.Add("@TimeSheetOtherTime", SqlDbType.VarChar).Value = strTimeSheetOtherTime
                    cmdCommand.Parameters.Add("@TimeSheetRDO", SqlDbType.VarChar).Value = strTimeSheetRDO
                    cmdCommand.Parameters.Add("@TimeSheetIsSentToMYOB", SqlDbType.Bit).Value = blnTimeSheetIsSentToMYOB
                    cmdCommand.Parameters.Add("@TimeSheetSentToMYOBDate", SqlDbType.DateTime).Value = dtTimeSheetSentToMYOBDate
                    cmdCommand.Parameters.Add("@TimeSheetComment", SqlDbType.VarChar).Value = strTimeSheetComment

                    ' As in the other overloads, success means only that no exception was raised;
                    ' the row count is ignored.
                    cmdCommand.ExecuteNonQuery()
                End Using

                cnConnection.Close()
            End Using

        Catch thrdAbort As System.Threading.ThreadAbortException
            ' Keeps a thread abort out of the general handler below, for the same reason as in
            ' every overload here.
            Throw
        Catch excError As Exception
            ' The message is the same for all Insert overloads, so it does not tell which overload
            ' failed; the stack trace in InnerException does.
            Throw New System.ApplicationException("clstTimeSheet.Insert: Error inserting record to table ""tTimeSheet"": " & excError.Message, excError)
        End Try

    End Sub

#End Region

#Region " Insert (scConnection, guidContactID, dtTimeSheetStartTime, dtTimeSheetEndTime, strTimeSheetShiftTotal, strTimeSheetBreakTotal, strTimeSheetNormalTime, strTimeSheetOneHalfTimes, strTimeSheetTwoTimes, strTimeSheetTwoHalfTimes, strTimeSheetSickTime, strTimeSheetAnnualTime, strTimeSheetOtherTime, strTimeSheetRDO, blnTimeSheetIsSentToMYOB, dtTimeSheetSentToMYOBDate, strTimeSheetComment) As Guid - Connection "

    ''' <summary>
    ''' Inserts on a connection the caller owns and returns a generated id. The connection must
    ''' already be open, because ExecuteNonQuery needs an open connection and this method never
    ''' opens one. It is left open afterwards, so the caller can run more commands on it.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection _
     , ByVal guidContactID As Guid _
     , ByVal dtTimeSheetStartTime As Date _
     , ByVal dtTimeSheetEndTime As Date _
     , ByVal strTimeSheetShiftTotal As String _
     , ByVal strTimeSheetBreakTotal As String _
     , ByVal strTimeSheetNormalTime As String _
     , ByVal strTimeSheetOneHalfTimes As String _
     , ByVal strTimeSheetTwoTimes As String _
     , ByVal strTimeSheetTwoHalfTimes As String _
     , ByVal strTimeSheetSickTime As String _
     , ByVal strTimeSheetAnnualTime As String _
     , ByVal strTimeSheetOtherTime As String _
     , ByVal strTimeSheetRDO As String _
     , ByVal blnTimeSheetIsSentToMYOB As Boolean _
     , ByVal dtTimeSheetSentToMYOBDate As Date _
     , ByVal strTimeSheetComment As String) As Guid

        Try

            Dim strQuery As String = "INSERT INTO [tTimeSheet] ([TimeSheetID], " & _
                "[ContactID], [TimeSheetStartTime], [TimeSheetEndTime], " & _
                "[TimeSheetShiftTotal], [TimeSheetBreakTotal], " & _
                "[TimeSheetNormalTime], [TimeSheetOneHalfTimes], " & _
                "[TimeSheetTwoTimes], [TimeSheetTwoHalfTimes], " & _
                "[TimeSheetSickTime], [TimeSheetAnnualTime], " & _
                "[TimeSheetOtherTime], [TimeSheetRDO], " & _
                "[TimeSheetIsSentToMYOB], [TimeSheetSentToMYOBDate], " & _
                "[TimeSheetComment]) VALUES (" & _
                "@TimeSheetID, @ContactID, @TimeSheetStartTime, @TimeSheetEndTime, " & _
                "@TimeSheetShiftTotal, @TimeSheetBreakTotal, " & _
                "@TimeSheetNormalTime, @TimeSheetOneHalfTimes, " & _
                "@TimeSheetTwoTimes, @TimeSheetTwoHalfTimes, " & _
                "@TimeSheetSickTime, @TimeSheetAnnualTime, " & _
                "@TimeSheetOtherTime, @TimeSheetRDO, " & _
                "@TimeSheetIsSentToMYOB, @TimeSheetSentToMYOBDate, " & _
                "@TimeSheetComment)"

            ' The id is generated the same way as in the overload with its own connection, before
            ' the command runs.
            Dim guidTimeSheetID As Guid = Guid.NewGuid

            ' The command is bound to scConnection with no transaction. If the caller has begun a
            ' SqlTransaction on this connection, ADO.NET refuses to run a command that is not
            ' enlisted in it; the overload taking stTransaction is the one for that case.
            Using cmdCommand As New SqlCommand(strQuery, scConnection)
                cmdCommand.Parameters.Add("@TimeSheetID", SqlDbType.UniqueIdentifier).Value = guidTimeSheetID
                cmdCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                cmdCommand.Parameters.Add("@TimeSheetStartTime", SqlDbType.DateTime).Value = dtTimeSheetStartTime
                cmdCommand.Parameters.Add("@TimeSheetEndTime", SqlDbType.DateTime).Value = dtTimeSheetEndTime
                cmdCommand.Parameters.Add("@TimeSheetShiftTotal", SqlDbType.VarChar).Value = strTimeSheetShiftTotal
                cmdCommand.Parameters.Add("@TimeSheetBreakTotal", SqlDbType.VarChar).Value = strTimeSheetBreakTotal
                cmdCommand.Parameters.Add("@TimeSheetNormalTime", SqlDbType.VarChar).Value = strTimeSheetNormalTime
                cmdCommand.Parameters.Add("@TimeSheetOneHalfTimes", SqlDbType.VarChar).Value = strTimeSheetOneHalfTimes
                cmdCommand.Parameters.Add("@TimeSheetTwoTimes", SqlDbType.VarChar).Value = strTimeSheetTwoTimes
                cmdCommand.Parameters.Add("@TimeSheetTwoHalfTimes", SqlDbType.VarChar).Value = strTimeSheetTwoHalfTimes
                cmdCommand.Parameters.Add("@TimeSheetSickTime", SqlDbType.VarChar).Value = strTimeSheetSickTime
                cmdCommand.Parameters.Add("@TimeSheetAnnualTime", SqlDbType.VarChar).Value = strTimeSheetAnnualTime
                cmdCommand.Parameters.Add("@TimeSheetOtherTime", SqlDbType.VarChar).Value = strTimeSheetOtherTime
                cmdCommand.Parameters.Add("@TimeSheetRDO", SqlDbType.VarChar).Value = strTimeSheetRDO
                cmdCommand.Parameters.Add("@TimeSheetIsSentToMYOB", SqlDbType.Bit).Value = blnTimeSheetIsSentToMYOB
                cmdCommand.Parameters.Add("@TimeSheetSentToMYOBDate", SqlDbType.DateTime).Value = dtTimeSheetSentToMYOBDate
                cmdCommand.Parameters.Add("@TimeSheetComment", SqlDbType.VarChar).Value = strTimeSheetComment

                ' Only the command is disposed at End Using; scConnection stays open and remains
                ' the caller's to close.
                cmdCommand.ExecuteNonQuery()
            End Using

            ' The row is already committed when this line runs, because no transaction was
            ' involved.
            Return guidTimeSheetID

        Catch thrdAbort As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            ' A closed or broken scConnection fails at ExecuteNonQuery and is reported here like
            ' any other insert error.
            Throw New System.ApplicationException("clstTimeSheet.Insert: Error inserting record to table ""tTimeSheet"": " & excError.Message, excError)
        End Try

    End Function

#End Region

#Region " Insert (scConnection, guidTimeSheetID, guidContactID, dtTimeSheetStartTime, dtTimeSheetEndTime, strTimeSheetShiftTotal, strTimeSheetBreakTotal, strTimeSheetNormalTime, strTimeSheetOneHalfTimes, strTimeSheetTwoTimes, strTimeSheetTwoHalfTimes, strTimeSheetSickTime, strTimeSheetAnnualTime, strTimeSheetOtherTime, strTimeSheetRDO, blnTimeSheetIsSentToMYOB, dtTimeSheetSentToMYOBDate, strTimeSheetComment) - Connection "

    ''' <summary>
    ''' Uses the caller's open connection and the caller's id. It returns nothing because the caller
    ''' already knows the key. The connection is neither opened nor closed here.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection _
     , ByVal guidTimeSheetID As Guid _
     , ByVal guidContactID As Guid _
     , ByVal dtTimeSheetStartTime As Date _
     , ByVal dtTimeSheetEndTime As Date _
     , ByVal strTimeSheetShiftTotal As String _
     , ByVal strTimeSheetBreakTotal As String _
     , ByVal strTimeSheetNormalTime As String _
     , ByVal strTimeSheetOneHalfTimes As String _
     , ByVal strTimeSheetTwoTimes As String _
     , ByVal strTimeSheetTwoHalfTimes As String _
     , ByVal strTimeSheetSickTime As String _
     , ByVal strTimeSheetAnnualTime As String _
     , ByVal strTimeSheetOtherTime As String _
     , ByVal strTimeSheetRDO As String _
     , ByVal blnTimeSheetIsSentToMYOB As Boolean _
     , ByVal dtTimeSheetSentToMYOBDate As Date _
     , ByVal strTimeSheetComment As String)

        Try

            Dim strQuery As String = "INSERT INTO [tTimeSheet] ([TimeSheetID], " & _
                "[ContactID], [TimeSheetStartTime], [TimeSheetEndTime], " & _
                "[TimeSheetShiftTotal], [TimeSheetBreakTotal], " & _
                "[TimeSheetNormalTime], [TimeSheetOneHalfTimes], " & _
                "[TimeSheetTwoTimes], [TimeSheetTwoHalfTimes], " & _
                "[TimeSheetSickTime], [TimeSheetAnnualTime], " & _
                "[TimeSheetOtherTime], [TimeSheetRDO], " & _
                "[TimeSheetIsSentToMYOB], [TimeSheetSentToMYOBDate], " & _
                "[TimeSheetComment]) VALUES (" & _
                "@TimeSheetID, @ContactID, @TimeSheetStartTime, @TimeSheetEndTime, " & _
                "@TimeSheetShiftTotal, @TimeSheetBreakTotal, " & _
                "@TimeSheetNormalTime, @TimeSheetOneHalfTimes, " & _
                "@TimeSheetTwoTimes, @TimeSheetTwoHalfTimes, " & _
                "@TimeSheetSickTime, @TimeSheetAnnualTime, " & _
                "@TimeSheetOtherTime, @TimeSheetRDO, " & _
                "@TimeSheetIsSentToMYOB, @TimeSheetSentToMYOBDate, " & _
                "@TimeSheetComment)"

            ' This has the same binding as the other connection overload: no transaction is
            ' attached, so a pending SqlTransaction on scConnection makes the command fail.
            Using cmdCommand As New SqlCommand(strQuery, scConnection)
                cmdCommand.Parameters.Add("@TimeSheetID", SqlDbType.UniqueIdentifier).Value = guidTimeSheetID
                cmdCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                cmdCommand.Parameters.Add("@TimeSheetStartTime", SqlDbType.DateTime).Value = dtTimeSheetStartTime
                cmdCommand.Parameters.Add("@TimeSheetEndTime", SqlDbType.DateTime).Value = dtTimeSheetEndTime
                cmdCommand.Parameters.Add("@TimeSheetShiftTotal", SqlDbType.VarChar).Value = strTimeSheetShiftTotal
                cmdCommand.Parameters.Add("@TimeSheetBreakTotal", SqlDbType.VarChar).Value = strTimeSheetBreakTotal
                cmdCommand.Parameters.Add("@TimeSheetNormalTime", SqlDbType.VarChar).Value = strTimeSheetNormalTime
                cmdCommand.Parameters.Add("@TimeSheetOneHalfTimes", SqlDbType.VarChar).Value = strTimeSheetOneHalfTimes
                cmdCommand.Parameters.Add("@TimeSheetTwoTimes", SqlDbType.VarChar).Value = strTimeSheetTwoTimes
                cmdCommand.Parameters.Add("@TimeSheetTwoHalfTimes", SqlDbType.VarChar).Value = strTimeSheetTwoHalfTimes
                cmdCommand.Parameters.Add("@TimeSheetSickTime", SqlDbType.VarChar).Value = strTimeSheetSickTime
                cmdCommand.Parameters.Add("@TimeSheetAnnualTime", SqlDbType.VarChar).Value = strTimeSheetAnnualTime
                cmdCommand.Parameters.Add("@TimeSheetOtherTime", SqlDbType.VarChar).Value = strTimeSheetOtherTime
                cmdCommand.Parameters.Add("@TimeSheetRDO", SqlDbType.VarChar).Value = strTimeSheetRDO
                cmdCommand.Parameters.Add("@TimeSheetIsSentToMYOB", SqlDbType.Bit).Value = blnTimeSheetIsSentToMYOB
                cmdCommand.Parameters.Add("@TimeSheetSentToMYOBDate", SqlDbType.DateTime).Value = dtTimeSheetSentToMYOBDate
                cmdCommand.Parameters.Add("@TimeSheetComment", SqlDbType.VarChar).Value = strTimeSheetComment

                ' When this returns, the row is committed and visible under the supplied id.
                cmdCommand.ExecuteNonQuery()
            End Using

        Catch thrdAbort As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            ' On failure nothing has been written, because the single INSERT either runs
            ' completely or not at all.
            Throw New System.ApplicationException("clstTimeSheet.Insert: Error inserting record to table ""tTimeSheet"": " & excError.Message, excError)
        End Try

    End Sub

#End Region

#Region " Insert (scConnection, stTransaction, guidContactID, dtTimeSheetStartTime, dtTimeSheetEndTime, strTimeSheetShiftTotal, strTimeSheetBreakTotal, strTimeSheetNormalTime, strTimeSheetOneHalfTimes, strTimeSheetTwoTimes, strTimeSheetTwoHalfTimes, strTimeSheetSickTime, strTimeSheetAnnualTime, strTimeSheetOtherTime, strTimeSheetRDO, blnTimeSheetIsSentToMYOB, dtTimeSheetSentToMYOBDate, strTimeSheetComment) As Guid - Connection & Transaction "

    ''' <summary>
    ''' Inserts inside the caller's transaction and returns a generated id. The row is committed or
    ''' rolled back together with that transaction, so the returned id points at a row that
    ''' disappears if the caller rolls back. stTransaction must belong to scConnection.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection _
     , ByVal stTransaction As SqlTransaction _
     , ByVal guidContactID As Guid _
     , ByVal dtTimeSheetStartTime As Date _
     , ByVal dtTimeSheetEndTime As Date _
     , ByVal strTimeSheetShiftTotal As String _
     , ByVal strTimeSheetBreakTotal As String _
     , ByVal strTimeSheetNormalTime As String _
     , ByVal strTimeSheetOneHalfTimes As String _
     , ByVal strTimeSheetTwoTimes As String _
     , ByVal strTimeSheetTwoHalfTimes As String _
     , ByVal strTimeSheetSickTime As String _
     , ByVal strTimeSheetAnnualTime As String _
     , ByVal strTimeSheetOtherTime As String _
     , ByVal strTimeSheetRDO As String _
     , ByVal blnTimeSheetIsSentToMYOB As Boolean _
     , ByVal dtTimeSheetSentToMYOBDate As Date _
     , ByVal strTimeSheetComment As String) As Guid

        Try

            Dim strQuery As String = "INSERT INTO [tTimeSheet] ([TimeSheetID], " & _
                "[ContactID], [TimeSheetStartTime], [TimeSheetEndTime], " & _
                "[TimeSheetShiftTotal], [TimeSheetBreakTotal], " & _
                "[TimeSheetNormalTime], [TimeSheetOneHalfTimes], " & _
                "[TimeSheetTwoTimes], [TimeSheetTwoHalfTimes], " & _
                "[TimeSheetSickTime], [TimeSheetAnnualTime], " & _
                "[TimeSheetOtherTime], [TimeSheetRDO], " & _
                "[TimeSheetIsSentToMYOB], [TimeSheetSentToMYOBDate], " & _
                "[TimeSheetComment]) VALUES (" & _
                "@TimeSheetID, @ContactID, @TimeSheetStartTime, @TimeSheetEndTime, " & _
                "@TimeSheetShiftTotal, @TimeSheetBreakTotal, " & _
                "@TimeSheetNormalTime, @TimeSheetOneHalfTimes, " & _
                "@TimeSheetTwoTimes, @TimeSheetTwoHalfTimes, " & _
                "@TimeSheetSickTime, @TimeSheetAnnualTime, " & _
                "@TimeSheetOtherTime, @TimeSheetRDO, " & _
                "@TimeSheetIsSentToMYOB, @TimeSheetSentToMYOBDate, " & _
                "@TimeSheetComment)"

            Dim guidTimeSheetID As Guid = Guid.NewGuid

            ' Passing stTransaction enlists the command in it. A transaction from a different
            ' connection, or one that has already been committed or rolled back, makes the command
            ' fail before anything is sent.
            Using cmdCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                cmdCommand.Parameters.Add("@TimeSheetID", SqlDbType.UniqueIdentifier).Value = guidTimeSheetID
                cmdCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                cmdCommand.Parameters.Add("@TimeSheetStartTime", SqlDbType.DateTime).Value = dtTimeSheetStartTime
                cmdCommand.Parameters.Add("@TimeSheetEndTime", SqlDbType.DateTime).Value = dtTimeSheetEndTime
                cmdCommand.Parameters.Add("@TimeSheetShiftTotal", SqlDbType.VarChar).Value = strTimeSheetShiftTotal
                cmdCommand.Parameters.Add("@TimeSheetBreakTotal", SqlDbType.VarChar).Value = strTimeSheetBreakTotal
                cmdCommand.Parameters.Add("@TimeSheetNormalTime", SqlDbType.VarChar).Value = strTimeSheetNormalTime
                cmdCommand.Parameters.Add("@TimeSheetOneHalfTimes", SqlDbType.VarChar).Value = strTimeSheetOneHalfTimes
                cmdCommand.Parameters.Add("@TimeSheetTwoTimes", SqlDbType.VarChar).Value = strTimeSheetTwoTimes
                cmdCommand.Parameters.Add("@TimeSheetTwoHalfTimes", SqlDbType.VarChar).Value = strTimeSheetTwoHalfTimes
                cmdCommand.Parameters.Add("@TimeSheetSickTime", SqlDbType.VarChar).Value = strTimeSheetSickTime
                cmdCommand.Parameters.Add("@TimeSheetAnnualTime", SqlDbType.VarChar).Value = strTimeSheetAnnualTime
                cmdCommand.Parameters.Add("@TimeSheetOtherTime", SqlDbType.VarChar).Value = strTimeSheetOtherTime
                cmdCommand.Parameters.Add("@TimeSheetRDO", SqlDbType.VarChar).Value = strTimeSheetRDO
                cmdCommand.Parameters.Add("@TimeSheetIsSentToMYOB", SqlDbType.Bit).Value = blnTimeSheetIsSentToMYOB
                cmdCommand.Parameters.Add("@TimeSheetSentToMYOBDate", SqlDbType.DateTime).Value = dtTimeSheetSentToMYOBDate
                cmdCommand.Parameters.Add("@TimeSheetComment", SqlDbType.VarChar).Value = strTimeSheetComment

                cmdCommand.ExecuteNonQuery()
            End Using

            ' The id is returned while the row is still uncommitted; the row becomes permanent
            ' only when the caller commits.
            Return guidTimeSheetID

        Catch thrdAbort As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            ' This method does not roll back stTransaction on error. After catching the
            ' ApplicationException, the caller decides whether to roll back or carry on.
            Throw New System.ApplicationException("clstTimeSheet.Insert: Error inserting record to table ""tTimeSheet"": " & excError.Message, excError)
        End Try

    End Function

#End Region

#Region " Insert (scConnection, stTransaction, guidTimeSheetID, guidContactID, dtTimeSheetStartTime, dtTimeSheetEndTime, strTimeSheetShiftTotal, strTimeSheetBreakTotal, strTimeSheetNormalTime, strTimeSheetOneHalfTimes, strTimeSheetTwoTimes, strTimeSheetTwoHalfTimes, strTimeSheetSickTime, strTimeSheetAnnualTime, strTimeSheetOtherTime, strTimeSheetRDO, blnTimeSheetIsSentToMYOB, dtTimeSheetSentToMYOBDate, strTimeSheetComment) - Connection & Transaction "

    ''' <summary>
    ''' Uses the caller's connection, transaction and id, so the insert becomes part of the caller's
    ''' unit of work in the same way as in the other transaction overload.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection _
     , ByVal stTransaction As SqlTransaction _
     , ByVal guidTimeSheetID As Guid _
     , ByVal guidContactID As Guid _
     , ByVal dtTimeSheetStartTime As Date _
     , ByVal dtTimeSheetEndTime As Date _
     , ByVal strTimeSheetShiftTotal As String _
     , ByVal strTimeSheetBreakTotal As String _
     , ByVal strTimeSheetNormalTime As String _
     , ByVal strTimeSheetOneHalfTimes As String _
     , ByVal strTimeSheetTwoTimes As String _
     , ByVal strTimeSheetTwoHalfTimes As String _
     , ByVal strTimeSheetSickTime As String _
     , ByVal strTimeSheetAnnualTime As String _
     , ByVal strTimeSheetOtherTime As String _
     , ByVal strTimeSheetRDO As String _
     , ByVal blnTimeSheetIsSentToMYOB As Boolean _
     , ByVal dtTimeSheetSentToMYOBDate As Date _
     , ByVal strTimeSheetComment As String)

        Try

            Dim strQuery As String = "INSERT INTO [tTimeSheet] ([TimeSheetID], " & _
                "[ContactID], [TimeSheetStartTime], [TimeSheetEndTime], " & _
                "[TimeSheetShiftTotal], [TimeSheetBreakTotal], " & _
                "[TimeSheetNormalTime], [TimeSheetOneHalfTimes], " & _
                "[TimeSheetTwoTimes], [TimeSheetTwoHalfTimes], " & _
                "[TimeSheetSickTime], [TimeSheetAnnualTime], " & _
                "[TimeSheetOtherTime], [TimeSheetRDO], " & _
                "[TimeSheetIsSentToMYOB], [TimeSheetSentToMYOBDate], " & _
                "[TimeSheetComment]) VALUES (" & _
                "@TimeSheetID, @ContactID, @TimeSheetStartTime, @TimeSheetEndTime, " & _
                "@TimeSheetShiftTotal, @TimeSheetBreakTotal, " & _
                "@TimeSheetNormalTime, @TimeSheetOneHalfTimes, " & _
                "@TimeSheetTwoTimes, @TimeSheetTwoHalfTimes, " & _
                "@TimeSheetSickTime, @TimeSheetAnnualTime, " & _
                "@TimeSheetOtherTime, @TimeSheetRDO, " & _
                "@TimeSheetIsSentToMYOB, @TimeSheetSentToMYOBDate, " & _
                "@TimeSheetComment)"

            ' Same enlistment rule as above: stTransaction must be live and must be on
            ' scConnection.
            Using cmdCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                cmdCommand.Parameters.Add("@TimeSheetID", SqlDbType.UniqueIdentifier).Value = guidTimeSheetID
                cmdCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                cmdCommand.Parameters.Add("@TimeSheetStartTime", SqlDbType.DateTime).Value = dtTimeSheetStartTime
                cmdCommand.Parameters.Add("@TimeSheetEndTime", SqlDbType.DateTime).Value = dtTimeSheetEndTime
                cmdCommand.Parameters.Add("@TimeSheetShiftTotal", SqlDbType.VarChar).Value = strTimeSheetShiftTotal
                cmdCommand.Parameters.Add("@TimeSheetBreakTotal", SqlDbType.VarChar).Value = strTimeSheetBreakTotal
                cmdCommand.Parameters.Add("@TimeSheetNormalTime", SqlDbType.VarChar).Value = strTimeSheetNormalTime
                cmdCommand.Parameters.Add("@TimeSheetOneHalfTimes", SqlDbType.VarChar).Value = strTimeSheetOneHalfTimes
                cmdCommand.Parameters.Add("@TimeSheetTwoTimes", SqlDbType.VarChar).Value = strTimeSheetTwoTimes
                cmdCommand.Parameters.Add("@TimeSheetTwoHalfTimes", SqlDbType.VarChar).Value = strTimeSheetTwoHalfTimes
                cmdCommand.Parameters.Add("@TimeSheetSickTime", SqlDbType.VarChar).Value = strTimeSheetSickTime
                cmdCommand.Parameters.Add("@TimeSheetAnnualTime", SqlDbType.VarChar).Value = strTimeSheetAnnualTime
                cmdCommand.Parameters.Add("@TimeSheetOtherTime", SqlDbType.VarChar).Value = strTimeSheetOtherTime
                cmdCommand.Parameters.Add("@TimeSheetRDO", SqlDbType.VarChar).Value = strTimeSheetRDO
                cmdCommand.Parameters.Add("@TimeSheetIsSentToMYOB", SqlDbType.Bit).Value = blnTimeSheetIsSentToMYOB
                cmdCommand.Parameters.Add("@TimeSheetSentToMYOBDate", SqlDbType.DateTime).Value = dtTimeSheetSentToMYOBDate
                cmdCommand.Parameters.Add("@TimeSheetComment", SqlDbType.VarChar).Value = strTimeSheetComment

                ' The row stays pending until the caller commits stTransaction.
                cmdCommand.ExecuteNonQuery()
            End Using

        Catch thrdAbort As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            ' The transaction is left as it was; rolling back after this exception is the caller's
            ' job.
            Throw New System.ApplicationException("clstTimeSheet.Insert: Error inserting record to table ""tTimeSheet"": " & excError.Message, excError)
        End Try

    End Sub

#End Region

#End Region


#Region " Delete "

    ''' <summary>
    ''' Deletes the time sheet row guidTimeSheetID. An id with no row deletes nothing.
    ''' </summary>
    Friend Shared Sub Delete(ByVal guidTimeSheetID As Guid)

        Try

            ' The row is found by TimeSheetID alone. Neither the contact nor the sent-to-MYOB
            ' state is checked, so a row already marked as sent is deleted like any other.
            Dim strQuery As String = "DELETE FROM [tTimeSheet] WHERE [TimeSheetID] = @TimeSheetID"

            ' This method opens its own connection, so the delete commits by itself and cannot
            ' join a SqlTransaction the caller holds.
            Using cnConnection As New SqlConnection(g_strConnectionString)
                cnConnection.Open()

                Using cmdCommand As New SqlCommand(strQuery, cnConnection)
                    cmdCommand.Parameters.Add("@TimeSheetID", SqlDbType.UniqueIdentifier).Value = guidTimeSheetID
                    ' The returned row count is dropped, so the caller cannot tell from this
                    ' method whether a row was actually removed.
                    cmdCommand.ExecuteNonQuery()
                End Using

                ' Dispose at End Using would also close the connection; this line is skipped when
                ' an exception is thrown above.
                cnConnection.Close()
            End Using

        Catch thrdAbort As System.Threading.ThreadAbortException
            ' A thread abort passes through unwrapped, as in the Insert methods.
            Throw
        Catch excError As Exception
            ' Failures to connect or to run the DELETE come back wrapped, with the original error
            ' in InnerException.
            Throw New System.ApplicationException("clstTimeSheet.Delete: Error deleting record from table ""tTimeSheet"": " & excError.Message, excError)
        End Try

    End Sub

#End Region

#Region " Select "

    ''' <summary>
    ''' Returns the time sheet rows (every column of tTimeSheet) whose start time falls in the seven
    ''' days from the day of dtWeekStart, in order of start time. guidContactID limits them to one
    ''' contact; Guid.Empty (Nothing) gives every contact.
    ''' </summary>
    Friend Shared Function GetDataSetWeeklyView(ByVal guidContactID As Guid, ByVal dtWeekStart As Date) As DataSet

        ' The DataSet is created before the Try so the same object can be filled and then
        ' returned. On failure the exception leaves the method, so no partly filled DataSet ever
        ' reaches the caller.
        Dim dsRetVal As New DataSet

        Try

            ' The range is half-open (>= start, < end), so a shift starting exactly at the closing
            ' midnight falls in the next week and no shift is counted in two weeks. Only the start
            ' time is tested, so a shift that begins on the last evening and ends in the following
            ' week belongs to this week alone.
            Dim strQuery As String = "SELECT [TimeSheetID], [ContactID], [TimeSheetStartTime], [TimeSheetEndTime], " & _
                "[TimeSheetShiftTotal], [TimeSheetBreakTotal], " & _
                "[TimeSheetNormalTime], [TimeSheetOneHalfTimes], " & _
                "[TimeSheetTwoTimes], [TimeSheetTwoHalfTimes], " & _
                "[TimeSheetSickTime], [TimeSheetAnnualTime], " & _
                "[TimeSheetOtherTime], [TimeSheetRDO], " & _
                "[TimeSheetIsSentToMYOB], [TimeSheetSentToMYOBDate], " & _
                "[TimeSheetComment] FROM [tTimeSheet] " & _
                "WHERE [TimeSheetStartTime] >= @WeekStart AND [TimeSheetStartTime] < @WeekEnd"

            ' The contact filter is added only for a non-empty id, and @ContactID is added under
            ' the same test below. The two tests must stay in step, because text naming @ContactID
            ' without that parameter is rejected by the server.
            If guidContactID <> Guid.Empty Then
                strQuery = strQuery & " AND [ContactID] = @ContactID"
            End If

            ' ORDER BY has to come after every WHERE condition, so it is appended last, after the
            ' optional filter.
            strQuery = strQuery & " ORDER BY [TimeSheetStartTime]"

            Using cnConnection As New SqlConnection(g_strConnectionString)
                cnConnection.Open()

                Using cmdCommand As New SqlCommand(strQuery, cnConnection)
                    ' The week is whole days: the time of day of dtWeekStart is dropped.
                    cmdCommand.Parameters.Add("@WeekStart", SqlDbType.DateTime).Value = dtWeekStart.Date
                    ' AddDays(7) on the midnight value gives the same weekday a week later, at
                    ' midnight. For example, a start of Wednesday 14:30 becomes Wednesday 00:00 up
                    ' to, but not including, the following Wednesday 00:00, which is seven full
                    ' days.
                    cmdCommand.Parameters.Add("@WeekEnd", SqlDbType.DateTime).Value = dtWeekStart.Date.AddDays(7)
                    If guidContactID <> Guid.Empty Then
                        cmdCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    End If

                    ' The adapter runs the command on the connection that is already open and
                    ' fills a table named tTimeSheet, which callers read by that name. A week with
                    ' no matching shifts gives zero rows, not an error.
                    Using sdaAdapter As New SqlDataAdapter(cmdCommand)
                        sdaAdapter.Fill(dsRetVal, "tTimeSheet")
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch thrdAbort As System.Threading.ThreadAbortException
            ' A thread abort is passed on as it is and is not reported as a query failure.
            Throw
        Catch excError As Exception
            ' Connection, query and fill errors are all reported with this method's name, with the
            ' original error in InnerException.
            Throw New System.ApplicationException("clstTimeSheet.GetDataSetWeeklyView: Error retrieving data from table ""tTimeSheet"": " & excError.Message, excError)
        End Try

        ' This line is reached only when Fill finished without an exception.
        Return dsRetVal

    End Function

#End Region


End Class
