' Copies active contacts from an older database into the current system when the import button is
' clicked. The click handler first reads the old connection string from application settings, then
' looks up the employer company in the current database, then loads the old contacts into a
' form-level DataSet. Each loaded row is then passed to clsxContact.Insert, attached to that
' employer. The old connection string must be set before GetContacts runs, because GetContacts
' opens its connection with it.
Imports System.Data
Imports System.Data.SqlClient
Public Class frmImportFromOldSystem

    ''' <summary>
    ''' Set only in the click handler, and read by GetContacts.
    ''' </summary>
    Private m_ConnectionStringOld As String

    ''' <summary>
    ''' Filled by GetContacts and read back by table index in the click handler.
    ''' </summary>
    Private m_dsContactOld As New DataSet

    Private Sub GetContacts()
        Try
            Dim strSQL As String
            ' Only rows with ContactIsActive = 1 are loaded, so inactive contacts are never
            ' imported.
            strSQL = "SELECT " & _
                        "ContactID, " & _
                        "ContactCode, " & _
                        "ContactPosition, " & _
                        "ContactFirstName, " & _
                        "ContactLastName, " & _
                        "ContactInitials, " & _
                        "ContactPhone1, " & _
                        "ContactPhone2, " & _
                        "ContactMobile, " & _
                        "ContactFax, " & _
                        "ContactEmail, " & _
                        "ContactNote, " & _
                        "ContactIsActive, " & _
                        "SalutationID, " & _
                        "CompanyID, " & _
                        "DepartmentID, " & _
                        "ContactPicture, " & _
                        "PaymentTypeID, " & _
                        "ContactEmployeeNumber, " & _
                        "ContactEmployeeCode " & _
                    "FROM xContacts " & _
                    "WHERE (ContactIsActive = 1)"

            Using myConnection As New SqlConnection(m_ConnectionStringOld)
                Dim myCommand As New SqlCommand(strSQL, myConnection)
                myConnection.Open()

                Dim adapter As New SqlDataAdapter(myCommand)
                ' The form-level DataSet is cleared before Fill, so its first table holds only the
                ' rows from this load.
                Me.m_dsContactOld.Clear()
                ' Only one table is ever filled, so Tables(0) in the click handler refers to this
                ' table.
                adapter.Fill(Me.m_dsContactOld, "tTransactions")
                myConnection.Close()
            End Using

        Catch ex As Exception
            ' The original exception is kept as the inner exception, so the caller can still see
            ' the SQL error.
            Throw New ApplicationException("clstAbsentType.GetID: Error inserting record to table ""tAbsentType"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads from the current database, not the old one, and finds the company whose type is named
    ''' Employer.
    ''' </summary>
    Private Function GetCompanyEmployerID() As Guid
        Dim returnValue As Guid
        Dim strSQL As String
        strSQL = "SELECT xCompany.CompanyID " & _
                 "FROM   xCompany INNER JOIN xCompanyType ON xCompany.CompanyTypeID = xCompanyType.CompanyTypeID " & _
                 "WHERE  (xCompanyType.CompanyTypeName = 'Employer')"

        Using myConnection As New SqlConnection(g_strConnectionString)
            Dim myCommand As New SqlCommand(strSQL, myConnection)
            myConnection.Open()

            Dim reader As SqlDataReader = myCommand.ExecuteReader()
            ' If several companies match, the last row read wins. If none match, the default Guid
            ' is returned.
            While reader.Read
                returnValue = If(reader(0) Is Nothing, Nothing, CType(reader(0), System.Guid))
            End While

            reader.Close()

            myConnection.Close()
        End Using
        Return returnValue
    End Function

    Private Sub btnImportContacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportContacts.Click
        m_ConnectionStringOld = System.Configuration.ConfigurationManager.AppSettings.Item("ConnectionStringOld")
        ' Looked up once, so every imported contact gets the same company ID.
        Dim mEmployerCompanyID As Guid = GetCompanyEmployerID()
        GetContacts()
        ' If no active contacts were loaded, the loop body never runs and nothing is inserted.
        For i As Integer = 0 To m_dsContactOld.Tables(0).Rows.Count - 1 Step 1
            ' A NULL code or name is imported as an empty string.
            ' The note's timestamp follows the current culture's date format.
            clsxContact.Insert(mEmployerCompanyID, Nothing, Nothing, Convert.ToString(m_dsContactOld.Tables(0).Rows(i)("ContactCode")), Nothing, Convert.ToString(m_dsContactOld.Tables(0).Rows(i)("ContactFirstName")), Convert.ToString(m_dsContactOld.Tables(0).Rows(i)("ContactInitials")), Convert.ToString(m_dsContactOld.Tables(0).Rows(i)("ContactLastName")), "", "", "", "", "Imported - " & CStr(Now), Nothing, Nothing, True)
        Next

    End Sub
End Class
