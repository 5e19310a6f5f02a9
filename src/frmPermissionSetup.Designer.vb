<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPermissionSetup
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
        Dim xPrivileges_Band As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("xPrivileges", -1)
        Dim PrivilegeID_UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PrivilegeID")
        Dim PrivilegeLevel_UltraGridColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PrivilegeLevel")
        Dim PrivilegeDescription_UltraGridColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PrivilegeDescription")
        Me.dgEditPrivilege = New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate()
        Me.ugcpPrivilegeDescription = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblPrivilegeDescription = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpPrivilegeLevel = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpPrivilegeID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.btnTemplateOk = New Infragistics.Win.Misc.UltraButton()
        Me.btnTemplateCancel = New Infragistics.Win.Misc.UltraButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgPrivilege = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DsxPrivilegesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsxPrivileges = New TorsaNo.dsxPrivileges()
        Me.lblStatus = New Infragistics.Win.Misc.UltraLabel()
        Me.dg = New Infragistics.Win.UltraWinGrid.UltraGrid()
        CType(Me.dgEditPrivilege, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dgEditPrivilege.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgPrivilege, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsxPrivilegesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsxPrivileges, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgEditPrivilege
        '
        Me.dgEditPrivilege.AutoScroll = True
        Me.dgEditPrivilege.BandHierarchyLevel = 0
        Me.dgEditPrivilege.BandKey = "xPrivileges"
        Me.dgEditPrivilege.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("PrivilegeID", GetType(System.Guid), "xPrivileges", 0))
        Me.dgEditPrivilege.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("PrivilegeLevel", GetType(Integer), "xPrivileges", 0))
        Me.dgEditPrivilege.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("PrivilegeDescription", GetType(String), "xPrivileges", 0))
        Me.dgEditPrivilege.Controls.Add(Me.ugcpPrivilegeDescription)
        Me.dgEditPrivilege.Controls.Add(Me.lblPrivilegeDescription)
        Me.dgEditPrivilege.Controls.Add(Me.ugcpPrivilegeLevel)
        Me.dgEditPrivilege.Controls.Add(Me.ugcpPrivilegeID)
        Me.dgEditPrivilege.Controls.Add(Me.btnTemplateOk)
        Me.dgEditPrivilege.Controls.Add(Me.btnTemplateCancel)
        Me.dgEditPrivilege.DialogSettings.AcceptButton = Me.btnTemplateOk
        Me.dgEditPrivilege.DialogSettings.CancelButton = Me.btnTemplateCancel
        Me.dgEditPrivilege.Location = New System.Drawing.Point(502, 28)
        Me.dgEditPrivilege.Name = "dgEditPrivilege"
        Me.dgEditPrivilege.Size = New System.Drawing.Size(246, 101)
        Me.dgEditPrivilege.TabIndex = 2
        Me.dgEditPrivilege.Visible = False
        '
        'ugcpPrivilegeDescription
        '
        Me.ugcpPrivilegeDescription.ColumnKey = "PrivilegeDescription"
        Me.ugcpPrivilegeDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpPrivilegeDescription.Location = New System.Drawing.Point(93, 13)
        Me.ugcpPrivilegeDescription.Name = "ugcpPrivilegeDescription"
        Me.ugcpPrivilegeDescription.Size = New System.Drawing.Size(145, 20)
        Me.ugcpPrivilegeDescription.TabIndex = 5
        Me.ugcpPrivilegeDescription.Text = "PrivilegeDescription"
        '
        'lblPrivilegeDescription
        '
        Me.lblPrivilegeDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrivilegeDescription.Location = New System.Drawing.Point(13, 13)
        Me.lblPrivilegeDescription.Name = "lblPrivilegeDescription"
        Me.lblPrivilegeDescription.Size = New System.Drawing.Size(100, 20)
        Me.lblPrivilegeDescription.TabIndex = 4
        Me.lblPrivilegeDescription.Tag = "PrivilegeDescription"
        Me.lblPrivilegeDescription.Text = "Description:"
        '
        'ugcpPrivilegeLevel
        '
        Me.ugcpPrivilegeLevel.ColumnKey = "PrivilegeLevel"
        Me.ugcpPrivilegeLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpPrivilegeLevel.Location = New System.Drawing.Point(118, 39)
        Me.ugcpPrivilegeLevel.Name = "ugcpPrivilegeLevel"
        Me.ugcpPrivilegeLevel.Size = New System.Drawing.Size(20, 20)
        Me.ugcpPrivilegeLevel.TabIndex = 3
        Me.ugcpPrivilegeLevel.Text = "PrivilegeLevel"
        Me.ugcpPrivilegeLevel.Visible = False
        '
        'ugcpPrivilegeID
        '
        Me.ugcpPrivilegeID.ColumnKey = "PrivilegeID"
        Me.ugcpPrivilegeID.Location = New System.Drawing.Point(93, 38)
        Me.ugcpPrivilegeID.Name = "ugcpPrivilegeID"
        Me.ugcpPrivilegeID.Size = New System.Drawing.Size(20, 20)
        Me.ugcpPrivilegeID.TabIndex = 1
        Me.ugcpPrivilegeID.Text = "PrivilegeID"
        Me.ugcpPrivilegeID.Visible = False
        '
        'btnTemplateOk
        '
        Me.btnTemplateOk.Location = New System.Drawing.Point(32, 52)
        Me.btnTemplateOk.Name = "btnTemplateOk"
        Me.btnTemplateOk.Size = New System.Drawing.Size(100, 35)
        Me.btnTemplateOk.TabIndex = 6
        Me.btnTemplateOk.Text = "&OK"
        '
        'btnTemplateCancel
        '
        Me.btnTemplateCancel.Location = New System.Drawing.Point(138, 52)
        Me.btnTemplateCancel.Name = "btnTemplateCancel"
        Me.btnTemplateCancel.Size = New System.Drawing.Size(100, 35)
        Me.btnTemplateCancel.TabIndex = 7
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
        Me.SplitContainer1.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgEditPrivilege)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgPrivilege)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblStatus)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dg)
        Me.SplitContainer1.Size = New System.Drawing.Size(1024, 635)
        Me.SplitContainer1.SplitterDistance = 201
        Me.SplitContainer1.TabIndex = 0
        '
        'dgPrivilege
        '
        Me.dgPrivilege.DataSource = Me.DsxPrivilegesBindingSource
        PrivilegeID_UltraGridColumn1.Header.VisiblePosition = 0
        PrivilegeLevel_UltraGridColumn.Header.VisiblePosition = 1
        PrivilegeDescription_UltraGridColumn.Header.VisiblePosition = 2
        xPrivileges_Band.Columns.AddRange(New Object() {PrivilegeID_UltraGridColumn1, PrivilegeLevel_UltraGridColumn, PrivilegeDescription_UltraGridColumn})
        xPrivileges_Band.RowEditTemplate = Me.dgEditPrivilege
        Me.dgPrivilege.DisplayLayout.BandsSerializer.Add(xPrivileges_Band)
        Me.dgPrivilege.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.TemplateOnBottom
        Me.dgPrivilege.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        Me.dgPrivilege.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgPrivilege.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgPrivilege.Location = New System.Drawing.Point(0, 0)
        Me.dgPrivilege.Name = "dgPrivilege"
        Me.dgPrivilege.Size = New System.Drawing.Size(1020, 197)
        Me.dgPrivilege.TabIndex = 1
        Me.dgPrivilege.Tag = ""
        '
        'DsxPrivilegesBindingSource
        '
        Me.DsxPrivilegesBindingSource.DataSource = Me.DsxPrivileges
        Me.DsxPrivilegesBindingSource.Position = 0
        '
        'DsxPrivileges
        '
        Me.DsxPrivileges.DataSetName = "dsxPrivileges"
        Me.DsxPrivileges.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(0, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(1020, 35)
        Me.lblStatus.TabIndex = 1
        '
        'dg
        '
        Me.dg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dg.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.dg.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        Me.dg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dg.Location = New System.Drawing.Point(0, 41)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(1020, 385)
        Me.dg.TabIndex = 0
        '
        'frmPermissionSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 635)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmPermissionSetup"
        Me.Text = "frmConfigurationMenu"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgEditPrivilege, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dgEditPrivilege.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgPrivilege, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsxPrivilegesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsxPrivileges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents dg As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents dgPrivilege As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents lblStatus As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents DsxPrivilegesBindingSource As BindingSource
    Friend WithEvents DsxPrivileges As dsxPrivileges
    Friend WithEvents dgEditPrivilege As Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate
    Friend WithEvents ugcpPrivilegeDescription As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblPrivilegeDescription As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpPrivilegeLevel As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpPrivilegeID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents btnTemplateOk As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnTemplateCancel As Infragistics.Win.Misc.UltraButton
End Class
