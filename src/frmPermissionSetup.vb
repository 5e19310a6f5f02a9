' Lets a user maintain privileges and choose which menu entries each one grants. The upper grid
' lists privileges and edits them through a row edit template, whose OK button checks the
' description, inserts or updates the privilege, then fills in any missing menu links.
' Double-clicking a privilege first creates missing links for the filtered main menus, then loads
' two permission queries into a parent–child dataset for the lower grid. Ticking Select in a child
' row writes that link's active flag straight to the database. The splitter between the grids
' follows the height of the parent form given to the constructor.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.Misc
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors

Imports System.Configuration
Public Class frmPermissionSetup
    ''' <summary>
    ''' Declared WithEvents so the parent's Resize is handled here; the constructor replaces the
    ''' initial Form with the real parent.
    ''' </summary>
    Private WithEvents m_frmParent As New Form
    ''' <summary>
    ''' Privilege chosen by the latest successful double-click in the upper grid.
    ''' </summary>
    Dim guidID As Guid
    Dim toolTip1 As New Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Dim toolTip2 As New Infragistics.Win.UltraWinToolTip.UltraToolTipManager

    ''' <summary>
    ''' Module name, read from the app settings each time the lower grid is loaded.
    ''' </summary>
    Dim m_Module As String

    ''' <summary>
    ''' The parent form must not be Nothing, since both resize handlers read its size.
    ''' </summary>
    Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        m_frmParent = frm

    End Sub
    ''' <summary>
    ''' Puts the splitter at a fifth of the parent form's height, so an 800-pixel-high parent gives
    ''' a distance of 160.
    ''' </summary>
    Private Sub ResizeSplitContainer()

        Dim intScrHeight As Integer = My.Computer.Screen.Bounds.Height
        Dim intScrWidth As Integer = My.Computer.Screen.Bounds.Width

        Dim intFrmHeight As Integer = m_frmParent.Size.Height
        Dim intFrmWidth As Integer = m_frmParent.Size.Width


        SplitContainer1.SplitterDistance = CInt(intFrmHeight * 0.2)

    End Sub
    Private Sub frmPermissionSetup_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ResizeSplitContainer()


    End Sub


    Private Sub frmPermissionSetup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing the WithEvents field unhooks the parent's Resize handler, so a parent that
        ' outlives this form no longer calls into it.
        m_frmParent = Nothing
    End Sub

    Private Sub m_frmParent_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_frmParent.Resize

        ResizeSplitContainer()


    End Sub
    ''' <summary>
    ''' Makes sure the privilege has a link for each main menu returned with both flag parameters
    ''' set True, skipping menus that CheckMenu reports as already linked.
    ''' </summary>
    Private Sub InsertMenu(ByVal guidPrivilegeID As Guid)

        Dim arParam(1) As SqlClient.SqlParameter
        Dim ds As DataSet

        Dim guidMainMenuID As Guid

        arParam(0) = New SqlClient.SqlParameter("@MainMenuIsActive", True)
        arParam(1) = New SqlClient.SqlParameter("@MainMenuIsTime", True)
        ds = clsappMainMenu.GetDataSet(arParam)

        For intRow As Integer = 0 To ds.Tables(0).Rows.Count - 1
            guidMainMenuID = ds.Tables(0).Rows(intRow).Item("MainMenuID")


            If clslnkPrivilegeMenu.CheckMenu(guidPrivilegeID, guidMainMenuID) = False Then

                ' New links start active, with both timestamps set to the current time.
                clslnkPrivilegeMenu.Insert(guidPrivilegeID, guidMainMenuID, True, Now, Now)

            End If
        Next intRow
    End Sub
    Private Sub PopulatedgPrivilege()


        Dim ds As DataSet

        ds = clsxPrivilege.GetDataSetSort("PrivilegeDescription")

        dgPrivilege.DataSource = ds

        ' Attaching the template sends row editing in the upper grid through dgEditPrivilege,
        ' whose OK and Cancel buttons are handled below.
        dgPrivilege.DisplayLayout.Bands(0).RowEditTemplate = dgEditPrivilege


    End Sub

    Private Sub dgPrivilege_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dgPrivilege.DoubleClickRow
        Try
            ' If the PrivilegeID cell can't be turned into a Guid, as on an empty new row, the
            ' exception is swallowed and both guidID and the lower grid keep their previous
            ' values.
            guidID = e.Row.Cells("PrivilegeID").Value
            lblStatus.Text = "Set Permission : " & e.Row.Cells("PrivilegeDescription").Value

            ' Links are created before the load so that any just inserted are already in place
            ' when PopulateMenu reads the permissions.
            InsertMenu(guidID)
            PopulateMenu(guidID)
        Catch ex As System.Exception

        End Try
    End Sub
    Private Sub dgPrivilege_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgPrivilege.InitializeLayout

        dgPrivilege.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded4

        ' The key and level are hidden and read-only; only the description can be edited in the
        ' grid.
        dgPrivilege.DisplayLayout.Bands(0).Columns("PrivilegeID").CellActivation = Activation.NoEdit
        dgPrivilege.DisplayLayout.Bands(0).Columns("PrivilegeID").Hidden = True

        dgPrivilege.DisplayLayout.Bands(0).Columns("PrivilegeLevel").CellActivation = Activation.NoEdit
        dgPrivilege.DisplayLayout.Bands(0).Columns("PrivilegeLevel").Hidden = True

        dgPrivilege.DisplayLayout.Bands(0).Columns("PrivilegeDescription").CellActivation = Activation.AllowEdit
        dgPrivilege.DisplayLayout.Bands(0).Columns("PrivilegeDescription").Header.Caption = "Description"
        dgPrivilege.DisplayLayout.Bands(0).Columns("PrivilegeDescription").Width = 400


    End Sub
    Private Sub PopulateMenu(ByVal guidPrivilegeID As Guid)

        Dim dsMerge As New DataSet

        Try

            m_Module = ConfigurationManager.AppSettings("Module")

            ' The first call's table becomes the parent band and the second's the child band,
            ' joined on MainMenuGroup.
            Dim dsMenu As DataSet = clslnkPrivilegeMenu.GetDataSetPermission(guidPrivilegeID, 1, m_Module)
            Dim dsMenuItem As DataSet = clslnkPrivilegeMenu.GetDataSetPermission(guidPrivilegeID, 2, m_Module)

            ' Copies are added because a DataTable that already belongs to another DataSet can't
            ' be added to a second one.
            dsMerge.Tables.Add(dsMenu.Tables(0).Copy)
            dsMerge.Tables.Add(dsMenuItem.Tables(0).Copy)

            Dim parentColumn As System.Data.DataColumn
            parentColumn = dsMerge.Tables(0).Columns("MainMenuGroup")
            Dim childColumn As System.Data.DataColumn
            childColumn = dsMerge.Tables(1).Columns("MainMenuGroup")
            Dim relation As System.Data.DataRelation
            relation = New DataRelation("Menu", parentColumn, childColumn)

            ' The relation adds constraints: parent MainMenuGroup values must be unique and each
            ' child group must have a parent. Otherwise this throws, and the Catch empties the grid
            ' so that it shows no other privilege's switches under the new name.
            dsMerge.Relations.Add(relation)

            dg.DataSource = dsMerge
            dg.DataBind()

            ' Child rows are shown expanded so every Select box is visible without opening groups.
            dg.Rows.ExpandAll(True)

        Catch ex As Exception
            dg.DataSource = Nothing
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    Private Sub dg_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles dg.AfterCellUpdate
        Dim guidPrivilegeMenuID As Guid

        ' Takes the first cell as the link's key, so the column order of the permission query
        ' matters here.
        guidPrivilegeMenuID = dg.ActiveRow.Cells(0).Value


        Dim Param(0) As System.Data.SqlClient.SqlParameter

        ' The changed cell's value becomes the new active flag; because only the Select column is
        ' editable, that is the tick box.
        Param(0) = New System.Data.SqlClient.SqlParameter("@lnkPrivilegeMenuIsActive", e.Cell.Value)

        ' There is no Try here, so a failed update raises straight out of the grid event.
        clslnkPrivilegeMenu.Update(guidPrivilegeMenuID, Param)


    End Sub
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded4

        ' If any named column is missing, the Catch swallows the error and every setting after
        ' that column is skipped.
        Try
            ' Band 0 holds the parent group rows and shows only their description.
            dg.DisplayLayout.Bands(0).Columns("lnkPrivilegeMenu").CellActivation = Activation.NoEdit
            dg.DisplayLayout.Bands(0).Columns("lnkPrivilegeMenu").Hidden = True

            dg.DisplayLayout.Bands(0).Columns("MainMenuDescription").CellActivation = Activation.NoEdit
            dg.DisplayLayout.Bands(0).Columns("MainMenuDescription").Header.Caption = "Description"
            dg.DisplayLayout.Bands(0).Columns("MainMenuDescription").Width = 350

            dg.DisplayLayout.Bands(0).Columns("MainMenuGroup").CellActivation = Activation.NoEdit
            dg.DisplayLayout.Bands(0).Columns("MainMenuGroup").Hidden = True

            dg.DisplayLayout.Bands(0).Columns("MainMenuLevel").CellActivation = Activation.NoEdit
            dg.DisplayLayout.Bands(0).Columns("MainMenuLevel").Hidden = True

            dg.DisplayLayout.Bands(0).Columns("MainMenuOrder").CellActivation = Activation.NoEdit
            dg.DisplayLayout.Bands(0).Columns("MainMenuOrder").Hidden = True

            dg.DisplayLayout.Bands(0).Columns("MainMenuIsActive").CellActivation = Activation.NoEdit
            dg.DisplayLayout.Bands(0).Columns("MainMenuIsActive").Hidden = True

            dg.DisplayLayout.Bands(0).Columns("lnkPrivilegeMenuIsActive").CellActivation = Activation.NoEdit
            dg.DisplayLayout.Bands(0).Columns("lnkPrivilegeMenuIsActive").Hidden = True

            ' Band 1 holds the child rows; only lnkPrivilegeMenuIsActive is editable, captioned
            ' Select, and its changes are what dg_AfterCellUpdate saves.
            dg.DisplayLayout.Bands(1).Columns("lnkPrivilegeMenu").CellActivation = Activation.NoEdit
            dg.DisplayLayout.Bands(1).Columns("lnkPrivilegeMenu").Hidden = True

            dg.DisplayLayout.Bands(1).Columns("MainMenuDescription").CellActivation = Activation.NoEdit
            dg.DisplayLayout.Bands(1).Columns("MainMenuDescription").Header.Caption = ""
            dg.DisplayLayout.Bands(1).Columns("MainMenuDescription").Width = 350

            dg.DisplayLayout.Bands(1).Columns("MainMenuGroup").CellActivation = Activation.NoEdit
            dg.DisplayLayout.Bands(1).Columns("MainMenuGroup").Hidden = True

            dg.DisplayLayout.Bands(1).Columns("MainMenuLevel").CellActivation = Activation.NoEdit
            dg.DisplayLayout.Bands(1).Columns("MainMenuLevel").Hidden = True

            dg.DisplayLayout.Bands(1).Columns("MainMenuOrder").CellActivation = Activation.NoEdit
            dg.DisplayLayout.Bands(1).Columns("MainMenuOrder").Hidden = True

            dg.DisplayLayout.Bands(1).Columns("MainMenuIsActive").CellActivation = Activation.NoEdit
            dg.DisplayLayout.Bands(1).Columns("MainMenuIsActive").Hidden = True

            dg.DisplayLayout.Bands(1).Columns("lnkPrivilegeMenuIsActive").CellActivation = Activation.AllowEdit
            dg.DisplayLayout.Bands(1).Columns("lnkPrivilegeMenuIsActive").Header.Caption = "Select"
            dg.DisplayLayout.Bands(1).Columns("lnkPrivilegeMenuIsActive").Width = 150

        Catch ex As Exception
        End Try
    End Sub


    Private Sub frmPermissionSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The grid is filled before the tooltips are attached to it.
        PopulatedgPrivilege()

        Dim ttt1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo

        ttt1 = toolTip1.GetUltraToolTip(dgPrivilege)

        ttt1.ToolTipText = "Double right click on a row...Then select or deselect menu item from below..."
        ttt1.ToolTipTitle = "Info..."
        ttt1.ToolTipTextStyle = Infragistics.Win.ToolTipTextStyle.Raw

        Dim ttt2 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo

        ttt2 = toolTip2.GetUltraToolTip(dg)

        ttt2.ToolTipText = "Select or deselect active items for privilege selected..."
        ttt2.ToolTipTitle = "Info..."
        ttt2.ToolTipTextStyle = Infragistics.Win.ToolTipTextStyle.Raw
    End Sub

    Private Sub btnTemplateCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplateCancel.Click

        ' False closes the template without committing its edits to the grid row.
        dgEditPrivilege.Close(False)

    End Sub
    ''' <summary>
    ''' Tries to insert a link for every main menu the privilege has none for, with no filter,
    ''' using the menu's own active flag. Each insert has its own Try so one failure does not stop
    ''' the remaining menus.
    ''' </summary>
    Private Sub SaveToPermissionLinkTable(ByVal guidPrivilegeID As Guid)

        Dim bolIsActive As Boolean
        Dim guidMenuID As Guid
        Dim ds As DataSet

        Try

            ' Unlike InsertMenu, every main menu is read with no filter, and the outer Catch
            ' swallows a failed read so the caller carries on.
            ds = clsappMainMenu.GetDataSet()

            For intRow As Integer = 0 To ds.Tables(0).Rows.Count - 1
                guidMenuID = ds.Tables(0).Rows(intRow).Item("MainMenuID")
                bolIsActive = CBool(ds.Tables(0).Rows(intRow).Item("MainMenuIsActive"))

                Try
                    If clslnkPrivilegeMenu.CheckMenu(guidPrivilegeID, guidMenuID) = False Then clslnkPrivilegeMenu.Insert(Guid.NewGuid, guidPrivilegeID, guidMenuID, bolIsActive, Now, Now)
                Catch ex As Exception

                End Try

            Next intRow

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns one more than the highest PrivilegeLevel, so a top level of 7 gives 8. The result
    ''' stays 99 when the table is empty, the top value can't convert to Integer, or the query
    ''' fails.
    ''' </summary>
    Private Function GetNextLevel() As Integer
        Dim intLevel As Integer = 99

        Dim strConnection As String
        Dim strSelectStoredProcedure As String
        Try

            ' -- Define the connection string
            strConnection = g_strConnectionString
            ' -- Define the query
            strSelectStoredProcedure = "SELECT TOP (1) PrivilegeLevel FROM xPrivilege " & _
                                        "ORDER BY PrivilegeLevel DESC"
            ' -- Create the Command and Connection
            Using myConnection As New SqlClient.SqlConnection(strConnection)
                Dim myCommand As New SqlClient.SqlCommand(strSelectStoredProcedure, myConnection)

                myConnection.Open()

                Dim myReader As SqlClient.SqlDataReader
                myReader = myCommand.ExecuteReader()
                ' TOP (1) means this loop runs at most once.
                Do While myReader.Read
                    intLevel = CInt(myReader(0)) + 1
                Loop
                myReader.Close()

            End Using

        Catch ex As Exception

        End Try

        Return intLevel

    End Function

    ''' <summary>
    ''' Returns True only when no privilege has exactly this description; a single matching row
    ''' turns it False. A failed query leaves it True, so the save goes ahead unchecked.
    ''' </summary>
    Private Function CheckDescription(ByVal strDescription As String) As Boolean
        Dim bolAllow As Boolean = True

        Dim strConnection As String
        Dim strSelectStoredProcedure As String
        Try

            ' -- Define the connection string
            strConnection = g_strConnectionString
            ' -- Define the query
            strSelectStoredProcedure = "SELECT  PrivilegeID FROM xPrivilege " & _
                                            "WHERE (PrivilegeDescription = @PrivilegeDescription)"


            ' -- Create the Command and Connection
            Using myConnection As New SqlClient.SqlConnection(strConnection)
                Dim myCommand As New SqlClient.SqlCommand(strSelectStoredProcedure, myConnection)

                myConnection.Open()

                ' -- Add the select paramters.
                With myCommand
                    .Parameters.AddWithValue("@PrivilegeDescription", strDescription).Value = strDescription
                End With

                Dim myReader As SqlClient.SqlDataReader
                myReader = myCommand.ExecuteReader()
                Do While myReader.Read
                    bolAllow = False
                Loop
                myReader.Close()

            End Using

        Catch ex As Exception

        End Try

        Return bolAllow

    End Function

    ''' <summary>
    ''' A duplicate description writes nothing to xPrivilege. Editing a privilege without changing
    ''' its name also counts as a duplicate, because CheckDescription finds that row itself, so that
    ''' case only fills in its links and discards the template's edits.
    ''' </summary>
    Private Sub btnTemplateOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplateOk.Click
        Try

            Dim guidPrivilegeID As Guid
            Dim strLevel As String
            Dim strDescription As String

            guidPrivilegeID = Nothing
            strLevel = CStr(1)
            strDescription = ugcpPrivilegeDescription.Text

            If CheckDescription(strDescription) = True Then

                ' An empty ID box marks a row being added rather than one being edited.
                If String.IsNullOrEmpty(ugcpPrivilegeID.Text) = True Then
                    ' -- add 
                    guidPrivilegeID = Guid.NewGuid

                    ' -- Get into the dataset
                    dgPrivilege.ActiveRow.Cells("PrivilegeID").Value = guidPrivilegeID
                    ugcpPrivilegeID.Update()

                    ' The level comes from the table's current maximum, so the very first
                    ' privilege gets 99 because the table is still empty.
                    strLevel = CStr(GetNextLevel())

                    ' Writing the ID and level into the active row lets the template show them and
                    ' commit them on close.
                    dgPrivilege.ActiveRow.Cells("PrivilegeLevel").Value = strLevel
                    ugcpPrivilegeLevel.Update()

                    ' The same Guid goes to the grid row and the database so the two stay matched.
                    clsxPrivilege.Insert(guidPrivilegeID, CInt(strLevel), strDescription)

                    ' -- Save to permission link table
                    SaveToPermissionLinkTable(guidPrivilegeID)

                Else

                    guidPrivilegeID = New Guid(ugcpPrivilegeID.Text)
                    ' An edit keeps the privilege's own level.
                    strLevel = ugcpPrivilegeLevel.Text

                    clsxPrivilege.Update(guidPrivilegeID, CInt(strLevel), strDescription)
                    ' -- Save to permission link table
                    SaveToPermissionLinkTable(guidPrivilegeID)
                End If

                ' True commits the template's values into the grid row.
                dgEditPrivilege.Close(True)

            Else

                ' An existing privilege still gets its missing links filled in even when the name
                ' check fails.
                If String.IsNullOrEmpty(ugcpPrivilegeID.Text) = False Then
                    ' -- Save to permission link table
                    guidPrivilegeID = New Guid(ugcpPrivilegeID.Text)
                    SaveToPermissionLinkTable(guidPrivilegeID)
                End If

                dgEditPrivilege.Close(False)

            End If
        Catch ex As Exception
            ' A failure before either Close call shows its message and leaves the template open.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
