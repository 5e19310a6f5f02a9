Partial Class frmCompanyAddEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim xAddress As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("xAddress", -1)
        Dim xAddressID As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AddressID")
        Dim xCompanyID As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CompanyID")
        Dim xAddressTypeID As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AddressTypeID")
        Dim xAddressLine1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AddressLine1")
        Dim xAddressLine2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AddressLine2")
        Dim xSuburbID As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SuburbID")
        Dim xPostcodeID As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PostcodeID")
        Dim xStateID As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("StateID")
        Dim xCountryID As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CountryID")
        Dim xAddressCreatedDate As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AddressCreatedDate")
        Dim xAddressModifiedDatetime As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AddressModifiedDatetime")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim xContact As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("xContact", -1)
        Dim xContactID As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContactID")
        Dim xCompanyID1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CompanyID")
        Dim xDepartmentID As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DepartmentID")
        Dim xPositionID As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PositionID")
        Dim xContactCode As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContactCode")
        Dim xSalutationID As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SalutationID")
        Dim xContactFirstName As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContactFirstName")
        Dim xContactInitials As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContactInitials")
        Dim xContactLastName As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContactLastName")
        Dim xContactPhone As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContactPhone")
        Dim xContactMobile As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContactMobile")
        Dim xContactFax As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContactFax")
        Dim xContactEmail As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContactEmail")
        Dim xContactNote As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContactNote")
        Dim xContactPicture As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContactPicture")
        Dim xAddressID1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AddressID")
        Dim xContactIsActive As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContactIsActive")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab14 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab15 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompanyAddEdit))
        Me.btnTemplateCancel.Size = New System.Drawing.Size(133, 49)
        Me.btnTemplateCancel.TabIndex = 8
        Me.btnTemplateCancel.Text = "&Cancel"
        Me.dgAddress.DataSource = Me.DsxAddressBindingSource
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgAddress.DisplayLayout.Appearance = Appearance1
        xAddressID.Header.VisiblePosition = 0
        xCompanyID.Header.VisiblePosition = 1
        xAddressTypeID.Header.VisiblePosition = 2
        xAddressLine1.Header.VisiblePosition = 3
        xAddressLine2.Header.VisiblePosition = 4
        xSuburbID.Header.VisiblePosition = 5
        xPostcodeID.Header.VisiblePosition = 6
        xStateID.Header.VisiblePosition = 7
        xCountryID.Header.VisiblePosition = 8
        xAddressCreatedDate.Header.VisiblePosition = 9
        xAddressModifiedDatetime.Header.VisiblePosition = 10
        xAddress.Columns.AddRange(New Object() {xAddressID, xCompanyID, xAddressTypeID, xAddressLine1, xAddressLine2, xSuburbID, xPostcodeID, xStateID, xCountryID, xAddressCreatedDate, xAddressModifiedDatetime})
        xAddress.RowEditTemplate = Me.dgEditAddress
        Me.dgAddress.DisplayLayout.BandsSerializer.Add(xAddress)
        Me.dgAddress.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgAddress.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.dgAddress.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgAddress.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.dgAddress.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgAddress.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.dgAddress.DisplayLayout.MaxColScrollRegions = 1
        Me.dgAddress.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgAddress.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.SystemColors.Highlight
        Appearance6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgAddress.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Me.dgAddress.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.FixedAddRowOnTop
        Me.dgAddress.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.dgAddress.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgAddress.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Me.dgAddress.DisplayLayout.Override.CardAreaAppearance = Appearance7
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgAddress.DisplayLayout.Override.CellAppearance = Appearance8
        Me.dgAddress.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgAddress.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.dgAddress.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Appearance10.TextHAlignAsString = "Left"
        Me.dgAddress.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.dgAddress.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgAddress.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Me.dgAddress.DisplayLayout.Override.RowAppearance = Appearance11
        Me.dgAddress.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgAddress.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
        Me.dgAddress.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgAddress.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgAddress.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.dgAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgAddress.Location = New System.Drawing.Point(4, 19)
        Me.dgAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.dgAddress.Name = "dgAddress"
        Me.dgAddress.Size = New System.Drawing.Size(1250, 797)
        Me.dgAddress.TabIndex = 0
        Me.dgAddress.Text = "UltraGrid1"
        '
        'DsxAddressBindingSource
        '
        Me.DsxAddressBindingSource.DataSource = Me.DsxAddress
        Me.DsxAddressBindingSource.Position = 0
        '
        'DsxAddress
        '
        Me.DsxAddress.DataSetName = "dsxAddress"
        Me.DsxAddress.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'tabContacts
        '
        Me.tabContacts.Controls.Add(Me.SplitContainer1)
        Me.tabContacts.Location = New System.Drawing.Point(67, 1)
        Me.tabContacts.Name = "tabContacts"
        Me.tabContacts.Size = New System.Drawing.Size(1258, 820)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkContactActive)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraLabel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtName)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Size = New System.Drawing.Size(1258, 820)
        Me.SplitContainer1.SplitterDistance = 246
        Me.SplitContainer1.TabIndex = 3
        '
        'chkContactActive
        '
        Me.chkContactActive.Checked = True
        Me.chkContactActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkContactActive.Location = New System.Drawing.Point(434, 23)
        Me.chkContactActive.Margin = New System.Windows.Forms.Padding(4)
        Me.chkContactActive.Name = "chkContactActive"
        Me.chkContactActive.Size = New System.Drawing.Size(160, 25)
        Me.chkContactActive.TabIndex = 24
        Me.chkContactActive.Text = "Is Active"
        '
        'UltraLabel1
        '
        Appearance13.TextHAlignAsString = "Right"
        Me.UltraLabel1.Appearance = Appearance13
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(19, 23)
        Me.UltraLabel1.Margin = New System.Windows.Forms.Padding(4)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(110, 25)
        Me.UltraLabel1.TabIndex = 23
        Me.UltraLabel1.Tag = ""
        Me.UltraLabel1.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(137, 23)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(260, 24)
        Me.txtName.TabIndex = 22
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgEditContact)
        Me.GroupBox3.Controls.Add(Me.dgContact)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(1254, 566)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Company Contacts"
        '
        'dgContact
        '
        Me.dgContact.DataSource = Me.DsxContactBindingSource
        Appearance14.BackColor = System.Drawing.SystemColors.Window
        Appearance14.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgContact.DisplayLayout.Appearance = Appearance14
        xContactID.Header.VisiblePosition = 0
        xCompanyID1.Header.VisiblePosition = 2
        xDepartmentID.Header.VisiblePosition = 3
        xPositionID.Header.VisiblePosition = 4
        xContactCode.Header.VisiblePosition = 5
        xSalutationID.Header.VisiblePosition = 6
        xContactFirstName.Header.VisiblePosition = 7
        xContactInitials.Header.VisiblePosition = 8
        xContactLastName.Header.VisiblePosition = 9
        xContactPhone.Header.VisiblePosition = 10
        xContactMobile.Header.VisiblePosition = 11
        xContactFax.Header.VisiblePosition = 12
        xContactEmail.Header.VisiblePosition = 13
        xContactNote.Header.VisiblePosition = 14
        xContactPicture.Header.VisiblePosition = 15
        xAddressID1.Header.VisiblePosition = 1
        xContactIsActive.Header.VisiblePosition = 16
        xContact.Columns.AddRange(New Object() {xContactID, xCompanyID1, xDepartmentID, xPositionID, xContactCode, xSalutationID, xContactFirstName, xContactInitials, xContactLastName, xContactPhone, xContactMobile, xContactFax, xContactEmail, xContactNote, xContactPicture, xAddressID1, xContactIsActive})
        xContact.RowEditTemplate = Me.dgEditContact
        Me.dgContact.DisplayLayout.BandsSerializer.Add(xContact)
        Me.dgContact.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgContact.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance15.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance15.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance15.BorderColor = System.Drawing.SystemColors.Window
        Me.dgContact.DisplayLayout.GroupByBox.Appearance = Appearance15
        Appearance16.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgContact.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance16
        Me.dgContact.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance17.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance17.BackColor2 = System.Drawing.SystemColors.Control
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance17.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgContact.DisplayLayout.GroupByBox.PromptAppearance = Appearance17
        Me.dgContact.DisplayLayout.MaxColScrollRegions = 1
        Me.dgContact.DisplayLayout.MaxRowScrollRegions = 1
        Appearance18.BackColor = System.Drawing.SystemColors.Window
        Appearance18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgContact.DisplayLayout.Override.ActiveCellAppearance = Appearance18
        Appearance19.BackColor = System.Drawing.SystemColors.Highlight
        Appearance19.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgContact.DisplayLayout.Override.ActiveRowAppearance = Appearance19
        Me.dgContact.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.FixedAddRowOnTop
        Me.dgContact.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.dgContact.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgContact.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance20.BackColor = System.Drawing.SystemColors.Window
        Me.dgContact.DisplayLayout.Override.CardAreaAppearance = Appearance20
        Appearance21.BorderColor = System.Drawing.Color.Silver
        Appearance21.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgContact.DisplayLayout.Override.CellAppearance = Appearance21
        Me.dgContact.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgContact.DisplayLayout.Override.CellPadding = 0
        Appearance22.BackColor = System.Drawing.SystemColors.Control
        Appearance22.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance22.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance22.BorderColor = System.Drawing.SystemColors.Window
        Me.dgContact.DisplayLayout.Override.GroupByRowAppearance = Appearance22
        Appearance23.TextHAlignAsString = "Left"
        Me.dgContact.DisplayLayout.Override.HeaderAppearance = Appearance23
        Me.dgContact.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgContact.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance24.BackColor = System.Drawing.SystemColors.Window
        Appearance24.BorderColor = System.Drawing.Color.Silver
        Me.dgContact.DisplayLayout.Override.RowAppearance = Appearance24
        Me.dgContact.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance25.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgContact.DisplayLayout.Override.TemplateAddRowAppearance = Appearance25
        Me.dgContact.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgContact.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgContact.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.dgContact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgContact.Location = New System.Drawing.Point(4, 19)
        Me.dgContact.Margin = New System.Windows.Forms.Padding(4)
        Me.dgContact.Name = "dgContact"
        Me.dgContact.Size = New System.Drawing.Size(1246, 543)
        Me.dgContact.TabIndex = 1
        Me.dgContact.Text = "UltraGrid1"
        '
        'DsxContactBindingSource
        '
        Me.DsxContactBindingSource.DataSource = Me.DsxContact
        Me.DsxContactBindingSource.Position = 0
        '
        'DsxContact
        '
        Me.DsxContact.DataSetName = "dsxContact"
        Me.DsxContact.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchF3ToolStripMenuItem, Me.SaveToolStripMenuItem, Me.CloseToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1328, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SearchF3ToolStripMenuItem
        '
        Me.SearchF3ToolStripMenuItem.Name = "SearchF3ToolStripMenuItem"
        Me.SearchF3ToolStripMenuItem.Size = New System.Drawing.Size(89, 20)
        Me.SearchF3ToolStripMenuItem.Text = "Search (F3)"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl-S"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.CloseToolStripMenuItem.Text = "&Close"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 848)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1328, 26)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(162, 21)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(162, 21)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'cntTab
        '
        Me.cntTab.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.cntTab.Controls.Add(Me.tabDetails)
        Me.cntTab.Controls.Add(Me.tabContacts)
        Me.cntTab.Controls.Add(Me.tabAddress)
        Me.cntTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cntTab.Location = New System.Drawing.Point(0, 24)
        Me.cntTab.Name = "cntTab"
        Me.cntTab.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.cntTab.Size = New System.Drawing.Size(1328, 824)
        Me.cntTab.TabIndex = 4
        Me.cntTab.TabOrientation = Infragistics.Win.UltraWinTabs.TabOrientation.LeftTop
        UltraTab1.TabPage = Me.tabDetails
        UltraTab1.Text = "Details"
        UltraTab14.TabPage = Me.tabAddress
        UltraTab14.Text = "Address"
        UltraTab15.TabPage = Me.tabContacts
        UltraTab15.Text = "Contacts"
        Me.cntTab.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab14, UltraTab15})
        Me.cntTab.TextOrientation = Infragistics.Win.UltraWinTabs.TextOrientation.Horizontal
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(1258, 820)
        '
        'frmCompanyAddEdit
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(1328, 874)
        Me.Controls.Add(Me.cntTab)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmCompanyAddEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Company Add / Edit"
        CType(Me.dgEditContact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dgEditContact.ResumeLayout(False)
        Me.tabDetails.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.cmbPosition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDepartment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSalutation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCountry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPostcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSuburb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbAddressType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompanyFax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompanyABN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompanyNote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompanyWebSite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompanyEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompanyPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompanyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsActive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompanyCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAddress.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgEditAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dgEditAddress.ResumeLayout(False)
        CType(Me.dgAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsxAddressBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsxAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabContacts.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.chkContactActive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgContact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsxContactBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsxContact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.cntTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntTab.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
