Partial Class frmCompanyAddEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.dgEditContact = New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate()
        Me.btnAdditionalInfo = New Infragistics.Win.Misc.UltraButton()
        Me.btnDepartment = New Infragistics.Win.Misc.UltraButton()
        Me.btnPosition = New Infragistics.Win.Misc.UltraButton()
        Me.btnSalutation = New Infragistics.Win.Misc.UltraButton()
        Me.btnBrowse = New Infragistics.Win.Misc.UltraButton()
        Me.pbIcon = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.ugcpContactIsActive = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblContactIsActive = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpAddressID1 = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpContactPicture = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblContactPicture = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpContactNote = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblContactNote = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpContactEmail = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblContactEmail = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpContactFax = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblContactFax = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpContactMobile = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblContactMobile = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpContactPhone = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblContactPhone = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpContactLastName = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblContactLastName = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpContactInitials = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblContactInitials = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpContactFirstName = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblContactFirstName = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpSalutationID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblSalutationID = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpContactCode = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblContactCode = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpPositionID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblPositionID = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpDepartmentID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblDepartmentID = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpCompanyID1 = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpContactID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.btnTemplateOk1 = New Infragistics.Win.Misc.UltraButton()
        Me.btnTemplateCancel1 = New Infragistics.Win.Misc.UltraButton()
        Me.tabDetails = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbPosition = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbDepartment = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbSalutation = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbCountry = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbState = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbPostcode = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbSuburb = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbAddressType = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.btnOk = New Infragistics.Win.Misc.UltraButton()
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton()
        Me.txtCompanyFax = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtCompanyABN = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtCompanyNote = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtCompanyWebSite = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtCompanyEmail = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblCompanyNote = New Infragistics.Win.Misc.UltraLabel()
        Me.lblCompanyWebsite = New Infragistics.Win.Misc.UltraLabel()
        Me.lblCompanyEmail = New Infragistics.Win.Misc.UltraLabel()
        Me.lblCompanyFax = New Infragistics.Win.Misc.UltraLabel()
        Me.lblCompanyPhone = New Infragistics.Win.Misc.UltraLabel()
        Me.lblCompanyABN = New Infragistics.Win.Misc.UltraLabel()
        Me.lblCompanyName = New Infragistics.Win.Misc.UltraLabel()
        Me.lblCompanyCode = New Infragistics.Win.Misc.UltraLabel()
        Me.txtCompanyPhone = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtCompanyName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.chkIsActive = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.txtCompanyCode = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.tabAddress = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgEditAddress = New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate()
        Me.btnCountry = New Infragistics.Win.Misc.UltraButton()
        Me.btnPostcode = New Infragistics.Win.Misc.UltraButton()
        Me.btnState = New Infragistics.Win.Misc.UltraButton()
        Me.btnSuburb = New Infragistics.Win.Misc.UltraButton()
        Me.ugcpAddressModifiedDatetime = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpAddressCreatedDate = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpCountryID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblCountryID = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpStateID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblStateID = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpPostcodeID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblPostcodeID = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpSuburbID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblSuburbID = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpAddressLine2 = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblAddressLine2 = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpAddressLine1 = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblAddressLine1 = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpAddressTypeID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblAddressTypeID = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpCompanyID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpAddressID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.btnTemplateOk = New Infragistics.Win.Misc.UltraButton()
        Me.btnTemplateCancel = New Infragistics.Win.Misc.UltraButton()
        Me.dgAddress = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DsxAddressBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsxAddress = New TorsaNo.dsxAddress()
        Me.tabContacts = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.chkContactActive = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgContact = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DsxContactBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsxContact = New TorsaNo.dsxContact()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SearchF3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cntTab = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        CType(Me.dgEditContact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dgEditContact.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.cmbPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDepartment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSalutation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCountry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPostcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSuburb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbAddressType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompanyFax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompanyABN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompanyNote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompanyWebSite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompanyEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompanyPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompanyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsActive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompanyCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAddress.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgEditAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dgEditAddress.SuspendLayout()
        CType(Me.dgAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsxAddressBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsxAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabContacts.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.chkContactActive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgContact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsxContactBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsxContact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.cntTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgEditContact
        '
        Appearance1.TextHAlignAsString = "Right"
        Me.dgEditContact.Appearance = Appearance1
        Me.dgEditContact.AutoScroll = True
        Me.dgEditContact.BandHierarchyLevel = 0
        Me.dgEditContact.BandKey = "xContact"
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ContactID", GetType(System.Guid), "xContact", 0))
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("CompanyID", GetType(System.Guid), "xContact", 0))
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("DepartmentID", GetType(System.Guid), "xContact", 0))
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("PositionID", GetType(System.Guid), "xContact", 0))
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ContactCode", GetType(String), "xContact", 0))
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("SalutationID", GetType(System.Guid), "xContact", 0))
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ContactFirstName", GetType(String), "xContact", 0))
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ContactInitials", GetType(String), "xContact", 0))
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ContactLastName", GetType(String), "xContact", 0))
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ContactPhone", GetType(String), "xContact", 0))
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ContactMobile", GetType(String), "xContact", 0))
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ContactFax", GetType(String), "xContact", 0))
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ContactEmail", GetType(String), "xContact", 0))
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ContactNote", GetType(String), "xContact", 0))
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ContactPicture", GetType(Byte()), "xContact", 0))
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("AddressID", GetType(System.Guid), "xContact", 0))
        Me.dgEditContact.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ContactIsActive", GetType(Boolean), "xContact", 0))
        Me.dgEditContact.Controls.Add(Me.btnAdditionalInfo)
        Me.dgEditContact.Controls.Add(Me.btnDepartment)
        Me.dgEditContact.Controls.Add(Me.btnPosition)
        Me.dgEditContact.Controls.Add(Me.btnSalutation)
        Me.dgEditContact.Controls.Add(Me.btnBrowse)
        Me.dgEditContact.Controls.Add(Me.pbIcon)
        Me.dgEditContact.Controls.Add(Me.ugcpContactIsActive)
        Me.dgEditContact.Controls.Add(Me.lblContactIsActive)
        Me.dgEditContact.Controls.Add(Me.ugcpAddressID1)
        Me.dgEditContact.Controls.Add(Me.ugcpContactPicture)
        Me.dgEditContact.Controls.Add(Me.lblContactPicture)
        Me.dgEditContact.Controls.Add(Me.ugcpContactNote)
        Me.dgEditContact.Controls.Add(Me.lblContactNote)
        Me.dgEditContact.Controls.Add(Me.ugcpContactEmail)
        Me.dgEditContact.Controls.Add(Me.lblContactEmail)
        Me.dgEditContact.Controls.Add(Me.ugcpContactFax)
        Me.dgEditContact.Controls.Add(Me.lblContactFax)
        Me.dgEditContact.Controls.Add(Me.ugcpContactMobile)
        Me.dgEditContact.Controls.Add(Me.lblContactMobile)
        Me.dgEditContact.Controls.Add(Me.ugcpContactPhone)
        Me.dgEditContact.Controls.Add(Me.lblContactPhone)
        Me.dgEditContact.Controls.Add(Me.ugcpContactLastName)
        Me.dgEditContact.Controls.Add(Me.lblContactLastName)
        Me.dgEditContact.Controls.Add(Me.ugcpContactInitials)
        Me.dgEditContact.Controls.Add(Me.lblContactInitials)
        Me.dgEditContact.Controls.Add(Me.ugcpContactFirstName)
        Me.dgEditContact.Controls.Add(Me.lblContactFirstName)
        Me.dgEditContact.Controls.Add(Me.ugcpSalutationID)
        Me.dgEditContact.Controls.Add(Me.lblSalutationID)
        Me.dgEditContact.Controls.Add(Me.ugcpContactCode)
        Me.dgEditContact.Controls.Add(Me.lblContactCode)
        Me.dgEditContact.Controls.Add(Me.ugcpPositionID)
        Me.dgEditContact.Controls.Add(Me.lblPositionID)
        Me.dgEditContact.Controls.Add(Me.ugcpDepartmentID)
        Me.dgEditContact.Controls.Add(Me.lblDepartmentID)
        Me.dgEditContact.Controls.Add(Me.ugcpCompanyID1)
        Me.dgEditContact.Controls.Add(Me.ugcpContactID)
        Me.dgEditContact.Controls.Add(Me.btnTemplateOk1)
        Me.dgEditContact.Controls.Add(Me.btnTemplateCancel1)
        Me.dgEditContact.DialogSettings.AcceptButton = Me.btnTemplateOk1
        Me.dgEditContact.DialogSettings.CancelButton = Me.btnTemplateCancel1
        Me.dgEditContact.Location = New System.Drawing.Point(137, 145)
        Me.dgEditContact.Margin = New System.Windows.Forms.Padding(4)
        Me.dgEditContact.Name = "dgEditContact"
        Me.dgEditContact.Size = New System.Drawing.Size(997, 352)
        Me.dgEditContact.TabIndex = 2
        Me.dgEditContact.Visible = False
        '
        'btnAdditionalInfo
        '
        Me.btnAdditionalInfo.Location = New System.Drawing.Point(438, 280)
        Me.btnAdditionalInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAdditionalInfo.Name = "btnAdditionalInfo"
        Me.btnAdditionalInfo.Size = New System.Drawing.Size(133, 49)
        Me.btnAdditionalInfo.TabIndex = 37
        Me.btnAdditionalInfo.Text = "Additional Info"
        '
        'btnDepartment
        '
        Me.btnDepartment.Location = New System.Drawing.Point(668, 49)
        Me.btnDepartment.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDepartment.Name = "btnDepartment"
        Me.btnDepartment.Size = New System.Drawing.Size(44, 25)
        Me.btnDepartment.TabIndex = 6
        Me.btnDepartment.Text = "..."
        '
        'btnPosition
        '
        Me.btnPosition.Location = New System.Drawing.Point(290, 49)
        Me.btnPosition.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPosition.Name = "btnPosition"
        Me.btnPosition.Size = New System.Drawing.Size(44, 25)
        Me.btnPosition.TabIndex = 4
        Me.btnPosition.Text = "..."
        '
        'btnSalutation
        '
        Me.btnSalutation.Location = New System.Drawing.Point(290, 16)
        Me.btnSalutation.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSalutation.Name = "btnSalutation"
        Me.btnSalutation.Size = New System.Drawing.Size(44, 25)
        Me.btnSalutation.TabIndex = 1
        Me.btnSalutation.Text = "..."
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(842, 280)
        Me.btnBrowse.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(133, 49)
        Me.btnBrowse.TabIndex = 18
        Me.btnBrowse.Text = "&Browse"
        '
        'pbIcon
        '
        Me.pbIcon.BorderShadowColor = System.Drawing.Color.Empty
        Me.pbIcon.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.pbIcon.Location = New System.Drawing.Point(768, 16)
        Me.pbIcon.Margin = New System.Windows.Forms.Padding(4)
        Me.pbIcon.Name = "pbIcon"
        Me.pbIcon.Size = New System.Drawing.Size(207, 256)
        Me.pbIcon.TabIndex = 36
        '
        'ugcpContactIsActive
        '
        Me.ugcpContactIsActive.ColumnKey = "ContactIsActive"
        Me.ugcpContactIsActive.Location = New System.Drawing.Point(124, 247)
        Me.ugcpContactIsActive.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpContactIsActive.Name = "ugcpContactIsActive"
        Me.ugcpContactIsActive.Size = New System.Drawing.Size(160, 25)
        Me.ugcpContactIsActive.TabIndex = 15
        Me.ugcpContactIsActive.Text = "ContactIsActive"
        '
        'lblContactIsActive
        '
        Appearance2.TextHAlignAsString = "Right"
        Me.lblContactIsActive.Appearance = Appearance2
        Me.lblContactIsActive.Location = New System.Drawing.Point(4, 247)
        Me.lblContactIsActive.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactIsActive.Name = "lblContactIsActive"
        Me.lblContactIsActive.Size = New System.Drawing.Size(110, 25)
        Me.lblContactIsActive.TabIndex = 32
        Me.lblContactIsActive.Tag = "ContactIsActive"
        Me.lblContactIsActive.Text = "ContactIsActive:"
        '
        'ugcpAddressID1
        '
        Me.ugcpAddressID1.ColumnKey = "AddressID"
        Me.ugcpAddressID1.Location = New System.Drawing.Point(292, 247)
        Me.ugcpAddressID1.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpAddressID1.Name = "ugcpAddressID1"
        Me.ugcpAddressID1.Size = New System.Drawing.Size(93, 25)
        Me.ugcpAddressID1.TabIndex = 31
        Me.ugcpAddressID1.Text = "AddressID"
        Me.ugcpAddressID1.Visible = False
        '
        'ugcpContactPicture
        '
        Me.ugcpContactPicture.ColumnKey = "ContactPicture"
        Me.ugcpContactPicture.Location = New System.Drawing.Point(621, 247)
        Me.ugcpContactPicture.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpContactPicture.Name = "ugcpContactPicture"
        Me.ugcpContactPicture.Size = New System.Drawing.Size(91, 25)
        Me.ugcpContactPicture.TabIndex = 29
        Me.ugcpContactPicture.Text = "ContactPicture"
        Me.ugcpContactPicture.Visible = False
        '
        'lblContactPicture
        '
        Appearance3.TextHAlignAsString = "Right"
        Me.lblContactPicture.Appearance = Appearance3
        Me.lblContactPicture.Location = New System.Drawing.Point(662, 16)
        Me.lblContactPicture.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactPicture.Name = "lblContactPicture"
        Me.lblContactPicture.Size = New System.Drawing.Size(98, 25)
        Me.lblContactPicture.TabIndex = 28
        Me.lblContactPicture.Tag = "ContactPicture"
        Me.lblContactPicture.Text = "Picture:"
        '
        'ugcpContactNote
        '
        Me.ugcpContactNote.ColumnKey = "ContactNote"
        Me.ugcpContactNote.Location = New System.Drawing.Point(124, 214)
        Me.ugcpContactNote.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpContactNote.Name = "ugcpContactNote"
        Me.ugcpContactNote.Size = New System.Drawing.Size(537, 25)
        Me.ugcpContactNote.TabIndex = 14
        Me.ugcpContactNote.Text = "ContactNote"
        '
        'lblContactNote
        '
        Appearance5.TextHAlignAsString = "Right"
        Me.lblContactNote.Appearance = Appearance5
        Me.lblContactNote.Location = New System.Drawing.Point(4, 214)
        Me.lblContactNote.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactNote.Name = "lblContactNote"
        Me.lblContactNote.Size = New System.Drawing.Size(110, 25)
        Me.lblContactNote.TabIndex = 26
        Me.lblContactNote.Tag = "ContactNote"
        Me.lblContactNote.Text = "ContactNote:"
        '
        'ugcpContactEmail
        '
        Me.ugcpContactEmail.ColumnKey = "ContactEmail"
        Me.ugcpContactEmail.Location = New System.Drawing.Point(123, 181)
        Me.ugcpContactEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpContactEmail.Name = "ugcpContactEmail"
        Me.ugcpContactEmail.Size = New System.Drawing.Size(537, 25)
        Me.ugcpContactEmail.TabIndex = 13
        Me.ugcpContactEmail.Text = "ContactEmail"
        '
        'lblContactEmail
        '
        Appearance9.TextHAlignAsString = "Right"
        Me.lblContactEmail.Appearance = Appearance9
        Me.lblContactEmail.Location = New System.Drawing.Point(4, 181)
        Me.lblContactEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactEmail.Name = "lblContactEmail"
        Me.lblContactEmail.Size = New System.Drawing.Size(110, 25)
        Me.lblContactEmail.TabIndex = 24
        Me.lblContactEmail.Tag = "ContactEmail"
        Me.lblContactEmail.Text = "ContactEmail:"
        '
        'ugcpContactFax
        '
        Me.ugcpContactFax.ColumnKey = "ContactFax"
        Me.ugcpContactFax.Location = New System.Drawing.Point(501, 148)
        Me.ugcpContactFax.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpContactFax.Name = "ugcpContactFax"
        Me.ugcpContactFax.Size = New System.Drawing.Size(160, 25)
        Me.ugcpContactFax.TabIndex = 12
        Me.ugcpContactFax.Text = "ContactFax"
        '
        'lblContactFax
        '
        Appearance18.TextHAlignAsString = "Right"
        Me.lblContactFax.Appearance = Appearance18
        Me.lblContactFax.Location = New System.Drawing.Point(382, 148)
        Me.lblContactFax.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactFax.Name = "lblContactFax"
        Me.lblContactFax.Size = New System.Drawing.Size(110, 25)
        Me.lblContactFax.TabIndex = 22
        Me.lblContactFax.Tag = "ContactFax"
        Me.lblContactFax.Text = "ContactFax:"
        '
        'ugcpContactMobile
        '
        Me.ugcpContactMobile.ColumnKey = "ContactMobile"
        Me.ugcpContactMobile.Location = New System.Drawing.Point(123, 148)
        Me.ugcpContactMobile.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpContactMobile.Name = "ugcpContactMobile"
        Me.ugcpContactMobile.Size = New System.Drawing.Size(160, 25)
        Me.ugcpContactMobile.TabIndex = 11
        Me.ugcpContactMobile.Text = "ContactMobile"
        '
        'lblContactMobile
        '
        Appearance20.TextHAlignAsString = "Right"
        Me.lblContactMobile.Appearance = Appearance20
        Me.lblContactMobile.Location = New System.Drawing.Point(4, 148)
        Me.lblContactMobile.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactMobile.Name = "lblContactMobile"
        Me.lblContactMobile.Size = New System.Drawing.Size(110, 25)
        Me.lblContactMobile.TabIndex = 20
        Me.lblContactMobile.Tag = "ContactMobile"
        Me.lblContactMobile.Text = "Mobile:"
        '
        'ugcpContactPhone
        '
        Me.ugcpContactPhone.ColumnKey = "ContactPhone"
        Me.ugcpContactPhone.Location = New System.Drawing.Point(501, 115)
        Me.ugcpContactPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpContactPhone.Name = "ugcpContactPhone"
        Me.ugcpContactPhone.Size = New System.Drawing.Size(160, 25)
        Me.ugcpContactPhone.TabIndex = 10
        Me.ugcpContactPhone.Text = "ContactPhone"
        '
        'lblContactPhone
        '
        Appearance8.TextHAlignAsString = "Right"
        Me.lblContactPhone.Appearance = Appearance8
        Me.lblContactPhone.Location = New System.Drawing.Point(382, 115)
        Me.lblContactPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactPhone.Name = "lblContactPhone"
        Me.lblContactPhone.Size = New System.Drawing.Size(110, 25)
        Me.lblContactPhone.TabIndex = 18
        Me.lblContactPhone.Tag = "ContactPhone"
        Me.lblContactPhone.Text = "Phone:"
        '
        'ugcpContactLastName
        '
        Me.ugcpContactLastName.ColumnKey = "ContactLastName"
        Me.ugcpContactLastName.Location = New System.Drawing.Point(123, 115)
        Me.ugcpContactLastName.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpContactLastName.Name = "ugcpContactLastName"
        Me.ugcpContactLastName.Size = New System.Drawing.Size(160, 25)
        Me.ugcpContactLastName.TabIndex = 9
        Me.ugcpContactLastName.Text = "ContactLastName"
        '
        'lblContactLastName
        '
        Appearance7.TextHAlignAsString = "Right"
        Me.lblContactLastName.Appearance = Appearance7
        Me.lblContactLastName.Location = New System.Drawing.Point(4, 115)
        Me.lblContactLastName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactLastName.Name = "lblContactLastName"
        Me.lblContactLastName.Size = New System.Drawing.Size(110, 25)
        Me.lblContactLastName.TabIndex = 16
        Me.lblContactLastName.Tag = "ContactLastName"
        Me.lblContactLastName.Text = "Last Name:"
        '
        'ugcpContactInitials
        '
        Me.ugcpContactInitials.ColumnKey = "ContactInitials"
        Me.ugcpContactInitials.Location = New System.Drawing.Point(500, 82)
        Me.ugcpContactInitials.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpContactInitials.Name = "ugcpContactInitials"
        Me.ugcpContactInitials.Size = New System.Drawing.Size(160, 25)
        Me.ugcpContactInitials.TabIndex = 8
        Me.ugcpContactInitials.Text = "ContactInitials"
        '
        'lblContactInitials
        '
        Appearance4.TextHAlignAsString = "Right"
        Me.lblContactInitials.Appearance = Appearance4
        Me.lblContactInitials.Location = New System.Drawing.Point(382, 82)
        Me.lblContactInitials.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactInitials.Name = "lblContactInitials"
        Me.lblContactInitials.Size = New System.Drawing.Size(110, 25)
        Me.lblContactInitials.TabIndex = 14
        Me.lblContactInitials.Tag = "ContactInitials"
        Me.lblContactInitials.Text = "Initials:"
        '
        'ugcpContactFirstName
        '
        Me.ugcpContactFirstName.ColumnKey = "ContactFirstName"
        Me.ugcpContactFirstName.Location = New System.Drawing.Point(122, 82)
        Me.ugcpContactFirstName.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpContactFirstName.Name = "ugcpContactFirstName"
        Me.ugcpContactFirstName.Size = New System.Drawing.Size(160, 25)
        Me.ugcpContactFirstName.TabIndex = 7
        Me.ugcpContactFirstName.Text = "ContactFirstName"
        '
        'lblContactFirstName
        '
        Appearance6.TextHAlignAsString = "Right"
        Me.lblContactFirstName.Appearance = Appearance6
        Me.lblContactFirstName.Location = New System.Drawing.Point(4, 82)
        Me.lblContactFirstName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactFirstName.Name = "lblContactFirstName"
        Me.lblContactFirstName.Size = New System.Drawing.Size(110, 25)
        Me.lblContactFirstName.TabIndex = 12
        Me.lblContactFirstName.Tag = "ContactFirstName"
        Me.lblContactFirstName.Text = "First Name:"
        '
        'ugcpSalutationID
        '
        Me.ugcpSalutationID.ColumnKey = "SalutationID"
        Me.ugcpSalutationID.Location = New System.Drawing.Point(122, 16)
        Me.ugcpSalutationID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpSalutationID.Name = "ugcpSalutationID"
        Me.ugcpSalutationID.Size = New System.Drawing.Size(160, 25)
        Me.ugcpSalutationID.TabIndex = 0
        Me.ugcpSalutationID.Text = "SalutationID"
        '
        'lblSalutationID
        '
        Appearance10.TextHAlignAsString = "Right"
        Me.lblSalutationID.Appearance = Appearance10
        Me.lblSalutationID.Location = New System.Drawing.Point(4, 16)
        Me.lblSalutationID.Margin = New System.Windows.Forms.Padding(4)
        Me.lblSalutationID.Name = "lblSalutationID"
        Me.lblSalutationID.Size = New System.Drawing.Size(110, 25)
        Me.lblSalutationID.TabIndex = 10
        Me.lblSalutationID.Tag = "SalutationID"
        Me.lblSalutationID.Text = "Salutation:"
        '
        'ugcpContactCode
        '
        Me.ugcpContactCode.ColumnKey = "ContactCode"
        Me.ugcpContactCode.Location = New System.Drawing.Point(500, 16)
        Me.ugcpContactCode.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpContactCode.Name = "ugcpContactCode"
        Me.ugcpContactCode.Size = New System.Drawing.Size(160, 25)
        Me.ugcpContactCode.TabIndex = 2
        Me.ugcpContactCode.Text = "ContactCode"
        '
        'lblContactCode
        '
        Appearance11.TextHAlignAsString = "Right"
        Me.lblContactCode.Appearance = Appearance11
        Me.lblContactCode.Location = New System.Drawing.Point(382, 16)
        Me.lblContactCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactCode.Name = "lblContactCode"
        Me.lblContactCode.Size = New System.Drawing.Size(110, 25)
        Me.lblContactCode.TabIndex = 8
        Me.lblContactCode.Tag = "ContactCode"
        Me.lblContactCode.Text = "Code:"
        '
        'ugcpPositionID
        '
        Me.ugcpPositionID.ColumnKey = "PositionID"
        Me.ugcpPositionID.Location = New System.Drawing.Point(122, 49)
        Me.ugcpPositionID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpPositionID.Name = "ugcpPositionID"
        Me.ugcpPositionID.Size = New System.Drawing.Size(160, 25)
        Me.ugcpPositionID.TabIndex = 3
        Me.ugcpPositionID.Text = "PositionID"
        '
        'lblPositionID
        '
        Appearance12.TextHAlignAsString = "Right"
        Me.lblPositionID.Appearance = Appearance12
        Me.lblPositionID.Location = New System.Drawing.Point(4, 49)
        Me.lblPositionID.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPositionID.Name = "lblPositionID"
        Me.lblPositionID.Size = New System.Drawing.Size(110, 25)
        Me.lblPositionID.TabIndex = 6
        Me.lblPositionID.Tag = "PositionID"
        Me.lblPositionID.Text = "Position:"
        '
        'ugcpDepartmentID
        '
        Me.ugcpDepartmentID.ColumnKey = "DepartmentID"
        Me.ugcpDepartmentID.Location = New System.Drawing.Point(500, 49)
        Me.ugcpDepartmentID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpDepartmentID.Name = "ugcpDepartmentID"
        Me.ugcpDepartmentID.Size = New System.Drawing.Size(160, 25)
        Me.ugcpDepartmentID.TabIndex = 5
        Me.ugcpDepartmentID.Text = "DepartmentID"
        '
        'lblDepartmentID
        '
        Appearance13.TextHAlignAsString = "Right"
        Me.lblDepartmentID.Appearance = Appearance13
        Me.lblDepartmentID.Location = New System.Drawing.Point(382, 49)
        Me.lblDepartmentID.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDepartmentID.Name = "lblDepartmentID"
        Me.lblDepartmentID.Size = New System.Drawing.Size(110, 25)
        Me.lblDepartmentID.TabIndex = 4
        Me.lblDepartmentID.Tag = "DepartmentID"
        Me.lblDepartmentID.Text = "Department:"
        '
        'ugcpCompanyID1
        '
        Me.ugcpCompanyID1.ColumnKey = "CompanyID"
        Me.ugcpCompanyID1.Location = New System.Drawing.Point(495, 247)
        Me.ugcpCompanyID1.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpCompanyID1.Name = "ugcpCompanyID1"
        Me.ugcpCompanyID1.Size = New System.Drawing.Size(108, 25)
        Me.ugcpCompanyID1.TabIndex = 3
        Me.ugcpCompanyID1.Text = "CompanyID"
        Me.ugcpCompanyID1.Visible = False
        '
        'ugcpContactID
        '
        Me.ugcpContactID.ColumnKey = "ContactID"
        Me.ugcpContactID.Location = New System.Drawing.Point(394, 247)
        Me.ugcpContactID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpContactID.Name = "ugcpContactID"
        Me.ugcpContactID.Size = New System.Drawing.Size(93, 25)
        Me.ugcpContactID.TabIndex = 1
        Me.ugcpContactID.Text = "ContactID"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()

    End Sub

End Class
