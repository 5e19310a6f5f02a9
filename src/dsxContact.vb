''' <summary>
''' The contacts of a company (grid dgContact of frmCompanyAddEdit): one table xContact,
''' the typed table of clsxContact.
''' </summary>
Public Class dsxContact
    Inherits DataSet

    Public Sub New()
        Me.DataSetName = "dsxContact"
        Me.Tables.Add(New clsxContact.clsDtxContact)
    End Sub

End Class
