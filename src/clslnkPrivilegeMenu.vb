' Writes and reads rows of the lnkPrivilegeMenu table, each row linking one PrivilegeID to one
' MainMenuID with an active flag and create and modified dates. Insert and Update each come in
' three connection styles. The first opens and closes its own SqlConnection from
' g_strConnectionString. The second runs on a caller-supplied connection. The third also enlists
' the command in a caller-supplied SqlTransaction, so that several writes commit or roll back
' together. CheckMenu counts the links for a privilege and menu pair, and GetDataSetPermission
' joins the links to appMainMenu for one menu level. Every method passes ThreadAbortException
' through and wraps any other failure in an ApplicationException that names the method and keeps
' the original as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clslnkPrivilegeMenu
	#Region "Methods"
	''' <summary>
	''' Self-contained insert that writes one link row under a freshly generated key and returns
	''' that key, so the caller can refer to the new row without reading it back. The key is
	''' returned only when ExecuteNonQuery succeeds; on any failure the caller gets an exception
	''' instead.
	''' </summary>
	Friend Shared Function Insert(ByVal guidPrivilegeID As Guid, ByVal guidMainMenuID As Guid, ByVal blnlnkPrivilegeMenuIsActive As Boolean, ByVal dtlnkPrivilegeMenuCreateDate As DateTime, ByVal dtlnkPrivilegeMenuModifiedDate As DateTime) As Guid
		Try
			' The column list and the VALUES placeholders are in the same order, and each
			' placeholder name matches a parameter added below; renaming one side without the
			' other makes the server reject the statement.
			Dim strSql As String = "INSERT INTO [lnkPrivilegeMenu] (" &
				"[lnkPrivilegeMenu], " &
				"[PrivilegeID], " &
				"[MainMenuID], " &
				"[lnkPrivilegeMenuIsActive], " &
				"[lnkPrivilegeMenuCreateDate], " &
				"[lnkPrivilegeMenuModifiedDate]" &
				") VALUES (" &
				"@lnkPrivilegeMenu, " &
				"@PrivilegeID, " &
				"@MainMenuID, " &
				"@lnkPrivilegeMenuIsActive, " &
				"@lnkPrivilegeMenuCreateDate, " &
				"@lnkPrivilegeMenuModifiedDate)"


			' create a new Guid
			Dim guidlnkPrivilegeMenu As Guid = Guid.NewGuid()

			' make the connection
			Using objConnection As New SqlConnection(g_strConnectionString)
				' open the connection
				objConnection.Open()

				' create the command object and parameters
				Using cmCommand As New SqlCommand(strSql, objConnection)
					' The key parameter fills the lnkPrivilegeMenu column, which this Function
					' sets itself rather than leaving to the database.
					cmCommand.Parameters.Add("@lnkPrivilegeMenu", SqlDbType.UniqueIdentifier).Value = guidlnkPrivilegeMenu
					cmCommand.Parameters.Add("@PrivilegeID", SqlDbType.UniqueIdentifier).Value = guidPrivilegeID
					cmCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID
					' Boolean True and False go to the server as bit 1 and 0.
					cmCommand.Parameters.Add("@lnkPrivilegeMenuIsActive", SqlDbType.Bit).Value = blnlnkPrivilegeMenuIsActive
					' SqlDbType.DateTime has a narrower range than .NET DateTime, so
					' DateTime.MinValue or another value below that range fails when the command
					' runs rather than here.
					cmCommand.Parameters.Add("@lnkPrivilegeMenuCreateDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuCreateDate
					cmCommand.Parameters.Add("@lnkPrivilegeMenuModifiedDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuModifiedDate


					' execute the insert
					cmCommand.ExecuteNonQuery()
				End Using

				' close the connection
				objConnection.Close()
			End Using


			' return the primary key
			Return guidlnkPrivilegeMenu
		Catch ex As Threading.ThreadAbortException
			' Rethrown untouched so that a thread abort is not caught and wrapped by the general
			' handler below.
			Throw
		Catch ex As Exception
			' Every other error, from opening the connection through ExecuteNonQuery, is wrapped
			' with the method and table in the message; the server's SqlException or the
			' connection error stays available as InnerException.
			Throw New ApplicationException("clslnkPrivilegeMenu.Insert: Error inserting record to table ""lnkPrivilegeMenu"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Same self-contained insert, but the key comes from the caller instead of Guid.NewGuid, and
	''' nothing is returned.
	''' </summary>
	Friend Shared Sub Insert(ByVal guidlnkPrivilegeMenu As Guid, ByVal guidPrivilegeID As Guid, ByVal guidMainMenuID As Guid, ByVal blnlnkPrivilegeMenuIsActive As Boolean, ByVal dtlnkPrivilegeMenuCreateDate As DateTime, ByVal dtlnkPrivilegeMenuModifiedDate As DateTime)
		Try
			Dim strSql As String = "INSERT INTO [lnkPrivilegeMenu] (" &
				"[lnkPrivilegeMenu], " &
				"[PrivilegeID], " &
				"[MainMenuID], " &
				"[lnkPrivilegeMenuIsActive], " &
				"[lnkPrivilegeMenuCreateDate], " &
				"[lnkPrivilegeMenuModifiedDate]" &
				") VALUES (" &
				"@lnkPrivilegeMenu, " &
				"@PrivilegeID, " &
				"@MainMenuID, " &
				"@lnkPrivilegeMenuIsActive, " &
				"@lnkPrivilegeMenuCreateDate, " &
				"@lnkPrivilegeMenuModifiedDate)"


			' make the connection
			Using objConnection As New SqlConnection(g_strConnectionString)
				' open the connection
				objConnection.Open()

				' create the command object and parameters
				Using cmCommand As New SqlCommand(strSql, objConnection)
					' Values bind to placeholders by name, so the order of these Add calls does
					' not have to follow the column order.
					cmCommand.Parameters.Add("@lnkPrivilegeMenu", SqlDbType.UniqueIdentifier).Value = guidlnkPrivilegeMenu
					cmCommand.Parameters.Add("@PrivilegeID", SqlDbType.UniqueIdentifier).Value = guidPrivilegeID
					cmCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID
					cmCommand.Parameters.Add("@lnkPrivilegeMenuIsActive", SqlDbType.Bit).Value = blnlnkPrivilegeMenuIsActive
					cmCommand.Parameters.Add("@lnkPrivilegeMenuCreateDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuCreateDate
					cmCommand.Parameters.Add("@lnkPrivilegeMenuModifiedDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuModifiedDate


					' execute the insert
					cmCommand.ExecuteNonQuery()
				End Using

				' close the connection
				objConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' This message is identical to the key-generating overload's, so only the stack trace,
			' not the text, tells which Insert overload failed.
			Throw New ApplicationException("clslnkPrivilegeMenu.Insert: Error inserting record to table ""lnkPrivilegeMenu"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Runs on the caller's connection, which must already be open, since this overload neither
	''' opens nor closes it; the connection stays open afterwards for further commands. A key is
	''' generated and returned as in the first Insert.
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection as SqlConnection, ByVal guidPrivilegeID As Guid, ByVal guidMainMenuID As Guid, ByVal blnlnkPrivilegeMenuIsActive As Boolean, ByVal dtlnkPrivilegeMenuCreateDate As DateTime, ByVal dtlnkPrivilegeMenuModifiedDate As DateTime) As Guid
		Try
			Dim strSql As String = "INSERT INTO [lnkPrivilegeMenu] (" &
				"[lnkPrivilegeMenu], " &
				"[PrivilegeID], " &
				"[MainMenuID], " &
				"[lnkPrivilegeMenuIsActive], " &
				"[lnkPrivilegeMenuCreateDate], " &
				"[lnkPrivilegeMenuModifiedDate]" &
				") VALUES (" &
				"@lnkPrivilegeMenu, " &
				"@PrivilegeID, " &
				"@MainMenuID, " &
				"@lnkPrivilegeMenuIsActive, " &
				"@lnkPrivilegeMenuCreateDate, " &
				"@lnkPrivilegeMenuModifiedDate)"


			' create a new Guid
			Dim guidlnkPrivilegeMenu As Guid = Guid.NewGuid()

				' create the command object and parameters
				Using cmCommand As New SqlCommand(strSql, scConnection)
					' No transaction is set on this command, so SqlClient refuses to run it if the
					' caller has begun a local transaction on scConnection; the stTransaction
					' overloads cover that case.
					cmCommand.Parameters.Add("@lnkPrivilegeMenu", SqlDbType.UniqueIdentifier).Value = guidlnkPrivilegeMenu
					cmCommand.Parameters.Add("@PrivilegeID", SqlDbType.UniqueIdentifier).Value = guidPrivilegeID
					cmCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID
					cmCommand.Parameters.Add("@lnkPrivilegeMenuIsActive", SqlDbType.Bit).Value = blnlnkPrivilegeMenuIsActive
					cmCommand.Parameters.Add("@lnkPrivilegeMenuCreateDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuCreateDate
					cmCommand.Parameters.Add("@lnkPrivilegeMenuModifiedDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuModifiedDate


					' execute the insert
					cmCommand.ExecuteNonQuery()
				End Using


			' return the primary key
			Return guidlnkPrivilegeMenu
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' The connection is left open and in the caller's hands after a failure here, as on
			' success.
			Throw New ApplicationException("clslnkPrivilegeMenu.Insert: Error inserting record to table ""lnkPrivilegeMenu"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Caller-connection insert with a caller-supplied key. scConnection must be open and is left
	''' open.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection as SqlConnection, ByVal guidlnkPrivilegeMenu As Guid, ByVal guidPrivilegeID As Guid, ByVal guidMainMenuID As Guid, ByVal blnlnkPrivilegeMenuIsActive As Boolean, ByVal dtlnkPrivilegeMenuCreateDate As DateTime, ByVal dtlnkPrivilegeMenuModifiedDate As DateTime)
		Try
			Dim strSql As String = "INSERT INTO [lnkPrivilegeMenu] (" &
				"[lnkPrivilegeMenu], " &
				"[PrivilegeID], " &
				"[MainMenuID], " &
				"[lnkPrivilegeMenuIsActive], " &
				"[lnkPrivilegeMenuCreateDate], " &
				"[lnkPrivilegeMenuModifiedDate]" &
				") VALUES (" &
				"@lnkPrivilegeMenu, " &
				"@PrivilegeID, " &
				"@MainMenuID, " &
				"@lnkPrivilegeMenuIsActive, " &
				"@lnkPrivilegeMenuCreateDate, " &
				"@lnkPrivilegeMenuModifiedDate)"


				' create the command object and parameters
				Using cmCommand As New SqlCommand(strSql, scConnection)
					cmCommand.Parameters.Add("@lnkPrivilegeMenu", SqlDbType.UniqueIdentifier).Value = guidlnkPrivilegeMenu
					cmCommand.Parameters.Add("@PrivilegeID", SqlDbType.UniqueIdentifier).Value = guidPrivilegeID
					cmCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID
					cmCommand.Parameters.Add("@lnkPrivilegeMenuIsActive", SqlDbType.Bit).Value = blnlnkPrivilegeMenuIsActive
					cmCommand.Parameters.Add("@lnkPrivilegeMenuCreateDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuCreateDate
					cmCommand.Parameters.Add("@lnkPrivilegeMenuModifiedDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuModifiedDate


					' execute the insert
					cmCommand.ExecuteNonQuery()
				End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' A failed insert here changes nothing else on the connection; whether to keep using
			' it is up to the caller.
			Throw New ApplicationException("clslnkPrivilegeMenu.Insert: Error inserting record to table ""lnkPrivilegeMenu"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Transactional insert. The command is enlisted in stTransaction, which must belong to
	''' scConnection, so the row becomes permanent only when the caller commits and is removed on
	''' rollback. The generated key is returned before that commit, so it names a row that a later
	''' rollback can still take away.
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection as SqlConnection, ByVal stTransaction as SqlTransaction, ByVal guidPrivilegeID As Guid, ByVal guidMainMenuID As Guid, ByVal blnlnkPrivilegeMenuIsActive As Boolean, ByVal dtlnkPrivilegeMenuCreateDate As DateTime, ByVal dtlnkPrivilegeMenuModifiedDate As DateTime) As Guid
		Try
			Dim strSql As String = "INSERT INTO [lnkPrivilegeMenu] (" &
				"[lnkPrivilegeMenu], " &
				"[PrivilegeID], " &
				"[MainMenuID], " &
				"[lnkPrivilegeMenuIsActive], " &
				"[lnkPrivilegeMenuCreateDate], " &
				"[lnkPrivilegeMenuModifiedDate]" &
				") VALUES (" &
				"@lnkPrivilegeMenu, " &
				"@PrivilegeID, " &
				"@MainMenuID, " &
				"@lnkPrivilegeMenuIsActive, " &
				"@lnkPrivilegeMenuCreateDate, " &
				"@lnkPrivilegeMenuModifiedDate)"


			' create a new Guid
			Dim guidlnkPrivilegeMenu As Guid = Guid.NewGuid()

				' create the command object and parameters
				Using cmCommand As New SqlCommand(strSql, scConnection, stTransaction)
					' Until the caller commits, the new row exists only inside stTransaction.
					cmCommand.Parameters.Add("@lnkPrivilegeMenu", SqlDbType.UniqueIdentifier).Value = guidlnkPrivilegeMenu
					cmCommand.Parameters.Add("@PrivilegeID", SqlDbType.UniqueIdentifier).Value = guidPrivilegeID
					cmCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID
					cmCommand.Parameters.Add("@lnkPrivilegeMenuIsActive", SqlDbType.Bit).Value = blnlnkPrivilegeMenuIsActive
					cmCommand.Parameters.Add("@lnkPrivilegeMenuCreateDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuCreateDate
					cmCommand.Parameters.Add("@lnkPrivilegeMenuModifiedDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuModifiedDate


					' execute the insert
					cmCommand.ExecuteNonQuery()
				End Using

			' return the primary key
			Return guidlnkPrivilegeMenu
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' This method never commits or rolls back, so after this exception stTransaction is
			' still open and resolving it is left to the caller.
			Throw New ApplicationException("clslnkPrivilegeMenu.Insert: Error inserting record to table ""lnkPrivilegeMenu"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Transactional insert with a caller-supplied key. It has the same open-connection and commit
	''' rules as the overload above, and it returns nothing.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection as SqlConnection, ByVal stTransaction as SqlTransaction, ByVal guidlnkPrivilegeMenu As Guid, ByVal guidPrivilegeID As Guid, ByVal guidMainMenuID As Guid, ByVal blnlnkPrivilegeMenuIsActive As Boolean, ByVal dtlnkPrivilegeMenuCreateDate As DateTime, ByVal dtlnkPrivilegeMenuModifiedDate As DateTime)
		Try
			Dim strSql As String = "INSERT INTO [lnkPrivilegeMenu] (" &
				"[lnkPrivilegeMenu], " &
				"[PrivilegeID], " &
				"[MainMenuID], " &
				"[lnkPrivilegeMenuIsActive], " &
				"[lnkPrivilegeMenuCreateDate], " &
				"[lnkPrivilegeMenuModifiedDate]" &
				") VALUES (" &
				"@lnkPrivilegeMenu, " &
				"@PrivilegeID, " &
				"@MainMenuID, " &
				"@lnkPrivilegeMenuIsActive, " &
				"@lnkPrivilegeMenuCreateDate, " &
				"@lnkPrivilegeMenuModifiedDate)"


				' create the command object and parameters
				Using cmCommand As New SqlCommand(strSql, scConnection, stTransaction)
					cmCommand.Parameters.Add("@lnkPrivilegeMenu", SqlDbType.UniqueIdentifier).Value = guidlnkPrivilegeMenu
					cmCommand.Parameters.Add("@PrivilegeID", SqlDbType.UniqueIdentifier).Value = guidPrivilegeID
					cmCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID
					cmCommand.Parameters.Add("@lnkPrivilegeMenuIsActive", SqlDbType.Bit).Value = blnlnkPrivilegeMenuIsActive
					cmCommand.Parameters.Add("@lnkPrivilegeMenuCreateDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuCreateDate
					cmCommand.Parameters.Add("@lnkPrivilegeMenuModifiedDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuModifiedDate


					' execute the insert
					cmCommand.ExecuteNonQuery()
				End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' The transaction is not rolled back here; the caller sees the wrapped error and
			' decides.
			Throw New ApplicationException("clslnkPrivilegeMenu.Insert: Error inserting record to table ""lnkPrivilegeMenu"": " & ex.Message, ex)
		End Try
	End Sub


	'-----------------------------------------------------------------------------------------------
	'	Method :	Update	
	'	Purpose :	Updates record in table "lnkPrivilegeMenu"
	'-----------------------------------------------------------------------------------------------
	Friend Shared Sub Update(ByVal guidlnkPrivilegeMenu As Guid, ByVal guidPrivilegeID As Guid, ByVal guidMainMenuID As Guid, ByVal blnlnkPrivilegeMenuIsActive As Boolean, ByVal dtlnkPrivilegeMenuCreateDate As DateTime, ByVal dtlnkPrivilegeMenuModifiedDate As DateTime)
		' Overwrites every non-key column of the row whose key is guidlnkPrivilegeMenu, including
		' the create date. A caller that wants to keep the original create date must pass the
		' stored value back in.
		Try
			' The WHERE clause matches only the key. If no row has that key, the statement affects
			' zero rows, and because the ExecuteNonQuery count is not checked, that passes without
			' an error.
			Dim strSql As String = "UPDATE [lnkPrivilegeMenu] SET " &
				"[PrivilegeID] = @PrivilegeID, " &
				"[MainMenuID] = @MainMenuID, " &
				"[lnkPrivilegeMenuIsActive] = @lnkPrivilegeMenuIsActive, " &
				"[lnkPrivilegeMenuCreateDate] = @lnkPrivilegeMenuCreateDate, " &
				"[lnkPrivilegeMenuModifiedDate] = @lnkPrivilegeMenuModifiedDate" &
				" WHERE " &
				"[lnkPrivilegeMenu] = @lnkPrivilegeMenu" 
			
			

			' make the connection
			Using objConnection As New SqlConnection(g_strConnectionString)
				' open the connection
				objConnection.Open()

				' create the command object and parameters
				Using cmCommand As New SqlCommand(strSql, objConnection)
					' The key parameter feeds only the WHERE clause; the other five fill the SET
					' list.
					cmCommand.Parameters.Add("@lnkPrivilegeMenu", SqlDbType.UniqueIdentifier).Value = guidlnkPrivilegeMenu
					cmCommand.Parameters.Add("@PrivilegeID", SqlDbType.UniqueIdentifier).Value = guidPrivilegeID
					cmCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID
					cmCommand.Parameters.Add("@lnkPrivilegeMenuIsActive", SqlDbType.Bit).Value = blnlnkPrivilegeMenuIsActive
					cmCommand.Parameters.Add("@lnkPrivilegeMenuCreateDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuCreateDate
					cmCommand.Parameters.Add("@lnkPrivilegeMenuModifiedDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuModifiedDate

					' execute the update
					cmCommand.ExecuteNonQuery()
				End Using

				' close the connection
				objConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' Wrapped like the Insert errors, with Update named in the message.
			Throw New ApplicationException("clslnkPrivilegeMenu.Update: Error updating record in table ""lnkPrivilegeMenu"": " & ex.Message, ex)
		End Try
	End Sub

	'-----------------------------------------------------------------------------------------------
	'	Method :	Update	
	'	Purpose :	Performs a partial Update of the table "lnkPrivilegeMenu"
	'-----------------------------------------------------------------------------------------------
	Friend Shared Sub Update(ByVal guidlnkPrivilegeMenu As Guid, ParamArray aspParams() As SqlParameter)
		' the column names for the UPDATE SQL statement
		Dim aColumnNames As List(Of String) = New List(Of String)

		' Builds the SET list from the parameters' own names, so each ParameterName must be '@'
		' followed by a column name of lnkPrivilegeMenu. The values and SqlDbTypes come from the
		' SqlParameter objects the caller built.
		Try
			' iterate through the Parameters array and build the list of columns to be updated
			Dim spParam As SqlParameter

			' Parameters '@lnkPrivilegeMenuIsActive' and '@lnkPrivilegeMenuModifiedDate' give 'SET
			' [lnkPrivilegeMenuIsActive] = @lnkPrivilegeMenuIsActive,
			' [lnkPrivilegeMenuModifiedDate] = @lnkPrivilegeMenuModifiedDate'. With no parameters
			' the SET list is empty, the server rejects the statement, and the result is the
			' wrapped ApplicationException.
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					' This is thrown inside the Try and before any SQL runs, so nothing is changed
					' and the message reaches the caller wrapped by the general handler, prefixed
					' with the method name.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' TrimStart removes every leading '@', so the bracketed column name has none while
				' the placeholder keeps the name exactly as given.
				aColumnNames.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
			Next

			' Build the SQL statement
			Dim strSql As String = "UPDATE [lnkPrivilegeMenu] SET " & String.Join(", ", aColumnNames.ToArray()) & " WHERE [lnkPrivilegeMenu] = @lnkPrivilegeMenu" 

			' make the connection
			Using objConnection As SqlConnection = New SqlConnection(g_strConnectionString)
				' open the connection
				objConnection.Open()

				' create the command object and Parameters
				Using cmCommand As New SqlCommand(strSql, objConnection)
					' The key is bound here, apart from aspParams, to give the WHERE placeholder
					' its value.
					cmCommand.Parameters.Add("@lnkPrivilegeMenu", SqlDbType.UniqueIdentifier).Value = guidlnkPrivilegeMenu

					' add the parameter list passed in
					cmCommand.Parameters.AddRange(aspParams)

					' execute the update
					cmCommand.ExecuteNonQuery()
				End Using

				' close the connection
				objConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' Errors from the server about an unknown column name in the built SET list arrive
			' here too.
			Throw New ApplicationException("clslnkPrivilegeMenu.Update: Error updating record in table ""lnkPrivilegeMenu"": " & ex.Message, ex)
		End Try
	End Sub


	'-----------------------------------------------------------------------------------------------
	'	Method :	Update	
	'	Purpose :	Updates record in table "lnkPrivilegeMenu"
	'-----------------------------------------------------------------------------------------------
	Friend Shared Sub Update(
		ByVal scConnection as SqlConnection, 
										ByVal guidlnkPrivilegeMenu As Guid, 
										ByVal guidPrivilegeID As Guid, 
										ByVal guidMainMenuID As Guid, 
										ByVal blnlnkPrivilegeMenuIsActive As Boolean, 
										ByVal dtlnkPrivilegeMenuCreateDate As DateTime, 
										ByVal dtlnkPrivilegeMenuModifiedDate As DateTime)
		' Full update on the caller's connection. scConnection must be open and is neither opened
		' nor closed here, and every column, including the create date, is overwritten as in the
		' self-contained full Update.
		Try
			Dim strSql As String = "UPDATE [lnkPrivilegeMenu] SET " &
				"[PrivilegeID] = @PrivilegeID, " &
				"[MainMenuID] = @MainMenuID, " &
				"[lnkPrivilegeMenuIsActive] = @lnkPrivilegeMenuIsActive, " &
				"[lnkPrivilegeMenuCreateDate] = @lnkPrivilegeMenuCreateDate, " &
				"[lnkPrivilegeMenuModifiedDate] = @lnkPrivilegeMenuModifiedDate" &
				" WHERE " &
				"[lnkPrivilegeMenu] = @lnkPrivilegeMenu" 
			
			

				' create the command object and parameters
				Using cmCommand As New SqlCommand(strSql, scConnection)
					' No transaction is set, so this cannot run on a connection with a pending
					' local transaction; the overload that takes stTransaction covers that case.
					cmCommand.Parameters.Add("@lnkPrivilegeMenu", SqlDbType.UniqueIdentifier).Value = guidlnkPrivilegeMenu
					cmCommand.Parameters.Add("@PrivilegeID", SqlDbType.UniqueIdentifier).Value = guidPrivilegeID
					cmCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID
					cmCommand.Parameters.Add("@lnkPrivilegeMenuIsActive", SqlDbType.Bit).Value = blnlnkPrivilegeMenuIsActive
					cmCommand.Parameters.Add("@lnkPrivilegeMenuCreateDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuCreateDate
					cmCommand.Parameters.Add("@lnkPrivilegeMenuModifiedDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuModifiedDate

					' execute the update
					cmCommand.ExecuteNonQuery()
				End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' Zero matched rows is not an error here either, since the affected count is ignored.
			Throw New ApplicationException("clslnkPrivilegeMenu.Update: Error updating record in table ""lnkPrivilegeMenu"": " & ex.Message, ex)
		End Try
	End Sub

	'-----------------------------------------------------------------------------------------------
	'	Method :	Update	
	'	Purpose :	Performs a partial Update of the table "lnkPrivilegeMenu"
	'-----------------------------------------------------------------------------------------------
	Friend Shared Sub Update(ByVal scConnection as SqlConnection, 
										ByVal guidlnkPrivilegeMenu As Guid, 
										ParamArray aspParams() As SqlParameter)
		' the column names for the UPDATE SQL statement
		Dim aColumnNames As List(Of String) = New List(Of String)

		' Caller-connection partial update with the same name-to-column rule and '@' check as the
		' self-contained form, running on an already open scConnection.
		Try
			' iterate through the Parameters array and build the list of columns to be updated
			Dim spParam As SqlParameter

			' A single parameter '@MainMenuID' gives 'UPDATE [lnkPrivilegeMenu] SET [MainMenuID] =
			' @MainMenuID WHERE [lnkPrivilegeMenu] = @lnkPrivilegeMenu'.
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					' Raised before the command exists, so a bad name leaves the row and the
					' connection untouched.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				aColumnNames.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
			Next

			' Build the SQL statement
			Dim strSql As String = "UPDATE [lnkPrivilegeMenu] SET " & String.Join(", ", aColumnNames.ToArray()) & " WHERE [lnkPrivilegeMenu] = @lnkPrivilegeMenu" 

				' create the command object and Parameters
				Using cmCommand As New SqlCommand(strSql, scConnection)
					' The key is bound apart from aspParams, for the WHERE clause.
					cmCommand.Parameters.Add("@lnkPrivilegeMenu", SqlDbType.UniqueIdentifier).Value = guidlnkPrivilegeMenu

					' add the parameter list passed in
					cmCommand.Parameters.AddRange(aspParams)

					' execute the update
					cmCommand.ExecuteNonQuery()
				End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' The connection stays open after a failure and remains the caller's to close.
			Throw New ApplicationException("clslnkPrivilegeMenu.Update: Error updating record in table ""lnkPrivilegeMenu"": " & ex.Message, ex)
		End Try
	End Sub


	'-----------------------------------------------------------------------------------------------
	'	Method :	Update	
	'	Purpose :	Updates record in table "lnkPrivilegeMenu"
	'-----------------------------------------------------------------------------------------------
	Friend Shared Sub Update(
		ByVal scConnection as SqlConnection, 
	 ByVal stTransaction as SqlTransaction, 
										ByVal guidlnkPrivilegeMenu As Guid, 
										ByVal guidPrivilegeID As Guid, 
										ByVal guidMainMenuID As Guid, 
										ByVal blnlnkPrivilegeMenuIsActive As Boolean, 
										ByVal dtlnkPrivilegeMenuCreateDate As DateTime, 
										ByVal dtlnkPrivilegeMenuModifiedDate As DateTime)
		' The update joins stTransaction, so it takes effect only on commit and is undone by
		' rollback. This method neither commits nor rolls back, and a failure leaves the
		' transaction for the caller to resolve.
		Try
			Dim strSql As String = "UPDATE [lnkPrivilegeMenu] SET " &
				"[PrivilegeID] = @PrivilegeID, " &
				"[MainMenuID] = @MainMenuID, " &
				"[lnkPrivilegeMenuIsActive] = @lnkPrivilegeMenuIsActive, " &
				"[lnkPrivilegeMenuCreateDate] = @lnkPrivilegeMenuCreateDate, " &
				"[lnkPrivilegeMenuModifiedDate] = @lnkPrivilegeMenuModifiedDate" &
				" WHERE " &
				"[lnkPrivilegeMenu] = @lnkPrivilegeMenu" 
			
			

				' create the command object and parameters
				Using cmCommand As New SqlCommand(strSql, scConnection, stTransaction)
					' Like the other full updates, this overwrites the create date with whatever
					' the caller passes.
					cmCommand.Parameters.Add("@lnkPrivilegeMenu", SqlDbType.UniqueIdentifier).Value = guidlnkPrivilegeMenu
					cmCommand.Parameters.Add("@PrivilegeID", SqlDbType.UniqueIdentifier).Value = guidPrivilegeID
					cmCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID
					cmCommand.Parameters.Add("@lnkPrivilegeMenuIsActive", SqlDbType.Bit).Value = blnlnkPrivilegeMenuIsActive
					cmCommand.Parameters.Add("@lnkPrivilegeMenuCreateDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuCreateDate
					cmCommand.Parameters.Add("@lnkPrivilegeMenuModifiedDate", SqlDbType.DateTime).Value = dtlnkPrivilegeMenuModifiedDate

					' execute the update
					cmCommand.ExecuteNonQuery()
				End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' After this exception the row may be locked by the still-open transaction until the
			' caller commits or rolls back.
			Throw New ApplicationException("clslnkPrivilegeMenu.Update: Error updating record in table ""lnkPrivilegeMenu"": " & ex.Message, ex)
		End Try
	End Sub


	'-----------------------------------------------------------------------------------------------
	'	Method :	CheckMenu	
	'	Purpose :	Tells whether the privilege already has a link to the menu
	'-----------------------------------------------------------------------------------------------
	Friend Shared Function CheckMenu(ByVal guidPrivilegeID As Guid, ByVal guidMainMenuID As Guid) As Boolean
		' Stays False unless the count query succeeds; errors are thrown rather than reported as
		' False.
		Dim blnRetVal As Boolean = False
		Try
			' The count can exceed 1 when the same pair was inserted more than once; 2 rows give 2
			' > 0, which is True. Insert never consults this count, so a caller wanting one link
			' per pair checks here first.
			Dim strSql As String = "SELECT COUNT(*) FROM [lnkPrivilegeMenu] WHERE [PrivilegeID] = @PrivilegeID AND [MainMenuID] = @MainMenuID"

			' make the connection
			Using objConnection As New SqlConnection(g_strConnectionString)
				' open the connection
				objConnection.Open()

				Using cmCommand As New SqlCommand(strSql, objConnection)
					' Both keys are required, so a link for the privilege under a different menu
					' does not count.
					cmCommand.Parameters.Add("@PrivilegeID", SqlDbType.UniqueIdentifier).Value = guidPrivilegeID
					cmCommand.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID

					' any link row, active or not, counts
					blnRetVal = CInt(cmCommand.ExecuteScalar()) > 0
				End Using

				' close the connection
				objConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clslnkPrivilegeMenu.CheckMenu: Error retrieving data from table ""lnkPrivilegeMenu"": " & ex.Message, ex)
		End Try
		' Reached only when the query succeeded, since every failure path throws.
		Return blnRetVal
	End Function

	'-----------------------------------------------------------------------------------------------
	'	Method :	GetDataSetPermission	
	'	Purpose :	Lists the privilege's links to the menus of one level
	'-----------------------------------------------------------------------------------------------
	''' <summary>
	''' Returns the privilege's links to the menu rows of level intMainMenuLevel, in MainMenuGroup
	''' and MainMenuOrder, as lnkPrivilegeMenu (first, the link's id), MainMenuDescription,
	''' MainMenuGroup, MainMenuLevel, MainMenuOrder, MainMenuIsActive and lnkPrivilegeMenuIsActive.
	''' strModule "Time", "POS" or "Warehouse" keeps only the menus of that module; any other value
	''' keeps all.
	''' </summary>
	Friend Shared Function GetDataSetPermission(ByVal guidPrivilegeID As Guid, ByVal intMainMenuLevel As Integer, ByVal strModule As String) As DataSet
		' Created before the Try so that it can be returned after the connection closes; a failure
		' throws instead of returning a partly filled DataSet.
		Dim dsRetVal As New DataSet
		Try
			' The INNER JOIN drops links whose MainMenuID has no appMainMenu row, and the level
			' test keeps only menus at intMainMenuLevel.
			Dim strSql As String = "SELECT [lnkPrivilegeMenu].[lnkPrivilegeMenu], [appMainMenu].[MainMenuDescription], [appMainMenu].[MainMenuGroup], " &
				"[appMainMenu].[MainMenuLevel], [appMainMenu].[MainMenuOrder], [appMainMenu].[MainMenuIsActive], [lnkPrivilegeMenu].[lnkPrivilegeMenuIsActive] " &
				"FROM [lnkPrivilegeMenu] INNER JOIN [appMainMenu] ON [lnkPrivilegeMenu].[MainMenuID] = [appMainMenu].[MainMenuID] " &
				"WHERE [lnkPrivilegeMenu].[PrivilegeID] = @PrivilegeID AND [appMainMenu].[MainMenuLevel] = @MainMenuLevel"

			' the module setting picks the flag column of the menus to keep
			Select Case strModule
				' Only these three exact strings add a filter. Any other value, including Nothing
				' or an empty string, matches no Case and keeps menus of every module.
				Case "Time"
					strSql = strSql & " AND [appMainMenu].[MainMenuIsTime] = 1"
				Case "POS"
					strSql = strSql & " AND [appMainMenu].[MainMenuIsPOS] = 1"
				Case "Warehouse"
					' 'Warehouse' filters on the MainMenuIsAssetInventory flag.
					strSql = strSql & " AND [appMainMenu].[MainMenuIsAssetInventory] = 1"
			End Select

			' ORDER BY is appended after the optional module filter so that the WHERE clause stays
			' whole; any filter added after this line would follow ORDER BY and break the
			' statement.
			strSql = strSql & " ORDER BY [appMainMenu].[MainMenuGroup], [appMainMenu].[MainMenuOrder]"

			' make the connection
			Using objConnection As New SqlConnection(g_strConnectionString)
				' open the connection
				objConnection.Open()

				Using cmCommand As New SqlCommand(strSql, objConnection)
					' Both values are sent as parameters; the only text built into the statement
					' is the fixed module filters above.
					cmCommand.Parameters.Add("@PrivilegeID", SqlDbType.UniqueIdentifier).Value = guidPrivilegeID
					cmCommand.Parameters.Add("@MainMenuLevel", SqlDbType.Int).Value = intMainMenuLevel

					' The connection is already open, so Fill uses it as found. Fill also creates
					' the named table when no rows match, so callers get an empty table rather
					' than a missing one; level 2 yields table 'lnkPrivilegeMenu2'.
					Using daAdapter As New SqlDataAdapter(cmCommand)
						' each level gets its own table name, so that the tables of two levels can share a DataSet
						daAdapter.Fill(dsRetVal, "lnkPrivilegeMenu" & intMainMenuLevel)
					End Using
				End Using

				' close the connection
				objConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clslnkPrivilegeMenu.GetDataSetPermission: Error retrieving data from table ""lnkPrivilegeMenu"": " & ex.Message, ex)
		End Try
		' The DataSet holds exactly one table, named after the requested level.
		Return dsRetVal
	End Function


	#End Region 'Methods

End Class 'clslnkPrivilegeMenu
