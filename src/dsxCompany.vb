''' <summary>
''' The company list (grid dg of frmCompanyParent): one table xCompany.
''' </summary>
Public Class dsxCompany
    Inherits DataSet

    ''' <summary>
    ''' Creates the xCompany table with thirteen named, typed columns. Rows loaded or merged in
    ''' later are matched to these columns by name, so the names must match those of the source
    ''' data. No key or constraints are defined here.
    ''' </summary>
    Public Sub New()
        Me.DataSetName = "dsxCompany"
        With Me.Tables.Add("xCompany").Columns
            .Add("CompanyID", GetType(Guid))
            .Add("CompanyTypeID", GetType(Guid))
            .Add("CompanyCode", GetType(String))
            .Add("CompanyName", GetType(String))
            .Add("CompanyABN", GetType(String))
            .Add("CompanyPhone", GetType(String))
            .Add("CompanyFax", GetType(String))
            .Add("CompanyEmail", GetType(String))
            .Add("CompanyWebsite", GetType(String))
            .Add("CompanyNote", GetType(String))
            .Add("CompanyIsActive", GetType(Boolean))
            .Add("CompanyCreatedDate", GetType(Date))
            .Add("CompanyModifiedDate", GetType(Date))
        End With
    End Sub

End Class
