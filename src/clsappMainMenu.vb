' Writes rows of the appMainMenu table through ADO.NET SqlClient, with six Insert overloads and
' one Update, each building one parameterized statement over the same eleven columns and running
' it with ExecuteNonQuery. The Insert overloads differ on two axes. One is whether the MainMenuID
' is generated here and returned, or supplied by the caller. The other is where the connection
' comes from: a new connection built from g_strConnectionString and opened and closed per call, a
' caller's open connection, or a caller's connection plus its SqlTransaction. No mutable state is
' shared between calls; the only shared member is the module-name prefix used in error messages.
' Every failure except ThreadAbortException is rethrown as an ApplicationException that keeps the
' original as InnerException.
Partial Friend NotInheritable Class clsappMainMenu

    ' Put in front of THIS_PROC in the error messages, so they read "clsappMainMenu.Insert: ...".
    Private Const mstrERROR_MODULE_NAME As String = "clsappMainMenu."

    ''' <summary>
    ''' Inserts a row under a freshly generated MainMenuID and returns that ID, using a private
    ''' connection that it opens and closes itself. The caller receives the Guid only if
    ''' ExecuteNonQuery completes; otherwise an ApplicationException is thrown and no ID comes back.
    ''' Use the guidMainMenuID overloads when the key must be known beforehand, and the scConnection
    ''' overloads to run several writes on one connection or transaction.
    ''' </summary>
    Friend Shared Function Insert(ByVal strMainMenuKey As String, _
                                  ByVal strMainMenuDescription As String, _
                                  ByVal intMainMenuGroup As Integer, _
                                  ByVal intMainMenuLevel As Integer, _
                                  ByVal intMainMenuOrder As Integer, _
                                  ByVal abytMainMenuPicture() As Byte, _
                                  ByVal blnMainMenuIsActive As Boolean, _
                                  ByVal blnMainMenuIsAssetInventory As System.Nullable(Of Boolean), _
                                  ByVal blnMainMenuIsTime As System.Nullable(Of Boolean), _
                                  ByVal blnMainMenuIsPOS As System.Nullable(Of Boolean)) As System.Guid

        ' All six Insert overloads use this same name, so an error message shows the table
        ' operation that failed but not which overload raised it.
        Const THIS_PROC As String = "Insert"

        ' The Try covers opening the connection as well as the INSERT, so a connection failure is
        ' reported with the same "Error inserting record" wording as a server-side rejection.
        Try

            ' The column list and the VALUES list must keep the same order and count (eleven
            ' each). Adding a column means changing both lists, the parameter block below, and the
            ' identical text in the other five Insert overloads.
            Dim strSQL As String = "INSERT INTO [appMainMenu] " & _
                                   "(" & _
                                   "[MainMenuID], " & _
                                   "[MainMenuKey], " & _
                                   "[MainMenuDescription], " & _
                                   "[MainMenuGroup], " & _
                                   "[MainMenuLevel], " & _
                                   "[MainMenuOrder], " & _
                                   "[MainMenuPicture], " & _
                                   "[MainMenuIsActive], " & _
                                   "[MainMenuIsAssetInventory], " & _
                                   "[MainMenuIsTime], " & _
                                   "[MainMenuIsPOS]" & _
                                   ") VALUES (" & _
                                   "@MainMenuID, " & _
                                   "@MainMenuKey, " & _
                                   "@MainMenuDescription, " & _
                                   "@MainMenuGroup, " & _
                                   "@MainMenuLevel, " & _
                                   "@MainMenuOrder, " & _
                                   "@MainMenuPicture, " & _
                                   "@MainMenuIsActive, " & _
                                   "@MainMenuIsAssetInventory, " & _
                                   "@MainMenuIsTime, " & _
                                   "@MainMenuIsPOS" & _
                                   ")"

            ' The ID is created on the client before any database work, so it can be returned
            ' without reading it back from the table. If the insert fails, this Guid is simply
            ' discarded.
            Dim guidMainMenuID As Guid = Guid.NewGuid()

            ' A new connection is made for each call. The Using disposes it even when
            ' ExecuteNonQuery throws, and that is what closes it on the error path, because the
            ' explicit Close further down is then skipped.
            Using scDBConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open must succeed before the command can run. A bad connection string or an
                ' unreachable server raises here and is wrapped by the generic Catch.
                scDBConnection.Open()

                ' The command gets no SqlTransaction, so this INSERT is not grouped with any other
                ' statement the caller may run.
                Using scDBCommand As New SqlClient.SqlCommand(strSQL, scDBConnection)

                    ' create the parameters, and add them to the SQL command

                    scDBCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID
                    ' Unlike the picture and the three nullable flags, a Nothing key is not mapped
                    ' to DBNull.Value. SqlClient treats a parameter whose Value is Nothing as not
                    ' supplied, so the INSERT fails and surfaces as the wrapped
                    ' ApplicationException. No NVarChar size is set, so SqlClient takes it from
                    ' the string passed.
                    scDBCommand.Parameters.Add("@MainMenuKey", SqlDbType.NVarChar).Value = strMainMenuKey
                    ' The same rule as for the key applies: Nothing here makes the command fail
                    ' rather than store NULL.
                    scDBCommand.Parameters.Add("@MainMenuDescription", SqlDbType.NVarChar).Value = strMainMenuDescription
                    ' Group, level and order are plain Integers, so these columns can never
                    ' receive NULL from this method. Any Integer value, including zero and
                    ' negatives, is sent as given with no range check.
                    scDBCommand.Parameters.Add("@MainMenuGroup", SqlDbType.Int).Value = intMainMenuGroup
                    scDBCommand.Parameters.Add("@MainMenuLevel", SqlDbType.Int).Value = intMainMenuLevel
                    scDBCommand.Parameters.Add("@MainMenuOrder", SqlDbType.Int).Value = intMainMenuOrder
                    ' Only a Nothing array becomes NULL. An array of length 0 is not Nothing, so
                    ' it is written as zero-length binary, which is a different stored value from
                    ' NULL.
                    If abytMainMenuPicture Is Nothing Then
                        scDBCommand.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = DBNull.Value
                    Else
                        ' The bytes go to the Image-typed parameter unchanged; no size or format
                        ' check is made on them here.
                        scDBCommand.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = abytMainMenuPicture
                    End If
                    ' IsActive is a plain Boolean, so the column always receives True or False,
                    ' never NULL, unlike the three flags that follow.
                    scDBCommand.Parameters.Add("@MainMenuIsActive", SqlDbType.Bit).Value = blnMainMenuIsActive
                    ' A Nullable with no value becomes DBNull.Value, so the column is written as
                    ' NULL. For example, passing Nothing stores NULL, while a Nullable holding
                    ' False stores 0.
                    If Not blnMainMenuIsAssetInventory.HasValue Then
                        scDBCommand.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        ' HasValue is True on this branch. Assigning the Nullable to Value boxes
                        ' its underlying Boolean, so True reaches the bit column as 1 and False as
                        ' 0.
                        scDBCommand.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = blnMainMenuIsAssetInventory
                    End If
                    ' This uses the same three-way mapping as the asset-inventory flag: no value
                    ' gives NULL, True gives 1, False gives 0.
                    If Not blnMainMenuIsTime.HasValue Then
                        scDBCommand.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scDBCommand.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = blnMainMenuIsTime
                    End If
                    ' This flag follows the same rule. All three optional flags are handled
                    ' independently, so any mix of NULL and set values is possible in one row.
                    If Not blnMainMenuIsPOS.HasValue Then
                        scDBCommand.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scDBCommand.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = blnMainMenuIsPOS
                    End If
                    ' The row count returned by ExecuteNonQuery is ignored. Success is judged only
                    ' by the absence of an exception, such as a constraint or conversion error
                    ' reported by the server.
                    scDBCommand.ExecuteNonQuery()

                End Using

                ' This runs only on the success path. End Using would close the connection through
                ' Dispose as well.
                scDBConnection.Close()

            End Using

            ' This is reached only after ExecuteNonQuery returned, so the returned Guid names the
            ' row this call has just written.
            Return guidMainMenuID

        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown untouched. The runtime re-raises it at the end of
            ' any Catch anyway, so wrapping it would only hide its type from outer handlers.
            Throw
        Catch ex As System.Exception
            ' Every other failure becomes an ApplicationException, for example
            ' "clsappMainMenu.Insert: Error inserting record to table "appMainMenu": " followed by
            ' the inner message. Because the original is kept as InnerException, callers can still
            ' inspect a SqlException underneath.
            Throw New ApplicationException(mstrERROR_MODULE_NAME & THIS_PROC & ": Error inserting record to table ""appMainMenu"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' This performs the same insert with its own connection, but the caller supplies MainMenuID
    ''' and nothing is returned. No check is made on the ID; a value already in the table is refused
    ''' only if the table constrains MainMenuID, and such a refusal arrives as an
    ''' ApplicationException.
    ''' </summary>
    Friend Shared Sub Insert(ByVal guidMainMenuID As System.Guid, _
                             ByVal strMainMenuKey As String, _
                             ByVal strMainMenuDescription As String, _
                             ByVal intMainMenuGroup As Integer, _
                             ByVal intMainMenuLevel As Integer, _
                             ByVal intMainMenuOrder As Integer, _
                             ByVal abytMainMenuPicture() As Byte, _
                             ByVal blnMainMenuIsActive As Boolean, _
                             ByVal blnMainMenuIsAssetInventory As System.Nullable(Of Boolean), _
                             ByVal blnMainMenuIsTime As System.Nullable(Of Boolean), _
                             ByVal blnMainMenuIsPOS As System.Nullable(Of Boolean))

        ' This gives the same message prefix as every other Insert overload.
        Const THIS_PROC As String = "Insert"

        Try

            ' The text is identical to the other Insert statements and must be changed in step
            ' with them.
            Dim strSQL As String = "INSERT INTO [appMainMenu] " & _
                                   "(" & _
                                   "[MainMenuID], " & _
                                   "[MainMenuKey], " & _
                                   "[MainMenuDescription], " & _
                                   "[MainMenuGroup], " & _
                                   "[MainMenuLevel], " & _
                                   "[MainMenuOrder], " & _
                                   "[MainMenuPicture], " & _
                                   "[MainMenuIsActive], " & _
                                   "[MainMenuIsAssetInventory], " & _
                                   "[MainMenuIsTime], " & _
                                   "[MainMenuIsPOS]" & _
                                   ") VALUES (" & _
                                   "@MainMenuID, " & _
                                   "@MainMenuKey, " & _
                                   "@MainMenuDescription, " & _
                                   "@MainMenuGroup, " & _
                                   "@MainMenuLevel, " & _
                                   "@MainMenuOrder, " & _
                                   "@MainMenuPicture, " & _
                                   "@MainMenuIsActive, " & _
                                   "@MainMenuIsAssetInventory, " & _
                                   "@MainMenuIsTime, " & _
                                   "@MainMenuIsPOS" & _
                                   ")"

            ' This opens a private connection per call, as the generated-ID overload does. Since
            ' the ID comes from the caller, the method needs no value after the insert and returns
            ' nothing.
            Using scDBConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' If the connection cannot be opened, no row is written and the caller's ID is not
                ' used.
                scDBConnection.Open()

                ' No transaction is attached, so this insert cannot be rolled back together with
                ' other work.
                Using scDBCommand As New SqlClient.SqlCommand(strSQL, scDBConnection)

                    ' create the parameters, and add them to the SQL command

                    scDBCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID
                    ' A Nothing key or description still fails as a missing parameter, since only
                    ' the picture and the three flags are converted to DBNull.
                    scDBCommand.Parameters.Add("@MainMenuKey", SqlDbType.NVarChar).Value = strMainMenuKey
                    scDBCommand.Parameters.Add("@MainMenuDescription", SqlDbType.NVarChar).Value = strMainMenuDescription
                    scDBCommand.Parameters.Add("@MainMenuGroup", SqlDbType.Int).Value = intMainMenuGroup
                    scDBCommand.Parameters.Add("@MainMenuLevel", SqlDbType.Int).Value = intMainMenuLevel
                    scDBCommand.Parameters.Add("@MainMenuOrder", SqlDbType.Int).Value = intMainMenuOrder
                    ' Nothing gives NULL here, while an empty array gives a zero-length value.
                    If abytMainMenuPicture Is Nothing Then
                        scDBCommand.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = DBNull.Value
                    Else
                        scDBCommand.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = abytMainMenuPicture
                    End If
                    scDBCommand.Parameters.Add("@MainMenuIsActive", SqlDbType.Bit).Value = blnMainMenuIsActive
                    ' A missing value stores NULL; True and False store 1 and 0.
                    If Not blnMainMenuIsAssetInventory.HasValue Then
                        scDBCommand.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scDBCommand.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = blnMainMenuIsAssetInventory
                    End If
                    If Not blnMainMenuIsTime.HasValue Then
                        scDBCommand.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scDBCommand.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = blnMainMenuIsTime
                    End If
                    If Not blnMainMenuIsPOS.HasValue Then
                        scDBCommand.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scDBCommand.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = blnMainMenuIsPOS
                    End If
                    ' Finishing without an exception is the only success signal.
                    scDBCommand.ExecuteNonQuery()

                End Using

                ' On an exception this line is skipped and the Using's Dispose closes the
                ' connection instead.
                scDBConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' Any failure, including one caused by the caller's ID, is reported with the Insert
            ' wording and keeps the original exception inside.
            Throw New ApplicationException(mstrERROR_MODULE_NAME & THIS_PROC & ": Error inserting record to table ""appMainMenu"": " & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Runs the INSERT on a connection the caller owns and returns the generated ID. It neither
    ''' opens nor closes scConnection, so the caller must open it first and remains responsible for
    ''' disposing it. A closed connection makes ExecuteNonQuery throw InvalidOperationException,
    ''' which is wrapped like any other error. If the connection has a pending local SqlTransaction,
    ''' SqlClient refuses this command because it carries none; use the stTransaction overload in
    ''' that case.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                  ByVal strMainMenuKey As String, _
                                  ByVal strMainMenuDescription As String, _
                                  ByVal intMainMenuGroup As Integer, _
                                  ByVal intMainMenuLevel As Integer, _
                                  ByVal intMainMenuOrder As Integer, _
                                  ByVal abytMainMenuPicture() As Byte, _
                                  ByVal blnMainMenuIsActive As Boolean, _
                                  ByVal blnMainMenuIsAssetInventory As System.Nullable(Of Boolean), _
                                  ByVal blnMainMenuIsTime As System.Nullable(Of Boolean), _
                                  ByVal blnMainMenuIsPOS As System.Nullable(Of Boolean)) As System.Guid

        ' This prefix is shared with the other overloads, so a failure from this one cannot be
        ' told apart by message alone.
        Const THIS_PROC As String = "Insert"

        Try

            ' The text is the same as in the other overloads; only the connection handling around
            ' it differs.
            Dim strSQL As String = "INSERT INTO [appMainMenu] " & _
                                   "(" & _
                                   "[MainMenuID], " & _
                                   "[MainMenuKey], " & _
                                   "[MainMenuDescription], " & _
                                   "[MainMenuGroup], " & _
                                   "[MainMenuLevel], " & _
                                   "[MainMenuOrder], " & _
                                   "[MainMenuPicture], " & _
                                   "[MainMenuIsActive], " & _
                                   "[MainMenuIsAssetInventory], " & _
                                   "[MainMenuIsTime], " & _
                                   "[MainMenuIsPOS]" & _
                                   ") VALUES (" & _
                                   "@MainMenuID, " & _
                                   "@MainMenuKey, " & _
                                   "@MainMenuDescription, " & _
                                   "@MainMenuGroup, " & _
                                   "@MainMenuLevel, " & _
                                   "@MainMenuOrder, " & _
                                   "@MainMenuPicture, " & _
                                   "@MainMenuIsActive, " & _
                                   "@MainMenuIsAssetInventory, " & _
                                   "@MainMenuIsTime, " & _
                                   "@MainMenuIsPOS" & _
                                   ")"

            ' The ID is generated before the command runs and is lost if the insert throws.
            Dim guidMainMenuID As Guid = Guid.NewGuid()

            ' Only the command is disposed here. scConnection is not closed, so the caller can
            ' keep issuing commands on it.
            Using scDBCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' create the parameters, and add them to the SQL command

                scDBCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID
                ' A Nothing key makes the command fail as a missing parameter, exactly as in the
                ' connection-owning overloads.
                scDBCommand.Parameters.Add("@MainMenuKey", SqlDbType.NVarChar).Value = strMainMenuKey
                scDBCommand.Parameters.Add("@MainMenuDescription", SqlDbType.NVarChar).Value = strMainMenuDescription
                scDBCommand.Parameters.Add("@MainMenuGroup", SqlDbType.Int).Value = intMainMenuGroup
                scDBCommand.Parameters.Add("@MainMenuLevel", SqlDbType.Int).Value = intMainMenuLevel
                scDBCommand.Parameters.Add("@MainMenuOrder", SqlDbType.Int).Value = intMainMenuOrder
                ' Nothing maps to NULL, and any non-Nothing array, even an empty one, is stored as
                ' given.
                If abytMainMenuPicture Is Nothing Then
                    scDBCommand.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = DBNull.Value
                Else
                    scDBCommand.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = abytMainMenuPicture
                End If
                scDBCommand.Parameters.Add("@MainMenuIsActive", SqlDbType.Bit).Value = blnMainMenuIsActive
                ' The Nullable flags map missing values to NULL and set values to bit 1 or 0.
                If Not blnMainMenuIsAssetInventory.HasValue Then
                    scDBCommand.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scDBCommand.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = blnMainMenuIsAssetInventory
                End If
                If Not blnMainMenuIsTime.HasValue Then
                    scDBCommand.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scDBCommand.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = blnMainMenuIsTime
                End If
                If Not blnMainMenuIsPOS.HasValue Then
                    scDBCommand.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scDBCommand.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = blnMainMenuIsPOS
                End If
                ' If scConnection is closed or broken, the error raises here and reaches the Catch
                ' below.
                scDBCommand.ExecuteNonQuery()

            End Using

            ' Returned on success; the caller's connection is left open, in the same state it was
            ' in on entry.
            Return guidMainMenuID

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' The wrapped message gives no sign that the connection was supplied by the caller, so
            ' the InnerException is the place to check for connection-state errors.
            Throw New ApplicationException(mstrERROR_MODULE_NAME & THIS_PROC & ": Error inserting record to table ""appMainMenu"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts with a caller-supplied ID on a connection the caller has already opened, and returns
    ''' nothing. As with the other scConnection overloads, the connection's lifetime belongs
    ''' entirely to the caller, and a connection with a pending local transaction will refuse this
    ''' command.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal guidMainMenuID As System.Guid, _
                             ByVal strMainMenuKey As String, _
                             ByVal strMainMenuDescription As String, _
                             ByVal intMainMenuGroup As Integer, _
                             ByVal intMainMenuLevel As Integer, _
                             ByVal intMainMenuOrder As Integer, _
                             ByVal abytMainMenuPicture() As Byte, _
                             ByVal blnMainMenuIsActive As Boolean, _
                             ByVal blnMainMenuIsAssetInventory As System.Nullable(Of Boolean), _
                             ByVal blnMainMenuIsTime As System.Nullable(Of Boolean), _
                             ByVal blnMainMenuIsPOS As System.Nullable(Of Boolean))

        ' This uses the same error prefix as the other Insert overloads.
        Const THIS_PROC As String = "Insert"

        Try

            ' The text is the same as in the other overloads; keep them in step.
            Dim strSQL As String = "INSERT INTO [appMainMenu] " & _
                                   "(" & _
                                   "[MainMenuID], " & _
                                   "[MainMenuKey], " & _
                                   "[MainMenuDescription], " & _
                                   "[MainMenuGroup], " & _
                                   "[MainMenuLevel], " & _
                                   "[MainMenuOrder], " & _
                                   "[MainMenuPicture], " & _
                                   "[MainMenuIsActive], " & _
                                   "[MainMenuIsAssetInventory], " & _
                                   "[MainMenuIsTime], " & _
                                   "[MainMenuIsPOS]" & _
                                   ") VALUES (" & _
                                   "@MainMenuID, " & _
                                   "@MainMenuKey, " & _
                                   "@MainMenuDescription, " & _
                                   "@MainMenuGroup, " & _
                                   "@MainMenuLevel, " & _
                                   "@MainMenuOrder, " & _
                                   "@MainMenuPicture, " & _
                                   "@MainMenuIsActive, " & _
                                   "@MainMenuIsAssetInventory, " & _
                                   "@MainMenuIsTime, " & _
                                   "@MainMenuIsPOS" & _
                                   ")"

            ' scConnection must already be open. The command is disposed at End Using, but the
            ' connection is not.
            Using scDBCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' create the parameters, and add them to the SQL command

                scDBCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID
                ' Only the picture and the three flags are converted to DBNull, so a Nothing key
                ' still fails here.
                scDBCommand.Parameters.Add("@MainMenuKey", SqlDbType.NVarChar).Value = strMainMenuKey
                scDBCommand.Parameters.Add("@MainMenuDescription", SqlDbType.NVarChar).Value = strMainMenuDescription
                scDBCommand.Parameters.Add("@MainMenuGroup", SqlDbType.Int).Value = intMainMenuGroup
                scDBCommand.Parameters.Add("@MainMenuLevel", SqlDbType.Int).Value = intMainMenuLevel
                scDBCommand.Parameters.Add("@MainMenuOrder", SqlDbType.Int).Value = intMainMenuOrder
                ' An empty array is stored as zero-length binary, and only Nothing gives NULL.
                If abytMainMenuPicture Is Nothing Then
                    scDBCommand.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = DBNull.Value
                Else
                    scDBCommand.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = abytMainMenuPicture
                End If
                scDBCommand.Parameters.Add("@MainMenuIsActive", SqlDbType.Bit).Value = blnMainMenuIsActive
                ' The flags map no value to NULL, True to 1 and False to 0.
                If Not blnMainMenuIsAssetInventory.HasValue Then
                    scDBCommand.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scDBCommand.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = blnMainMenuIsAssetInventory
                End If
                If Not blnMainMenuIsTime.HasValue Then
                    scDBCommand.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scDBCommand.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = blnMainMenuIsTime
                End If
                If Not blnMainMenuIsPOS.HasValue Then
                    scDBCommand.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scDBCommand.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = blnMainMenuIsPOS
                End If
                ' The affected-row count is not checked; an exception is the only failure signal.
                scDBCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' Failures are wrapped with the Insert wording, and the original exception is kept.
            Throw New ApplicationException(mstrERROR_MODULE_NAME & THIS_PROC & ": Error inserting record to table ""appMainMenu"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Enlists the INSERT in the caller's stTransaction and returns the generated ID. This method
    ''' neither commits nor rolls back, so the row lasts only if the caller later commits.
    ''' stTransaction must belong to scConnection; otherwise SqlClient throws
    ''' InvalidOperationException, which arrives wrapped. If this method throws, the transaction is
    ''' left for the caller to handle.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                  ByVal stTransaction As SqlClient.SqlTransaction, _
                                  ByVal strMainMenuKey As String, _
                                  ByVal strMainMenuDescription As String, _
                                  ByVal intMainMenuGroup As Integer, _
                                  ByVal intMainMenuLevel As Integer, _
                                  ByVal intMainMenuOrder As Integer, _
                                  ByVal abytMainMenuPicture() As Byte, _
                                  ByVal blnMainMenuIsActive As Boolean, _
                                  ByVal blnMainMenuIsAssetInventory As System.Nullable(Of Boolean), _
                                  ByVal blnMainMenuIsTime As System.Nullable(Of Boolean), _
                                  ByVal blnMainMenuIsPOS As System.Nullable(Of Boolean)) As System.Guid

        ' This uses the same error prefix as the non-transactional overloads.
        Const THIS_PROC As String = "Insert"

        Try

            ' The text is the same as in the other overloads; only the command's transaction
            ' differs.
            Dim strSQL As String = "INSERT INTO [appMainMenu] " & _
                                   "(" & _
                                   "[MainMenuID], " & _
                                   "[MainMenuKey], " & _
                                   "[MainMenuDescription], " & _
                                   "[MainMenuGroup], " & _
                                   "[MainMenuLevel], " & _
                                   "[MainMenuOrder], " & _
                                   "[MainMenuPicture], " & _
                                   "[MainMenuIsActive], " & _
                                   "[MainMenuIsAssetInventory], " & _
                                   "[MainMenuIsTime], " & _
                                   "[MainMenuIsPOS]" & _
                                   ") VALUES (" & _
                                   "@MainMenuID, " & _
                                   "@MainMenuKey, " & _
                                   "@MainMenuDescription, " & _
                                   "@MainMenuGroup, " & _
                                   "@MainMenuLevel, " & _
                                   "@MainMenuOrder, " & _
                                   "@MainMenuPicture, " & _
                                   "@MainMenuIsActive, " & _
                                   "@MainMenuIsAssetInventory, " & _
                                   "@MainMenuIsTime, " & _
                                   "@MainMenuIsPOS" & _
                                   ")"

            ' The ID exists before the transaction's outcome is known.
            Dim guidMainMenuID As Guid = Guid.NewGuid()

            ' Passing stTransaction sets the command's Transaction. Without it, SqlClient refuses
            ' to run a command on a connection that has a pending local transaction.
            Using scDBCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' create the parameters, and add them to the SQL command

                scDBCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID
                ' A Nothing key fails here as a missing parameter, and that failure reaches the
                ' caller while the transaction is still open.
                scDBCommand.Parameters.Add("@MainMenuKey", SqlDbType.NVarChar).Value = strMainMenuKey
                scDBCommand.Parameters.Add("@MainMenuDescription", SqlDbType.NVarChar).Value = strMainMenuDescription
                scDBCommand.Parameters.Add("@MainMenuGroup", SqlDbType.Int).Value = intMainMenuGroup
                scDBCommand.Parameters.Add("@MainMenuLevel", SqlDbType.Int).Value = intMainMenuLevel
                scDBCommand.Parameters.Add("@MainMenuOrder", SqlDbType.Int).Value = intMainMenuOrder
                ' Nothing is written as NULL, and an empty array as zero-length binary.
                If abytMainMenuPicture Is Nothing Then
                    scDBCommand.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = DBNull.Value
                Else
                    scDBCommand.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = abytMainMenuPicture
                End If
                scDBCommand.Parameters.Add("@MainMenuIsActive", SqlDbType.Bit).Value = blnMainMenuIsActive
                ' Each optional flag is written as NULL, 1 or 0 depending on its value.
                If Not blnMainMenuIsAssetInventory.HasValue Then
                    scDBCommand.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scDBCommand.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = blnMainMenuIsAssetInventory
                End If
                If Not blnMainMenuIsTime.HasValue Then
                    scDBCommand.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scDBCommand.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = blnMainMenuIsTime
                End If
                If Not blnMainMenuIsPOS.HasValue Then
                    scDBCommand.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scDBCommand.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = blnMainMenuIsPOS
                End If
                ' The row written here stays uncommitted until the caller commits stTransaction.
                scDBCommand.ExecuteNonQuery()

            End Using

            ' The Guid is returned before any commit, so it names a row that disappears if the
            ' caller rolls the transaction back.
            Return guidMainMenuID

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' The wrapped exception does not end stTransaction; committing or rolling back remains
            ' the caller's job.
            Throw New ApplicationException(mstrERROR_MODULE_NAME & THIS_PROC & ": Error inserting record to table ""appMainMenu"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts with a caller-supplied ID inside the caller's transaction, returning nothing.
    ''' Because the ID is known in advance, the caller can write related rows that refer to it in
    ''' the same stTransaction before deciding to commit or roll back. The same ownership rules as
    ''' the other transactional overload apply: scConnection must be open, and stTransaction must
    ''' belong to it.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As SqlClient.SqlTransaction, _
                             ByVal guidMainMenuID As System.Guid, _
                             ByVal strMainMenuKey As String, _
                             ByVal strMainMenuDescription As String, _
                             ByVal intMainMenuGroup As Integer, _
                             ByVal intMainMenuLevel As Integer, _
                             ByVal intMainMenuOrder As Integer, _
                             ByVal abytMainMenuPicture() As Byte, _
                             ByVal blnMainMenuIsActive As Boolean, _
                             ByVal blnMainMenuIsAssetInventory As System.Nullable(Of Boolean), _
                             ByVal blnMainMenuIsTime As System.Nullable(Of Boolean), _
                             ByVal blnMainMenuIsPOS As System.Nullable(Of Boolean))

        ' This uses the same error prefix as every Insert overload.
        Const THIS_PROC As String = "Insert"

        Try

            ' The text is the same as in the other overloads.
            Dim strSQL As String = "INSERT INTO [appMainMenu] " & _
                                   "(" & _
                                   "[MainMenuID], " & _
                                   "[MainMenuKey], " & _
                                   "[MainMenuDescription], " & _
                                   "[MainMenuGroup], " & _
                                   "[MainMenuLevel], " & _
                                   "[MainMenuOrder], " & _
                                   "[MainMenuPicture], " & _
                                   "[MainMenuIsActive], " & _
                                   "[MainMenuIsAssetInventory], " & _
                                   "[MainMenuIsTime], " & _
                                   "[MainMenuIsPOS]" & _
                                   ") VALUES (" & _
                                   "@MainMenuID, " & _
                                   "@MainMenuKey, " & _
                                   "@MainMenuDescription, " & _
                                   "@MainMenuGroup, " & _
                                   "@MainMenuLevel, " & _
                                   "@MainMenuOrder, " & _
                                   "@MainMenuPicture, " & _
                                   "@MainMenuIsActive, " & _
                                   "@MainMenuIsAssetInventory, " & _
                                   "@MainMenuIsTime, " & _
                                   "@MainMenuIsPOS" & _
                                   ")"

            ' The command is bound to both the connection and the transaction; neither is closed
            ' or ended here.
            Using scDBCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' create the parameters, and add them to the SQL command

                scDBCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID
                ' A Nothing key fails as a missing parameter, as in every other overload.
                scDBCommand.Parameters.Add("@MainMenuKey", SqlDbType.NVarChar).Value = strMainMenuKey
                scDBCommand.Parameters.Add("@MainMenuDescription", SqlDbType.NVarChar).Value = strMainMenuDescription
                scDBCommand.Parameters.Add("@MainMenuGroup", SqlDbType.Int).Value = intMainMenuGroup
                scDBCommand.Parameters.Add("@MainMenuLevel", SqlDbType.Int).Value = intMainMenuLevel
                scDBCommand.Parameters.Add("@MainMenuOrder", SqlDbType.Int).Value = intMainMenuOrder
                ' Only Nothing becomes NULL here.
                If abytMainMenuPicture Is Nothing Then
                    scDBCommand.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = DBNull.Value
                Else
                    scDBCommand.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = abytMainMenuPicture
                End If
                scDBCommand.Parameters.Add("@MainMenuIsActive", SqlDbType.Bit).Value = blnMainMenuIsActive
                ' A flag with no value is stored as NULL; True and False are stored as 1 and 0.
                If Not blnMainMenuIsAssetInventory.HasValue Then
                    scDBCommand.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scDBCommand.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = blnMainMenuIsAssetInventory
                End If
                If Not blnMainMenuIsTime.HasValue Then
                    scDBCommand.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scDBCommand.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = blnMainMenuIsTime
                End If
                If Not blnMainMenuIsPOS.HasValue Then
                    scDBCommand.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scDBCommand.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = blnMainMenuIsPOS
                End If
                ' The row stays pending until the caller ends stTransaction.
                scDBCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' The original exception stays available as InnerException after wrapping.
            Throw New ApplicationException(mstrERROR_MODULE_NAME & THIS_PROC & ": Error inserting record to table ""appMainMenu"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the ten non-key columns of the row whose MainMenuID equals guidMainMenuID, using
    ''' its own connection. Every column is replaced, so passing Nothing for the picture, or a flag
    ''' with no value, sets that column to NULL rather than leaving it unchanged. An ID that matches
    ''' no row changes nothing and raises no error, because the affected-row count is not checked.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidMainMenuID As System.Guid, _
                             ByVal strMainMenuKey As String, _
                             ByVal strMainMenuDescription As String, _
                             ByVal intMainMenuGroup As Integer, _
                             ByVal intMainMenuLevel As Integer, _
                             ByVal intMainMenuOrder As Integer, _
                             ByVal abytMainMenuPicture() As Byte, _
                             ByVal blnMainMenuIsActive As Boolean, _
                             ByVal blnMainMenuIsAssetInventory As System.Nullable(Of Boolean), _
                             ByVal blnMainMenuIsTime As System.Nullable(Of Boolean), _
                             ByVal blnMainMenuIsPOS As System.Nullable(Of Boolean))

        ' This gives "clsappMainMenu.Update:" messages, separate from the Insert ones.
        Const THIS_PROC As String = "Update"

        Try

            ' The statement has ten SET clauses and one WHERE. @MainMenuID appears only in the
            ' WHERE clause, so this method cannot change a row's key.
            Dim strSQL As String = "UPDATE [appMainMenu] SET " & _
                                   "[MainMenuKey] = @MainMenuKey, " & _
                                   "[MainMenuDescription] = @MainMenuDescription, " & _
                                   "[MainMenuGroup] = @MainMenuGroup, " & _
                                   "[MainMenuLevel] = @MainMenuLevel, " & _
                                   "[MainMenuOrder] = @MainMenuOrder, " & _
                                   "[MainMenuPicture] = @MainMenuPicture, " & _
                                   "[MainMenuIsActive] = @MainMenuIsActive, " & _
                                   "[MainMenuIsAssetInventory] = @MainMenuIsAssetInventory, " & _
                                   "[MainMenuIsTime] = @MainMenuIsTime, " & _
                                   "[MainMenuIsPOS] = @MainMenuIsPOS " & _
                                   "WHERE [MainMenuID] = @MainMenuID"

            ' A new connection is made per call, as in the first Insert overload, and it is
            ' disposed even if the update throws.
            Using scDBConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' If the connection cannot be opened, the row is left untouched and the failure is
                ' reported as an update error.
                scDBConnection.Open()

                ' No transaction is attached, so this update cannot be grouped with other
                ' statements.
                Using scDBCommand As New SqlClient.SqlCommand(strSQL, scDBConnection)

                    ' create the parameters, and add them to the SQL command

                    scDBCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID
                    ' A Nothing key or description makes the statement fail as a missing
                    ' parameter; it does not clear the column.
                    scDBCommand.Parameters.Add("@MainMenuKey", SqlDbType.NVarChar).Value = strMainMenuKey
                    scDBCommand.Parameters.Add("@MainMenuDescription", SqlDbType.NVarChar).Value = strMainMenuDescription
                    scDBCommand.Parameters.Add("@MainMenuGroup", SqlDbType.Int).Value = intMainMenuGroup
                    scDBCommand.Parameters.Add("@MainMenuLevel", SqlDbType.Int).Value = intMainMenuLevel
                    scDBCommand.Parameters.Add("@MainMenuOrder", SqlDbType.Int).Value = intMainMenuOrder
                    ' Passing Nothing deletes any stored picture by setting it to NULL. To keep
                    ' the existing picture, the caller must pass its current bytes back in.
                    If abytMainMenuPicture Is Nothing Then
                        scDBCommand.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = DBNull.Value
                    Else
                        scDBCommand.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = abytMainMenuPicture
                    End If
                    scDBCommand.Parameters.Add("@MainMenuIsActive", SqlDbType.Bit).Value = blnMainMenuIsActive
                    ' A flag with no value clears the column to NULL; it does not mean "leave as
                    ' is".
                    If Not blnMainMenuIsAssetInventory.HasValue Then
                        scDBCommand.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scDBCommand.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = blnMainMenuIsAssetInventory
                    End If
                    If Not blnMainMenuIsTime.HasValue Then
                        scDBCommand.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scDBCommand.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = blnMainMenuIsTime
                    End If
                    If Not blnMainMenuIsPOS.HasValue Then
                        scDBCommand.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scDBCommand.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = blnMainMenuIsPOS
                    End If
                    ' The affected-row count is discarded. When no row matches, the count is 0 and
                    ' the method returns normally, just as it does for a match.
                    scDBCommand.ExecuteNonQuery()

                End Using

                ' On an exception this line is skipped and the Using's Dispose closes the
                ' connection.
                scDBConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException passes through unwrapped, as in the Insert methods.
            Throw
        Catch ex As System.Exception
            ' The wording differs from the Insert messages ("updating record in"), so the two
            ' kinds of failure can be told apart.
            Throw New ApplicationException(mstrERROR_MODULE_NAME & THIS_PROC & ": Error updating record in table ""appMainMenu"": " & ex.Message, ex)
        End Try
    End Sub

End Class
