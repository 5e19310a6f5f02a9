' Shows the companies of one type in a two-level grid with each company's active contacts beneath
' it, and lets the user filter, add, edit and deactivate from that grid. The tree menu sets the
' current company type, and the grid is reloaded through Populatedg after each change. Company
' rows are edited through a row edit template whose OK button writes to the database. Unticking a
' contact's active box asks for confirmation before the contact is deactivated. The two splitter
' distances persist in shared globals and app settings: they are applied on every resize and saved
' on closing.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree

Public Class frmCompanyParent

#Region " Declarations "

    ''' <summary>
    ''' The instance created here is replaced by the form passed to the constructor; its Resize
    ''' events reapply the splitter distances.
    ''' </summary>
    Dim WithEvents m_frmParent As New Form
    ''' <summary>
    ''' ID of the company type now shown; Guid.Empty when no known type is selected. Every refresh
    ''' and the Add command use it.
    ''' </summary>
    Private m_guidID As System.Guid
    Private toolTip1 As New Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    ''' <summary>
    ''' One-shot timer whose interval is set in Load to 100 ms; a cell click enables it, and its
    ''' first tick disables it and returns focus to the name box.
    ''' </summary>
    Private WithEvents m_tmr As New Timer

#End Region

#Region " Constructors "

    Public Sub New(ByVal frm As Form)
        ' Set first: the designer's ClientSize raises Resize, which sizes the splitters from this form.
        m_frmParent = frm
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Chooses each splitter distance and applies it. The shared global wins once it is nonzero,
    ''' then the stored setting, and otherwise a tenth of the parent size. Example: no setting,
    ''' global 0 and parent width 1200 give 1200 * 0.1 = 120.
    ''' </summary>
    Private Sub ResizeSplitContainer()

        ' Get setup value
        If clsAppConfigSettings.ReadSetting("CompanyParentSize1") = Nothing Then
            ' A global still at 0 means nothing has been chosen yet in this session.
            If g_intCompanyParentSplitterSize1 = Nothing Then
                g_intCompanyParentSplitterSize1 = m_frmParent.Size.Width
                g_intCompanyParentSplitterSize1 = g_intCompanyParentSplitterSize1 * 0.1
            End If
        Else
            If g_intCompanyParentSplitterSize1 = Nothing Then
                g_intCompanyParentSplitterSize1 = clsAppConfigSettings.ReadSetting("CompanyParentSize1")
            Else
                Dim intSplitterSize As Integer = g_intCompanyParentSplitterSize1
                g_intCompanyParentSplitterSize1 = clsAppConfigSettings.ReadSetting("CompanyParentSize1")
                If g_intCompanyParentSplitterSize1 <> intSplitterSize Then
                    g_intCompanyParentSplitterSize1 = intSplitterSize
                End If
            End If
        End If

        ' Set splitter distance
        SetSplitterDistance(SplitContainer1, g_intCompanyParentSplitterSize1)

        ' Get setup value
        If clsAppConfigSettings.ReadSetting("CompanyParentSize2") = Nothing Then
            ' The second container takes a tenth of the parent height, not its width; for example,
            ' a height of 800 gives 80.
            If g_intCompanyParentSplitterSize2 = Nothing Then
                g_intCompanyParentSplitterSize2 = m_frmParent.Size.Height
                g_intCompanyParentSplitterSize2 = g_intCompanyParentSplitterSize2 * 0.1
            End If
        Else
            If g_intCompanyParentSplitterSize2 = Nothing Then
                g_intCompanyParentSplitterSize2 = clsAppConfigSettings.ReadSetting("CompanyParentSize2")
            Else
                Dim intSplitterSize As Integer = g_intCompanyParentSplitterSize2
                g_intCompanyParentSplitterSize2 = clsAppConfigSettings.ReadSetting("CompanyParentSize2")
                If g_intCompanyParentSplitterSize2 <> intSplitterSize Then
                    g_intCompanyParentSplitterSize2 = intSplitterSize
                End If
            End If
        End If

        ' Set splitter distance
        SetSplitterDistance(SplitContainer2, g_intCompanyParentSplitterSize2)

    End Sub

#End Region

#Region " Variable Saving "

    ''' <summary>
    ''' Copies the current distances into the globals and the settings, so the next open of this
    ''' form, whether later in this session or in a new one, starts from them.
    ''' </summary>
    Private Sub frmCompanyParent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        g_intCompanyParentSplitterSize1 = SplitContainer1.SplitterDistance
        clsAppConfigSettings.WriteSetting("CompanyParentSize1", g_intCompanyParentSplitterSize1)
        g_intCompanyParentSplitterSize2 = SplitContainer2.SplitterDistance
        clsAppConfigSettings.WriteSetting("CompanyParentSize2", g_intCompanyParentSplitterSize2)
    End Sub

    ''' <summary>
    ''' Because the globals are nonzero after the first call, later resizes reapply the same
    ''' distance rather than rescaling it to the new size.
    ''' </summary>
    Private Sub frmCompanyParent_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeSplitContainer()
    End Sub

#End Region

#Region " Manage Form "

    ''' <summary>
    ''' Setting a WithEvents field to Nothing detaches its handlers, so resizing the parent no
    ''' longer reaches this closed form.
    ''' </summary>
    Private Sub frmCompanyParent_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        m_frmParent = Nothing
    End Sub

    Private Sub m_frmParent_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_frmParent.Resize
        ResizeSplitContainer()
    End Sub

#End Region

#Region " Events "

    ''' <summary>
    ''' Loads the companies of one type with their active contacts into a two-band grid. The name is
    ''' wrapped in "%" for a contains match, so an empty filter gives "%%" and matches every name.
    ''' If no company matches, the grid shows the empty list.
    ''' </summary>
    Private Sub Populatedg(ByVal guidCompanyTypeID As System.Guid, ByVal blnIsActive As Boolean, Optional ByVal strCompanyName As String = "%")
        ' A new DataSet on each call keeps the relation and table names from clashing with a
        ' previous load.
        Dim ds As New DataSet
        Try
            Dim dsCompany As DataSet
            dsCompany = clsxCompany.GetDataSet(True, New SqlClient.SqlParameter("@CompanyTypeID", guidCompanyTypeID), _
                                                         New SqlClient.SqlParameter("@CompanyIsActive", blnIsActive), _
                                                         New SqlClient.SqlParameter("@CompanyName", "%" & strCompanyName & "%"))
            ' Every active contact is fetched; the relation puts each under its own company.
            Dim dsContact As DataSet
            dsContact = clsxContact.GetDataSet(New SqlClient.SqlParameter("@ContactIsActive", True))

            ' Copy is needed because a DataTable can belong to only one DataSet, and these tables
            ' already belong to the fetched sets.
            ds.Tables.Add(dsCompany.Tables(0).Copy)
            ds.Tables.Add(dsContact.Tables(0).Copy)
            ' Company rows are the parent and contact rows the child, joined on CompanyID. The
            ' grid shows the contacts as band 1 through this relation. It makes no constraints,
            ' as contacts of companies not listed have no parent here.
            Dim dr As New DataRelation("clsxCompany", ds.Tables(0).Columns("CompanyID"), ds.Tables(1).Columns("CompanyID"), False)
            ds.Relations.Add(dr)
            dg.DataSource = ds
            dg.DataBind()
            ' Expanding every level, including child rows, shows each company's contacts without a
            ' click.
            dg.Rows.ExpandAll(True)
            ' Company rows open the dgEdit template for editing; its OK and Cancel buttons are
            ' handled below.
            dg.DisplayLayout.Bands(0).RowEditTemplate = dgEdit
        Catch ex As Exception
            ' On failure, the grid keeps whatever it was showing before.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only ContactIsActive is editable on a contact row, so any committed contact edit is taken as
    ''' a deactivation request. On a company row there is no ContactID cell, so the lookup throws
    ''' and the empty Catch ends the handler quietly.
    ''' </summary>
    Private Sub dg_AfterRowUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles dg.AfterRowUpdate
        Try
            Dim guidContactID As System.Guid = e.Row.Cells("ContactID").Value
            Dim intRes As Integer = MessageBox.Show("You are about to deactivate " & e.Row.Cells("ContactLastName").Value & ", " & e.Row.Cells("ContactFirstName").Value & ". Do you wish to proceed?", "Deactivating Contact", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            ' Only active contacts are fetched, so after Yes the deactivated contact drops out of
            ' the reloaded grid. After No, the reload restores the database values and undoes the
            ' grid edit.
            If intRes = vbYes Then
                clsxContact.Update(guidContactID, New SqlClient.SqlParameter("@ContactIsActive", False))
                Populatedg(m_guidID, chkIsActive.CheckState, txtCompanyName.Text)
            ElseIf intRes = vbNo Then
                Populatedg(m_guidID, chkIsActive.CheckState, txtCompanyName.Text)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dg_ClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs) Handles dg.ClickCell
        ' Focus moves back to the name box on the next tick, 100 ms later, after the grid has
        ' finished handling the click.
        m_tmr.Enabled = True
    End Sub

    ''' <summary>
    ''' Company columns are shown editable and contact columns disabled, except for the active flag.
    ''' A missing company column throws out of this handler. A missing contact column only stops the
    ''' remaining contact settings, because of the empty Catch.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyID").Hidden = True
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyTypeID").Hidden = True
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyCode").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyCode").Header.Caption = "Code"
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyCode").Width = 100
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyName").Header.Caption = "Name"
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyName").Width = 200
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyABN").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyABN").Header.Caption = "ABN"
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyABN").Width = 100
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyPhone").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyPhone").Header.Caption = "Phone"
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyPhone").Width = 150
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyFax").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyFax").Header.Caption = "Fax"
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyFax").Width = 150
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyEmail").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyEmail").Header.Caption = "Email"
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyEmail").Width = 200
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyWebsite").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyWebsite").Header.Caption = "Web Site"
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyWebsite").Width = 200
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyNote").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyNote").Header.Caption = "Note"
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyNote").Width = 350
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyIsActive").Hidden = True
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyCreatedDate").Hidden = True
        dg.DisplayLayout.Bands.Item(0).Columns.Item("CompanyModifiedDate").Hidden = True
        Try
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactID").Hidden = True
            dg.DisplayLayout.Bands.Item(1).Columns.Item("CompanyID").Hidden = True
            dg.DisplayLayout.Bands.Item(1).Columns.Item("DepartmentID").Hidden = True
            dg.DisplayLayout.Bands.Item(1).Columns.Item("PositionID").Hidden = True
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactCode").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactCode").Header.Caption = "Code"
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactCode").Width = 100
            dg.DisplayLayout.Bands.Item(1).Columns.Item("SalutationID").Hidden = True
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactFirstName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactFirstName").Header.Caption = "First Name"
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactFirstName").Width = 200
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactInitials").Hidden = True
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactLastName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactLastName").Header.Caption = "Last Name"
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactLastName").Width = 200
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactPhone").Hidden = True
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactMobile").Hidden = True
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactFax").Hidden = True
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactEmail").Hidden = True
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactNote").Hidden = True
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactPicture").Hidden = True
            dg.DisplayLayout.Bands.Item(1).Columns.Item("AddressID").Hidden = True
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactIsActive").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            dg.DisplayLayout.Bands.Item(1).Columns.Item("ContactIsActive").Header.Caption = "Is Active"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AddToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToolStripMenuItem.Click
        ' Comparing with Nothing tests for Guid.Empty, so Add does nothing when the tree selection
        ' matched none of the known types.
        If m_guidID <> Nothing Then
            Dim frm As New frmCompanyAddEdit(Nothing, m_guidID)
            frm.ShowDialog()
            ' The grid is reloaded whenever the dialog closes, whatever its result.
            Populatedg(m_guidID, chkIsActive.CheckState, txtCompanyName.Text)
        End If
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        If dg.Rows.Count > 0 Then
            ' Contact rows also carry CompanyID, so an active contact row opens its company.
            Dim guidCompanyID As System.Guid = dg.ActiveRow.Cells("CompanyID").Value
            Dim frm As New frmCompanyAddEdit(guidCompanyID, m_guidID)
            frm.ShowDialog()
            Populatedg(m_guidID, chkIsActive.CheckState, txtCompanyName.Text)
        End If
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SearchAdvanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchAdvanceToolStripMenuItem.Click
        Populatedg(m_guidID, chkIsActive.CheckState, txtCompanyName.Text)
    End Sub

    Private Sub btnTemplateCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplateCancel.Click
        ' Passes False, whereas the OK button passes True and does so only after a successful
        ' update.
        Me.dgEdit.Close(False)
    End Sub

    Private Sub btnTemplateOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplateOk.Click
        Try
            ' Malformed GUID or date text throws before any update; the message is shown and the
            ' template stays open.
            Dim guidCompanyID As System.Guid = New System.Guid(Me.ugcpCompanyID.Text)
            Dim guidCompanyTypeID As System.Guid = New System.Guid(Me.ugcpCompanyTypeID.Text)
            Dim strCompanyCode As String = Me.ugcpCompanyCode.Text
            Dim strCompanyName As String = Me.ugcpCompanyName.Text
            Dim strCompanyABN As String = Me.ugcpCompanyABN.Text
            Dim strCompanyPhone As String = Me.ugcpCompanyPhone.Text
            Dim strCompanyFax As String = Me.ugcpCompanyFax.Text
            Dim strCompanyEmail As String = Me.ugcpCompanyEmail.Text
            Dim strCompanyWebsite As String = Me.ugcpCompanyWebsite.Text
            Dim strCompanyNote As String = Me.ugcpCompanyNote.Text
            Dim strCompanyIsActive As String = Me.ugcpCompanyIsActive.Text
            Dim dteCompanyCreatedDate As DateTime = Me.ugcpCompanyCreatedDate.Text
            ' The modified date is always set to the current time, whatever the template shows.
            Dim dteCompanyModifiedDate As DateTime = Now

            clsxCompany.Update(guidCompanyID, _
                                guidCompanyTypeID, _
                                strCompanyCode, _
                                strCompanyName, _
                                strCompanyABN, _
                                strCompanyPhone, _
                                strCompanyFax, _
                                strCompanyEmail, _
                                strCompanyWebsite, _
                                strCompanyNote, _
                                strCompanyIsActive, _
                                dteCompanyCreatedDate, _
                                dteCompanyModifiedDate)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return
        End Try
        ' Runs only after the update succeeded, so the grid keeps only edits that were saved.
        Me.dgEdit.Close(True)
    End Sub

    Private Sub frmCompany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form's KeyDown see F3 even while a child control has focus.
        Me.KeyPreview = True
        Me.chkIsActive.CheckState = CheckState.Checked
        Me.SubMenu.ExpandAll()
        Me.lblStatus.Text = ""
        Me.lblStatus.Text = "View : Employer"
        ' The form opens on the Employer view, which matches the status text set just above.
        m_guidID = clsxCompanyType.GetID("Employer")
        ' The CheckState converts to the Boolean parameter: Unchecked gives False, and Checked or
        ' Indeterminate give True.
        Populatedg(m_guidID, chkIsActive.CheckState, txtCompanyName.Text)
        Me.UltraStatusBar1.Text = "Alt + A to add,     Alt + E to edit,     Alt + P to print,     Alt + C to close,     Alt + S to search"
        m_tmr.Interval = 100
    End Sub

    Private Sub SubMenu_AfterSelect(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinTree.SelectEventArgs) Handles SubMenu.AfterSelect
        ' Reset first, so any node other than the three listed leaves the type as Guid.Empty.
        m_guidID = Nothing
        Select Case Me.SubMenu.ActiveNode.Text
            Case "Employer"
                Me.lblStatus.Text = "View : Employer"
                m_guidID = clsxCompanyType.GetID("Employer")
            Case "Customer"
                Me.lblStatus.Text = "View : Customer"
                m_guidID = clsxCompanyType.GetID("Customer")
            Case "Manufacturer"
                Me.lblStatus.Text = "View : Manufacturer"
                m_guidID = clsxCompanyType.GetID("Manufacturer")
        End Select
        ' No name is passed, so the default "%" becomes "%%%" and matches every name, even though
        ' the text box keeps its text.
        Populatedg(m_guidID, chkIsActive.CheckState)
        Me.txtCompanyName.Focus()
        ' DoEvents processes pending messages, so the focus change takes effect before the handler
        ' returns.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub m_tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_tmr.Tick
        ' Disabling on the first tick makes the timer fire once for each click.
        Me.m_tmr.Enabled = False
        Me.txtCompanyName.Focus()
        System.Windows.Forms.Application.DoEvents()
    End Sub

#End Region

    Private Sub frmCompanyParent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyValue
            Case 114 'F3
                ' Reloads with the current type, active flag and name filter, the same as the
                ' Search menu item.
                Populatedg(m_guidID, chkIsActive.CheckState, txtCompanyName.Text)
        End Select
    End Sub
End Class
