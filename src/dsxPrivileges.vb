''' <summary>
''' The privileges (grid dgPrivilege of frmPermissionSetup): one table xPrivileges.
''' </summary>
Public Class dsxPrivileges
    Inherits DataSet

    Public Sub New()
        Me.DataSetName = "dsxPrivileges"
        With Me.Tables.Add("xPrivileges").Columns
            .Add("PrivilegeID", GetType(Guid))
            .Add("PrivilegeLevel", GetType(Integer))
            .Add("PrivilegeDescription", GetType(String))
        End With
    End Sub

End Class
