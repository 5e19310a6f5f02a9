''' <summary>
''' The users (the xUsers band of grid dg in frmUsersView), filled by
''' dsxUsersTableAdapters.xUsersTableAdapter.
''' </summary>
Public Class dsxUsers
    Inherits DataSet

    Public Sub New()
        Me.DataSetName = "dsxUsers"
        Me.Tables.Add(New xUsersDataTable)
    End Sub

    ''' <summary>
    ''' The xUsers table, with the columns that the TableAdapter maps.
    ''' </summary>
    Public Class xUsersDataTable
        Inherits DataTable

        Public Sub New()
            Me.TableName = "xUsers"
            Me.Columns.Add("UserID", GetType(Guid))
            Me.Columns.Add("UserName", GetType(String))
            Me.Columns.Add("UserPassword", GetType(String))
            Me.Columns.Add("PrivilegeID", GetType(Guid))
            Me.Columns.Add("UserIsActive", GetType(Boolean))
        End Sub

    End Class

End Class
