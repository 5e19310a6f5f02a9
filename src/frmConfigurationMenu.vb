' Edits a two-level menu table through clsappMainMenu. The upper grid lists active level-1
' headers, and double-clicking one loads that header's group of active level-2 items into the
' lower grid. Both queries are narrowed by the Module app setting, which picks the module flag a
' row must have set. Each grid edits rows through its own row edit template: its OK button reads
' the template's bound controls, rereads the stored record to keep the fields the template leaves
' alone, writes the whole row with Update, and then closes. The item template also carries an icon
' in m_Picture, which comes from the stored record or from a chosen file, and m_LoadedMenuID ties
' that icon to one row.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolTip
Imports System.Configuration

Public Class frmConfigurationMenu

    ''' <summary>
    ''' Parent whose Resize event drives the splitter. It is declared WithEvents so the Handles
    ''' clause follows whatever form is assigned here: the constructor replaces the placeholder form
    ''' with the real parent, and setting it to Nothing on close detaches the handler.
    ''' </summary>
    Private WithEvents m_frmParent As New Form
    ''' <summary>
    ''' Icon bytes that the item template's OK button saves. Browse fills it from a file, and the
    ''' item template's Layout handler fills it from the stored record. Both OK buttons clear it
    ''' after a successful save.
    ''' </summary>
    Private m_Picture() As Byte = Nothing
    ''' <summary>
    ''' Item whose stored icon was last loaded into the item template; Guid.Empty when none is.
    ''' </summary>
    Private m_LoadedMenuID As Guid = Guid.Empty
    ''' <summary>
    ''' Group of the header row last double-clicked; the lower grid is loaded with that group's
    ''' level-2 items.
    ''' </summary>
    Private intGroup As Integer

    ''' <summary>
    ''' One tooltip manager per grid, so each grid gets its own help text.
    ''' </summary>
    Private toolTip1 As New UltraToolTipManager
    Private toolTip2 As New UltraToolTipManager

    ''' <summary>
    ''' Sets the splitter to 30 percent of the parent form's height, not this form's, rounded by
    ''' CInt. For example, a parent 800 pixels tall puts the splitter 240 pixels from the top.
    ''' </summary>
    Private Sub ResizeSplitContainer()

        Const dblSplitterRatio As Double = 0.3
        Dim FormHeight As Integer
        Dim FormWidth As Integer

        Dim intScreenHeight As Integer = My.Computer.Screen.Bounds.Height
        Dim intScreenWidth As Integer = My.Computer.Screen.Bounds.Width

        FormHeight = m_frmParent.Size.Height
        FormWidth = m_frmParent.Size.Width

        Me.SplitContainer1.SplitterDistance = CInt(FormHeight * dblSplitterRatio)
    End Sub

    ''' <summary>
    ''' This handler and the parent's Resize handler both recompute the splitter. Because the ratio
    ''' uses the parent's height, resizing only this form gives the same distance again.
    ''' </summary>
    Private Sub frmConfigurationMenu_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize

        ResizeSplitContainer()

    End Sub

    Private Sub m_frmParent_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles m_frmParent.Resize
        ResizeSplitContainer()
    End Sub

    ''' <summary>
    ''' Loads the active level-1 header rows for the configured module into the upper grid and
    ''' attaches the header edit template.
    ''' </summary>
    Private Sub PopulatedgLevel1()

        Dim ds As New DataSet

        ' Each module name adds its own flag parameter. If the setting matches none of them, no
        ' case runs, ds stays the empty DataSet created above, and the grid binds to nothing.
        Select Case ConfigurationManager.AppSettings("Module")

            Case "Time"
                ds = clsappMainMenu.GetDataSet(True, New SqlClient.SqlParameter() _
                                                         {New SqlClient.SqlParameter("@MainMenuLevel", 1), _
                                                          New SqlClient.SqlParameter("@MainMenuIsActive", True), _
                                                          New SqlClient.SqlParameter("@MainMenuIsTime", True)})

            Case "POS"
                ds = clsappMainMenu.GetDataSet(True, New SqlClient.SqlParameter() _
                                                     {New SqlClient.SqlParameter("@MainMenuLevel", 1), _
                                                      New SqlClient.SqlParameter("@MainMenuIsActive", True), _
                                                      New SqlClient.SqlParameter("@MainMenuIsPOS", True)})

            Case "Warehouse"
                ds = clsappMainMenu.GetDataSet(True, New SqlClient.SqlParameter() _
                                                     {New SqlClient.SqlParameter("@MainMenuLevel", 1), _
                                                      New SqlClient.SqlParameter("@MainMenuIsActive", True), _
                                                      New SqlClient.SqlParameter("@MainMenuIsAssetInventory", True)})


        End Select

        clsappMainMenu.GetDataSet()

        dgLevel1.DataSource = ds
        dgLevel1.DataBind()

        ' The template is assigned after binding, so the header band edits through dgEditHeader
        ' however often the grid is rebound.
        dgLevel1.DisplayLayout.Bands(0).RowEditTemplate = Me.dgEditHeader

    End Sub

    ''' <summary>
    ''' Takes the double-clicked header's group and description, reloads the lower grid with that
    ''' group's items, and attaches the item template. Any failure, such as a group cell that cannot
    ''' convert to Integer, is swallowed, and the lower grid stays as it was.
    ''' </summary>
    Private Sub dgLevel1_DoubleClickRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dgLevel1.DoubleClickRow

        Try

            intGroup = e.Row.Cells("MainMenuGroup").Value

            Me.lblItemHeader.Text = "Item Header : " & e.Row.Cells("MainMenuDescription").Value

            PopulatedgLevel2(intGroup)

            dgLevel2.DisplayLayout.Bands(0).RowEditTemplate = Me.dgEditItem

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Shapes the header grid when its layout is first built from the bound data.
    ''' </summary>
    Private Sub dgLevel1_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgLevel1.InitializeLayout

        dgLevel1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4

        ' The settings run in order inside one Try, so a failure on any column leaves the settings
        ' after it unapplied without raising an error.
        Try

            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuID").CellActivation = Activation.Disabled
            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuID").Hidden = True

            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuKey").CellActivation = Activation.Disabled
            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuKey").Hidden = True

            ' Only Description and Order stay visible and editable. Key, group, level, active flag
            ' and picture are hidden and locked, and are edited only through the row edit
            ' template.
            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuDescription").CellActivation = Activation.AllowEdit
            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuDescription").Header.Caption = "Description"
            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuDescription").Width = 300

            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuGroup").CellActivation = Activation.Disabled
            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuGroup").Hidden = True

            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuLevel").CellActivation = Activation.Disabled
            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuLevel").Hidden = True

            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuOrder").CellActivation = Activation.AllowEdit
            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuOrder").Header.Caption = "Order"

            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuIsActive").CellActivation = Activation.Disabled
            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuIsActive").Hidden = True

            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuPicture").CellActivation = Activation.Disabled
            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuPicture").Hidden = True

            ' The module flags are hidden but not disabled; neither template edits them, and both
            ' OK buttons copy their stored values back.
            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuIsAssetInventory").Hidden = True
            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuIsTime").Hidden = True
            dgLevel1.DisplayLayout.Bands(0).Columns("MainMenuIsPOS").Hidden = True

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Loads the active level-2 items of the given group, filtered by the same Module setting as
    ''' the header grid.
    ''' </summary>
    Private Sub PopulatedgLevel2(intGroup As Integer)

        Dim ds As DataSet

        Select Case ConfigurationManager.AppSettings("Module")

            Case "Time"
                ds = clsappMainMenu.GetDataSet(True, New SqlClient.SqlParameter() _
                                                         {New SqlClient.SqlParameter("@MainMenuGroup", intGroup), _
                                                          New SqlClient.SqlParameter("@MainMenuLevel", 2), _
                                                          New SqlClient.SqlParameter("@MainMenuIsActive", True), _
                                                          New SqlClient.SqlParameter("@MainMenuIsTime", True)})

            Case "POS"
                ds = clsappMainMenu.GetDataSet(True, New SqlClient.SqlParameter() _
                                                         {New SqlClient.SqlParameter("@MainMenuGroup", intGroup), _
                                                          New SqlClient.SqlParameter("@MainMenuLevel", 2), _
                                                          New SqlClient.SqlParameter("@MainMenuIsActive", True), _
                                                          New SqlClient.SqlParameter("@MainMenuIsPOS", True)})

            Case "Warehouse"
                ds = clsappMainMenu.GetDataSet(True, New SqlClient.SqlParameter() _
                                                         {New SqlClient.SqlParameter("@MainMenuGroup", intGroup), _
                                                          New SqlClient.SqlParameter("@MainMenuLevel", 2), _
                                                          New SqlClient.SqlParameter("@MainMenuIsActive", True), _
                                                          New SqlClient.SqlParameter("@MainMenuIsAssetInventory", True)})

            ' Unlike the header query, an unrecognised or missing Module setting still lists the
            ' group's active items, with no module flag in the filter.
            Case Else
                ds = clsappMainMenu.GetDataSet(True, New SqlClient.SqlParameter() _
                                            {New SqlClient.SqlParameter("@MainMenuGroup", intGroup), _
                                                New SqlClient.SqlParameter("@MainMenuLevel", 2), _
                                                New SqlClient.SqlParameter("@MainMenuIsActive", True)})


        End Select

        Me.dgLevel2.DataSource = ds
        Me.dgLevel2.DataBind()

    End Sub

    ''' <summary>
    ''' Applies the same column rules to the item grid as the header grid uses.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgLevel2.InitializeLayout

        dgLevel2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4

        Try

            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuID").CellActivation = Activation.Disabled
            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuID").Hidden = True

            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuKey").CellActivation = Activation.Disabled
            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuKey").Hidden = True

            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuDescription").CellActivation = Activation.AllowEdit
            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuDescription").Header.Caption = "Description"
            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuDescription").Width = 300

            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuGroup").CellActivation = Activation.Disabled
            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuGroup").Hidden = True

            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuLevel").CellActivation = Activation.Disabled
            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuLevel").Hidden = True

            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuOrder").CellActivation = Activation.AllowEdit
            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuOrder").Header.Caption = "Order"

            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuIsActive").CellActivation = Activation.Disabled
            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuIsActive").Hidden = True

            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuPicture").CellActivation = Activation.Disabled
            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuPicture").Hidden = True

            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuIsAssetInventory").Hidden = True
            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuIsTime").Hidden = True
            dgLevel2.DisplayLayout.Bands(0).Columns("MainMenuIsPOS").Hidden = True

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The parent form must be passed in: its Resize event is what keeps the splitter in
    ''' proportion.
    ''' </summary>
    Public Sub New(ByVal frm As Form)

        InitializeComponent()
        m_frmParent = frm

    End Sub

    ''' <summary>
    ''' Detaches from the parent's Resize event, so a closed form no longer reacts to the parent.
    ''' </summary>
    Private Sub frmConfigurationMenu_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        m_frmParent = Nothing
    End Sub

    ''' <summary>
    ''' Loads the header grid before the tooltips are attached. The item grid stays empty until a
    ''' header row is double-clicked.
    ''' </summary>
    Private Sub frmConfigurationMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        PopulatedgLevel1()

        ' Each grid's tooltip comes from its own manager, which creates the tooltip info for that
        ' control.
        Dim toolTipInfo As UltraToolTipInfo = toolTip1.GetUltraToolTip(dgLevel1)
        toolTipInfo.ToolTipText = "Double right click on a row to select...Then edit item from grid below..."
        toolTipInfo.ToolTipTitle = "Info..."
        toolTipInfo.ToolTipTextStyle = Infragistics.Win.ToolTipTextStyle.Formatted

        Dim toolTipInfo2 As UltraToolTipInfo = toolTip2.GetUltraToolTip(dgLevel2)
        toolTipInfo2.ToolTipText = "Click in cell to edit..."
        toolTipInfo2.ToolTipTitle = "Info..."
        toolTipInfo2.ToolTipTextStyle = Infragistics.Win.ToolTipTextStyle.Formatted

    End Sub

    ''' <summary>
    ''' Lets the user pick an image file for the item being edited and shows it in pbIcon. It does
    ''' not touch m_LoadedMenuID, so later relayouts of the same item keep the chosen file instead
    ''' of reloading the stored icon.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click

        Dim name As String
        Dim size As Integer
        Dim OpenFileDialog1 As New OpenFileDialog()

        ' Set initial directory to root of C drive.
        OpenFileDialog1.InitialDirectory = "c:\"

        ' Set filters to graphic images.
        OpenFileDialog1.Filter = "jpg files (*.jpg)|*.jpg|All files (*.*)|*.*"

        ' Select the "All files" filter.
        OpenFileDialog1.FilterIndex = 2

        ' Resets the process's current directory after the dialog closes, so browsing does not
        ' change where relative paths resolve.
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                name = OpenFileDialog1.FileName
                ' If reading the file fails, m_Picture keeps its previous bytes. If only decoding
                ' fails, m_Picture already holds the new bytes but the preview is not updated.
                ' Either way the error is swallowed.
                m_Picture = clsImages.ReadImageToByteArray(name, size)

                pbIcon.Image = clsImages.GetImageFromByteArray(m_Picture)

            Catch ex As Exception

            End Try

        End If


    End Sub

    ''' <summary>
    ''' Clearing m_LoadedMenuID makes the next opening of the template reload the stored icon, which
    ''' discards any picture picked with Browse. Close(False) drops the row's edits.
    ''' </summary>
    Private Sub btnTemplateCancel_Click_1(sender As Object, e As EventArgs) Handles btnTemplateCancel.Click
        m_LoadedMenuID = Guid.Empty
        Me.dgEditItem.Close(False)
    End Sub

    ''' <summary>
    ''' Saves the item template's fields together with m_Picture as the row's icon.
    ''' </summary>
    Private Sub btnTemplateOk_Click_1(sender As Object, e As EventArgs) Handles btnTemplateOk.Click

        Try

            ' The text-to-Guid, Integer and Boolean conversions throw on malformed text, as does a
            ' record lookup that returns no row. Every such failure reaches the Catch before
            ' Update runs.
            Dim MainMenuID As Guid = New Guid(Me.ugcpMainMenuID.Text)
            Dim MainMenuKey As String = Me.ugcpMainMenuKey.Text
            Dim MainMenuDescription As String = Me.ugcpMainMenuDescription.Text
            Dim MainMenuLevel As Integer = Me.ugcpMainMenuLevel.Text
            Dim MainMenuGroup As Integer = Me.ugcpMainMenuGroup.Text
            Dim MainMenuOrder As Integer = Me.ugcpMainMenuOrder.Text
            Dim MainMenuIsActive As Boolean = Me.ugcpMainMenuIsActive.Text

            ' The item keeps the module flags it has stored; the template does not edit them.
            Dim drMenu As DataRow = clsappMainMenu.GetRecord(MainMenuID).Tables(0).Rows(0)
            clsappMainMenu.Update(MainMenuID, MainMenuKey, MainMenuDescription, MainMenuGroup, MainMenuLevel, MainMenuOrder, m_Picture, MainMenuIsActive, drMenu.Field(Of Boolean?)("MainMenuIsAssetInventory"), drMenu.Field(Of Boolean?)("MainMenuIsTime"), drMenu.Field(Of Boolean?)("MainMenuIsPOS"))
            ' Clearing both fields after a successful save means the next item edited starts with
            ' its own stored icon.
            m_Picture = Nothing
            m_LoadedMenuID = Guid.Empty

        Catch ex As Exception
            ' On failure the message is shown and the template stays open with the user's edits,
            ' so they can correct the input and press OK again.
            MessageBox.Show(ex.Message)
            Return
        End Try

        ' Close(True) keeps the row's edits in the grid. It runs only after the update above
        ' succeeded.
        Me.dgEditItem.Close(True)

    End Sub

    ''' <summary>
    ''' Runs when the item template is laid out and loads the stored icon for the row being edited
    ''' the first time it is laid out for that row. If the lookup does not return exactly one row,
    ''' or the stored picture is null, the picture is cleared, so saving writes no icon.
    ''' </summary>
    Private Sub dgEdit_Layout(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles dgEditItem.Layout

        Try

            ' The Guid parse throws while the template holds no valid ID. The Catch then leaves
            ' m_LoadedMenuID unchanged, so the next layout tries again.
            Dim MainMenuID As Guid = New Guid(Me.ugcpMainMenuID.Text)
            ' Layout fires many times while the template is open. Returning for the row already
            ' loaded keeps a picture picked with Browse, and avoids querying the record again.
            If MainMenuID = m_LoadedMenuID Then Return
            Dim ds As DataSet = clsappMainMenu.GetRecord(MainMenuID)

            If ds.Tables(0).Rows.Count = 1 AndAlso Not IsDBNull(ds.Tables(0).Rows(0)("MainMenuPicture")) Then
                m_Picture = ds.Tables(0).Rows(0)("MainMenuPicture")
                Me.pbIcon.Image = clsImages.GetImageFromByteArray(Me.m_Picture)
            Else
                m_Picture = Nothing
            End If
            ' The row is marked as loaded even when it has no picture, so later layouts of the
            ' same row skip the lookup.
            m_LoadedMenuID = MainMenuID

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Closes the header template without keeping the row's edits.
    ''' </summary>
    Private Sub btnTemplateCancel1_Click(sender As Object, e As EventArgs) Handles btnTemplateCancel1.Click
        Me.dgEditHeader.Close(False)

    End Sub

    ''' <summary>
    ''' Saves the header template's fields, reusing the stored picture so an item's icon left in
    ''' m_Picture is never written to the header.
    ''' </summary>
    Private Sub btnTemplateOk1_Click(sender As Object, e As EventArgs) Handles btnTemplateOk1.Click

        Try

            Dim MainMenuID As Guid = New Guid(Me.ugcpMainMenuID1.Text)
            Dim MainMenuKey As String = Me.ugcpMainMenuKey1.Text
            Dim MainMenuDescription As String = Me.ugcpMainMenuDescription1.Text
            Dim MainMenuLevel As Integer = Me.ugcpMainMenuLevel1.Text
            Dim MainMenuGroup As Integer = Me.ugcpMainMenuGroup1.Text
            Dim MainMenuOrder As Integer = Me.ugcpMainMenuOrder1.Text
            Dim MainMenuIsActive As Boolean = Me.ugcpMainMenuIsActive1.Text

            ' The group keeps the picture and module flags it has stored; the template edits none
            ' of them, and m_Picture may still hold an item's picture.
            Dim drMenu As DataRow = clsappMainMenu.GetRecord(MainMenuID).Tables(0).Rows(0)
            clsappMainMenu.Update(MainMenuID, MainMenuKey, MainMenuDescription, MainMenuGroup, MainMenuLevel, MainMenuOrder, drMenu.Field(Of Byte())("MainMenuPicture"), MainMenuIsActive, drMenu.Field(Of Boolean?)("MainMenuIsAssetInventory"), drMenu.Field(Of Boolean?)("MainMenuIsTime"), drMenu.Field(Of Boolean?)("MainMenuIsPOS"))
            ' Cleared only after a successful update, so a pending item icon does not carry over
            ' to a later save.
            m_Picture = Nothing

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return
        End Try

        ' Closed only when the update succeeded. After a failure, the Return above leaves the
        ' template open for correction.
        Me.dgEditHeader.Close(True)

    End Sub

End Class
