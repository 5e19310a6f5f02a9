Partial Friend NotInheritable Class clsappMainMenu

    ''' <summary>
    ''' Typed table of appMainMenu. A Fill into it makes clsDrappMainMenu rows, so that
    ''' GetDataRow can cast its first row to clsDrappMainMenu.
    ''' </summary>
    Friend Class clsDtappMainMenu
        Inherits TypedTableBase(Of clsDrappMainMenu)

        Public Sub New()
            Me.TableName = "appMainMenu"
            Me.Columns.Add("MainMenuID", GetType(Guid))
            Me.Columns.Add("MainMenuKey", GetType(String))
            Me.Columns.Add("MainMenuDescription", GetType(String))
            Me.Columns.Add("MainMenuGroup", GetType(Integer))
            Me.Columns.Add("MainMenuLevel", GetType(Integer))
            Me.Columns.Add("MainMenuOrder", GetType(Integer))
            Me.Columns.Add("MainMenuPicture", GetType(Byte()))
            Me.Columns.Add("MainMenuIsActive", GetType(Boolean))
            Me.Columns.Add("MainMenuIsAssetInventory", GetType(Boolean))
            Me.Columns.Add("MainMenuIsTime", GetType(Boolean))
            Me.Columns.Add("MainMenuIsPOS", GetType(Boolean))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrappMainMenu(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(clsDrappMainMenu)
        End Function

    End Class

    ''' <summary>
    ''' One row of appMainMenu, as made by clsDtappMainMenu.
    ''' </summary>
    Friend Class clsDrappMainMenu
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

End Class
