Partial Class frmCompanyAddEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Appearance65.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance65.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance65.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance65.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbAddressType.DisplayLayout.GroupByBox.Appearance = Appearance65
        Appearance66.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbAddressType.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance66
        Me.cmbAddressType.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance67.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance67.BackColor2 = System.Drawing.SystemColors.Control
        Appearance67.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance67.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbAddressType.DisplayLayout.GroupByBox.PromptAppearance = Appearance67
        Me.cmbAddressType.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbAddressType.DisplayLayout.MaxRowScrollRegions = 1
        Appearance68.BackColor = System.Drawing.SystemColors.Window
        Appearance68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbAddressType.DisplayLayout.Override.ActiveCellAppearance = Appearance68
        Appearance69.BackColor = System.Drawing.SystemColors.Highlight
        Appearance69.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbAddressType.DisplayLayout.Override.ActiveRowAppearance = Appearance69
        Me.cmbAddressType.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbAddressType.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance70.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAddressType.DisplayLayout.Override.CardAreaAppearance = Appearance70
        Appearance71.BorderColor = System.Drawing.Color.Silver
        Appearance71.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbAddressType.DisplayLayout.Override.CellAppearance = Appearance71
        Me.cmbAddressType.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbAddressType.DisplayLayout.Override.CellPadding = 0
        Appearance72.BackColor = System.Drawing.SystemColors.Control
        Appearance72.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance72.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance72.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance72.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbAddressType.DisplayLayout.Override.GroupByRowAppearance = Appearance72
        Appearance73.TextHAlignAsString = "Left"
        Me.cmbAddressType.DisplayLayout.Override.HeaderAppearance = Appearance73
        Me.cmbAddressType.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbAddressType.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance74.BackColor = System.Drawing.SystemColors.Window
        Appearance74.BorderColor = System.Drawing.Color.Silver
        Me.cmbAddressType.DisplayLayout.Override.RowAppearance = Appearance74
        Me.cmbAddressType.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance75.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbAddressType.DisplayLayout.Override.TemplateAddRowAppearance = Appearance75
        Me.cmbAddressType.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbAddressType.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbAddressType.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbAddressType.Location = New System.Drawing.Point(408, 199)
        Me.cmbAddressType.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbAddressType.Name = "cmbAddressType"
        Me.cmbAddressType.Size = New System.Drawing.Size(33, 25)
        Me.cmbAddressType.TabIndex = 29
        Me.cmbAddressType.Text = "UltraCombo1"
        Me.cmbAddressType.Visible = False
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Location = New System.Drawing.Point(957, 18)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(1, 1)
        Me.btnOk.TabIndex = 9
        Me.btnOk.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(1098, 18)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(1, 1)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        '
        'txtCompanyFax
        '
        Me.txtCompanyFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyFax.Location = New System.Drawing.Point(507, 101)
        Me.txtCompanyFax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCompanyFax.Name = "txtCompanyFax"
        Me.txtCompanyFax.Size = New System.Drawing.Size(260, 24)
        Me.txtCompanyFax.TabIndex = 4
        '
        'txtCompanyABN
        '
        Me.txtCompanyABN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyABN.Location = New System.Drawing.Point(507, 38)
        Me.txtCompanyABN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCompanyABN.Name = "txtCompanyABN"
        Me.txtCompanyABN.Size = New System.Drawing.Size(260, 24)
        Me.txtCompanyABN.TabIndex = 1
        '
        'txtCompanyNote
        '
        Me.txtCompanyNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyNote.Location = New System.Drawing.Point(150, 228)
        Me.txtCompanyNote.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCompanyNote.Multiline = True
        Me.txtCompanyNote.Name = "txtCompanyNote"
        Me.txtCompanyNote.Size = New System.Drawing.Size(618, 153)
        Me.txtCompanyNote.TabIndex = 7
        '
        'txtCompanyWebSite
        '
        Me.txtCompanyWebSite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyWebSite.Location = New System.Drawing.Point(149, 165)
        Me.txtCompanyWebSite.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCompanyWebSite.Name = "txtCompanyWebSite"
        Me.txtCompanyWebSite.Size = New System.Drawing.Size(617, 24)
        Me.txtCompanyWebSite.TabIndex = 6
        '
        'txtCompanyEmail
        '
        Me.txtCompanyEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyEmail.Location = New System.Drawing.Point(151, 133)
        Me.txtCompanyEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCompanyEmail.Name = "txtCompanyEmail"
        Me.txtCompanyEmail.Size = New System.Drawing.Size(617, 24)
        Me.txtCompanyEmail.TabIndex = 5
        '
        'lblCompanyNote
        '
        Appearance76.TextHAlignAsString = "Right"
        Me.lblCompanyNote.Appearance = Appearance76
        Me.lblCompanyNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyNote.Location = New System.Drawing.Point(87, 231)
        Me.lblCompanyNote.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyNote.Name = "lblCompanyNote"
        Me.lblCompanyNote.Size = New System.Drawing.Size(55, 25)
        Me.lblCompanyNote.TabIndex = 28
        Me.lblCompanyNote.Tag = "CompanyNote"
        Me.lblCompanyNote.Text = "Note:"
        '
        'lblCompanyWebsite
        '
        Appearance77.TextHAlignAsString = "Right"
        Me.lblCompanyWebsite.Appearance = Appearance77
        Me.lblCompanyWebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyWebsite.Location = New System.Drawing.Point(31, 165)
        Me.lblCompanyWebsite.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyWebsite.Name = "lblCompanyWebsite"
        Me.lblCompanyWebsite.Size = New System.Drawing.Size(110, 25)
        Me.lblCompanyWebsite.TabIndex = 27
        Me.lblCompanyWebsite.Tag = "CompanyWebsite"
        Me.lblCompanyWebsite.Text = "Website:"
        '
        'lblCompanyEmail
        '
        Appearance78.TextHAlignAsString = "Right"
        Me.lblCompanyEmail.Appearance = Appearance78
        Me.lblCompanyEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyEmail.Location = New System.Drawing.Point(32, 133)
        Me.lblCompanyEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyEmail.Name = "lblCompanyEmail"
        Me.lblCompanyEmail.Size = New System.Drawing.Size(110, 25)
        Me.lblCompanyEmail.TabIndex = 26
        Me.lblCompanyEmail.Tag = "CompanyEmail"
        Me.lblCompanyEmail.Text = "Email:"
        '
        'lblCompanyFax
        '
        Appearance79.TextHAlignAsString = "Right"
        Me.lblCompanyFax.Appearance = Appearance79
        Me.lblCompanyFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyFax.Location = New System.Drawing.Point(417, 101)
        Me.lblCompanyFax.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyFax.Name = "lblCompanyFax"
        Me.lblCompanyFax.Size = New System.Drawing.Size(81, 25)
        Me.lblCompanyFax.TabIndex = 25
        Me.lblCompanyFax.Tag = "CompanyFax"
        Me.lblCompanyFax.Text = "Fax:"
        '
        'lblCompanyPhone
        '
        Appearance80.TextHAlignAsString = "Right"
        Me.lblCompanyPhone.Appearance = Appearance80
        Me.lblCompanyPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyPhone.Location = New System.Drawing.Point(31, 101)
        Me.lblCompanyPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyPhone.Name = "lblCompanyPhone"
        Me.lblCompanyPhone.Size = New System.Drawing.Size(110, 25)
        Me.lblCompanyPhone.TabIndex = 24
        Me.lblCompanyPhone.Tag = "CompanyPhone"
        Me.lblCompanyPhone.Text = "Phone:"
        '
        'lblCompanyABN
        '
        Appearance81.TextHAlignAsString = "Right"
        Me.lblCompanyABN.Appearance = Appearance81
        Me.lblCompanyABN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyABN.Location = New System.Drawing.Point(417, 38)
        Me.lblCompanyABN.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyABN.Name = "lblCompanyABN"
        Me.lblCompanyABN.Size = New System.Drawing.Size(81, 25)
        Me.lblCompanyABN.TabIndex = 23
        Me.lblCompanyABN.Tag = "CompanyABN"
        Me.lblCompanyABN.Text = "ABN:"
        '
        'lblCompanyName
        '
        Appearance82.TextHAlignAsString = "Right"
        Me.lblCompanyName.Appearance = Appearance82
        Me.lblCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.Location = New System.Drawing.Point(31, 69)
        Me.lblCompanyName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(110, 25)
        Me.lblCompanyName.TabIndex = 22
        Me.lblCompanyName.Tag = "CompanyName"
        Me.lblCompanyName.Text = "Name:"
        '
        'lblCompanyCode
        '
        Appearance83.TextHAlignAsString = "Right"
        Me.lblCompanyCode.Appearance = Appearance83
        Me.lblCompanyCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyCode.Location = New System.Drawing.Point(31, 38)
        Me.lblCompanyCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyCode.Name = "lblCompanyCode"
        Me.lblCompanyCode.Size = New System.Drawing.Size(110, 25)
        Me.lblCompanyCode.TabIndex = 21
        Me.lblCompanyCode.Tag = "CompanyCode"
        Me.lblCompanyCode.Text = "Code:"
        '
        'txtCompanyPhone
        '
        Me.txtCompanyPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyPhone.Location = New System.Drawing.Point(149, 101)
        Me.txtCompanyPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCompanyPhone.Name = "txtCompanyPhone"
        Me.txtCompanyPhone.Size = New System.Drawing.Size(260, 24)
        Me.txtCompanyPhone.TabIndex = 3
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyName.Location = New System.Drawing.Point(149, 69)
        Me.txtCompanyName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(617, 24)
        Me.txtCompanyName.TabIndex = 2
        '
        'chkIsActive
        '
        Me.chkIsActive.Location = New System.Drawing.Point(151, 197)
        Me.chkIsActive.Margin = New System.Windows.Forms.Padding(4)
        Me.chkIsActive.Name = "chkIsActive"
        Me.chkIsActive.Size = New System.Drawing.Size(160, 25)
        Me.chkIsActive.TabIndex = 8
        Me.chkIsActive.Text = "Is Active"
        '
        'txtCompanyCode
        '
        Me.txtCompanyCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyCode.Location = New System.Drawing.Point(149, 38)
        Me.txtCompanyCode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCompanyCode.Name = "txtCompanyCode"
        Me.txtCompanyCode.Size = New System.Drawing.Size(260, 24)
        Me.txtCompanyCode.TabIndex = 0
        '
        'tabAddress
        '
        Me.tabAddress.Controls.Add(Me.GroupBox2)
        Me.tabAddress.Location = New System.Drawing.Point(-10000, -10000)
        Me.tabAddress.Name = "tabAddress"
        Me.tabAddress.Size = New System.Drawing.Size(1258, 820)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgEditAddress)
        Me.GroupBox2.Controls.Add(Me.dgAddress)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(1258, 820)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Company Address"
        '
        'dgEditAddress
        '
        Me.dgEditAddress.AutoScroll = True
        Me.dgEditAddress.BandHierarchyLevel = 0
        Me.dgEditAddress.BandKey = "xAddress"
        Me.dgEditAddress.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("AddressID", GetType(System.Guid), "xAddress", 0))
        Me.dgEditAddress.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("CompanyID", GetType(System.Guid), "xAddress", 0))
        Me.dgEditAddress.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("AddressTypeID", GetType(System.Guid), "xAddress", 0))
        Me.dgEditAddress.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("AddressLine1", GetType(String), "xAddress", 0))
        Me.dgEditAddress.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("AddressLine2", GetType(String), "xAddress", 0))
        Me.dgEditAddress.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("SuburbID", GetType(System.Guid), "xAddress", 0))
        Me.dgEditAddress.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("PostcodeID", GetType(System.Guid), "xAddress", 0))
        Me.dgEditAddress.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("StateID", GetType(System.Guid), "xAddress", 0))
        Me.dgEditAddress.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("CountryID", GetType(System.Guid), "xAddress", 0))
        Me.dgEditAddress.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("AddressCreatedDate", GetType(Date), "xAddress", 0))
        Me.dgEditAddress.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("AddressModifiedDatetime", GetType(Date), "xAddress", 0))
        Me.dgEditAddress.Controls.Add(Me.btnCountry)
        Me.dgEditAddress.Controls.Add(Me.btnPostcode)
        Me.dgEditAddress.Controls.Add(Me.btnState)
        Me.dgEditAddress.Controls.Add(Me.btnSuburb)
        Me.dgEditAddress.Controls.Add(Me.ugcpAddressModifiedDatetime)
        Me.dgEditAddress.Controls.Add(Me.ugcpAddressCreatedDate)
        Me.dgEditAddress.Controls.Add(Me.ugcpCountryID)
        Me.dgEditAddress.Controls.Add(Me.lblCountryID)
        Me.dgEditAddress.Controls.Add(Me.ugcpStateID)
        Me.dgEditAddress.Controls.Add(Me.lblStateID)
        Me.dgEditAddress.Controls.Add(Me.ugcpPostcodeID)
        Me.dgEditAddress.Controls.Add(Me.lblPostcodeID)
        Me.dgEditAddress.Controls.Add(Me.ugcpSuburbID)
        Me.dgEditAddress.Controls.Add(Me.lblSuburbID)
        Me.dgEditAddress.Controls.Add(Me.ugcpAddressLine2)
        Me.dgEditAddress.Controls.Add(Me.lblAddressLine2)
        Me.dgEditAddress.Controls.Add(Me.ugcpAddressLine1)
        Me.dgEditAddress.Controls.Add(Me.lblAddressLine1)
        Me.dgEditAddress.Controls.Add(Me.ugcpAddressTypeID)
        Me.dgEditAddress.Controls.Add(Me.lblAddressTypeID)
        Me.dgEditAddress.Controls.Add(Me.ugcpCompanyID)
        Me.dgEditAddress.Controls.Add(Me.ugcpAddressID)
        Me.dgEditAddress.Controls.Add(Me.btnTemplateOk)
        Me.dgEditAddress.Controls.Add(Me.btnTemplateCancel)
        Me.dgEditAddress.DialogSettings.AcceptButton = Me.btnTemplateOk
        Me.dgEditAddress.DialogSettings.CancelButton = Me.btnTemplateCancel
        Me.dgEditAddress.Location = New System.Drawing.Point(222, 173)
        Me.dgEditAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.dgEditAddress.Name = "dgEditAddress"
        Me.dgEditAddress.Size = New System.Drawing.Size(731, 251)
        Me.dgEditAddress.TabIndex = 1
        Me.dgEditAddress.Visible = False
        '
        'btnCountry
        '
        Me.btnCountry.Location = New System.Drawing.Point(653, 151)
        Me.btnCountry.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCountry.Name = "btnCountry"
        Me.btnCountry.Size = New System.Drawing.Size(44, 25)
        Me.btnCountry.TabIndex = 27
        Me.btnCountry.Text = "..."
        '
        'btnPostcode
        '
        Me.btnPostcode.Location = New System.Drawing.Point(653, 119)
        Me.btnPostcode.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPostcode.Name = "btnPostcode"
        Me.btnPostcode.Size = New System.Drawing.Size(44, 25)
        Me.btnPostcode.TabIndex = 26
        Me.btnPostcode.Text = "..."
        '
        'btnState
        '
        Me.btnState.Location = New System.Drawing.Point(324, 151)
        Me.btnState.Margin = New System.Windows.Forms.Padding(4)
        Me.btnState.Name = "btnState"
        Me.btnState.Size = New System.Drawing.Size(44, 25)
        Me.btnState.TabIndex = 25
        Me.btnState.Text = "..."
        '
        'btnSuburb
        '
        Me.btnSuburb.Location = New System.Drawing.Point(324, 119)
        Me.btnSuburb.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSuburb.Name = "btnSuburb"
        Me.btnSuburb.Size = New System.Drawing.Size(44, 25)
        Me.btnSuburb.TabIndex = 24
        Me.btnSuburb.Text = "..."
        '
        'ugcpAddressModifiedDatetime
        '
        Me.ugcpAddressModifiedDatetime.ColumnKey = "AddressModifiedDatetime"
        Me.ugcpAddressModifiedDatetime.Location = New System.Drawing.Point(123, 183)
        Me.ugcpAddressModifiedDatetime.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpAddressModifiedDatetime.Name = "ugcpAddressModifiedDatetime"
        Me.ugcpAddressModifiedDatetime.Size = New System.Drawing.Size(27, 25)
        Me.ugcpAddressModifiedDatetime.TabIndex = 21
        Me.ugcpAddressModifiedDatetime.Text = "Band or column does not exist."
        Me.ugcpAddressModifiedDatetime.Visible = False
        '
        'ugcpAddressCreatedDate
        '
        Me.ugcpAddressCreatedDate.ColumnKey = "AddressCreatedDate"
        Me.ugcpAddressCreatedDate.Location = New System.Drawing.Point(88, 183)
        Me.ugcpAddressCreatedDate.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpAddressCreatedDate.Name = "ugcpAddressCreatedDate"
        Me.ugcpAddressCreatedDate.Size = New System.Drawing.Size(27, 25)
        Me.ugcpAddressCreatedDate.TabIndex = 19
        Me.ugcpAddressCreatedDate.Text = "Band or column does not exist."
        Me.ugcpAddressCreatedDate.Visible = False
        '
        'ugcpCountryID
        '
        Me.ugcpCountryID.ColumnKey = "CountryID"
        Me.ugcpCountryID.Location = New System.Drawing.Point(485, 151)
        Me.ugcpCountryID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpCountryID.Name = "ugcpCountryID"
        Me.ugcpCountryID.Size = New System.Drawing.Size(160, 25)
        Me.ugcpCountryID.TabIndex = 6
        Me.ugcpCountryID.Text = "Band or column does not exist."
        '
        'lblCountryID
        '
        Appearance84.TextHAlignAsString = "Right"
        Me.lblCountryID.Appearance = Appearance84
        Me.lblCountryID.Location = New System.Drawing.Point(376, 151)
        Me.lblCountryID.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCountryID.Name = "lblCountryID"
        Me.lblCountryID.Size = New System.Drawing.Size(103, 25)
        Me.lblCountryID.TabIndex = 16
        Me.lblCountryID.Tag = "CountryID"
        Me.lblCountryID.Text = "Country:"
        '
        'ugcpStateID
        '
        Me.ugcpStateID.ColumnKey = "StateID"
        Me.ugcpStateID.Location = New System.Drawing.Point(156, 151)
        Me.ugcpStateID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpStateID.Name = "ugcpStateID"
        Me.ugcpStateID.Size = New System.Drawing.Size(160, 25)
        Me.ugcpStateID.TabIndex = 5
        Me.ugcpStateID.Text = "Band or column does not exist."
        '
        'lblStateID
        '
        Appearance85.TextHAlignAsString = "Right"
        Me.lblStateID.Appearance = Appearance85
        Me.lblStateID.Location = New System.Drawing.Point(33, 151)
        Me.lblStateID.Margin = New System.Windows.Forms.Padding(4)
        Me.lblStateID.Name = "lblStateID"
        Me.lblStateID.Size = New System.Drawing.Size(110, 25)
        Me.lblStateID.TabIndex = 14
        Me.lblStateID.Tag = "StateID"
        Me.lblStateID.Text = "State:"
        '
        'ugcpPostcodeID
        '
        Me.ugcpPostcodeID.ColumnKey = "PostcodeID"
        Me.ugcpPostcodeID.Location = New System.Drawing.Point(485, 119)
        Me.ugcpPostcodeID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpPostcodeID.Name = "ugcpPostcodeID"
        Me.ugcpPostcodeID.Size = New System.Drawing.Size(160, 25)
        Me.ugcpPostcodeID.TabIndex = 4
        Me.ugcpPostcodeID.Text = "Band or column does not exist."
        '
        'lblPostcodeID
        '
        Appearance86.TextHAlignAsString = "Right"
        Me.lblPostcodeID.Appearance = Appearance86
        Me.lblPostcodeID.Location = New System.Drawing.Point(376, 119)
        Me.lblPostcodeID.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPostcodeID.Name = "lblPostcodeID"
        Me.lblPostcodeID.Size = New System.Drawing.Size(103, 25)
        Me.lblPostcodeID.TabIndex = 12
        Me.lblPostcodeID.Tag = "PostcodeID"
        Me.lblPostcodeID.Text = "Postcode:"
        '
        'ugcpSuburbID
        '
        Me.ugcpSuburbID.ColumnKey = "SuburbID"
        Me.ugcpSuburbID.Location = New System.Drawing.Point(156, 119)
        Me.ugcpSuburbID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpSuburbID.Name = "ugcpSuburbID"
        Me.ugcpSuburbID.Size = New System.Drawing.Size(160, 25)
        Me.ugcpSuburbID.TabIndex = 3
        Me.ugcpSuburbID.Text = "Band or column does not exist."
        '
        'lblSuburbID
        '
        Appearance87.TextHAlignAsString = "Right"
        Me.lblSuburbID.Appearance = Appearance87
        Me.lblSuburbID.Location = New System.Drawing.Point(33, 119)
        Me.lblSuburbID.Margin = New System.Windows.Forms.Padding(4)
        Me.lblSuburbID.Name = "lblSuburbID"
        Me.lblSuburbID.Size = New System.Drawing.Size(110, 25)
        Me.lblSuburbID.TabIndex = 10
        Me.lblSuburbID.Tag = "SuburbID"
        Me.lblSuburbID.Text = "Suburb:"
        '
        'ugcpAddressLine2
        '
        Me.ugcpAddressLine2.ColumnKey = "AddressLine2"
        Me.ugcpAddressLine2.Location = New System.Drawing.Point(156, 87)
        Me.ugcpAddressLine2.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpAddressLine2.Name = "ugcpAddressLine2"
        Me.ugcpAddressLine2.Size = New System.Drawing.Size(541, 25)
        Me.ugcpAddressLine2.TabIndex = 2
        Me.ugcpAddressLine2.Text = "Band or column does not exist."
        '
        'lblAddressLine2
        '
        Appearance88.TextHAlignAsString = "Right"
        Me.lblAddressLine2.Appearance = Appearance88
        Me.lblAddressLine2.Location = New System.Drawing.Point(33, 87)
        Me.lblAddressLine2.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAddressLine2.Name = "lblAddressLine2"
        Me.lblAddressLine2.Size = New System.Drawing.Size(110, 25)
        Me.lblAddressLine2.TabIndex = 8
        Me.lblAddressLine2.Tag = "AddressLine2"
        Me.lblAddressLine2.Text = "Address Line2:"
        '
        'ugcpAddressLine1
        '
        Me.ugcpAddressLine1.ColumnKey = "AddressLine1"
        Me.ugcpAddressLine1.Location = New System.Drawing.Point(156, 55)
        Me.ugcpAddressLine1.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpAddressLine1.Name = "ugcpAddressLine1"
        Me.ugcpAddressLine1.Size = New System.Drawing.Size(541, 25)
        Me.ugcpAddressLine1.TabIndex = 1
        Me.ugcpAddressLine1.Text = "Band or column does not exist."
        '
        'lblAddressLine1
        '
        Appearance89.TextHAlignAsString = "Right"
        Me.lblAddressLine1.Appearance = Appearance89
        Me.lblAddressLine1.Location = New System.Drawing.Point(33, 55)
        Me.lblAddressLine1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAddressLine1.Name = "lblAddressLine1"
        Me.lblAddressLine1.Size = New System.Drawing.Size(110, 25)
        Me.lblAddressLine1.TabIndex = 6
        Me.lblAddressLine1.Tag = "AddressLine1"
        Me.lblAddressLine1.Text = "Address Line1:"
        '
        'ugcpAddressTypeID
        '
        Me.ugcpAddressTypeID.ColumnKey = "AddressTypeID"
        Me.ugcpAddressTypeID.Location = New System.Drawing.Point(156, 23)
        Me.ugcpAddressTypeID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpAddressTypeID.Name = "ugcpAddressTypeID"
        Me.ugcpAddressTypeID.Size = New System.Drawing.Size(212, 25)
        Me.ugcpAddressTypeID.TabIndex = 0
        Me.ugcpAddressTypeID.Text = "Band or column does not exist."
        '
        'lblAddressTypeID
        '
        Appearance90.TextHAlignAsString = "Right"
        Me.lblAddressTypeID.Appearance = Appearance90
        Me.lblAddressTypeID.Location = New System.Drawing.Point(33, 23)
        Me.lblAddressTypeID.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAddressTypeID.Name = "lblAddressTypeID"
        Me.lblAddressTypeID.Size = New System.Drawing.Size(110, 25)
        Me.lblAddressTypeID.TabIndex = 4
        Me.lblAddressTypeID.Tag = "AddressTypeID"
        Me.lblAddressTypeID.Text = "Address Type:"
        '
        'ugcpCompanyID
        '
        Me.ugcpCompanyID.ColumnKey = "CompanyID"
        Me.ugcpCompanyID.Location = New System.Drawing.Point(88, 213)
        Me.ugcpCompanyID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpCompanyID.Name = "ugcpCompanyID"
        Me.ugcpCompanyID.Size = New System.Drawing.Size(27, 25)
        Me.ugcpCompanyID.TabIndex = 3
        Me.ugcpCompanyID.Text = "Band or column does not exist."
        Me.ugcpCompanyID.Visible = False
        '
        'ugcpAddressID
        '
        Me.ugcpAddressID.ColumnKey = "AddressID"
        Me.ugcpAddressID.Location = New System.Drawing.Point(123, 213)
        Me.ugcpAddressID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpAddressID.Name = "ugcpAddressID"
        Me.ugcpAddressID.Size = New System.Drawing.Size(27, 25)
        Me.ugcpAddressID.TabIndex = 1
        Me.ugcpAddressID.Text = "Band or column does not exist."
        Me.ugcpAddressID.Visible = False
        '
        'btnTemplateOk
        '
        Me.btnTemplateOk.Location = New System.Drawing.Point(423, 183)
        Me.btnTemplateOk.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTemplateOk.Name = "btnTemplateOk"
        Me.btnTemplateOk.Size = New System.Drawing.Size(133, 49)
        Me.btnTemplateOk.TabIndex = 7
        Me.btnTemplateOk.Text = "&OK"
        '
        'btnTemplateCancel
        '
        Me.btnTemplateCancel.Location = New System.Drawing.Point(564, 183)
        Me.btnTemplateCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTemplateCancel.Name = "btnTemplateCancel"
    End Sub

End Class
