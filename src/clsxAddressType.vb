Partial Friend NotInheritable Class clsxAddressType

    ''' <summary>
    ''' Returns the rows of xAddressType (AddressTypeID, AddressTypeName, AddressTypeIsActive) whose
    ''' active flag equals blnAddressTypeIsActive, in order of AddressTypeName.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal blnAddressTypeIsActive As Boolean) As DataSet
        ' The DataSet is returned even when no type matches, holding an empty "xAddressType"
        ' table. Listing active and inactive types together takes two calls, one for each flag
        ' value.
        Dim dsRetVal As New DataSet
        Try
            Dim strSQL As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeIsActive] FROM [xAddressType]" & _
                                   " WHERE [AddressTypeIsActive] = @AddressTypeIsActive ORDER BY [AddressTypeName]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@AddressTypeIsActive", SqlDbType.Bit).Value = blnAddressTypeIsActive

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' Rows arrive sorted by AddressTypeName in the order the server's
                        ' collation gives text. The table is named "xAddressType", and callers
                        ' read it by that name.
                        sdaAdapter.Fill(dsRetVal, "xAddressType")
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxAddressType.GetDataSet: Error retrieving data from table ""xAddressType"": " & exError.Message, exError)

        End Try

        Return dsRetVal
    End Function

End Class
