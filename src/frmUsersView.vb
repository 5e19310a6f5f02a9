Imports Infragistics.Win.UltraWinGrid

Public Class frmUsersView
    ''' <summary>
    ''' Parent form whose Resize events rerun the splitter sizing. The constructor replaces the
    ''' placeholder form assigned here. FormClosed clears it so that later resizes of the parent no
    ''' longer reach this form.
    ''' </summary>
    Private WithEvents m_frmParent As New Form
    ''' <summary>
    ''' Sizes the splitter from the shared g_intUsersViewSplitterSize and sets that value only while
    ''' it is still zero. It takes the saved "frmUsersView" setting if there is one, otherwise 15%
    ''' of the parent's height.
    ''' </summary>
    Private Sub ResizeSplitContainer()
        Dim intParentHeight As Integer
        intParentHeight = m_frmParent.Size.Height
        ' With VB's = operator, an empty string also equals Nothing, so a blank saved setting
        ' takes the percentage path too.
        If clsAppConfigSettings.ReadSetting("frmUsersView") = Nothing Then
            ' For example, a parent 800 pixels tall gives CInt(800 * 0.15) = 120.
            If mdlDisplayVariables.g_intUsersViewSplitterSize = 0 Then mdlDisplayVariables.g_intUsersViewSplitterSize = CInt(intParentHeight * 0.15)
        Else
            ' CInt throws if the saved setting is not numeric text.
            If mdlDisplayVariables.g_intUsersViewSplitterSize = 0 Then mdlDisplayVariables.g_intUsersViewSplitterSize = CInt(clsAppConfigSettings.ReadSetting("frmUsersView"))
        End If
        ' Once the shared value is nonzero, later resizes reapply that same distance instead of
        ' recomputing it from the parent's height.
        SetSplitterDistance(Me.SplitContainer1, mdlDisplayVariables.g_intUsersViewSplitterSize)
    End Sub
    Private Sub frmUsersView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Save the size of the splitter to the application configuration file
        mdlDisplayVariables.g_intUsersViewSplitterSize = Me.SplitContainer1.SplitterDistance
        clsAppConfigSettings.WriteSetting("frmUsersView", CStr(mdlDisplayVariables.g_intUsersViewSplitterSize))
    End Sub
    ''' <summary>
    ''' Handles this form's own Resize; the parent's Resize is handled separately below, and both
    ''' run the same sizing.
    ''' </summary>
    Private Sub frmParent_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'Resize the splitter bar
        Call ResizeSplitContainer()
    End Sub
    Private Sub frmUsersView_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        m_frmParent = Nothing
    End Sub

    ''' <summary>
    ''' Resizing the parent window also rebalances this form's splitter.
    ''' </summary>
    Private Sub m_frmParent_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_frmParent.Resize
        'Resize the splitter bar
        Call ResizeSplitContainer()
    End Sub
    ''' <summary>
    ''' Fills the user grid with a name search. The typed text is wrapped in % wildcards, so "abc"
    ''' becomes "%abc%" and an empty box matches every user name.
    ''' </summary>
    Private Sub Populatedg()
        Dim ds As DataSet
        Dim params(0) As SqlClient.SqlParameter
        Dim wildcard As Boolean = True
        params(0) = New SqlClient.SqlParameter("@UserName", "%" & txtUserName.Text & "%")
        ds = clsxUsers.GetDataSet(wildcard, params)
        Me.dg.DataSource = ds
        Me.dg.DataBind()

        ' Assigned after binding so that editing a row in band 0 opens the dgEdit template.
        Me.dg.DisplayLayout.Bands(0).RowEditTemplate = dgEdit
    End Sub
    ''' <summary>
    ''' Runs when the grid lays out its bound data, so the data set must contain columns with
    ''' exactly these names.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        Me.dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.dg.DisplayLayout.Bands(0).Columns("UserID").Hidden = True
        Me.dg.DisplayLayout.Bands(0).Columns("UserName").CellActivation = Activation.AllowEdit
        Me.dg.DisplayLayout.Bands(0).Columns("UserName").Header.Caption = "User Name"
        Me.dg.DisplayLayout.Bands(0).Columns("UserName").Width = 300
        Me.dg.DisplayLayout.Bands(0).Columns("UserPassword").CellActivation = Activation.AllowEdit
        Me.dg.DisplayLayout.Bands(0).Columns("UserPassword").Header.Caption = "User Password"
        Me.dg.DisplayLayout.Bands(0).Columns("UserPassword").Width = 300
        Me.dg.DisplayLayout.Bands(0).Columns("UserIsActive").CellActivation = Activation.AllowEdit
        Me.dg.DisplayLayout.Bands(0).Columns("UserIsActive").Header.Caption = "Is Active"
        Me.dg.DisplayLayout.Bands(0).Columns("PrivilegeID").CellActivation = Activation.AllowEdit
        Me.dg.DisplayLayout.Bands(0).Columns("PrivilegeID").Header.Caption = "Privilege"
        ' Using cmbPrivileges as the value list lets the column show a privilege description for
        ' the stored PrivilegeID. For that reason Populatecmb has to run before Populatedg.
        Me.dg.DisplayLayout.Bands(0).Columns("PrivilegeID").ValueList = cmbPrivileges
    End Sub
    Private Sub Populatecmb()
        Dim ds As DataSet
        ds = clsxPrivilege.GetDataSet
        Me.cmbPrivileges.DataSource = ds
        ' The grid stores the PrivilegeID value and shows the PrivilegeDescription text.
        Me.cmbPrivileges.ValueMember = "PrivilegeID"
        Me.cmbPrivileges.DisplayMember = "PrivilegeDescription"
        Me.cmbPrivileges.DataBind()
    End Sub
    Private Sub cmbPrivileges_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbPrivileges.InitializeLayout
        Me.cmbPrivileges.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.cmbPrivileges.DisplayLayout.Bands(0).Columns("PrivilegeID").Hidden = True
        Me.cmbPrivileges.DisplayLayout.Bands(0).Columns("PrivilegeLevel").Hidden = True
        Me.cmbPrivileges.DisplayLayout.Bands(0).Columns("PrivilegeDescription").Header.Caption = "Description"
        Me.cmbPrivileges.DisplayLayout.Bands(0).Columns("PrivilegeDescription").Width = 300
    End Sub
    ''' <summary>
    ''' The caller passes the parent form whose resizing drives the splitter.
    ''' </summary>
    Public Sub New(ByVal frm As Form)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_frmParent = frm
    End Sub

    Private Sub btnTemplateCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTemplateCancel.Click
        ' Closing with False discards the template's edits.
        Me.dgEdit.Close(False)
    End Sub

    ''' <summary>
    ''' Saves the template's values. An empty UserID marks a new row, which gets a fresh Guid and is
    ''' inserted; otherwise the existing user is updated.
    ''' </summary>
    Private Sub btnTemplateOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTemplateOk.Click
        Try
            Dim _
                UserName As String,
                UserPassword As String,
                UserIsActive As Boolean,
                UserID As Guid,
                PrivilegeID As Guid
            UserName = Me.ugcpUserName.Text
            UserPassword = Me.ugcpUserPassword.Text
            ' CBool and New Guid throw on text they cannot parse. The catch then shows the message
            ' and leaves the template open.
            UserIsActive = CBool(Me.ugcpUserIsActive.Text)
            PrivilegeID = New Guid(Me.ugcpPrivilegeID.Text)
            If String.IsNullOrEmpty(ugcpUserID.Text) Then
                UserID = Guid.NewGuid()
                clsxUsers.Insert(UserID, UserName, UserPassword, PrivilegeID, UserIsActive)
                ' Writing the new id back to the active row means a second OK on that row takes
                ' the update path instead of inserting again.
                Me.dg.ActiveRow.Cells("UserID").Value = UserID
                Me.ugcpUserID.Update()
            Else
                UserID = New Guid(Me.ugcpUserID.Text)
                clsxUsers.Update(UserID, UserName, UserPassword, PrivilegeID, UserIsActive)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return
        End Try
        ' Reached only after a successful save; True commits the template values to the row.
        Me.dgEdit.Close(True)
    End Sub

    Private Sub frmUsersView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Privileges load first so the grid's Privilege column already has its value list.
        Call Populatecmb()
        Call Populatedg()
    End Sub

    Private Sub SearchAdvanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchAdvanceToolStripMenuItem.Click
        ' Reruns the search with the current contents of txtUserName.
        Call Populatedg()
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
