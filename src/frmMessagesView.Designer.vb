<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessagesView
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
        Me.components = New System.ComponentModel.Container()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("tMessage", -1)
        Dim UltraGridColumn33 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MessageID")
        Dim UltraGridColumn34 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MessageDescription")
        Dim UltraGridColumn35 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContactID")
        Dim UltraGridColumn36 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MessageDateStart")
        Dim UltraGridColumn37 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MessageDateEnd")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MessageIsActive")
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.dgEdit = New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate()
        Me.ugcpMessageIsActive = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblMessageIsActive = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpMessageDateEnd = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblMessageDateEnd = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpMessageDateStart = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblMessageDateStart = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpContactID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblContactID = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpMessageDescription = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblMessageDescription = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpMessageID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.btnTemplateOk = New Infragistics.Win.Misc.UltraButton()
        Me.btnTemplateCancel = New Infragistics.Win.Misc.UltraButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.cmbContact = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.dgMessages = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DstMessageBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DstMessage = New TorsaNo.dstMessage()
        Me.lblTitle = New Infragistics.Win.Misc.UltraLabel()
        CType(Me.dgEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dgEdit.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.cmbContact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgMessages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DstMessageBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DstMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgEdit
        '
        Me.dgEdit.AutoScroll = True
        Me.dgEdit.BandHierarchyLevel = 0
        Me.dgEdit.BandKey = "tMessage"
        Me.dgEdit.ColumnData.AddRange(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData() {New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MessageID", GetType(System.Guid), "tMessage", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MessageDescription", GetType(String), "tMessage", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ContactID", GetType(System.Guid), "tMessage", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MessageDateStart", GetType(Date), "tMessage", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MessageDateEnd", GetType(Date), "tMessage", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MessageIsActive", GetType(Boolean), "tMessage", 0)})
        Me.dgEdit.Controls.Add(Me.ugcpMessageIsActive)
        Me.dgEdit.Controls.Add(Me.lblMessageIsActive)
        Me.dgEdit.Controls.Add(Me.ugcpMessageDateEnd)
        Me.dgEdit.Controls.Add(Me.lblMessageDateEnd)
        Me.dgEdit.Controls.Add(Me.ugcpMessageDateStart)
        Me.dgEdit.Controls.Add(Me.lblMessageDateStart)
        Me.dgEdit.Controls.Add(Me.ugcpContactID)
        Me.dgEdit.Controls.Add(Me.lblContactID)
        Me.dgEdit.Controls.Add(Me.ugcpMessageDescription)
        Me.dgEdit.Controls.Add(Me.lblMessageDescription)
        Me.dgEdit.Controls.Add(Me.ugcpMessageID)
        Me.dgEdit.Controls.Add(Me.btnTemplateOk)
        Me.dgEdit.Controls.Add(Me.btnTemplateCancel)
        Me.dgEdit.DialogSettings.AcceptButton = Me.btnTemplateOk
        Me.dgEdit.DialogSettings.CancelButton = Me.btnTemplateCancel
        Me.dgEdit.Location = New System.Drawing.Point(64, 163)
        Me.dgEdit.Name = "dgEdit"
        Me.dgEdit.Size = New System.Drawing.Size(574, 217)
        Me.dgEdit.TabIndex = 9
        Me.dgEdit.Visible = False
        '
        'ugcpMessageIsActive
        '
        Me.ugcpMessageIsActive.ColumnKey = "MessageIsActive"
        Me.ugcpMessageIsActive.Location = New System.Drawing.Point(423, 96)
        Me.ugcpMessageIsActive.Name = "ugcpMessageIsActive"
        Me.ugcpMessageIsActive.Size = New System.Drawing.Size(120, 25)
        Me.ugcpMessageIsActive.TabIndex = 4
        Me.ugcpMessageIsActive.Text = "MessageIsActive"
        '
        'lblMessageIsActive
        '
        Me.lblMessageIsActive.Location = New System.Drawing.Point(318, 96)
        Me.lblMessageIsActive.Name = "lblMessageIsActive"
        Me.lblMessageIsActive.Size = New System.Drawing.Size(100, 25)
        Me.lblMessageIsActive.TabIndex = 10
        Me.lblMessageIsActive.Tag = "MessageIsActive"
        Me.lblMessageIsActive.Text = "Is Active:"
        '
        'ugcpMessageDateEnd
        '
        Me.ugcpMessageDateEnd.ColumnKey = "MessageDateEnd"
        Me.ugcpMessageDateEnd.Location = New System.Drawing.Point(423, 63)
        Me.ugcpMessageDateEnd.Name = "ugcpMessageDateEnd"
        Me.ugcpMessageDateEnd.Size = New System.Drawing.Size(120, 25)
        Me.ugcpMessageDateEnd.TabIndex = 2
        Me.ugcpMessageDateEnd.Text = "MessageDateEnd"
        '
        'lblMessageDateEnd
        '
        Me.lblMessageDateEnd.Location = New System.Drawing.Point(318, 63)
        Me.lblMessageDateEnd.Name = "lblMessageDateEnd"
        Me.lblMessageDateEnd.Size = New System.Drawing.Size(100, 25)
        Me.lblMessageDateEnd.TabIndex = 8
        Me.lblMessageDateEnd.Tag = "MessageDateEnd"
        Me.lblMessageDateEnd.Text = "End Date:"
        '
        'ugcpMessageDateStart
        '
        Me.ugcpMessageDateStart.ColumnKey = "MessageDateStart"
        Me.ugcpMessageDateStart.Location = New System.Drawing.Point(149, 63)
        Me.ugcpMessageDateStart.Name = "ugcpMessageDateStart"
        Me.ugcpMessageDateStart.Size = New System.Drawing.Size(120, 25)
        Me.ugcpMessageDateStart.TabIndex = 1
        Me.ugcpMessageDateStart.Text = "MessageDateStart"
        '
        'lblMessageDateStart
        '
        Me.lblMessageDateStart.Location = New System.Drawing.Point(44, 63)
        Me.lblMessageDateStart.Name = "lblMessageDateStart"
        Me.lblMessageDateStart.Size = New System.Drawing.Size(100, 25)
        Me.lblMessageDateStart.TabIndex = 6
        Me.lblMessageDateStart.Tag = "MessageDateStart"
        Me.lblMessageDateStart.Text = "Start Date:"
        '
        'ugcpContactID
        '
        Me.ugcpContactID.ColumnKey = "ContactID"
        Me.ugcpContactID.Location = New System.Drawing.Point(149, 96)
        Me.ugcpContactID.Name = "ugcpContactID"
        Me.ugcpContactID.Size = New System.Drawing.Size(120, 25)
        Me.ugcpContactID.TabIndex = 3
        Me.ugcpContactID.Text = "ContactID"
        '
        'lblContactID
        '
        Me.lblContactID.Location = New System.Drawing.Point(44, 96)
        Me.lblContactID.Name = "lblContactID"
        Me.lblContactID.Size = New System.Drawing.Size(100, 25)
        Me.lblContactID.TabIndex = 4
        Me.lblContactID.Tag = "ContactID"
        Me.lblContactID.Text = "Contact:"
        '
        'ugcpMessageDescription
        '
        Me.ugcpMessageDescription.ColumnKey = "MessageDescription"
        Me.ugcpMessageDescription.Location = New System.Drawing.Point(149, 30)
        Me.ugcpMessageDescription.Name = "ugcpMessageDescription"
        Me.ugcpMessageDescription.Size = New System.Drawing.Size(394, 25)
        Me.ugcpMessageDescription.TabIndex = 0
        Me.ugcpMessageDescription.Text = "MessageDescription"
        '
        'lblMessageDescription
        '
        Me.lblMessageDescription.Location = New System.Drawing.Point(44, 30)
        Me.lblMessageDescription.Name = "lblMessageDescription"
        Me.lblMessageDescription.Size = New System.Drawing.Size(100, 25)
        Me.lblMessageDescription.TabIndex = 2
        Me.lblMessageDescription.Tag = "MessageDescription"
        Me.lblMessageDescription.Text = "Description:"
        '
        'ugcpMessageID
        '
        Me.ugcpMessageID.ColumnKey = "MessageID"
        Me.ugcpMessageID.Location = New System.Drawing.Point(48, 81)
        Me.ugcpMessageID.Name = "ugcpMessageID"
        Me.ugcpMessageID.Size = New System.Drawing.Size(96, 20)
        Me.ugcpMessageID.TabIndex = 1
        Me.ugcpMessageID.Text = "MessageID"
        Me.ugcpMessageID.Visible = False
        '
        'btnTemplateOk
        '
        Me.btnTemplateOk.Location = New System.Drawing.Point(337, 140)
        Me.btnTemplateOk.Name = "btnTemplateOk"
        Me.btnTemplateOk.Size = New System.Drawing.Size(100, 40)
        Me.btnTemplateOk.TabIndex = 5
        Me.btnTemplateOk.Text = "&OK"
        '
        'btnTemplateCancel
        '
        Me.btnTemplateCancel.Location = New System.Drawing.Point(443, 140)
        Me.btnTemplateCancel.Name = "btnTemplateCancel"
        Me.btnTemplateCancel.Size = New System.Drawing.Size(100, 40)
        Me.btnTemplateCancel.TabIndex = 6
        Me.btnTemplateCancel.Text = "&Cancel"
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbContact)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgEdit)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgMessages)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblTitle)
        Me.SplitContainer1.Size = New System.Drawing.Size(1365, 782)
        Me.SplitContainer1.SplitterDistance = 110
        Me.SplitContainer1.TabIndex = 7
        '
        'cmbContact
        '
        Appearance40.BackColor = System.Drawing.SystemColors.Window
        Appearance40.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbContact.DisplayLayout.Appearance = Appearance40
        Me.cmbContact.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbContact.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False
        Appearance41.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance41.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance41.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbContact.DisplayLayout.GroupByBox.Appearance = Appearance41
        Appearance42.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbContact.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance42
        Me.cmbContact.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance43.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance43.BackColor2 = System.Drawing.SystemColors.Control
        Appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Appearance43.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbContact.DisplayLayout.GroupByBox.PromptAppearance = Appearance43
        Me.cmbContact.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbContact.DisplayLayout.MaxRowScrollRegions = 1
        Appearance44.BackColor = System.Drawing.SystemColors.Window
        Appearance44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbContact.DisplayLayout.Override.ActiveCellAppearance = Appearance44
        Appearance7.BackColor = System.Drawing.SystemColors.Highlight
        Appearance7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbContact.DisplayLayout.Override.ActiveRowAppearance = Appearance7
        Me.cmbContact.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbContact.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance14.BackColor = System.Drawing.SystemColors.Window
        Me.cmbContact.DisplayLayout.Override.CardAreaAppearance = Appearance14
        Appearance4.BorderColor = System.Drawing.Color.Silver
        Appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbContact.DisplayLayout.Override.CellAppearance = Appearance4
        Me.cmbContact.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbContact.DisplayLayout.Override.CellPadding = 0
        Appearance16.BackColor = System.Drawing.SystemColors.Control
        Appearance16.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance16.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Appearance16.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbContact.DisplayLayout.Override.GroupByRowAppearance = Appearance16
        Appearance8.TextHAlignAsString = "Left"
        Me.cmbContact.DisplayLayout.Override.HeaderAppearance = Appearance8
        Me.cmbContact.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbContact.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Appearance13.BorderColor = System.Drawing.Color.Silver
        Me.cmbContact.DisplayLayout.Override.RowAppearance = Appearance13
        Me.cmbContact.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
        Appearance17.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbContact.DisplayLayout.Override.TemplateAddRowAppearance = Appearance17
        Me.cmbContact.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbContact.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbContact.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbContact.Location = New System.Drawing.Point(622, 11)
        Me.cmbContact.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbContact.Name = "cmbContact"
        Me.cmbContact.Size = New System.Drawing.Size(50, 25)
        Me.cmbContact.TabIndex = 15
        Me.cmbContact.Visible = False
        '
        'dgMessages
        '
        Me.dgMessages.DataSource = Me.DstMessageBindingSource
        UltraGridColumn33.Header.VisiblePosition = 0
        UltraGridColumn34.Header.VisiblePosition = 1
        UltraGridColumn35.Header.VisiblePosition = 2
        UltraGridColumn36.Header.VisiblePosition = 3
        UltraGridColumn37.Header.VisiblePosition = 4
        UltraGridColumn12.Header.VisiblePosition = 5
        UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn33, UltraGridColumn34, UltraGridColumn35, UltraGridColumn36, UltraGridColumn37, UltraGridColumn12})
        Appearance45.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        UltraGridBand3.Header.Appearance = Appearance45
        UltraGridBand3.RowEditTemplate = Me.dgEdit
        Me.dgMessages.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        Me.dgMessages.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.FixedAddRowOnTop
        Me.dgMessages.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        Me.dgMessages.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Me.dgMessages.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.dgMessages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgMessages.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgMessages.Location = New System.Drawing.Point(0, 45)
        Me.dgMessages.Margin = New System.Windows.Forms.Padding(4)
        Me.dgMessages.Name = "dgMessages"
        Me.dgMessages.Size = New System.Drawing.Size(1361, 619)
        Me.dgMessages.TabIndex = 3
        '
        'DstMessageBindingSource
        '
        Me.DstMessageBindingSource.DataSource = Me.DstMessage
        Me.DstMessageBindingSource.Position = 0
        '
        'DstMessage
        '
        Me.DstMessage.DataSetName = "dstMessage"
        Me.DstMessage.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(1361, 45)
        Me.lblTitle.TabIndex = 8
        Me.lblTitle.Tag = ""
        '
        'frmMessagesView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1365, 782)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmMessagesView"
        Me.Text = "frmConfigurationMenu"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dgEdit.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.cmbContact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgMessages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DstMessageBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DstMessage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lblTitle As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents dgMessages As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents cmbContact As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents dgEdit As Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate
    Friend WithEvents ugcpMessageIsActive As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblMessageIsActive As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpMessageDateEnd As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblMessageDateEnd As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpMessageDateStart As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblMessageDateStart As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpContactID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblContactID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpMessageDescription As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblMessageDescription As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpMessageID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents btnTemplateOk As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnTemplateCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents DstMessageBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DstMessage As TorsaNo.dstMessage
End Class
