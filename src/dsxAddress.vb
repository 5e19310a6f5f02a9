''' <summary>
''' The addresses of a company (grid dgAddress of frmCompanyAddEdit), filled by
''' dsxAddressTableAdapters.xAddressTableAdapter.
''' </summary>
Public Class dsxAddress
    Inherits DataSet

    Public Sub New()
        Me.DataSetName = "dsxAddress"
        Me.Tables.Add(New xAddressDataTable)
    End Sub

    ''' <summary>
    ''' The xAddress table, with the columns that the TableAdapter maps.
    ''' </summary>
    Public Class xAddressDataTable
        Inherits DataTable

        Public Sub New()
            Me.TableName = "xAddress"
            Me.Columns.Add("AddressID", GetType(Guid))
            Me.Columns.Add("CompanyID", GetType(Guid))
            Me.Columns.Add("AddressTypeID", GetType(Guid))
            Me.Columns.Add("AddressLine1", GetType(String))
            Me.Columns.Add("AddressLine2", GetType(String))
            Me.Columns.Add("SuburbID", GetType(Guid))
            Me.Columns.Add("PostcodeID", GetType(Guid))
            Me.Columns.Add("StateID", GetType(Guid))
            Me.Columns.Add("CountryID", GetType(Guid))
            Me.Columns.Add("AddressCreatedDate", GetType(Date))
            Me.Columns.Add("AddressModifiedDatetime", GetType(Date))
        End Sub

    End Class

End Class
