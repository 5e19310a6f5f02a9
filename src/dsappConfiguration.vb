''' <summary>
''' The main menu items (grids dgLevel1 and dgLevel2 of frmConfigurationMenu): one table
''' appMainMenu, the typed table of clsappMainMenu.
''' </summary>
Public Class dsappConfiguration
    Inherits DataSet

    Public Sub New()
        Me.DataSetName = "dsappConfiguration"
        Me.Tables.Add(New clsappMainMenu.clsDtappMainMenu)
    End Sub

End Class
