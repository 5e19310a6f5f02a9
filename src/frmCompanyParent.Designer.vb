<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanyParent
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
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim xCompany_Band As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("xCompany", -1)
        Dim CompanyID As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CompanyID")
        Dim CompanyTypeID As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CompanyTypeID")
        Dim CompanyCode As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CompanyCode")
        Dim CompanyName As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CompanyName")
        Dim CompanyABN As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CompanyABN")
        Dim CompanyPhone As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CompanyPhone")
        Dim CompanyFax As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CompanyFax")
        Dim CompanyEmail As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CompanyEmail")
        Dim CompanyWebsite As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CompanyWebsite")
        Dim CompanyNote As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CompanyNote")
        Dim CompanyIsActive As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CompanyIsActive")
        Dim CompanyCreatedDate As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CompanyCreatedDate")
        Dim CompanyModifiedDate As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CompanyModifiedDate")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTreeNode25 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode()
        Dim UltraTreeNode26 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode()
        Dim UltraTreeNode27 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode()
        Dim UltraTreeNode28 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.dgEdit = New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate()
        Me.ugcpCompanyModifiedDate = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpCompanyCreatedDate = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpCompanyTypeID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpCompanyIsActive = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblCompanyIsActive = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpCompanyNote = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblCompanyNote = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpCompanyWebsite = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblCompanyWebsite = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpCompanyEmail = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblCompanyEmail = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpCompanyFax = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblCompanyFax = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpCompanyPhone = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblCompanyPhone = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpCompanyABN = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblCompanyABN = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpCompanyName = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblCompanyName = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpCompanyCode = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblCompanyCode = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpCompanyID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.btnTemplateOk = New Infragistics.Win.Misc.UltraButton()
        Me.btnTemplateCancel = New Infragistics.Win.Misc.UltraButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SubMenu = New Infragistics.Win.UltraWinTree.UltraTree()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.chkIsActive = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.txtCompanyName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblStatus = New Infragistics.Win.Misc.UltraLabel()
        Me.dg = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DsxCompanyBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsxCompany = New TorsaNo.dsxCompany()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchAdvanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UltraStatusBar1 = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar()
        CType(Me.dgEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dgEdit.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SubMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.chkIsActive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompanyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsxCompanyBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsxCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.UltraStatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgEdit
        '
        Me.dgEdit.AutoScroll = True
        Me.dgEdit.BandHierarchyLevel = 0
        Me.dgEdit.BandKey = "xCompany"
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("CompanyID", GetType(System.Guid), "xCompany", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("CompanyTypeID", GetType(System.Guid), "xCompany", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("CompanyCode", GetType(String), "xCompany", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("CompanyName", GetType(String), "xCompany", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("CompanyABN", GetType(String), "xCompany", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("CompanyPhone", GetType(String), "xCompany", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("CompanyFax", GetType(String), "xCompany", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("CompanyEmail", GetType(String), "xCompany", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("CompanyWebsite", GetType(String), "xCompany", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("CompanyNote", GetType(String), "xCompany", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("CompanyIsActive", GetType(Boolean), "xCompany", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("CompanyCreatedDate", GetType(System.DateTime), "xCompany", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("CompanyModifiedDate", GetType(System.DateTime), "xCompany", 0))
        Me.dgEdit.Controls.Add(Me.ugcpCompanyModifiedDate)
        Me.dgEdit.Controls.Add(Me.ugcpCompanyCreatedDate)
        Me.dgEdit.Controls.Add(Me.ugcpCompanyTypeID)
        Me.dgEdit.Controls.Add(Me.ugcpCompanyIsActive)
        Me.dgEdit.Controls.Add(Me.lblCompanyIsActive)
        Me.dgEdit.Controls.Add(Me.ugcpCompanyNote)
        Me.dgEdit.Controls.Add(Me.lblCompanyNote)
        Me.dgEdit.Controls.Add(Me.ugcpCompanyWebsite)
        Me.dgEdit.Controls.Add(Me.lblCompanyWebsite)
        Me.dgEdit.Controls.Add(Me.ugcpCompanyEmail)
        Me.dgEdit.Controls.Add(Me.lblCompanyEmail)
        Me.dgEdit.Controls.Add(Me.ugcpCompanyFax)
        Me.dgEdit.Controls.Add(Me.lblCompanyFax)
        Me.dgEdit.Controls.Add(Me.ugcpCompanyPhone)
        Me.dgEdit.Controls.Add(Me.lblCompanyPhone)
        Me.dgEdit.Controls.Add(Me.ugcpCompanyABN)
        Me.dgEdit.Controls.Add(Me.lblCompanyABN)
        Me.dgEdit.Controls.Add(Me.ugcpCompanyName)
        Me.dgEdit.Controls.Add(Me.lblCompanyName)
        Me.dgEdit.Controls.Add(Me.ugcpCompanyCode)
        Me.dgEdit.Controls.Add(Me.lblCompanyCode)
        Me.dgEdit.Controls.Add(Me.ugcpCompanyID)
        Me.dgEdit.Controls.Add(Me.btnTemplateOk)
        Me.dgEdit.Controls.Add(Me.btnTemplateCancel)
        Me.dgEdit.DialogSettings.AcceptButton = Me.btnTemplateOk
        Me.dgEdit.DialogSettings.CancelButton = Me.btnTemplateCancel
        Me.dgEdit.Location = New System.Drawing.Point(239, 137)
        Me.dgEdit.Margin = New System.Windows.Forms.Padding(4)
        Me.dgEdit.Name = "dgEdit"
        Me.dgEdit.Size = New System.Drawing.Size(671, 352)
        Me.dgEdit.TabIndex = 1
        Me.dgEdit.Visible = False
        '
        'ugcpCompanyModifiedDate
        '
        Me.ugcpCompanyModifiedDate.ColumnKey = "CompanyModifiedDate"
        Me.ugcpCompanyModifiedDate.Location = New System.Drawing.Point(117, 222)
        Me.ugcpCompanyModifiedDate.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpCompanyModifiedDate.Name = "ugcpCompanyModifiedDate"
        Me.ugcpCompanyModifiedDate.Size = New System.Drawing.Size(27, 25)
        Me.ugcpCompanyModifiedDate.TabIndex = 33
        Me.ugcpCompanyModifiedDate.Text = "CompanyModifiedDate"
        Me.ugcpCompanyModifiedDate.Visible = False
        '
        'ugcpCompanyCreatedDate
        '
        Me.ugcpCompanyCreatedDate.ColumnKey = "CompanyCreatedDate"
        Me.ugcpCompanyCreatedDate.Location = New System.Drawing.Point(83, 254)
        Me.ugcpCompanyCreatedDate.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpCompanyCreatedDate.Name = "ugcpCompanyCreatedDate"
        Me.ugcpCompanyCreatedDate.Size = New System.Drawing.Size(27, 25)
        Me.ugcpCompanyCreatedDate.TabIndex = 31
        Me.ugcpCompanyCreatedDate.Text = "CompanyCreatedDate"
        Me.ugcpCompanyCreatedDate.Visible = False
        '
        'ugcpCompanyTypeID
        '
        Me.ugcpCompanyTypeID.ColumnKey = "CompanyTypeID"
        Me.ugcpCompanyTypeID.Location = New System.Drawing.Point(83, 222)
        Me.ugcpCompanyTypeID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpCompanyTypeID.Name = "ugcpCompanyTypeID"
        Me.ugcpCompanyTypeID.Size = New System.Drawing.Size(27, 25)
        Me.ugcpCompanyTypeID.TabIndex = 29
        Me.ugcpCompanyTypeID.Text = "CompanyTypeID"
        Me.ugcpCompanyTypeID.Visible = False
        '
        'ugcpCompanyIsActive
        '
        Me.ugcpCompanyIsActive.ColumnKey = "CompanyIsActive"
        Me.ugcpCompanyIsActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpCompanyIsActive.Location = New System.Drawing.Point(156, 286)
        Me.ugcpCompanyIsActive.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpCompanyIsActive.Name = "ugcpCompanyIsActive"
        Me.ugcpCompanyIsActive.Size = New System.Drawing.Size(160, 25)
        Me.ugcpCompanyIsActive.TabIndex = 21
        Me.ugcpCompanyIsActive.Text = "CompanyIsActive"
        '
        'lblCompanyIsActive
        '
        Appearance22.TextHAlignAsString = "Right"
        Me.lblCompanyIsActive.Appearance = Appearance22
        Me.lblCompanyIsActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyIsActive.Location = New System.Drawing.Point(16, 286)
        Me.lblCompanyIsActive.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyIsActive.Name = "lblCompanyIsActive"
        Me.lblCompanyIsActive.Size = New System.Drawing.Size(133, 25)
        Me.lblCompanyIsActive.TabIndex = 20
        Me.lblCompanyIsActive.Tag = "CompanyIsActive"
        Me.lblCompanyIsActive.Text = "Is Active:"
        '
        'ugcpCompanyNote
        '
        Me.ugcpCompanyNote.ColumnKey = "CompanyNote"
        Me.ugcpCompanyNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpCompanyNote.Location = New System.Drawing.Point(156, 180)
        Me.ugcpCompanyNote.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpCompanyNote.Name = "ugcpCompanyNote"
        Me.ugcpCompanyNote.Size = New System.Drawing.Size(484, 98)
        Me.ugcpCompanyNote.TabIndex = 19
        Me.ugcpCompanyNote.Text = "CompanyNote"
        '
        'lblCompanyNote
        '
        Appearance11.TextHAlignAsString = "Right"
        Me.lblCompanyNote.Appearance = Appearance11
        Me.lblCompanyNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyNote.Location = New System.Drawing.Point(16, 180)
        Me.lblCompanyNote.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyNote.Name = "lblCompanyNote"
        Me.lblCompanyNote.Size = New System.Drawing.Size(133, 25)
        Me.lblCompanyNote.TabIndex = 18
        Me.lblCompanyNote.Tag = "CompanyNote"
        Me.lblCompanyNote.Text = "Note:"
        '
        'ugcpCompanyWebsite
        '
        Me.ugcpCompanyWebsite.ColumnKey = "CompanyWebsite"
        Me.ugcpCompanyWebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpCompanyWebsite.Location = New System.Drawing.Point(156, 148)
        Me.ugcpCompanyWebsite.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpCompanyWebsite.Name = "ugcpCompanyWebsite"
        Me.ugcpCompanyWebsite.Size = New System.Drawing.Size(484, 25)
        Me.ugcpCompanyWebsite.TabIndex = 17
        Me.ugcpCompanyWebsite.Text = "CompanyWebsite"
        '
        'lblCompanyWebsite
        '
        Appearance12.TextHAlignAsString = "Right"
        Me.lblCompanyWebsite.Appearance = Appearance12
        Me.lblCompanyWebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyWebsite.Location = New System.Drawing.Point(16, 148)
        Me.lblCompanyWebsite.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyWebsite.Name = "lblCompanyWebsite"
        Me.lblCompanyWebsite.Size = New System.Drawing.Size(133, 25)
        Me.lblCompanyWebsite.TabIndex = 16
        Me.lblCompanyWebsite.Tag = "CompanyWebsite"
        Me.lblCompanyWebsite.Text = "Website:"
        '
        'ugcpCompanyEmail
        '
        Me.ugcpCompanyEmail.ColumnKey = "CompanyEmail"
        Me.ugcpCompanyEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpCompanyEmail.Location = New System.Drawing.Point(156, 116)
        Me.ugcpCompanyEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpCompanyEmail.Name = "ugcpCompanyEmail"
        Me.ugcpCompanyEmail.Size = New System.Drawing.Size(484, 25)
        Me.ugcpCompanyEmail.TabIndex = 15
        Me.ugcpCompanyEmail.Text = "CompanyEmail"
        '
        'lblCompanyEmail
        '
        Appearance13.TextHAlignAsString = "Right"
        Me.lblCompanyEmail.Appearance = Appearance13
        Me.lblCompanyEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyEmail.Location = New System.Drawing.Point(16, 116)
        Me.lblCompanyEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyEmail.Name = "lblCompanyEmail"
        Me.lblCompanyEmail.Size = New System.Drawing.Size(133, 25)
        Me.lblCompanyEmail.TabIndex = 14
        Me.lblCompanyEmail.Tag = "CompanyEmail"
        Me.lblCompanyEmail.Text = "Email:"
        '
        'ugcpCompanyFax
        '
        Me.ugcpCompanyFax.ColumnKey = "CompanyFax"
        Me.ugcpCompanyFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpCompanyFax.Location = New System.Drawing.Point(480, 84)
        Me.ugcpCompanyFax.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpCompanyFax.Name = "ugcpCompanyFax"
        Me.ugcpCompanyFax.Size = New System.Drawing.Size(160, 25)
        Me.ugcpCompanyFax.TabIndex = 13
        Me.ugcpCompanyFax.Text = "CompanyFax"
        '
        'lblCompanyFax
        '
        Appearance14.TextHAlignAsString = "Right"
        Me.lblCompanyFax.Appearance = Appearance14
        Me.lblCompanyFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyFax.Location = New System.Drawing.Point(340, 84)
        Me.lblCompanyFax.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyFax.Name = "lblCompanyFax"
        Me.lblCompanyFax.Size = New System.Drawing.Size(133, 25)
        Me.lblCompanyFax.TabIndex = 12
        Me.lblCompanyFax.Tag = "CompanyFax"
        Me.lblCompanyFax.Text = "Fax:"
        '
        'ugcpCompanyPhone
        '
        Me.ugcpCompanyPhone.ColumnKey = "CompanyPhone"
        Me.ugcpCompanyPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpCompanyPhone.Location = New System.Drawing.Point(156, 84)
        Me.ugcpCompanyPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpCompanyPhone.Name = "ugcpCompanyPhone"
        Me.ugcpCompanyPhone.Size = New System.Drawing.Size(160, 25)
        Me.ugcpCompanyPhone.TabIndex = 11
        Me.ugcpCompanyPhone.Text = "CompanyPhone"
        '
        'lblCompanyPhone
        '
        Appearance15.TextHAlignAsString = "Right"
        Me.lblCompanyPhone.Appearance = Appearance15
        Me.lblCompanyPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyPhone.Location = New System.Drawing.Point(16, 84)
        Me.lblCompanyPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyPhone.Name = "lblCompanyPhone"
        Me.lblCompanyPhone.Size = New System.Drawing.Size(133, 25)
        Me.lblCompanyPhone.TabIndex = 10
        Me.lblCompanyPhone.Tag = "CompanyPhone"
        Me.lblCompanyPhone.Text = "Phone:"
        '
        'ugcpCompanyABN
        '
        Me.ugcpCompanyABN.ColumnKey = "CompanyABN"
        Me.ugcpCompanyABN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpCompanyABN.Location = New System.Drawing.Point(480, 20)
        Me.ugcpCompanyABN.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpCompanyABN.Name = "ugcpCompanyABN"
        Me.ugcpCompanyABN.Size = New System.Drawing.Size(160, 25)
        Me.ugcpCompanyABN.TabIndex = 9
        Me.ugcpCompanyABN.Text = "CompanyABN"
        '
        'lblCompanyABN
        '
        Appearance16.TextHAlignAsString = "Right"
        Me.lblCompanyABN.Appearance = Appearance16
        Me.lblCompanyABN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyABN.Location = New System.Drawing.Point(408, 20)
        Me.lblCompanyABN.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyABN.Name = "lblCompanyABN"
        Me.lblCompanyABN.Size = New System.Drawing.Size(64, 25)
        Me.lblCompanyABN.TabIndex = 8
        Me.lblCompanyABN.Tag = "CompanyABN"
        Me.lblCompanyABN.Text = "ABN:"
        '
        'ugcpCompanyName
        '
        Me.ugcpCompanyName.ColumnKey = "CompanyName"
        Me.ugcpCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpCompanyName.Location = New System.Drawing.Point(156, 52)
        Me.ugcpCompanyName.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpCompanyName.Name = "ugcpCompanyName"
        Me.ugcpCompanyName.Size = New System.Drawing.Size(484, 25)
        Me.ugcpCompanyName.TabIndex = 7
        Me.ugcpCompanyName.Text = "CompanyName"
        '
        'lblCompanyName
        '
        Appearance17.TextHAlignAsString = "Right"
        Me.lblCompanyName.Appearance = Appearance17
        Me.lblCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.Location = New System.Drawing.Point(16, 52)
        Me.lblCompanyName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(133, 25)
        Me.lblCompanyName.TabIndex = 6
        Me.lblCompanyName.Tag = "CompanyName"
        Me.lblCompanyName.Text = "Name:"
        '
        'ugcpCompanyCode
        '
        Me.ugcpCompanyCode.ColumnKey = "CompanyCode"
        Me.ugcpCompanyCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpCompanyCode.Location = New System.Drawing.Point(156, 20)
        Me.ugcpCompanyCode.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpCompanyCode.Name = "ugcpCompanyCode"
        Me.ugcpCompanyCode.Size = New System.Drawing.Size(160, 25)
        Me.ugcpCompanyCode.TabIndex = 5
        Me.ugcpCompanyCode.Text = "CompanyCode"
        '
        'lblCompanyCode
        '
        Appearance23.TextHAlignAsString = "Right"
        Me.lblCompanyCode.Appearance = Appearance23
        Me.lblCompanyCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyCode.Location = New System.Drawing.Point(16, 20)
        Me.lblCompanyCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCompanyCode.Name = "lblCompanyCode"
        Me.lblCompanyCode.Size = New System.Drawing.Size(133, 25)
        Me.lblCompanyCode.TabIndex = 4
        Me.lblCompanyCode.Tag = "CompanyCode"
        Me.lblCompanyCode.Text = "Code:"
        '
        'ugcpCompanyID
        '
        Me.ugcpCompanyID.ColumnKey = "CompanyID"
        Me.ugcpCompanyID.Location = New System.Drawing.Point(117, 254)
        Me.ugcpCompanyID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpCompanyID.Name = "ugcpCompanyID"
        Me.ugcpCompanyID.Size = New System.Drawing.Size(27, 25)
        Me.ugcpCompanyID.TabIndex = 1
        Me.ugcpCompanyID.Text = "CompanyID"
        Me.ugcpCompanyID.Visible = False
        '
        'btnTemplateOk
        '
        Me.btnTemplateOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTemplateOk.Location = New System.Drawing.Point(365, 286)
        Me.btnTemplateOk.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTemplateOk.Name = "btnTemplateOk"
        Me.btnTemplateOk.Size = New System.Drawing.Size(133, 49)
        Me.btnTemplateOk.TabIndex = 26
        Me.btnTemplateOk.Text = "&OK"
        '
        'btnTemplateCancel
        '
        Me.btnTemplateCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTemplateCancel.Location = New System.Drawing.Point(507, 286)
        Me.btnTemplateCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTemplateCancel.Name = "btnTemplateCancel"
        Me.btnTemplateCancel.Size = New System.Drawing.Size(133, 49)
        Me.btnTemplateCancel.TabIndex = 27
        Me.btnTemplateCancel.Text = "&Cancel"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SplitContainer1.Panel1.Controls.Add(Me.SubMenu)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.MenuStrip1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1365, 967)
        Me.SplitContainer1.SplitterDistance = 241
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 0
        '
        'SubMenu
        '
        Me.SubMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SubMenu.DrawsFocusRect = Infragistics.Win.DefaultableBoolean.[False]
        Me.SubMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubMenu.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.SubMenu.Location = New System.Drawing.Point(0, 0)
        Me.SubMenu.Margin = New System.Windows.Forms.Padding(4)
        Me.SubMenu.Name = "SubMenu"
        Me.SubMenu.NodeConnectorColor = System.Drawing.SystemColors.ControlDark
        UltraTreeNode25.Text = "Employer"
        UltraTreeNode26.Text = "Customer"
        UltraTreeNode27.Text = "Manufacturer"
        UltraTreeNode28.Nodes.AddRange(New Infragistics.Win.UltraWinTree.UltraTreeNode() {UltraTreeNode25, UltraTreeNode26, UltraTreeNode27})
        UltraTreeNode28.Text = "Company Type"
        Me.SubMenu.Nodes.AddRange(New Infragistics.Win.UltraWinTree.UltraTreeNode() {UltraTreeNode28})
        Me.SubMenu.Size = New System.Drawing.Size(237, 963)
        Me.SubMenu.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.chkIsActive)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtCompanyName)
        Me.SplitContainer2.Panel1.Controls.Add(Me.UltraLabel1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblStatus)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.dgEdit)
        Me.SplitContainer2.Panel2.Controls.Add(Me.dg)
        Me.SplitContainer2.Size = New System.Drawing.Size(1119, 943)
        Me.SplitContainer2.SplitterDistance = 139
        Me.SplitContainer2.SplitterWidth = 5
        Me.SplitContainer2.TabIndex = 1
        '
        'chkIsActive
        '
        Appearance9.FontData.Name = "Microsoft Sans Serif"
        Appearance9.FontData.SizeInPoints = 9.75!
        Me.chkIsActive.Appearance = Appearance9
        Me.chkIsActive.Location = New System.Drawing.Point(388, 33)
        Me.chkIsActive.Margin = New System.Windows.Forms.Padding(4)
        Me.chkIsActive.Name = "chkIsActive"
        Me.chkIsActive.Size = New System.Drawing.Size(101, 25)
        Me.chkIsActive.TabIndex = 9
        Me.chkIsActive.Text = "Is Active"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyName.Location = New System.Drawing.Point(105, 33)
        Me.txtCompanyName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(260, 24)
        Me.txtCompanyName.TabIndex = 8
        '
        'UltraLabel1
        '
        Appearance10.TextHAlignAsString = "Right"
        Me.UltraLabel1.Appearance = Appearance10
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(4, 33)
        Me.UltraLabel1.Margin = New System.Windows.Forms.Padding(4)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(93, 25)
        Me.UltraLabel1.TabIndex = 7
        Me.UltraLabel1.Tag = "CompanyName"
        Me.UltraLabel1.Text = "Name:"
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(0, 0)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(1115, 25)
        Me.lblStatus.TabIndex = 3
        Me.lblStatus.Text = "Group Header"
        '
        'dg
        '
        Me.dg.DataSource = Me.DsxCompanyBindingSource
        Appearance21.BackColor = System.Drawing.SystemColors.Window
        Appearance21.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dg.DisplayLayout.Appearance = Appearance21
        CompanyID.Header.VisiblePosition = 0
        CompanyTypeID.Header.VisiblePosition = 1
        CompanyCode.Header.VisiblePosition = 2
        CompanyName.Header.VisiblePosition = 3
        CompanyABN.Header.VisiblePosition = 4
        CompanyPhone.Header.VisiblePosition = 5
        CompanyFax.Header.VisiblePosition = 6
        CompanyEmail.Header.VisiblePosition = 7
        CompanyWebsite.Header.VisiblePosition = 8
        CompanyNote.Header.VisiblePosition = 9
        CompanyIsActive.Header.VisiblePosition = 10
        CompanyCreatedDate.Header.VisiblePosition = 11
        CompanyModifiedDate.Header.VisiblePosition = 12
        xCompany_Band.Columns.AddRange(New Object() {CompanyID, CompanyTypeID, CompanyCode, CompanyName, CompanyABN, CompanyPhone, CompanyFax, CompanyEmail, CompanyWebsite, CompanyNote, CompanyIsActive, CompanyCreatedDate, CompanyModifiedDate})
        xCompany_Band.RowEditTemplate = Me.dgEdit
        Me.dg.DisplayLayout.BandsSerializer.Add(xCompany_Band)
        Me.dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dg.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance18.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance18.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance18.BorderColor = System.Drawing.SystemColors.Window
        Me.dg.DisplayLayout.GroupByBox.Appearance = Appearance18
        Appearance19.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dg.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance19
        Me.dg.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance20.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance20.BackColor2 = System.Drawing.SystemColors.Control
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance20.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dg.DisplayLayout.GroupByBox.PromptAppearance = Appearance20
        Me.dg.DisplayLayout.MaxColScrollRegions = 1
        Me.dg.DisplayLayout.MaxRowScrollRegions = 1
        Appearance2.BackColor = System.Drawing.SystemColors.Window
        Appearance2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dg.DisplayLayout.Override.ActiveCellAppearance = Appearance2
        Appearance1.BackColor = System.Drawing.SystemColors.Highlight
        Appearance1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dg.DisplayLayout.Override.ActiveRowAppearance = Appearance1
        Me.dg.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.dg.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dg.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Me.dg.DisplayLayout.Override.CardAreaAppearance = Appearance3
        Appearance4.BorderColor = System.Drawing.Color.Silver
        Appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dg.DisplayLayout.Override.CellAppearance = Appearance4
        Me.dg.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dg.DisplayLayout.Override.CellPadding = 0
        Appearance6.BackColor = System.Drawing.SystemColors.Control
        Appearance6.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance6.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance6.BorderColor = System.Drawing.SystemColors.Window
        Me.dg.DisplayLayout.Override.GroupByRowAppearance = Appearance6
        Appearance7.TextHAlignAsString = "Left"
        Me.dg.DisplayLayout.Override.HeaderAppearance = Appearance7
        Me.dg.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dg.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Me.dg.DisplayLayout.Override.RowAppearance = Appearance8
        Me.dg.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.ColumnChooserButton
        Me.dg.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Me.dg.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Appearance5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dg.DisplayLayout.Override.TemplateAddRowAppearance = Appearance5
        Me.dg.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dg.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dg.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dg.Location = New System.Drawing.Point(0, 0)
        Me.dg.Margin = New System.Windows.Forms.Padding(4)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(1115, 795)
        Me.dg.TabIndex = 0
        Me.dg.Text = "UltraGrid1"
        '
        'DsxCompanyBindingSource
        '
        Me.DsxCompanyBindingSource.DataSource = Me.DsxCompany
        Me.DsxCompanyBindingSource.Position = 0
        '
        'DsxCompany
        '
        Me.DsxCompany.DataSetName = "dsxCompany"
        Me.DsxCompany.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchAdvanceToolStripMenuItem, Me.AddToolStripMenuItem, Me.EditToolStripMenuItem, Me.PrintToolStripMenuItem, Me.CloseToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1119, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'AddToolStripMenuItem
        '
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.AddToolStripMenuItem.Text = "&Add"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.PrintToolStripMenuItem.Text = "&Print"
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
        Me.SearchAdvanceToolStripMenuItem.Size = New System.Drawing.Size(89, 20)
        Me.SearchAdvanceToolStripMenuItem.Text = "&Search (F3)"
        '
        'UltraStatusBar1
        '
        Appearance25.FontData.SizeInPoints = 12.0!
        Me.UltraStatusBar1.Appearance = Appearance25
        Me.UltraStatusBar1.Location = New System.Drawing.Point(0, 939)
        Me.UltraStatusBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.UltraStatusBar1.Name = "UltraStatusBar1"
        Me.UltraStatusBar1.Size = New System.Drawing.Size(1365, 28)
        Me.UltraStatusBar1.TabIndex = 1
        Me.UltraStatusBar1.Text = "UltraStatusBar1"
        '
        'frmCompanyParent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1365, 967)
        Me.Controls.Add(Me.UltraStatusBar1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmCompanyParent"
        Me.Text = "frmConfigurationMenu"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dgEdit.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.SubMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.chkIsActive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompanyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsxCompanyBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsxCompany, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.UltraStatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SubMenu As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents AddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SearchAdvanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dg As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents DsxCompanyBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsxCompany As TorsaNo.dsxCompany
    Friend WithEvents dgEdit As Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate
    Friend WithEvents ugcpCompanyIsActive As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblCompanyIsActive As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpCompanyNote As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblCompanyNote As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpCompanyWebsite As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblCompanyWebsite As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpCompanyEmail As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblCompanyEmail As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpCompanyFax As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblCompanyFax As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpCompanyPhone As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblCompanyPhone As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpCompanyABN As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblCompanyABN As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpCompanyName As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblCompanyName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpCompanyCode As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblCompanyCode As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpCompanyID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents btnTemplateOk As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnTemplateCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ugcpCompanyModifiedDate As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpCompanyCreatedDate As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpCompanyTypeID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblStatus As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtCompanyName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents chkIsActive As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraStatusBar1 As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
End Class
