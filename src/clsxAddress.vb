' Inserts, updates, deletes and reads rows of the xAddress table through parameterized SQL
' commands. Insert has six overloads that vary in two ways. First, the caller either supplies the
' AddressID or the method creates one with Guid.NewGuid and returns it. Second, the method opens
' its own connection from g_strConnectionString, or runs on a connection the caller owns, with or
' without the caller's transaction. Update, Delete and GetDataSet always open and close a
' connection of their own. Every method rethrows ThreadAbortException unchanged and wraps any
' other failure in an ApplicationException that names the method and keeps the original as
' InnerException.
Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsxAddress

#Region "Insert"

	''' <summary>
	''' Inserts one address on a connection it opens and disposes itself, then returns the AddressID
	''' it generated. Because the connection is new, the insert is not part of any transaction the
	''' caller holds and cannot be rolled back through one.
	''' </summary>
	Friend Shared Function Insert(ByVal guidCompanyID As System.Guid, _
ByVal guidAddressTypeID As System.Guid, _
ByVal strAddressLine1 As String, _
ByVal strAddressLine2 As String, _
ByVal guidSuburbID As System.Nullable(Of System.Guid), _
ByVal guidPostcodeID As System.Nullable(Of System.Guid), _
ByVal guidStateID As System.Nullable(Of System.Guid), _
ByVal guidCountryID As System.Nullable(Of System.Guid), _
ByVal dtAddressCreatedDate As Date, _
ByVal dtAddressModifiedDatetime As Date _
) As System.Guid

		Dim strSQL As String
		Dim guidAddressID As System.Guid

		Try

			' This statement text is repeated in all six Insert overloads. Each column in the list
			' pairs by position with the placeholder at the same position in VALUES, and every
			' placeholder needs a parameter of the same name added below, or the command fails
			' when executed.
			strSQL = "INSERT INTO [xAddress]" & _
			 " ([AddressID]" & _
			 ", [CompanyID]" & _
			 ", [AddressTypeID]" & _
			 ", [AddressLine1]" & _
			 ", [AddressLine2]" & _
			 ", [SuburbID]" & _
			 ", [PostcodeID]" & _
			 ", [StateID]" & _
			 ", [CountryID]" & _
			 ", [AddressCreatedDate]" & _
			 ", [AddressModifiedDatetime])" & _
			 " VALUES (@AddressID, @CompanyID, @AddressTypeID, @AddressLine1, @AddressLine2, @SuburbID, @PostcodeID, @StateID, @CountryID, @AddressCreatedDate, @AddressModifiedDatetime)"

			' The id is created on the client before the insert, so it can be returned without
			' reading anything back from the database. If the insert then fails, the caller gets
			' the ApplicationException and never receives this id.
			guidAddressID = System.Guid.NewGuid

			' The Using block disposes the connection even when ExecuteNonQuery throws, so a
			' failed insert does not leave the connection open.
			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					' Each parameter's SqlDbType is set explicitly. The two address lines are sent
					' as VarChar with no DBNull substitution, unlike the four nullable ids below,
					' so a Nothing string is passed to the parameter as it is.
					scCommand.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
					scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
					scCommand.Parameters.Add("@AddressTypeID", SqlDbType.UniqueIdentifier).Value = guidAddressTypeID
					scCommand.Parameters.Add("@AddressLine1", SqlDbType.VarChar).Value = strAddressLine1
					scCommand.Parameters.Add("@AddressLine2", SqlDbType.VarChar).Value = strAddressLine2
					' A Nullable(Of Guid) with no value tests as Nothing here. ADO.NET only sends
					' SQL NULL for DBNull.Value, so the empty case must be mapped explicitly for
					' each of the four optional ids.
					If guidSuburbID Is Nothing Then
						scCommand.Parameters.Add("@SuburbID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
					Else
						' A Nullable that has a value boxes to its underlying Guid, so the
						' parameter receives a plain Guid.
						scCommand.Parameters.Add("@SuburbID", SqlDbType.UniqueIdentifier).Value = guidSuburbID
					End If
					If guidPostcodeID Is Nothing Then
						scCommand.Parameters.Add("@PostcodeID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@PostcodeID", SqlDbType.UniqueIdentifier).Value = guidPostcodeID
					End If
					If guidStateID Is Nothing Then
						scCommand.Parameters.Add("@StateID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@StateID", SqlDbType.UniqueIdentifier).Value = guidStateID
					End If
					If guidCountryID Is Nothing Then
						scCommand.Parameters.Add("@CountryID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@CountryID", SqlDbType.UniqueIdentifier).Value = guidCountryID
					End If
					' Both dates are sent as SqlDbType.DateTime, whose range starts in the year
					' 1753. An unset Date such as Date.MinValue (0001-01-01) is out of that range,
					' so the command fails and the caller sees the wrapped ApplicationException.
					scCommand.Parameters.Add("@AddressCreatedDate", SqlDbType.DateTime).Value = dtAddressCreatedDate
					scCommand.Parameters.Add("@AddressModifiedDatetime", SqlDbType.DateTime).Value = dtAddressModifiedDatetime
					' The affected-row count is discarded. Success means only that no exception
					' was raised.
					scCommand.ExecuteNonQuery()

				End Using

				scConnection.Close()

			End Using

		Catch ex As Threading.ThreadAbortException
			' A bare Throw rethrows the abort with its original stack and keeps it out of the
			' general handler below, so it is not wrapped.
			Throw

		Catch ex As Exception
			' Any other failure, whether from the connection, parameters or SQL, surfaces as
			' ApplicationException with the cause in InnerException. A caller looking for a
			' SqlException must therefore inspect InnerException.
			Throw New System.ApplicationException("clsxAddress.Insert: Error inserting record to table ""xAddress"": " & ex.Message, ex)

		End Try

		' Reached only after ExecuteNonQuery returns without error, so the returned id refers to a
		' row that was written.
		Return guidAddressID

	End Function

	''' <summary>
	''' Works like the generating overload but writes the AddressID the caller passes and returns
	''' nothing. The caller therefore knows the id before the row exists and is responsible for
	''' choosing one the table will accept.
	''' </summary>
	Friend Shared Sub Insert(ByVal guidAddressID As System.Guid, _
ByVal guidCompanyID As System.Guid, _
ByVal guidAddressTypeID As System.Guid, _
ByVal strAddressLine1 As String, _
ByVal strAddressLine2 As String, _
ByVal guidSuburbID As System.Nullable(Of System.Guid), _
ByVal guidPostcodeID As System.Nullable(Of System.Guid), _
ByVal guidStateID As System.Nullable(Of System.Guid), _
ByVal guidCountryID As System.Nullable(Of System.Guid), _
ByVal dtAddressCreatedDate As Date, _
ByVal dtAddressModifiedDatetime As Date _
)

		Dim strSQL As String

		Try

			strSQL = "INSERT INTO [xAddress]" & _
			 " ([AddressID]" & _
			 ", [CompanyID]" & _
			 ", [AddressTypeID]" & _
			 ", [AddressLine1]" & _
			 ", [AddressLine2]" & _
			 ", [SuburbID]" & _
			 ", [PostcodeID]" & _
			 ", [StateID]" & _
			 ", [CountryID]" & _
			 ", [AddressCreatedDate]" & _
			 ", [AddressModifiedDatetime])" & _
			 " VALUES (@AddressID, @CompanyID, @AddressTypeID, @AddressLine1, @AddressLine2, @SuburbID, @PostcodeID, @StateID, @CountryID, @AddressCreatedDate, @AddressModifiedDatetime)"

			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					scCommand.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
					scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
					scCommand.Parameters.Add("@AddressTypeID", SqlDbType.UniqueIdentifier).Value = guidAddressTypeID
					scCommand.Parameters.Add("@AddressLine1", SqlDbType.VarChar).Value = strAddressLine1
					scCommand.Parameters.Add("@AddressLine2", SqlDbType.VarChar).Value = strAddressLine2
					If guidSuburbID Is Nothing Then
						scCommand.Parameters.Add("@SuburbID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@SuburbID", SqlDbType.UniqueIdentifier).Value = guidSuburbID
					End If
					If guidPostcodeID Is Nothing Then
						scCommand.Parameters.Add("@PostcodeID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@PostcodeID", SqlDbType.UniqueIdentifier).Value = guidPostcodeID
					End If
					If guidStateID Is Nothing Then
						scCommand.Parameters.Add("@StateID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@StateID", SqlDbType.UniqueIdentifier).Value = guidStateID
					End If
					If guidCountryID Is Nothing Then
						scCommand.Parameters.Add("@CountryID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@CountryID", SqlDbType.UniqueIdentifier).Value = guidCountryID
					End If
					scCommand.Parameters.Add("@AddressCreatedDate", SqlDbType.DateTime).Value = dtAddressCreatedDate
					scCommand.Parameters.Add("@AddressModifiedDatetime", SqlDbType.DateTime).Value = dtAddressModifiedDatetime
					scCommand.ExecuteNonQuery()

				End Using

				scConnection.Close()

			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clsxAddress.Insert: Error inserting record to table ""xAddress"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Runs on the caller's connection, which must already be open, because this overload never
	''' calls Open. It neither closes nor disposes the connection, so the caller can run several
	''' statements on it. If that connection has a pending local transaction, SqlClient rejects a
	''' command created without it; use the overload that takes stTransaction in that case.
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
ByVal guidCompanyID As System.Guid, _
ByVal guidAddressTypeID As System.Guid, _
ByVal strAddressLine1 As String, _
ByVal strAddressLine2 As String, _
ByVal guidSuburbID As System.Nullable(Of System.Guid), _
ByVal guidPostcodeID As System.Nullable(Of System.Guid), _
ByVal guidStateID As System.Nullable(Of System.Guid), _
ByVal guidCountryID As System.Nullable(Of System.Guid), _
ByVal dtAddressCreatedDate As Date, _
ByVal dtAddressModifiedDatetime As Date _
) As System.Guid

		Dim strSQL As String
		Dim guidAddressID As System.Guid

		Try

			strSQL = "INSERT INTO [xAddress]" & _
			 " ([AddressID]" & _
			 ", [CompanyID]" & _
			 ", [AddressTypeID]" & _
			 ", [AddressLine1]" & _
			 ", [AddressLine2]" & _
			 ", [SuburbID]" & _
			 ", [PostcodeID]" & _
			 ", [StateID]" & _
			 ", [CountryID]" & _
			 ", [AddressCreatedDate]" & _
			 ", [AddressModifiedDatetime])" & _
			 " VALUES (@AddressID, @CompanyID, @AddressTypeID, @AddressLine1, @AddressLine2, @SuburbID, @PostcodeID, @StateID, @CountryID, @AddressCreatedDate, @AddressModifiedDatetime)"

			' The id is generated before the command runs, as in the first overload, and is
			' returned only when the insert succeeds.
			guidAddressID = System.Guid.NewGuid

			' Only the command is disposed here. The connection remains owned and open by the
			' caller after this method returns or throws.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

				scCommand.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
				scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
				scCommand.Parameters.Add("@AddressTypeID", SqlDbType.UniqueIdentifier).Value = guidAddressTypeID
				scCommand.Parameters.Add("@AddressLine1", SqlDbType.VarChar).Value = strAddressLine1
				scCommand.Parameters.Add("@AddressLine2", SqlDbType.VarChar).Value = strAddressLine2
				If guidSuburbID Is Nothing Then
					scCommand.Parameters.Add("@SuburbID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@SuburbID", SqlDbType.UniqueIdentifier).Value = guidSuburbID
				End If
				If guidPostcodeID Is Nothing Then
					scCommand.Parameters.Add("@PostcodeID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@PostcodeID", SqlDbType.UniqueIdentifier).Value = guidPostcodeID
				End If
				If guidStateID Is Nothing Then
					scCommand.Parameters.Add("@StateID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@StateID", SqlDbType.UniqueIdentifier).Value = guidStateID
				End If
				If guidCountryID Is Nothing Then
					scCommand.Parameters.Add("@CountryID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@CountryID", SqlDbType.UniqueIdentifier).Value = guidCountryID
				End If
				scCommand.Parameters.Add("@AddressCreatedDate", SqlDbType.DateTime).Value = dtAddressCreatedDate
				scCommand.Parameters.Add("@AddressModifiedDatetime", SqlDbType.DateTime).Value = dtAddressModifiedDatetime
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clsxAddress.Insert: Error inserting record to table ""xAddress"": " & ex.Message, ex)

		End Try

		Return guidAddressID

	End Function

	''' <summary>
	''' Combines a caller-supplied AddressID with a caller-owned open connection. Nothing is
	''' returned, and the connection is left open for the caller.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
ByVal guidAddressID As System.Guid, _
ByVal guidCompanyID As System.Guid, _
ByVal guidAddressTypeID As System.Guid, _
ByVal strAddressLine1 As String, _
ByVal strAddressLine2 As String, _
ByVal guidSuburbID As System.Nullable(Of System.Guid), _
ByVal guidPostcodeID As System.Nullable(Of System.Guid), _
ByVal guidStateID As System.Nullable(Of System.Guid), _
ByVal guidCountryID As System.Nullable(Of System.Guid), _
ByVal dtAddressCreatedDate As Date, _
ByVal dtAddressModifiedDatetime As Date _
)

		Dim strSQL As String

		Try

			strSQL = "INSERT INTO [xAddress]" & _
			 " ([AddressID]" & _
			 ", [CompanyID]" & _
			 ", [AddressTypeID]" & _
			 ", [AddressLine1]" & _
			 ", [AddressLine2]" & _
			 ", [SuburbID]" & _
			 ", [PostcodeID]" & _
			 ", [StateID]" & _
			 ", [CountryID]" & _
			 ", [AddressCreatedDate]" & _
			 ", [AddressModifiedDatetime])" & _
			 " VALUES (@AddressID, @CompanyID, @AddressTypeID, @AddressLine1, @AddressLine2, @SuburbID, @PostcodeID, @StateID, @CountryID, @AddressCreatedDate, @AddressModifiedDatetime)"

			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

				scCommand.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
				scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
				scCommand.Parameters.Add("@AddressTypeID", SqlDbType.UniqueIdentifier).Value = guidAddressTypeID
				scCommand.Parameters.Add("@AddressLine1", SqlDbType.VarChar).Value = strAddressLine1
				scCommand.Parameters.Add("@AddressLine2", SqlDbType.VarChar).Value = strAddressLine2
				If guidSuburbID Is Nothing Then
					scCommand.Parameters.Add("@SuburbID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@SuburbID", SqlDbType.UniqueIdentifier).Value = guidSuburbID
				End If
				If guidPostcodeID Is Nothing Then
					scCommand.Parameters.Add("@PostcodeID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@PostcodeID", SqlDbType.UniqueIdentifier).Value = guidPostcodeID
				End If
				If guidStateID Is Nothing Then
					scCommand.Parameters.Add("@StateID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@StateID", SqlDbType.UniqueIdentifier).Value = guidStateID
				End If
				If guidCountryID Is Nothing Then
					scCommand.Parameters.Add("@CountryID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@CountryID", SqlDbType.UniqueIdentifier).Value = guidCountryID
				End If
				scCommand.Parameters.Add("@AddressCreatedDate", SqlDbType.DateTime).Value = dtAddressCreatedDate
				scCommand.Parameters.Add("@AddressModifiedDatetime", SqlDbType.DateTime).Value = dtAddressModifiedDatetime
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clsxAddress.Insert: Error inserting record to table ""xAddress"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Runs on the caller's open connection inside stTransaction, so the new row stays only if the
	''' caller commits. After a rollback, the returned id refers to no row. stTransaction must
	''' belong to scConnection, or SqlClient refuses to execute the command.
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
ByVal stTransaction As SqlClient.SqlTransaction, _
ByVal guidCompanyID As System.Guid, _
ByVal guidAddressTypeID As System.Guid, _
ByVal strAddressLine1 As String, _
ByVal strAddressLine2 As String, _
ByVal guidSuburbID As System.Nullable(Of System.Guid), _
ByVal guidPostcodeID As System.Nullable(Of System.Guid), _
ByVal guidStateID As System.Nullable(Of System.Guid), _
ByVal guidCountryID As System.Nullable(Of System.Guid), _
ByVal dtAddressCreatedDate As Date, _
ByVal dtAddressModifiedDatetime As Date _
) As System.Guid

		Dim strSQL As String
		Dim guidAddressID As System.Guid

		Try

			strSQL = "INSERT INTO [xAddress]" & _
			 " ([AddressID]" & _
			 ", [CompanyID]" & _
			 ", [AddressTypeID]" & _
			 ", [AddressLine1]" & _
			 ", [AddressLine2]" & _
			 ", [SuburbID]" & _
			 ", [PostcodeID]" & _
			 ", [StateID]" & _
			 ", [CountryID]" & _
			 ", [AddressCreatedDate]" & _
			 ", [AddressModifiedDatetime])" & _
			 " VALUES (@AddressID, @CompanyID, @AddressTypeID, @AddressLine1, @AddressLine2, @SuburbID, @PostcodeID, @StateID, @CountryID, @AddressCreatedDate, @AddressModifiedDatetime)"

			guidAddressID = System.Guid.NewGuid

			' Passing the transaction to the command constructor enlists the command in it. A
			' command built without it on a connection with a pending transaction would fail.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
				scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
				scCommand.Parameters.Add("@AddressTypeID", SqlDbType.UniqueIdentifier).Value = guidAddressTypeID
				scCommand.Parameters.Add("@AddressLine1", SqlDbType.VarChar).Value = strAddressLine1
				scCommand.Parameters.Add("@AddressLine2", SqlDbType.VarChar).Value = strAddressLine2
				If guidSuburbID Is Nothing Then
					scCommand.Parameters.Add("@SuburbID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@SuburbID", SqlDbType.UniqueIdentifier).Value = guidSuburbID
				End If
				If guidPostcodeID Is Nothing Then
					scCommand.Parameters.Add("@PostcodeID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@PostcodeID", SqlDbType.UniqueIdentifier).Value = guidPostcodeID
				End If
				If guidStateID Is Nothing Then
					scCommand.Parameters.Add("@StateID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@StateID", SqlDbType.UniqueIdentifier).Value = guidStateID
				End If
				If guidCountryID Is Nothing Then
					scCommand.Parameters.Add("@CountryID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@CountryID", SqlDbType.UniqueIdentifier).Value = guidCountryID
				End If
				scCommand.Parameters.Add("@AddressCreatedDate", SqlDbType.DateTime).Value = dtAddressCreatedDate
				scCommand.Parameters.Add("@AddressModifiedDatetime", SqlDbType.DateTime).Value = dtAddressModifiedDatetime
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clsxAddress.Insert: Error inserting record to table ""xAddress"": " & ex.Message, ex)

		End Try

		Return guidAddressID

	End Function

	''' <summary>
	''' This is the fully caller-controlled form: the caller supplies the id, the open connection
	''' and the transaction. Commit or rollback of the new row is entirely the caller's
	''' responsibility.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
ByVal stTransaction As SqlClient.SqlTransaction, _
ByVal guidAddressID As System.Guid, _
ByVal guidCompanyID As System.Guid, _
ByVal guidAddressTypeID As System.Guid, _
ByVal strAddressLine1 As String, _
ByVal strAddressLine2 As String, _
ByVal guidSuburbID As System.Nullable(Of System.Guid), _
ByVal guidPostcodeID As System.Nullable(Of System.Guid), _
ByVal guidStateID As System.Nullable(Of System.Guid), _
ByVal guidCountryID As System.Nullable(Of System.Guid), _
ByVal dtAddressCreatedDate As Date, _
ByVal dtAddressModifiedDatetime As Date _
)

		Dim strSQL As String

		Try

			strSQL = "INSERT INTO [xAddress]" & _
			 " ([AddressID]" & _
			 ", [CompanyID]" & _
			 ", [AddressTypeID]" & _
			 ", [AddressLine1]" & _
			 ", [AddressLine2]" & _
			 ", [SuburbID]" & _
			 ", [PostcodeID]" & _
			 ", [StateID]" & _
			 ", [CountryID]" & _
			 ", [AddressCreatedDate]" & _
			 ", [AddressModifiedDatetime])" & _
			 " VALUES (@AddressID, @CompanyID, @AddressTypeID, @AddressLine1, @AddressLine2, @SuburbID, @PostcodeID, @StateID, @CountryID, @AddressCreatedDate, @AddressModifiedDatetime)"

			' The command joins stTransaction. The transaction and connection stay with the caller
			' after the command is disposed.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
				scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
				scCommand.Parameters.Add("@AddressTypeID", SqlDbType.UniqueIdentifier).Value = guidAddressTypeID
				scCommand.Parameters.Add("@AddressLine1", SqlDbType.VarChar).Value = strAddressLine1
				scCommand.Parameters.Add("@AddressLine2", SqlDbType.VarChar).Value = strAddressLine2
				If guidSuburbID Is Nothing Then
					scCommand.Parameters.Add("@SuburbID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@SuburbID", SqlDbType.UniqueIdentifier).Value = guidSuburbID
				End If
				If guidPostcodeID Is Nothing Then
					scCommand.Parameters.Add("@PostcodeID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@PostcodeID", SqlDbType.UniqueIdentifier).Value = guidPostcodeID
				End If
				If guidStateID Is Nothing Then
					scCommand.Parameters.Add("@StateID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@StateID", SqlDbType.UniqueIdentifier).Value = guidStateID
				End If
				If guidCountryID Is Nothing Then
					scCommand.Parameters.Add("@CountryID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@CountryID", SqlDbType.UniqueIdentifier).Value = guidCountryID
				End If
				scCommand.Parameters.Add("@AddressCreatedDate", SqlDbType.DateTime).Value = dtAddressCreatedDate
				scCommand.Parameters.Add("@AddressModifiedDatetime", SqlDbType.DateTime).Value = dtAddressModifiedDatetime
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clsxAddress.Insert: Error inserting record to table ""xAddress"": " & ex.Message, ex)

		End Try

	End Sub

#End Region

#Region "Update"

	''' <summary>
	''' Overwrites every column of the row whose AddressID matches, including AddressCreatedDate. To
	''' keep the creation date unchanged, the caller must pass back the stored value. An id that
	''' matches no row changes nothing and raises no error, because the row count is not checked.
	''' This is the only Update form, and it always runs on its own connection outside any caller
	''' transaction.
	''' </summary>
	Friend Shared Sub Update(ByVal guidAddressID As System.Guid, _
ByVal guidCompanyID As System.Guid, _
ByVal guidAddressTypeID As System.Guid, _
ByVal strAddressLine1 As String, _
ByVal strAddressLine2 As String, _
ByVal guidSuburbID As System.Nullable(Of System.Guid), _
ByVal guidPostcodeID As System.Nullable(Of System.Guid), _
ByVal guidStateID As System.Nullable(Of System.Guid), _
ByVal guidCountryID As System.Nullable(Of System.Guid), _
ByVal dtAddressCreatedDate As Date, _
ByVal dtAddressModifiedDatetime As Date _
)

		Dim strSQL As String

		Try

			' AddressID appears only in the WHERE clause, so this statement can never change a
			' row's id. Every other column is listed in SET and is always rewritten.
			strSQL = "UPDATE [xAddress]" & _
			 " SET" & _
			 " [CompanyID] = @CompanyID" & _
			 ", [AddressTypeID] = @AddressTypeID" & _
			 ", [AddressLine1] = @AddressLine1" & _
			 ", [AddressLine2] = @AddressLine2" & _
			 ", [SuburbID] = @SuburbID" & _
			 ", [PostcodeID] = @PostcodeID" & _
			 ", [StateID] = @StateID" & _
			 ", [CountryID] = @CountryID" & _
			 ", [AddressCreatedDate] = @AddressCreatedDate" & _
			 ", [AddressModifiedDatetime] = @AddressModifiedDatetime" & _
			 " WHERE" & _
			 " [AddressID] = @AddressID"

			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					' @AddressID is added first but is used only by WHERE. Parameters are bound by
					' name, so the order of these Add calls does not matter.
					scCommand.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
					scCommand.Parameters.Add("@CompanyID", SqlDbType.UniqueIdentifier).Value = guidCompanyID
					scCommand.Parameters.Add("@AddressTypeID", SqlDbType.UniqueIdentifier).Value = guidAddressTypeID
					scCommand.Parameters.Add("@AddressLine1", SqlDbType.VarChar).Value = strAddressLine1
					scCommand.Parameters.Add("@AddressLine2", SqlDbType.VarChar).Value = strAddressLine2
					' Passing a Nullable with no value clears the column to NULL. It does not
					' leave the stored value as it was.
					If guidSuburbID Is Nothing Then
						scCommand.Parameters.Add("@SuburbID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@SuburbID", SqlDbType.UniqueIdentifier).Value = guidSuburbID
					End If
					If guidPostcodeID Is Nothing Then
						scCommand.Parameters.Add("@PostcodeID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@PostcodeID", SqlDbType.UniqueIdentifier).Value = guidPostcodeID
					End If
					If guidStateID Is Nothing Then
						scCommand.Parameters.Add("@StateID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@StateID", SqlDbType.UniqueIdentifier).Value = guidStateID
					End If
					If guidCountryID Is Nothing Then
						scCommand.Parameters.Add("@CountryID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@CountryID", SqlDbType.UniqueIdentifier).Value = guidCountryID
					End If
					scCommand.Parameters.Add("@AddressCreatedDate", SqlDbType.DateTime).Value = dtAddressCreatedDate
					scCommand.Parameters.Add("@AddressModifiedDatetime", SqlDbType.DateTime).Value = dtAddressModifiedDatetime
					' The returned row count is discarded, so the caller cannot tell whether a row
					' actually matched.
					scCommand.ExecuteNonQuery()

				End Using

				scConnection.Close()

			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' The message prefix names Update, which tells update failures apart from insert
			' failures on the same table.
			Throw New System.ApplicationException("clsxAddress.Update: Error updating record in table ""xAddress"": " & ex.Message, ex)

		End Try

	End Sub

#End Region

#Region "Delete"

	''' <summary>
	''' Deletes the address guidAddressID on a connection of its own. An id with no row deletes
	''' nothing.
	''' </summary>
	Friend Shared Sub Delete(ByVal guidAddressID As System.Guid)

		Dim strSQL As String

		Try

			' The match is on AddressID alone, so at most the rows with that exact id are
			' affected.
			strSQL = "DELETE FROM [xAddress] WHERE [AddressID] = @AddressID"

			' Runs on its own connection, so the delete cannot join a caller's transaction and
			' takes effect immediately.
			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					scCommand.Parameters.Add("@AddressID", SqlDbType.UniqueIdentifier).Value = guidAddressID
					scCommand.ExecuteNonQuery()

				End Using

				scConnection.Close()

			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' This includes any refusal from the database, such as a constraint that blocks the
			' delete, which reaches the caller in wrapped form.
			Throw New System.ApplicationException("clsxAddress.Delete: Error deleting record from table ""xAddress"": " & ex.Message, ex)

		End Try

	End Sub

#End Region

#Region "GetDataSet"

	''' <summary>
	''' Returns the addresses where every parameter equals its column (the name minus '@', e.g.
	''' "@CompanyID"), with every column of xAddress. With no parameters every address is returned.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

		Dim strSQL As String
		' The DataSet is created before the Try. If the query fails, an exception is thrown, so
		' the caller never receives a partially filled result.
		Dim dsRetVal As New DataSet

		Try

			' The filter is built as one term per parameter and the terms are joined with AND. For
			' example, parameters @CompanyID and @StateID give "WHERE [CompanyID] = @CompanyID AND
			' [StateID] = @StateID".
			Dim aList As New System.Collections.Generic.List(Of String)
			For Each spParam As SqlClient.SqlParameter In aspParams
				' The leading '@' is required because the column name is derived by stripping it.
				' The exception thrown here is inside the Try, so it reaches the caller wrapped in
				' the GetDataSet ApplicationException.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' TrimStart removes every leading '@', so "@@StateID" still yields column StateID.
				' Because the column name comes straight from the parameter name, it must match a
				' column of xAddress, or the query fails at execution.
				aList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
			Next

			strSQL = "SELECT [AddressID], [CompanyID], [AddressTypeID], [AddressLine1], [AddressLine2], [SuburbID], [PostcodeID], [StateID], [CountryID]" & _
			 ", [AddressCreatedDate], [AddressModifiedDatetime] FROM [xAddress]"
			' With no parameters, no WHERE clause is added. A parameter whose Value is DBNull
			' produces "= NULL", which matches no rows under the usual ANSI_NULLS setting, so this
			' method cannot filter for missing ids.
			If aList.Count > 0 Then strSQL = strSQL & " WHERE " & Join(aList.ToArray, " AND ")

			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					' The caller's SqlParameter objects are attached to this command itself, not
					' copied. SqlClient allows a parameter to belong to only one collection at a
					' time, so passing the same instances to a second call is refused.
					scCommand.Parameters.AddRange(aspParams)

					' The adapter reuses the already open connection and leaves it open, so the
					' explicit Close and the Using blocks below handle the cleanup.
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						' Fill stores the rows under the table name "xAddress". A query that
						' matches nothing still produces that table with its columns and zero
						' rows.
						sdaAdapter.Fill(dsRetVal, "xAddress")
					End Using

				End Using

				scConnection.Close()

			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clsxAddress.GetDataSet: Error retrieving data from table ""xAddress"": " & ex.Message, ex)

		End Try

		' Callers read the result through Tables("xAddress"). On success the DataSet is returned
		' whether or not any rows matched.
		Return dsRetVal

	End Function

#End Region


End Class
