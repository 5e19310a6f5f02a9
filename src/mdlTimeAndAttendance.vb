' Time-and-attendance routines that read and write SQL Server tables through
' g_strConnectionString, opening a new connection for each query. TimeSheetReconcile drives the
' main path. For each contact, TimeSheetReconcileContact reloads the active transactions in time
' order. ProcessTransaction then either closes the first Start Shift/End Shift pair through
' ProcessOneCycle, which writes a time sheet row with paid minutes split into rate tiers, or logs
' an error and deactivates one bad row, and this repeats until a pass changes nothing.
' CheckTimeSheet then adds placeholder shifts for contacts with a gap in their transactions, and
' the error-log readers feed those errors back for review. Many functions here catch and discard
' exceptions and return their default value.
Option Explicit On
Imports System.Data.SqlClient

Module mdlTimeAndAttendance

#Region "Functions: Administration"

    ''' <summary>
    ''' Returns one row per contact who has at least one error log entry with the given active flag
    ''' and whose "Last, First" name starts with strName, sorted by that name. GROUP BY folds the
    ''' many error rows of a contact into one, and HAVING filters on the grouped display name. An
    ''' empty strName becomes "%" and matches every contact. Any % or _ inside strName also acts as
    ''' a LIKE wildcard. On any error the DataSet comes back as created, without rows.
    ''' </summary>
    Public Function GetReconcileErrorContact(ByVal strName As String, ByVal blnIsActive As Boolean) As DataSet

        Dim dsRetVal As New DataSet
        Dim strSelectStatement As String
        Dim objSelectCommand As SqlCommand
        Dim objSqlDataAdapter As SqlDataAdapter


        Try
            strSelectStatement = "SELECT xContact.ContactID, xContact.ContactLastName + ', ' + xContact.ContactFirstName AS Name " _
                & "FROM tErrorLog INNER JOIN " _
                & "tTransactions ON tErrorLog.TransactionID = tTransactions.TransactionID INNER JOIN " _
                & "xContact ON tTransactions.ContactID = xContact.ContactID " _
                & "WHERE (tErrorLog.ErrorLogIsActive = @ErrorLogIsActive) " _
                & "GROUP BY xContact.ContactID, xContact.ContactLastName + ', ' + xContact.ContactFirstName " _
                & "HAVING (xContact.ContactLastName + ', ' + xContact.ContactFirstName LIKE @Name) " _
                & "ORDER BY Name"

            ' Using closes and disposes the connection on every path, including when Fill throws
            ' into the catch below.
            Using sqlConnection1 As New SqlConnection(g_strConnectionString)

                objSelectCommand = New SqlCommand(strSelectStatement, sqlConnection1)
                sqlConnection1.Open()

                With objSelectCommand
                    ' The appended % makes this a prefix match, so "Smi" matches "Smith, Jo" but
                    ' not "Jo Smith".
                    .Parameters.AddWithValue("@Name", strName & "%").Value = strName & "%"
                    .Parameters.AddWithValue("@ErrorLogIsActive", blnIsActive).Value = blnIsActive
                End With

                objSqlDataAdapter = New SqlDataAdapter(objSelectCommand)
                ' Fill leaves an already open connection open, which is why Close follows. Callers
                ' find the rows under the table name xContact.
                objSqlDataAdapter.Fill(dsRetVal, "xContact")
                sqlConnection1.Close()

            End Using
        Catch ex As Exception

        End Try

        Return dsRetVal

    End Function

    ''' <summary>
    ''' Returns one row per error log entry, not per contact, with the transaction time, transaction
    ''' type and error text. It uses the same active flag and name-prefix filter as
    ''' GetReconcileErrorContact, so both lists cover the same contacts. With no ORDER BY the row
    ''' order is whatever the server returns. Any failure yields the DataSet without rows.
    ''' </summary>
    Public Function GetReconcileErrorDataset(ByVal strName As String, ByVal blnIsActive As Boolean) As DataSet

        Dim dsRetVal As New DataSet
        Dim strSelectStatement As String
        Dim objSelectCommand As SqlCommand
        Dim objSqlDataAdapter As SqlDataAdapter

        Try
            strSelectStatement = "SELECT tErrorLog.ErrorLogID, xContact.ContactID,  " _
                & "tTransactions.TransactionDateTime, tTransactionType.TransactionTypeDescription, tErrorLog.ErrorLogDescription " _
                & "FROM tErrorLog INNER JOIN " _
                & "tTransactions ON tErrorLog.TransactionID = tTransactions.TransactionID INNER JOIN " _
                & "tTransactionType ON tTransactions.TransactionTypeID = tTransactionType.TransactionTypeID INNER JOIN " _
                & "xContact ON tTransactions.ContactID = xContact.ContactID " _
                & "WHERE (tErrorLog.ErrorLogIsActive = @ErrorLogIsActive) " _
                & "AND (xContact.ContactLastName + ', ' + xContact.ContactFirstName LIKE @Name)"

            Using sqlConnection1 As New SqlConnection(g_strConnectionString)

                objSelectCommand = New SqlCommand(strSelectStatement, sqlConnection1)
                sqlConnection1.Open()

                With objSelectCommand
                    .Parameters.AddWithValue("@Name", strName & "%").Value = strName & "%"
                    .Parameters.AddWithValue("@ErrorLogIsActive", blnIsActive).Value = blnIsActive
                End With

                objSqlDataAdapter = New SqlDataAdapter(objSelectCommand)
                ' Rows land in a table named tErrorLog.
                objSqlDataAdapter.Fill(dsRetVal, "tErrorLog")
                sqlConnection1.Close()

            End Using
        Catch ex As Exception

        End Try

        Return dsRetVal

    End Function

    ''' <summary>
    ''' True when at least one error log row carries the given active flag. TOP (1) limits the read
    ''' to a single row, so the loop body runs at most once. Any failure, including a connection
    ''' that won't open, returns False, the same answer as "no errors".
    ''' </summary>
    Public Function CheckReconcileError(ByVal blnIsActive As Boolean) As Boolean

        Dim blnRetVal As Boolean = False
        Dim strSelectStatement As String
        Dim objSelectCommand As SqlCommand
        Dim objReader As SqlDataReader

        Try
            strSelectStatement = "SELECT TOP (1) ErrorLogID " _
                & "FROM tErrorLog " _
                & "WHERE(ErrorLogIsActive = @ErrorLogIsActive)"

            Using sqlConnection1 As New SqlConnection(g_strConnectionString)

                objSelectCommand = New SqlCommand(strSelectStatement, sqlConnection1)
                sqlConnection1.Open()

                With objSelectCommand
                    .Parameters.AddWithValue("@ErrorLogIsActive", blnIsActive).Value = blnIsActive
                End With

                objReader = objSelectCommand.ExecuteReader

                While objReader.Read

                    blnRetVal = True

                End While

                objReader.Close()
                sqlConnection1.Close()

            End Using
        Catch ex As Exception

        End Try

        Return blnRetVal

    End Function

#End Region

#Region "Functions: Clock"

    ''' <summary>
    ''' Adds a placeholder Start Shift transaction and an error log entry when the contact's newest
    ''' transaction lies more than one whole day before the previous working day. Both inserts share
    ''' Now as their recorded time, and the transaction is dated on the working day computed below.
    ''' Errors are discarded, so one failing contact doesn't stop the caller's loop.
    ''' </summary>
    Public Sub CheckTimeSheet(ByVal guidContactID As Guid)

        Dim dtmDate As Date
        Dim dtmLastLogIn As Date
        Dim guidStartShift As Guid = clstTransactionType.GetID("Start Shift")
        Dim guidTransactionID As Guid
        Dim tspDifference As TimeSpan

        Try

            guidStartShift = clstTransactionType.GetID("Start Shift")

            ' Sunday steps back two days and Monday three, both to Friday. Every other day,
            ' Saturday included, steps back one. The time of day of Now is kept, so the comparison
            ' below runs to the current hour.
            Select Case Now.DayOfWeek
                Case Is = DayOfWeek.Sunday
                    dtmDate = Now.AddDays(-2)

                Case Is = DayOfWeek.Monday
                    dtmDate = Now.AddDays(-3)

                Case Else
                    dtmDate = Now.AddDays(-1)

            End Select

            ' A contact with no transactions gets #1/1/0001# from LastLoggedInDate, so the
            ' difference is then huge and an insert always follows.
            dtmLastLogIn = LastLoggedInDate(guidContactID)

            tspDifference = dtmDate - dtmLastLogIn

            ' Days truncates. Run on Wednesday 10:00, dtmDate is Tuesday 10:00. A last transaction
            ' on Sunday 09:00 leaves 2 days 1 hour, Days = 2, and the insert runs. Monday 09:00
            ' leaves 1 day 1 hour, Days = 1, and nothing is added.
            If tspDifference.Days > 1 Then

                'Insert transaction
                guidTransactionID = clstTransactions.Insert(dtmDate, guidStartShift, False, Now, "Inserted by system contact not logged in",
                                                            False, guidContactID)

                'Insert error
                clstErrorLog.Insert(Now, guidTransactionID, "Contact did not log in", True)

            End If


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns the time of the contact's newest transaction of any type and any active state, using
    ''' TOP (1) with TransactionDateTime descending. No row and a failed query both return Date's
    ''' default #1/1/0001#, and callers can't tell the two apart.
    ''' </summary>
    Public Function LastLoggedInDate(ByVal guidContactID As Guid) As Date

        Dim dtmRetVal As Date = Nothing
        Dim strSelectStatement As String
        Dim objSelectCommand As SqlCommand
        Dim objReader As SqlDataReader

        Try

            strSelectStatement = "SELECT TOP (1) TransactionDateTime " _
                & "FROM tTransactions " _
                & "WHERE (ContactID = @ContactID) " _
                & "ORDER BY TransactionDateTime DESC"

            Using sqlConnection1 As New SqlConnection(g_strConnectionString)

                objSelectCommand = New SqlCommand(strSelectStatement, sqlConnection1)
                sqlConnection1.Open()

                With objSelectCommand
                    .Parameters.AddWithValue("@ContactID", guidContactID).Value = guidContactID
                End With

                objReader = objSelectCommand.ExecuteReader

                While objReader.Read

                    ' A DBNull here makes CDate throw into the catch, which leaves the default
                    ' date.
                    dtmRetVal = CDate(objReader.Item(0))

                End While

                objReader.Close()
                sqlConnection1.Close()

            End Using
        Catch ex As Exception

        End Try

        Return dtmRetVal

    End Function

#End Region

#Region "Functions: Time And Attendance"

    ''' <summary>
    ''' Works in two passes. First every contact from GetDatasetReconcile is reconciled into time
    ''' sheets. Then every active contact of each company of type Employer goes through
    ''' CheckTimeSheet. Because reconciliation runs first, Start Shift rows inserted by
    ''' CheckTimeSheet are only met by the next run's reconciliation. An exception outside the
    ''' per-contact calls ends all remaining work silently.
    ''' </summary>
    Public Sub TimeSheetReconcile()

        Dim dsContacts As DataSet
        Dim dsCompany As DataSet
        Dim guidEmployerCompanyType As Guid = clsxCompanyType.GetID("Employer")
        Dim intOne As Integer
        Dim intTwo As Integer
        Dim intThree As Integer
        Dim objSqlParameter(0) As SqlParameter

        Try

            'Get all Contacts
            dsContacts = clsxContact.GetDatasetReconcile

            'Loop through all the Contacts
            For intOne = 0 To dsContacts.Tables(0).Rows.Count - 1

                ' The row item is an Object and converts to Guid at the call.
                ' TimeSheetReconcileContact absorbs its own exceptions, so a failing contact
                ' doesn't end this loop.
                TimeSheetReconcileContact(dsContacts.Tables(0).Rows(intOne).Item("ContactID"))

            Next

            ' The one-element parameter array filters companies by the Employer company type ID.
            objSqlParameter(0) = New SqlParameter("@CompanyTypeID", guidEmployerCompanyType)
            dsCompany = clsxCompany.GetDataSet(objSqlParameter)

            'Loop through each Employer company
            For intTwo = 0 To dsCompany.Tables(0).Rows.Count - 1

                ' ReDim without Preserve builds a fresh two-element array for each company, and
                ' both slots are refilled right below.
                ReDim objSqlParameter(1)
                objSqlParameter(0) = New SqlParameter("@CompanyID", dsCompany.Tables(0).Rows(intTwo).Item("CompanyID"))
                objSqlParameter(1) = New SqlParameter("@ContactIsActive", True)
                dsContacts = clsxContact.GetDataSet(objSqlParameter)

                'Loop through all active contacts
                For intThree = 0 To dsContacts.Tables(0).Rows.Count - 1

                    ' CheckTimeSheet also swallows its own errors, so each active contact is
                    ' checked even if an earlier one failed.
                    CheckTimeSheet(dsContacts.Tables(0).Rows(intThree).Item("ContactID"))

                Next

            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Repeats query-then-process until ProcessTransaction returns True. Each pass reloads the
    ''' contact's active transactions in time order, because the previous pass may have deactivated
    ''' a row or closed a cycle, which makes the earlier DataSet stale. The loop ends only because
    ''' every False return comes with a data change that alters the next query's rows. An exception,
    ''' such as one rethrown by ProcessOneCycle, leaves the loop, is discarded here, and leaves the
    ''' remaining work for a later run.
    ''' </summary>
    Private Sub TimeSheetReconcileContact(ByVal guidContactID As Guid)

        Dim blnComplete As Boolean = False
        Dim dsTransactions As DataSet
        Dim intComplete As Integer
        Dim strSelectStatement As String
        Dim objSelectCommand As SqlCommand
        Dim objSqlDabtaAdapter As SqlDataAdapter

        Try

            intComplete = 0

            Do
                dsTransactions = New DataSet()

                strSelectStatement = "SELECT tTransactions.TransactionID, tTransactionType.TransactionTypeDescription, tTransactions.TransactionDateTime " _
                        & "FROM tTransactions INNER JOIN " _
                        & "tTransactionType ON tTransactions.TransactionTypeID = tTransactionType.TransactionTypeID " _
                        & "LEFT OUTER JOIN tAbsentType ON tTransactions.AbsentTypeID = tAbsentType.AbsentTypeID " _
                        & "WHERE (tTransactions.TransactionIsActive = 1) " _
                        & "AND (tTransactions.ContactID = @ContactID) " _
                        & "ORDER BY tTransactions.TransactionDateTime"

                Using sqlConnection1 As New SqlConnection(g_strConnectionString)

                    objSelectCommand = New SqlCommand(strSelectStatement, sqlConnection1)
                    sqlConnection1.Open()

                    With objSelectCommand
                        .Parameters.AddWithValue("@ContactID", guidContactID).Value = guidContactID
                    End With

                    objSqlDabtaAdapter = New SqlDataAdapter(objSelectCommand)
                    objSqlDabtaAdapter.Fill(dsTransactions, "tTransactions")
                    sqlConnection1.Close()

                End Using

                ' True stops the loop. False means a row was deactivated or a cycle was written,
                ' so the next pass starts again from freshly loaded rows.
                blnComplete = ProcessTransaction(guidContactID, dsTransactions)
                ' A new DataSet is built at the top of each pass, so the old one is released here.
                dsTransactions.Dispose()

            Loop Until blnComplete = True
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Makes at most one change per call: it writes the first Start Shift/End Shift pair as a
    ''' cycle, or it logs an error and deactivates one offending row. It returns False after a
    ''' change so the caller reloads, and True when nothing changed. Rows other than Start Shift and
    ''' End Shift, such as breaks and jobs, are passed over here and counted later by
    ''' ProcessOneCycle.
    ''' </summary>
    Private Function ProcessTransaction(ByVal guidContactID As Guid, ByVal dsTransactions As DataSet) As Boolean

        Dim blnRetVal As Boolean = True
        Dim dtmEndShift As Date
        Dim dtmStartShift As Date = Nothing
        Dim guidEndShift As Guid
        Dim guidStartShift As Guid
        Dim intOne As Integer
        Dim intStartShift As Integer
        Dim obj As Object
        Dim objSqlParameter(0) As SqlParameter

        'If there is only 1 record and the Transaction Type is Start and difference in time between start shift and now is more then 12 hours then mark it as in complete and exit the function
        If dsTransactions.Tables(0).Rows.Count = 1 Then

            'Check time difference
            intStartShift = DateDiff(DateInterval.Hour, CDate(dsTransactions.Tables(0).Rows(0).Item("TransactionDateTime")), Now)

            ' A lone row more than 12 boundaries old is deactivated whatever its type. Only Start
            ' Shift and End Shift rows also get an error log entry.
            If intStartShift > 12 Then
                'Get the type
                obj = dsTransactions.Tables(0).Rows(0).Item("TransactionTypeDescription")

                'More then 12 hours have passed for Start shift. Mark this transaction as some type of error.
                If obj = "Start Shift" Then
                    'End shift is missing
                    clstErrorLog.Insert(Now, CType(dsTransactions.Tables(0).Rows(0).Item("TransactionID"), Nullable(Of Guid)),
                        "No end shift found for period", True)

                ElseIf obj = "End Shift" Then
                    'Start shift is missing
                    clstErrorLog.Insert(Now, CType(dsTransactions.Tables(0).Rows(0).Item("TransactionID"), Nullable(Of Guid)),
                        "No start shift found for period", True)
                End If

                'Deactivate broken transaction
                objSqlParameter(0) = New SqlParameter("@TransactionIsActive", False)
                clstTransactions.Update(CType(dsTransactions.Tables(0).Rows(0).Item("TransactionID"), Guid), objSqlParameter)

                'Set return value to start checking from the beginning as the error was on the first cycle
                blnRetVal = True

                ' Exit Function returns the value held in ProcessTransaction itself, which is
                ' still False here, not blnRetVal. The caller therefore reloads, finds the
                ' deactivated row gone, and the zero-row call that follows returns True.
                Exit Function
            Else
                ' A lone row under the 12-hour mark is left for a later run, and True ends the
                ' caller's loop.
                blnRetVal = True
                Return blnRetVal
            End If

        End If


        ' With zero rows this loop doesn't run and the function returns True.
        For intOne = 0 To dsTransactions.Tables(0).Rows.Count - 1

            ' Only a completed cycle sets False, just before Exit For, which forces a fresh pass.
            ' Rows that change nothing (an open shift, a break) leave True, so the caller stops.

            If intOne = 0 AndAlso dsTransactions.Tables(0).Rows(intOne).Item("TransactionTypeDescription") = "Start Shift" Then

                ' The ID and time are captured before the age test, so later End Shift and Start
                ' Shift rows can use them even when the Continue For branch is taken.
                guidStartShift = CType(dsTransactions.Tables(0).Rows(intOne).Item("TransactionID"), Guid)
                dtmStartShift = CDate(dsTransactions.Tables(0).Rows(intOne).Item("TransactionDateTime"))

                ' Both branches move on to row 1. blnRetVal is already True here, so the age test
                ' changes nothing further in this loop.
                If DateDiff(DateInterval.Hour, dtmStartShift, Now) < 12 Then

                    blnRetVal = True

                Else
                    Continue For
                End If


            ElseIf intOne > 0 Then

                obj = dsTransactions.Tables(0).Rows(intOne).Item("TransactionTypeDescription")

                If obj = "Start Shift" Then
                    ' Every End Shift row leaves the loop or the function, so a later Start Shift
                    ' always arrives with dtmEndShift at its default and this branch always logs.
                    ' For example, with Start 08:00 and Start 09:00, the 08:00 row is deactivated
                    ' and the next pass begins at 09:00.
                    If dtmEndShift = Nothing Then

                        'Missing End Shift.
                        clstErrorLog.Insert(Now, guidStartShift, "No end shift found for period", True)

                        'Deactivate broken transaction
                        objSqlParameter(0) = New SqlParameter("@TransactionIsActive", False)
                        clstTransactions.Update(guidStartShift, objSqlParameter)

                        'Set return value to start checking from the beginning as the error was on the first cycle
                        ProcessTransaction = False
                        Exit Function

                    End If

                ElseIf obj = "End Shift" Then

                    dtmEndShift = CDate(dsTransactions.Tables(0).Rows(intOne).Item("TransactionDateTime"))
                    guidEndShift = CType(dsTransactions.Tables(0).Rows(intOne).Item("TransactionID"), Guid)

                    ' A limit of 24 hour boundaries applies. Start Mon 08:00 with End Tue 07:30
                    ' gives 23, and the cycle is written. End Tue 09:10 gives 25, so the start is
                    ' deactivated with an error. The next pass then sees the End Shift as row 0,
                    ' and the Else branch reports it as a missing start.
                    If DateDiff(DateInterval.Hour, dtmStartShift, dtmEndShift) <= 24 Then

                        ProcessOneCycle(guidContactID, dtmStartShift, dtmEndShift)

                        ' False makes the caller reload after the cycle is written. Progress
                        ' depends on ProcessOneCycle's closing update taking this pair out of the
                        ' active rows the next query returns.
                        blnRetVal = False
                        Exit For

                    Else

                        'Missing End Shift.
                        clstErrorLog.Insert(Now, guidStartShift, "No end shift found for period", True)

                        'Deactivate broken transaction
                        objSqlParameter(0) = New SqlParameter("@TransactionIsActive", False)
                        clstTransactions.Update(guidStartShift, objSqlParameter)

                        'Set return value to start checking from the beginning as the error was on the first cycle
                        ProcessTransaction = False
                        Exit Function

                    End If

                End If


            Else
                ' Reached only for row 0 when it isn't a Start Shift. The error carries no
                ' transaction ID, and row 0 is deactivated.
                clstErrorLog.Insert(Now, Nothing, "No start shift found for period", True)

                'Deactivate broken transaction
                objSqlParameter(0) = New SqlParameter("@TransactionIsActive", False)
                clstTransactions.Update(CType(dsTransactions.Tables(0).Rows(intOne).Item("TransactionID"), Guid), objSqlParameter)

                'Set return value to start checking from the beginning as the error was on the first cycle
                ProcessTransaction = False
                ' The assignment above sets the function's return value directly, and Exit
                ' Function returns it.
                Exit Function

            End If

        Next

        ' Reached only when the loop finishes without a change, returning True.
        Return blnRetVal

    End Function

    Private Function ProcessTransaction1(ByVal guidContactID As Guid, ByVal dsTransactions As DataSet) As Boolean

        Dim blnRetVal As Boolean = True
        Dim dtmEndShift As Date
        Dim dtmStartShift As Date = Nothing
        Dim guidEndShift As Guid
        Dim guidStartShift As Guid
        Dim intOne As Integer
        Dim obj As Object

        For intOne = 0 To dsTransactions.Tables(0).Rows.Count - 1

            blnRetVal = False

            If intOne = 0 AndAlso dsTransactions.Tables(0).Rows(intOne).Item("TransactionTypeDescription") = "Start Shift" Then

                guidStartShift = CType(dsTransactions.Tables(0).Rows(intOne).Item("TransactionID"), Guid)
                dtmStartShift = CDate(dsTransactions.Tables(0).Rows(intOne).Item("TransactionDateTime"))

            ElseIf intOne > 0 Then

                obj = dsTransactions.Tables(0).Rows(intOne).Item("TransactionTypeDescription")

                If obj = "Start Shift" Then
                    If dtmEndShift = Nothing Then

                        'Missing End Shift.
                        clstErrorLog.Insert(Now, guidStartShift, "No end shift found for period", True)

                    End If

                ElseIf obj = "End Shift" Then

                    dtmEndShift = CDate(dsTransactions.Tables(0).Rows(intOne).Item("TransactionDateTime"))
                    guidEndShift = CType(dsTransactions.Tables(0).Rows(intOne).Item("TransactionID"), Guid)

                    If DateDiff(DateInterval.Hour, dtmStartShift, dtmEndShift) <= 24 Then

                        ProcessOneCycle(guidContactID, dtmStartShift, dtmEndShift)

                        Exit For

                    Else

                        'Missing End Shift.
                        clstErrorLog.Insert(Now, guidStartShift, "No end shift found for period", True)

                    End If

                End If


            Else
                clstErrorLog.Insert(Now, Nothing, "No start shift found for period", True)
            End If

        Next

        Return blnRetVal

    End Function

    ''' <summary>
    ''' Turns one Start/End Shift pair into a time sheet row. It sums break minutes from the cycle's
    ''' rows and subtracts them from the shift length. It then fills the paid tiers in order
    ''' (normal, one-and-a-half, two, two-and-a-half), each up to its cap from the contact's payment
    ''' type for that day. After the insert, the cycle's transactions are updated by contact and
    ''' shift span. Exceptions are rethrown so the caller's pass for this contact ends.
    ''' </summary>
    Private Sub ProcessOneCycle(ByVal guidContactID As Guid, ByVal dtStartShift As Date, ByVal dtEndShift As Date)

        Dim dblHoursPaidNormal As Double
        Dim dblHoursPaidOneHalf As Double
        Dim dblHoursPaidTwo As Double
        Dim dblHoursPaidTwoHalf As Double
        Dim dblBreak As Double
        Dim dblTotalTimeAtWork As Double
        Dim dblPaidTimeLeft As Double
        Dim dblContactWorkSpanHours As Double
        Dim dblContactWorkSpanOneHalf As Double
        Dim dblContactWorkSpanTwo As Double
        Dim dblContactWorkSpanTwoHalf As Double
        Dim dblContactWorkSpanUnpaidBreak As Double
        Dim dblContactHoursNormal As Double
        Dim dblContactHoursOneHalf As Double
        Dim dblContactHoursTwo As Double
        Dim dblContactHoursTwoHalf As Double
        Dim dsTransactions As New DataSet
        Dim dsPaymentType As DataSet
        Dim dtmEndBreak As Date
        Dim dtmStartBreak As Date
        Dim intOne As Integer

        Try

            dsTransactions = clstTransactions.GetOneCycle(guidContactID, dtStartShift, dtEndShift)

            For intOne = 0 To dsTransactions.Tables(0).Rows.Count - 1

                Select Case dsTransactions.Tables(0).Rows(intOne).Item("TransactionTypeDescription")

                    Case Is = "Start Shift"
                        'Already dealt with

                    Case Is = "End Shift"
                        'Already dealt with

                    Case Is = "Start Break"
                        ' Only the latest Start Break is kept, and each End Break pairs with it.
                        ' Two Start Breaks in a row therefore count from the second.
                        dtmStartBreak = CDate(dsTransactions.Tables(0).Rows(intOne).Item("TransactionDateTime"))

                    Case Is = "End Break"
                        dtmEndBreak = CDate(dsTransactions.Tables(0).Rows(intOne).Item("TransactionDateTime"))

                        ' Minutes accumulate across breaks: 10:00–10:15 plus 12:30–13:00 gives 45.
                        dblBreak = dblBreak + DateDiff(DateInterval.Minute, dtmStartBreak, dtmEndBreak)

                    ' Job rows are matched but add nothing to the totals.
                    Case Is = "Start Job"

                    Case Is = "End Job"


                End Select

            Next

            'Get Days
            dsPaymentType = clstPaymentType.GetRecord(guidContactID, dtStartShift)

            ' With no payment type record, or with anything other than exactly one row, the normal
            ' cap is 1440 minutes (24 hours) and every other cap is 0. The whole paid time then
            ' goes to the normal tier.
            If dsPaymentType Is Nothing Then
                dblContactWorkSpanHours = 1440
                dblContactWorkSpanOneHalf = 0
                dblContactWorkSpanTwo = 0
                dblContactWorkSpanTwoHalf = 0
                dblContactWorkSpanUnpaidBreak = 0


            ElseIf dsPaymentType.Tables(0).Rows.Count = 1 Then
                ' Each payment-day value is multiplied by 60, so it is read as hours and turned
                ' into minutes to match the DateDiff figures. For example, 8 becomes 480.
                dblContactWorkSpanHours = CDbl(dsPaymentType.Tables(0).Rows(0).Item("lnkPaymentDayNormal") * 60)
                dblContactWorkSpanOneHalf = CDbl(dsPaymentType.Tables(0).Rows(0).Item("lnkPaymentDayOneHalf") * 60)
                dblContactWorkSpanTwo = CDbl(dsPaymentType.Tables(0).Rows(0).Item("lnkPaymentDayTwo") * 60)
                dblContactWorkSpanTwoHalf = CDbl(dsPaymentType.Tables(0).Rows(0).Item("lnkPaymentDayTwoHalf") * 60)
                dblContactWorkSpanUnpaidBreak = CDbl(dsPaymentType.Tables(0).Rows(0).Item("lnkPaymentDayBreakDefault") * 60)

            Else
                dblContactWorkSpanHours = 1440
                dblContactWorkSpanOneHalf = 0
                dblContactWorkSpanTwo = 0
                dblContactWorkSpanTwoHalf = 0
                dblContactWorkSpanUnpaidBreak = 0

            End If

            'Total Time
            dblTotalTimeAtWork = DateDiff(DateInterval.Minute, dtStartShift, dtEndShift)

            'This is a cycle
            dblPaidTimeLeft = dblTotalTimeAtWork - dblBreak

            ' Worked example with caps of 480/120/60/0: 08:00–19:30 is 690 minutes, and a
            ' 30-minute break leaves 660. Normal takes 480 leaving 180, one-and-a-half takes 120
            ' leaving 60, two takes 60, and two-and-a-half gets 0. Minutes left beyond the last
            ' cap go into no tier.
            If dblPaidTimeLeft <= dblContactWorkSpanHours Then
                dblHoursPaidNormal = dblPaidTimeLeft
            Else
                dblHoursPaidNormal = dblContactWorkSpanHours
                dblPaidTimeLeft = dblPaidTimeLeft - dblContactWorkSpanHours

                If dblPaidTimeLeft <= dblContactWorkSpanOneHalf Then
                    dblHoursPaidOneHalf = dblPaidTimeLeft
                Else
                    dblHoursPaidOneHalf = dblContactWorkSpanOneHalf
                    dblPaidTimeLeft = dblPaidTimeLeft - dblContactWorkSpanOneHalf

                    If dblPaidTimeLeft <= dblContactWorkSpanTwo Then
                        dblHoursPaidTwo = dblPaidTimeLeft
                    Else
                        dblHoursPaidTwo = dblContactWorkSpanTwo
                        dblPaidTimeLeft = dblPaidTimeLeft - dblContactWorkSpanTwo

                        If dblPaidTimeLeft <= dblContactWorkSpanTwoHalf Then
                            dblHoursPaidTwoHalf = dblPaidTimeLeft
                        Else
                            dblHoursPaidTwoHalf = dblContactWorkSpanTwoHalf
                        End If

                    End If

                End If

            End If

            ' Every figure is passed as a string produced by CStr, so it follows the current
            ' culture's number formatting.
            clstTimeSheet.Insert(guidContactID, dtStartShift, dtEndShift, CStr(dblTotalTimeAtWork), CStr(dblBreak),
                                 CStr(dblHoursPaidNormal), CStr(dblHoursPaidOneHalf), CStr(dblHoursPaidTwo), CStr(dblHoursPaidTwoHalf),
                                 CStr(dblContactHoursNormal), CStr(dblContactHoursOneHalf), CStr(dblContactHoursTwo), CStr(dblContactHoursTwoHalf),
                                                               False, Now, "")


            ' Runs only after the insert succeeded. If the insert throws, this update is skipped
            ' and the catch below rethrows.
            clstTransactions.Update(guidContactID, dtStartShift, dtEndShift)

        Catch ex As Exception
            ' The cycle's rows stay active, so ProcessTransaction would find it again for ever; the
            ' error ends this contact's pass instead and the cycle waits for a later run.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Returns the number of days to add to today to reach the most recent configured start of
    ''' week, from 0 to -6. The result equals minus ((today − start day + 7) mod 7). For example,
    ''' today Thursday with a Monday start gives -3, and the start day itself gives 0. A
    ''' configuration value that matches none of the seven English day names, or a failure while
    ''' reading it, returns 0.
    ''' </summary>
    Public Function CheckStartOfWeekDay() As Integer

        Dim dowToday As DayOfWeek = DateTime.Now.DayOfWeek
        Dim intStartOfTheWeek As Integer
        Dim strStartOfTheWeekday As String

        Try

            ' The value is compared against full English day names as written below, such as
            ' "Monday".
            strStartOfTheWeekday = clstConfiguration.GetValue("Start Of Week Day")

            Select Case dowToday
                Case Is = DayOfWeek.Sunday

                    Select Case strStartOfTheWeekday
                        Case Is = "Sunday"
                            intStartOfTheWeek = 0
                        Case Is = "Monday"
                            intStartOfTheWeek = -6
                        Case Is = "Tuesday"
                            intStartOfTheWeek = -5
                        Case Is = "Wednesday"
                            intStartOfTheWeek = -4
                        Case Is = "Thursday"
                            intStartOfTheWeek = -3
                        Case Is = "Friday"
                            intStartOfTheWeek = -2
                        Case Is = "Saturday"
                            intStartOfTheWeek = -1
                    End Select

                Case Is = DayOfWeek.Monday
                    Select Case strStartOfTheWeekday
                        Case Is = "Sunday"
                            intStartOfTheWeek = -1
                        Case Is = "Monday"
                            intStartOfTheWeek = 0
                        Case Is = "Tuesday"
                            intStartOfTheWeek = -6
                        Case Is = "Wednesday"
                            intStartOfTheWeek = -5
                        Case Is = "Thursday"
                            intStartOfTheWeek = -4
                        Case Is = "Friday"
                            intStartOfTheWeek = -3
                        Case Is = "Saturday"
                            intStartOfTheWeek = -2
                    End Select

                Case Is = DayOfWeek.Tuesday
                    Select Case strStartOfTheWeekday
                        Case Is = "Sunday"
                            intStartOfTheWeek = -2
                        Case Is = "Monday"
                            intStartOfTheWeek = -1
                        Case Is = "Tuesday"
                            intStartOfTheWeek = 0
                        Case Is = "Wednesday"
                            intStartOfTheWeek = -6
                        Case Is = "Thursday"
                            intStartOfTheWeek = -5
                        Case Is = "Friday"
                            intStartOfTheWeek = -4
                        Case Is = "Saturday"
                            intStartOfTheWeek = -3
                    End Select

                Case Is = DayOfWeek.Wednesday
                    Select Case strStartOfTheWeekday
                        Case Is = "Sunday"
                            intStartOfTheWeek = -3
                        Case Is = "Monday"
                            intStartOfTheWeek = -2
                        Case Is = "Tuesday"
                            intStartOfTheWeek = -1
                        Case Is = "Wednesday"
                            intStartOfTheWeek = 0
                        Case Is = "Thursday"
                            intStartOfTheWeek = -6
                        Case Is = "Friday"
                            intStartOfTheWeek = -5
                        Case Is = "Saturday"
                            intStartOfTheWeek = -4
                    End Select

                Case Is = DayOfWeek.Thursday
                    Select Case strStartOfTheWeekday
                        Case Is = "Sunday"
                            intStartOfTheWeek = -4
                        Case Is = "Monday"
                            intStartOfTheWeek = -3
                        Case Is = "Tuesday"
                            intStartOfTheWeek = -2
                        Case Is = "Wednesday"
                            intStartOfTheWeek = -1
                        Case Is = "Thursday"
                            intStartOfTheWeek = 0
                        Case Is = "Friday"
                            intStartOfTheWeek = -6
                        Case Is = "Saturday"
                            intStartOfTheWeek = -5
                    End Select

                Case Is = DayOfWeek.Friday
                    Select Case strStartOfTheWeekday
                        Case Is = "Sunday"
                            intStartOfTheWeek = -5
                        Case Is = "Monday"
                            intStartOfTheWeek = -4
                        Case Is = "Tuesday"
                            intStartOfTheWeek = -3
                        Case Is = "Wednesday"
                            intStartOfTheWeek = -2
                        Case Is = "Thursday"
                            intStartOfTheWeek = -1
                        Case Is = "Friday"
                            intStartOfTheWeek = 0
                        Case Is = "Saturday"
                            intStartOfTheWeek = -6
                    End Select

                Case Is = DayOfWeek.Saturday
                    Select Case strStartOfTheWeekday
                        Case Is = "Sunday"
                            intStartOfTheWeek = -6
                        Case Is = "Monday"
                            intStartOfTheWeek = -5
                        Case Is = "Tuesday"
                            intStartOfTheWeek = -4
                        Case Is = "Wednesday"
                            intStartOfTheWeek = -3
                        Case Is = "Thursday"
                            intStartOfTheWeek = -2
                        Case Is = "Friday"
                            intStartOfTheWeek = -1
                        Case Is = "Saturday"
                            intStartOfTheWeek = 0
                    End Select

            End Select

        Catch ex As Exception

        End Try

        Return intStartOfTheWeek

    End Function

    ''' <summary>
    ''' Integer division and Mod split the total into hours and minutes. Minutes are padded to two
    ''' digits and hours aren't: 135 gives "2:15", 65 gives "1:05", 600 gives "10:00". Hours don't
    ''' wrap at 24, so 1500 gives "25:00".
    ''' </summary>
    Public Function FormatHoursMinutes(ByVal intTotalMinutes As Integer) As String

        Dim intMinutes As Integer
        Dim intHours As Integer
        Dim strReturn As String



        intHours = intTotalMinutes \ 60
        intMinutes = intTotalMinutes Mod 60

        If (intMinutes < 10) Then
            strReturn = CStr(intHours) & ":0" & CStr(intMinutes)
        Else
            strReturn = CStr(intHours) & ":" & CStr(intMinutes)
        End If

        Return strReturn

    End Function

    ''' <summary>
    ''' Returns the hours since the contact's start shift time from clstTransactions.GetDateTime,
    ''' rounded to two decimals through FormatNumber; 465 minutes gives 7.75. Any value above 15 is
    ''' reported as 0. There is no Try, so errors reach the caller.
    ''' </summary>
    Public Function GetHoursWorkedToNow(ByVal guidContactID As Guid) As Double

        Dim dblRetVal As Double
        Dim dtmStartShift As Date
        Dim guidStartShiftID As Guid = clstTransactionType.GetID("Start Shift")
        Dim intMinutes As Integer

        dtmStartShift = clstTransactions.GetDateTime(guidContactID, guidStartShiftID)
        ' Counts minute boundaries, so 08:00:59 to 08:01:00 already counts as one.
        intMinutes = DateDiff(DateInterval.Minute, dtmStartShift, Now)

        dblRetVal = CDbl(FormatNumber(intMinutes / 60, 2))

        If dblRetVal > 15 Then
            dblRetVal = 0
        End If

        Return dblRetVal

    End Function

    ''' <summary>
    ''' Returns the normal hours configured for the weekday of the contact's start shift, taken from
    ''' the payment-day link of the contact's addon record. It returns 0 when GetID yields
    ''' guidNull's value or no row matches. When several rows match, the last one read wins. Unlike
    ''' most functions here, errors are wrapped and rethrown.
    ''' </summary>
    Public Function GetDayNormalHour(ByVal guidContactID As Guid) As Double

        Dim dblRetVal As Double = 0
        Dim dtmStartShift As Date
        Dim guidNull As Guid
        Dim guidPaymentTypeID As Guid
        Dim guidStartShiftID As Guid = clstTransactionType.GetID("Start Shift")
        Dim strDay As String
        Dim strSelectStatement As String
        Dim objSelectCommand As SqlCommand
        Dim objReader As SqlDataReader

        Try

            dtmStartShift = clstTransactions.GetDateTime(guidContactID, guidStartShiftID)

            ' The names must equal tDay.DayDescription text exactly for the query to find a row.
            Select Case dtmStartShift.DayOfWeek
                Case DayOfWeek.Monday
                    strDay = "Monday"
                Case DayOfWeek.Tuesday
                    strDay = "Tuesday"
                Case DayOfWeek.Wednesday
                    strDay = "Wednesday"
                Case DayOfWeek.Thursday
                    strDay = "Thursday"
                Case DayOfWeek.Friday
                    strDay = "Friday"
                Case DayOfWeek.Saturday
                    strDay = "Saturday"
                Case DayOfWeek.Sunday
                    strDay = "Sunday"
                Case Else
                    strDay = "Monday"
            End Select

            guidPaymentTypeID = clstContactAddon.GetID(guidContactID)

            ' guidNull is never assigned and holds Guid's default value, so the query is skipped
            ' whenever GetID returns that default.
            If guidPaymentTypeID <> guidNull Then

                strSelectStatement = "SELECT tlnkPaymentDay.lnkPaymentDayNormal " _
                    & "FROM tContactAddon INNER JOIN " _
                    & "tlnkPaymentDay ON tContactAddon.PaymentTypeID = tlnkPaymentDay.PaymentTypeID INNER JOIN " _
                    & "tDay ON tlnkPaymentDay.DayID = tDay.DayID " _
                    & "WHERE (tDay.DayDescription = @DayDescription) AND (tContactAddon.ContactAddonIsActive = 1) " _
                    & "AND (tContactAddon.ContactAddonID = @ContactAddonID)"

                Using sqlConnection1 As New SqlConnection(g_strConnectionString)

                    objSelectCommand = New SqlCommand(strSelectStatement, sqlConnection1)
                    sqlConnection1.Open()

                    With objSelectCommand
                        ' The value from clstContactAddon.GetID is bound here and compared with
                        ' tContactAddon.ContactAddonID.
                        .Parameters.AddWithValue("@ContactAddonID", guidPaymentTypeID).Value = guidPaymentTypeID
                        .Parameters.AddWithValue("@DayDescription", strDay).Value = strDay
                    End With

                    objReader = objSelectCommand.ExecuteReader

                    While objReader.Read

                        dblRetVal = CDbl(objReader.Item(0))

                    End While

                    objReader.Close()
                    sqlConnection1.Close()

                End Using

            End If

        Catch ex As Exception
            ' Passing ex as the inner exception keeps the original error and its stack available
            ' to the caller.
            Throw New ApplicationException(("clsxPrivilege.GetID: " _
                                            + ("Error inserting record to table ""xPrivilege"": " + ex.Message)), ex)
        End Try

        Return dblRetVal

    End Function

#End Region

End Module
