<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsersView
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("xUsers", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserID")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserName")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserPassword")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PrivilegeID")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserIsActive")
        Me.UltraStatusBar1 = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchAdvanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.cmbPrivileges = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.chkIsActive = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.txtUserName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.dgEdit = New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate
        Me.ugcpUserIsActive = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.lblUserIsActive = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpPrivilegeID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.lblPrivilegeID = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpUserPassword = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.lblUserPassword = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpUserName = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.lblUserName = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpUserID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.btnTemplateOk = New Infragistics.Win.Misc.UltraButton
        Me.btnTemplateCancel = New Infragistics.Win.Misc.UltraButton
        Me.dg = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.DsxUsersBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsxUsers = New TorsaNo.dsxUsers
        CType(Me.UltraStatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.cmbPrivileges, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsActive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dgEdit.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsxUsersBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsxUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraStatusBar1
        '
        Appearance14.FontData.SizeInPoints = 12.0!
        Me.UltraStatusBar1.Appearance = Appearance14
        Me.UltraStatusBar1.Location = New System.Drawing.Point(0, 939)
        Me.UltraStatusBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.UltraStatusBar1.Name = "UltraStatusBar1"
        Me.UltraStatusBar1.Size = New System.Drawing.Size(1365, 28)
        Me.UltraStatusBar1.TabIndex = 1
        Me.UltraStatusBar1.Text = "UltraStatusBar1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem, Me.SearchAdvanceToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1365, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.CloseToolStripMenuItem.Text = "&Close"
        '
        'SearchAdvanceToolStripMenuItem
        '
        Me.SearchAdvanceToolStripMenuItem.Name = "SearchAdvanceToolStripMenuItem"
        Me.SearchAdvanceToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.SearchAdvanceToolStripMenuItem.Text = "&Search"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbPrivileges)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkIsActive)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtUserName)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraLabel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgEdit)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dg)
        Me.SplitContainer1.Size = New System.Drawing.Size(1365, 915)
        Me.SplitContainer1.SplitterDistance = 110
        Me.SplitContainer1.TabIndex = 3
        '
        'cmbPrivileges
        '
        Appearance10.BackColor = System.Drawing.SystemColors.Window
        Appearance10.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbPrivileges.DisplayLayout.Appearance = Appearance10
        Me.cmbPrivileges.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbPrivileges.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance11.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance11.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance11.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbPrivileges.DisplayLayout.GroupByBox.Appearance = Appearance11
        Appearance12.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbPrivileges.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance12
        Me.cmbPrivileges.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance13.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance13.BackColor2 = System.Drawing.SystemColors.Control
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance13.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbPrivileges.DisplayLayout.GroupByBox.PromptAppearance = Appearance13
        Me.cmbPrivileges.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbPrivileges.DisplayLayout.MaxRowScrollRegions = 1
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbPrivileges.DisplayLayout.Override.ActiveCellAppearance = Appearance1
        Appearance2.BackColor = System.Drawing.SystemColors.Highlight
        Appearance2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbPrivileges.DisplayLayout.Override.ActiveRowAppearance = Appearance2
        Me.cmbPrivileges.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbPrivileges.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPrivileges.DisplayLayout.Override.CardAreaAppearance = Appearance3
        Appearance4.BorderColor = System.Drawing.Color.Silver
        Appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbPrivileges.DisplayLayout.Override.CellAppearance = Appearance4
        Me.cmbPrivileges.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbPrivileges.DisplayLayout.Override.CellPadding = 0
        Appearance5.BackColor = System.Drawing.SystemColors.Control
        Appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance5.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance5.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbPrivileges.DisplayLayout.Override.GroupByRowAppearance = Appearance5
        Appearance6.TextHAlignAsString = "Left"
        Me.cmbPrivileges.DisplayLayout.Override.HeaderAppearance = Appearance6
        Me.cmbPrivileges.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbPrivileges.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Appearance7.BorderColor = System.Drawing.Color.Silver
        Me.cmbPrivileges.DisplayLayout.Override.RowAppearance = Appearance7
        Me.cmbPrivileges.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance8.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbPrivileges.DisplayLayout.Override.TemplateAddRowAppearance = Appearance8
        Me.cmbPrivileges.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbPrivileges.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbPrivileges.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbPrivileges.Location = New System.Drawing.Point(121, 50)
        Me.cmbPrivileges.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPrivileges.Name = "cmbPrivileges"
        Me.cmbPrivileges.Size = New System.Drawing.Size(260, 25)
        Me.cmbPrivileges.TabIndex = 16
        Me.cmbPrivileges.Text = "UltraCombo1"
        Me.cmbPrivileges.Visible = False
        '
        'chkIsActive
        '
        Appearance9.FontData.Name = "Microsoft Sans Serif"
        Appearance9.FontData.SizeInPoints = 9.75!
        Me.chkIsActive.Appearance = Appearance9
        Me.chkIsActive.Location = New System.Drawing.Point(404, 18)
        Me.chkIsActive.Margin = New System.Windows.Forms.Padding(4)
        Me.chkIsActive.Name = "chkIsActive"
        Me.chkIsActive.Size = New System.Drawing.Size(101, 25)
        Me.chkIsActive.TabIndex = 15
        Me.chkIsActive.Text = "Is Active"
        '
        'txtUserName
        '
        Me.txtUserName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserName.Location = New System.Drawing.Point(121, 18)
        Me.txtUserName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(260, 24)
        Me.txtUserName.TabIndex = 14
        '
        'UltraLabel1
        '
        Appearance22.TextHAlignAsString = "Right"
        Me.UltraLabel1.Appearance = Appearance22
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(20, 18)
        Me.UltraLabel1.Margin = New System.Windows.Forms.Padding(4)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(93, 25)
        Me.UltraLabel1.TabIndex = 13
        Me.UltraLabel1.Tag = "CompanyName"
        Me.UltraLabel1.Text = "User Name:"
        '
        'dgEdit
        '
        Me.dgEdit.AutoScroll = True
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("UserID", GetType(System.Guid), "xUsers", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("UserName", GetType(String), "xUsers", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("UserPassword", GetType(String), "xUsers", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("PrivilegeID", GetType(System.Guid), "xUsers", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("UserIsActive", GetType(Boolean), "xUsers", 0))
        Me.dgEdit.Controls.Add(Me.ugcpUserIsActive)
        Me.dgEdit.Controls.Add(Me.lblUserIsActive)
        Me.dgEdit.Controls.Add(Me.ugcpPrivilegeID)
        Me.dgEdit.Controls.Add(Me.lblPrivilegeID)
        Me.dgEdit.Controls.Add(Me.ugcpUserPassword)
        Me.dgEdit.Controls.Add(Me.lblUserPassword)
        Me.dgEdit.Controls.Add(Me.ugcpUserName)
        Me.dgEdit.Controls.Add(Me.lblUserName)
        Me.dgEdit.Controls.Add(Me.ugcpUserID)
        Me.dgEdit.Controls.Add(Me.btnTemplateOk)
        Me.dgEdit.Controls.Add(Me.btnTemplateCancel)
        '
        '
        '
        Me.dgEdit.DialogSettings.AcceptButton = Me.btnTemplateOk
        Me.dgEdit.DialogSettings.CancelButton = Me.btnTemplateCancel
        Me.dgEdit.Location = New System.Drawing.Point(223, 116)
        Me.dgEdit.Margin = New System.Windows.Forms.Padding(4)
        Me.dgEdit.Name = "dgEdit"
        Me.dgEdit.Size = New System.Drawing.Size(325, 255)
        Me.dgEdit.TabIndex = 2
        Me.dgEdit.Visible = False
        '
        'ugcpUserIsActive
        '
        Me.ugcpUserIsActive.ColumnKey = "UserIsActive"
        Me.ugcpUserIsActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpUserIsActive.Location = New System.Drawing.Point(147, 130)
        Me.ugcpUserIsActive.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpUserIsActive.Name = "ugcpUserIsActive"
        Me.ugcpUserIsActive.Size = New System.Drawing.Size(160, 25)
        Me.ugcpUserIsActive.TabIndex = 9
        Me.ugcpUserIsActive.Text = "Band or column does not exist."
        '
        'lblUserIsActive
        '
        Me.lblUserIsActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserIsActive.Location = New System.Drawing.Point(7, 130)
        Me.lblUserIsActive.Margin = New System.Windows.Forms.Padding(4)
        Me.lblUserIsActive.Name = "lblUserIsActive"
        Me.lblUserIsActive.Size = New System.Drawing.Size(133, 25)
        Me.lblUserIsActive.TabIndex = 8
        Me.lblUserIsActive.Tag = "UserIsActive"
        Me.lblUserIsActive.Text = "Is Active:"
        '
        'ugcpPrivilegeID
        '
        Me.ugcpPrivilegeID.ColumnKey = "PrivilegeID"
        Me.ugcpPrivilegeID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpPrivilegeID.Location = New System.Drawing.Point(147, 98)
        Me.ugcpPrivilegeID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpPrivilegeID.Name = "ugcpPrivilegeID"
        Me.ugcpPrivilegeID.Size = New System.Drawing.Size(160, 25)
        Me.ugcpPrivilegeID.TabIndex = 7
        Me.ugcpPrivilegeID.Text = "Band or column does not exist."
        '
        'lblPrivilegeID
        '
        Me.lblPrivilegeID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrivilegeID.Location = New System.Drawing.Point(7, 98)
        Me.lblPrivilegeID.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPrivilegeID.Name = "lblPrivilegeID"
        Me.lblPrivilegeID.Size = New System.Drawing.Size(133, 25)
        Me.lblPrivilegeID.TabIndex = 6
        Me.lblPrivilegeID.Tag = "PrivilegeID"
        Me.lblPrivilegeID.Text = "Privilege:"
        '
        'ugcpUserPassword
        '
        Me.ugcpUserPassword.ColumnKey = "UserPassword"
        Me.ugcpUserPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpUserPassword.Location = New System.Drawing.Point(147, 68)
        Me.ugcpUserPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpUserPassword.Name = "ugcpUserPassword"
        Me.ugcpUserPassword.Size = New System.Drawing.Size(160, 25)
        Me.ugcpUserPassword.TabIndex = 5
        Me.ugcpUserPassword.Text = "Band or column does not exist."
        '
        'lblUserPassword
        '
        Me.lblUserPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserPassword.Location = New System.Drawing.Point(7, 68)
        Me.lblUserPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.lblUserPassword.Name = "lblUserPassword"
        Me.lblUserPassword.Size = New System.Drawing.Size(133, 25)
        Me.lblUserPassword.TabIndex = 4
        Me.lblUserPassword.Tag = "UserPassword"
        Me.lblUserPassword.Text = "User Password:"
        '
        'ugcpUserName
        '
        Me.ugcpUserName.ColumnKey = "UserName"
        Me.ugcpUserName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpUserName.Location = New System.Drawing.Point(147, 37)
        Me.ugcpUserName.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpUserName.Name = "ugcpUserName"
        Me.ugcpUserName.Size = New System.Drawing.Size(160, 25)
        Me.ugcpUserName.TabIndex = 3
        Me.ugcpUserName.Text = "Band or column does not exist."
        '
        'lblUserName
        '
        Me.lblUserName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserName.Location = New System.Drawing.Point(7, 37)
        Me.lblUserName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(133, 25)
        Me.lblUserName.TabIndex = 2
        Me.lblUserName.Tag = "UserName"
        Me.lblUserName.Text = "User Name:"
        '
        'ugcpUserID
        '
        Me.ugcpUserID.ColumnKey = "UserID"
        Me.ugcpUserID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpUserID.Location = New System.Drawing.Point(89, 36)
        Me.ugcpUserID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpUserID.Name = "ugcpUserID"
        Me.ugcpUserID.Size = New System.Drawing.Size(49, 25)
        Me.ugcpUserID.TabIndex = 1
        Me.ugcpUserID.Text = "Band or column does not exist."
        Me.ugcpUserID.Visible = False
        '
        'btnTemplateOk
        '
        Me.btnTemplateOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTemplateOk.Location = New System.Drawing.Point(32, 182)
        Me.btnTemplateOk.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTemplateOk.Name = "btnTemplateOk"
        Me.btnTemplateOk.Size = New System.Drawing.Size(133, 49)
        Me.btnTemplateOk.TabIndex = 10
        Me.btnTemplateOk.Text = "&OK"
        '
        'btnTemplateCancel
        '
        Me.btnTemplateCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTemplateCancel.Location = New System.Drawing.Point(173, 182)
        Me.btnTemplateCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTemplateCancel.Name = "btnTemplateCancel"
        Me.btnTemplateCancel.Size = New System.Drawing.Size(133, 49)
        Me.btnTemplateCancel.TabIndex = 11
        Me.btnTemplateCancel.Text = "&Cancel"
        '
        'dg
        '
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn4.Header.VisiblePosition = 4
        UltraGridColumn5.Header.VisiblePosition = 3
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5})
        Me.dg.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.dg.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.TemplateOnTop
        Me.dg.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.dg.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dg.Location = New System.Drawing.Point(0, 0)
        Me.dg.Margin = New System.Windows.Forms.Padding(4)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(1361, 797)
        Me.dg.TabIndex = 1
        '
        'DsxUsersBindingSource
        '
        Me.DsxUsersBindingSource.DataSource = Me.DsxUsers
        Me.DsxUsersBindingSource.Position = 0
        '
        'DsxUsers
        '
        Me.DsxUsers.DataSetName = "dsxUsers"
        Me.DsxUsers.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'frmUsersView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1365, 967)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.UltraStatusBar1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmUsersView"
        Me.Text = "frmConfigurationMenu"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.UltraStatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.cmbPrivileges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsActive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dgEdit.ResumeLayout(False)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsxUsersBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsxUsers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UltraStatusBar1 As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchAdvanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents chkIsActive As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents txtUserName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmbPrivileges As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents dg As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents DsxUsersBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsxUsers As TorsaNo.dsxUsers
    Friend WithEvents dgEdit As Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate
    Friend WithEvents ugcpUserIsActive As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblUserIsActive As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpPrivilegeID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblPrivilegeID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpUserPassword As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblUserPassword As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpUserName As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblUserName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpUserID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents btnTemplateOk As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnTemplateCancel As Infragistics.Win.Misc.UltraButton
End Class
