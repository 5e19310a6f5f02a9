<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigurationMenu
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("appMainMenu", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MainMenuID")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MainMenuKey")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MainMenuDescription")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MainMenuGroup")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MainMenuLevel")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MainMenuOrder")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MainMenuPicture")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MainMenuIsActive")
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("appMainMenu", -1)
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MainMenuID")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MainMenuKey")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MainMenuDescription")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MainMenuGroup")
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MainMenuLevel")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MainMenuOrder")
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MainMenuPicture")
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MainMenuIsActive")
        Me.dgEditItem = New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate()
        Me.pbIcon = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.btnBrowse = New Infragistics.Win.Misc.UltraButton()
        Me.ugcpMainMenuIsActive = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpMainMenuPicture = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpMainMenuOrder = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblMainMenuOrder = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpMainMenuLevel = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpMainMenuGroup = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpMainMenuDescription = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblMainMenuDescription = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpMainMenuKey = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpMainMenuID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.btnTemplateOk = New Infragistics.Win.Misc.UltraButton()
        Me.btnTemplateCancel = New Infragistics.Win.Misc.UltraButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgEditHeader = New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate()
        Me.ugcpMainMenuIsActive1 = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpMainMenuPicture1 = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpMainMenuOrder1 = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblMainMenuOrder1 = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpMainMenuLevel1 = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpMainMenuGroup1 = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpMainMenuDescription1 = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblMainMenuDescription1 = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpMainMenuKey1 = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpMainMenuID1 = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.btnTemplateOk1 = New Infragistics.Win.Misc.UltraButton()
        Me.btnTemplateCancel1 = New Infragistics.Win.Misc.UltraButton()
        Me.lblMainHeader = New Infragistics.Win.Misc.UltraLabel()
        Me.dgLevel1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DsappConfigurationBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsappConfiguration = New TorsaNo.dsappConfiguration()
        Me.lblItemHeader = New Infragistics.Win.Misc.UltraLabel()
        Me.dgLevel2 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DsappConfigurationBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.dgEditItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dgEditItem.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgEditHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dgEditHeader.SuspendLayout()
        CType(Me.dgLevel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsappConfigurationBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsappConfiguration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgLevel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsappConfigurationBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgEditItem
        '
        Me.dgEditItem.AutoScroll = True
        Me.dgEditItem.BandHierarchyLevel = 0
        Me.dgEditItem.BandKey = "appMainMenu"
        Me.dgEditItem.ColumnData.AddRange(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData() {New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MainMenuID", GetType(System.Guid), "appMainMenu", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MainMenuKey", GetType(String), "appMainMenu", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MainMenuDescription", GetType(String), "appMainMenu", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MainMenuGroup", GetType(System.Int32), "appMainMenu", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MainMenuLevel", GetType(System.Int32), "appMainMenu", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MainMenuOrder", GetType(System.Int32), "appMainMenu", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MainMenuPicture", GetType(System.Byte()), "appMainMenu", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MainMenuIsActive", GetType(System.Boolean), "appMainMenu", 0)})
        Me.dgEditItem.Controls.Add(Me.pbIcon)
        Me.dgEditItem.Controls.Add(Me.btnBrowse)
        Me.dgEditItem.Controls.Add(Me.ugcpMainMenuIsActive)
        Me.dgEditItem.Controls.Add(Me.ugcpMainMenuPicture)
        Me.dgEditItem.Controls.Add(Me.ugcpMainMenuOrder)
        Me.dgEditItem.Controls.Add(Me.lblMainMenuOrder)
        Me.dgEditItem.Controls.Add(Me.ugcpMainMenuLevel)
        Me.dgEditItem.Controls.Add(Me.ugcpMainMenuGroup)
        Me.dgEditItem.Controls.Add(Me.ugcpMainMenuDescription)
        Me.dgEditItem.Controls.Add(Me.lblMainMenuDescription)
        Me.dgEditItem.Controls.Add(Me.ugcpMainMenuKey)
        Me.dgEditItem.Controls.Add(Me.ugcpMainMenuID)
        Me.dgEditItem.Controls.Add(Me.btnTemplateOk)
        Me.dgEditItem.Controls.Add(Me.btnTemplateCancel)
        Me.dgEditItem.DialogSettings.AcceptButton = Me.btnTemplateOk
        Me.dgEditItem.DialogSettings.CancelButton = Me.btnTemplateCancel
        Me.dgEditItem.Location = New System.Drawing.Point(373, 134)
        Me.dgEditItem.Margin = New System.Windows.Forms.Padding(4)
        Me.dgEditItem.Name = "dgEditItem"
        Me.dgEditItem.Size = New System.Drawing.Size(614, 177)
        Me.dgEditItem.TabIndex = 1
        Me.dgEditItem.Visible = False
        '
        'pbIcon
        '
        Me.pbIcon.BorderShadowColor = System.Drawing.Color.Empty
        Me.pbIcon.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.pbIcon.Location = New System.Drawing.Point(416, 14)
        Me.pbIcon.Margin = New System.Windows.Forms.Padding(4)
        Me.pbIcon.Name = "pbIcon"
        Me.pbIcon.Size = New System.Drawing.Size(187, 151)
        Me.pbIcon.TabIndex = 19
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(308, 130)
        Me.btnBrowse.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(100, 35)
        Me.btnBrowse.TabIndex = 18
        Me.btnBrowse.Text = "&Browse"
        '
        'ugcpMainMenuIsActive
        '
        Me.ugcpMainMenuIsActive.ColumnKey = "MainMenuIsActive"
        Me.ugcpMainMenuIsActive.Location = New System.Drawing.Point(112, 79)
        Me.ugcpMainMenuIsActive.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpMainMenuIsActive.Name = "ugcpMainMenuIsActive"
        Me.ugcpMainMenuIsActive.Size = New System.Drawing.Size(55, 25)
        Me.ugcpMainMenuIsActive.TabIndex = 15
        Me.ugcpMainMenuIsActive.Text = "MainMenuIsActive"
        Me.ugcpMainMenuIsActive.Visible = False
        '
        'ugcpMainMenuPicture
        '
        Me.ugcpMainMenuPicture.ColumnKey = "MainMenuPicture"
        Me.ugcpMainMenuPicture.Location = New System.Drawing.Point(478, 14)
        Me.ugcpMainMenuPicture.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpMainMenuPicture.Name = "ugcpMainMenuPicture"
        Me.ugcpMainMenuPicture.Size = New System.Drawing.Size(55, 25)
        Me.ugcpMainMenuPicture.TabIndex = 13
        Me.ugcpMainMenuPicture.Text = "MainMenuPicture"
        Me.ugcpMainMenuPicture.Visible = False
        '
        'ugcpMainMenuOrder
        '
        Me.ugcpMainMenuOrder.ColumnKey = "MainMenuOrder"
        Me.ugcpMainMenuOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpMainMenuOrder.Location = New System.Drawing.Point(112, 46)
        Me.ugcpMainMenuOrder.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpMainMenuOrder.Name = "ugcpMainMenuOrder"
        Me.ugcpMainMenuOrder.Size = New System.Drawing.Size(159, 25)
        Me.ugcpMainMenuOrder.TabIndex = 11
        Me.ugcpMainMenuOrder.Text = "MainMenuOrder"
        '
        'lblMainMenuOrder
        '
        Appearance1.TextHAlignAsString = "Right"
        Me.lblMainMenuOrder.Appearance = Appearance1
        Me.lblMainMenuOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainMenuOrder.Location = New System.Drawing.Point(14, 46)
        Me.lblMainMenuOrder.Margin = New System.Windows.Forms.Padding(4)
        Me.lblMainMenuOrder.Name = "lblMainMenuOrder"
        Me.lblMainMenuOrder.Size = New System.Drawing.Size(90, 25)
        Me.lblMainMenuOrder.TabIndex = 10
        Me.lblMainMenuOrder.Tag = "MainMenuOrder"
        Me.lblMainMenuOrder.Text = "Order:"
        '
        'ugcpMainMenuLevel
        '
        Me.ugcpMainMenuLevel.ColumnKey = "MainMenuLevel"
        Me.ugcpMainMenuLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpMainMenuLevel.Location = New System.Drawing.Point(541, 14)
        Me.ugcpMainMenuLevel.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpMainMenuLevel.Name = "ugcpMainMenuLevel"
        Me.ugcpMainMenuLevel.Size = New System.Drawing.Size(51, 25)
        Me.ugcpMainMenuLevel.TabIndex = 9
        Me.ugcpMainMenuLevel.Text = "MainMenuLevel"
        Me.ugcpMainMenuLevel.Visible = False
        '
        'ugcpMainMenuGroup
        '
        Me.ugcpMainMenuGroup.ColumnKey = "MainMenuGroup"
        Me.ugcpMainMenuGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpMainMenuGroup.Location = New System.Drawing.Point(237, 79)
        Me.ugcpMainMenuGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpMainMenuGroup.Name = "ugcpMainMenuGroup"
        Me.ugcpMainMenuGroup.Size = New System.Drawing.Size(51, 25)
        Me.ugcpMainMenuGroup.TabIndex = 7
        Me.ugcpMainMenuGroup.Text = "MainMenuGroup"
        Me.ugcpMainMenuGroup.Visible = False
        '
        'ugcpMainMenuDescription
        '
        Me.ugcpMainMenuDescription.ColumnKey = "MainMenuDescription"
        Me.ugcpMainMenuDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpMainMenuDescription.Location = New System.Drawing.Point(112, 14)
        Me.ugcpMainMenuDescription.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpMainMenuDescription.Name = "ugcpMainMenuDescription"
        Me.ugcpMainMenuDescription.Size = New System.Drawing.Size(300, 25)
        Me.ugcpMainMenuDescription.TabIndex = 5
        Me.ugcpMainMenuDescription.Text = "MainMenuDescription"
        '
        'lblMainMenuDescription
        '
        Appearance2.TextHAlignAsString = "Right"
        Me.lblMainMenuDescription.Appearance = Appearance2
        Me.lblMainMenuDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainMenuDescription.Location = New System.Drawing.Point(14, 14)
        Me.lblMainMenuDescription.Margin = New System.Windows.Forms.Padding(4)
        Me.lblMainMenuDescription.Name = "lblMainMenuDescription"
        Me.lblMainMenuDescription.Size = New System.Drawing.Size(90, 25)
        Me.lblMainMenuDescription.TabIndex = 4
        Me.lblMainMenuDescription.Tag = "MainMenuDescription"
        Me.lblMainMenuDescription.Text = "Description:"
        '
        'ugcpMainMenuKey
        '
        Me.ugcpMainMenuKey.ColumnKey = "MainMenuKey"
        Me.ugcpMainMenuKey.Location = New System.Drawing.Point(416, 14)
        Me.ugcpMainMenuKey.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpMainMenuKey.Name = "ugcpMainMenuKey"
        Me.ugcpMainMenuKey.Size = New System.Drawing.Size(55, 25)
        Me.ugcpMainMenuKey.TabIndex = 3
        Me.ugcpMainMenuKey.Text = "MainMenuKey"
        Me.ugcpMainMenuKey.Visible = False
        '
        'ugcpMainMenuID
        '
        Me.ugcpMainMenuID.ColumnKey = "MainMenuID"
        Me.ugcpMainMenuID.Location = New System.Drawing.Point(174, 79)
        Me.ugcpMainMenuID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpMainMenuID.Name = "ugcpMainMenuID"
        Me.ugcpMainMenuID.Size = New System.Drawing.Size(55, 25)
        Me.ugcpMainMenuID.TabIndex = 1
        Me.ugcpMainMenuID.Text = "MainMenuID"
        Me.ugcpMainMenuID.Visible = False
        '
        'btnTemplateOk
        '
        Me.btnTemplateOk.Location = New System.Drawing.Point(92, 130)
        Me.btnTemplateOk.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTemplateOk.Name = "btnTemplateOk"
        Me.btnTemplateOk.Size = New System.Drawing.Size(100, 35)
        Me.btnTemplateOk.TabIndex = 16
        Me.btnTemplateOk.Text = "&OK"
        '
        'btnTemplateCancel
        '
        Me.btnTemplateCancel.Location = New System.Drawing.Point(200, 130)
        Me.btnTemplateCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTemplateCancel.Name = "btnTemplateCancel"
        Me.btnTemplateCancel.Size = New System.Drawing.Size(100, 35)
        Me.btnTemplateCancel.TabIndex = 17
        Me.btnTemplateCancel.Text = "&Cancel"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgEditHeader)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblMainHeader)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgLevel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblItemHeader)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgEditItem)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgLevel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1365, 967)
        Me.SplitContainer1.SplitterDistance = 403
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 0
        '
        'dgEditHeader
        '
        Me.dgEditHeader.AutoScroll = True
        Me.dgEditHeader.ColumnData.AddRange(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData() {New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MainMenuID", GetType(System.Guid), "appMainMenu", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MainMenuKey", GetType(String), "appMainMenu", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MainMenuDescription", GetType(String), "appMainMenu", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MainMenuGroup", GetType(System.Int32), "appMainMenu", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MainMenuLevel", GetType(System.Int32), "appMainMenu", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MainMenuOrder", GetType(System.Int32), "appMainMenu", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MainMenuPicture", GetType(System.Byte()), "appMainMenu", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("MainMenuIsActive", GetType(System.Boolean), "appMainMenu", 0)})
        Me.dgEditHeader.Controls.Add(Me.ugcpMainMenuIsActive1)
        Me.dgEditHeader.Controls.Add(Me.ugcpMainMenuPicture1)
        Me.dgEditHeader.Controls.Add(Me.ugcpMainMenuOrder1)
        Me.dgEditHeader.Controls.Add(Me.lblMainMenuOrder1)
        Me.dgEditHeader.Controls.Add(Me.ugcpMainMenuLevel1)
        Me.dgEditHeader.Controls.Add(Me.ugcpMainMenuGroup1)
        Me.dgEditHeader.Controls.Add(Me.ugcpMainMenuDescription1)
        Me.dgEditHeader.Controls.Add(Me.lblMainMenuDescription1)
        Me.dgEditHeader.Controls.Add(Me.ugcpMainMenuKey1)
        Me.dgEditHeader.Controls.Add(Me.ugcpMainMenuID1)
        Me.dgEditHeader.Controls.Add(Me.btnTemplateOk1)
        Me.dgEditHeader.Controls.Add(Me.btnTemplateCancel1)
        Me.dgEditHeader.DialogSettings.AcceptButton = Me.btnTemplateOk1
        Me.dgEditHeader.DialogSettings.CancelButton = Me.btnTemplateCancel1
        Me.dgEditHeader.Location = New System.Drawing.Point(373, 149)
        Me.dgEditHeader.Margin = New System.Windows.Forms.Padding(4)
        Me.dgEditHeader.Name = "dgEditHeader"
        Me.dgEditHeader.Size = New System.Drawing.Size(416, 132)
        Me.dgEditHeader.TabIndex = 3
        Me.dgEditHeader.Visible = False
        '
        'ugcpMainMenuIsActive1
        '
        Me.ugcpMainMenuIsActive1.ColumnKey = "MainMenuIsActive"
        Me.ugcpMainMenuIsActive1.Location = New System.Drawing.Point(96, 79)
        Me.ugcpMainMenuIsActive1.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpMainMenuIsActive1.Name = "ugcpMainMenuIsActive1"
        Me.ugcpMainMenuIsActive1.Size = New System.Drawing.Size(27, 25)
        Me.ugcpMainMenuIsActive1.TabIndex = 15
        Me.ugcpMainMenuIsActive1.Text = "Band or column does not exist."
        Me.ugcpMainMenuIsActive1.Visible = False
        '
        'ugcpMainMenuPicture1
        '
        Me.ugcpMainMenuPicture1.ColumnKey = "MainMenuPicture"
        Me.ugcpMainMenuPicture1.Location = New System.Drawing.Point(128, 79)
        Me.ugcpMainMenuPicture1.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpMainMenuPicture1.Name = "ugcpMainMenuPicture1"
        Me.ugcpMainMenuPicture1.Size = New System.Drawing.Size(27, 25)
        Me.ugcpMainMenuPicture1.TabIndex = 13
        Me.ugcpMainMenuPicture1.Text = "Band or column does not exist."
        Me.ugcpMainMenuPicture1.Visible = False
        '
        'ugcpMainMenuOrder1
        '
        Me.ugcpMainMenuOrder1.ColumnKey = "MainMenuOrder"
        Me.ugcpMainMenuOrder1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpMainMenuOrder1.Location = New System.Drawing.Point(105, 46)
        Me.ugcpMainMenuOrder1.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpMainMenuOrder1.Name = "ugcpMainMenuOrder1"
        Me.ugcpMainMenuOrder1.Size = New System.Drawing.Size(159, 25)
        Me.ugcpMainMenuOrder1.TabIndex = 11
        Me.ugcpMainMenuOrder1.Text = "Band or column does not exist."
        '
        'lblMainMenuOrder1
        '
        Appearance3.TextHAlignAsString = "Right"
        Me.lblMainMenuOrder1.Appearance = Appearance3
        Me.lblMainMenuOrder1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainMenuOrder1.Location = New System.Drawing.Point(14, 46)
        Me.lblMainMenuOrder1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblMainMenuOrder1.Name = "lblMainMenuOrder1"
        Me.lblMainMenuOrder1.Size = New System.Drawing.Size(84, 25)
        Me.lblMainMenuOrder1.TabIndex = 10
        Me.lblMainMenuOrder1.Tag = "MainMenuOrder"
        Me.lblMainMenuOrder1.Text = "Order:"
        '
        'ugcpMainMenuLevel1
        '
        Me.ugcpMainMenuLevel1.ColumnKey = "MainMenuLevel"
        Me.ugcpMainMenuLevel1.Location = New System.Drawing.Point(162, 79)
        Me.ugcpMainMenuLevel1.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpMainMenuLevel1.Name = "ugcpMainMenuLevel1"
        Me.ugcpMainMenuLevel1.Size = New System.Drawing.Size(27, 25)
        Me.ugcpMainMenuLevel1.TabIndex = 9
        Me.ugcpMainMenuLevel1.Text = "Band or column does not exist."
        Me.ugcpMainMenuLevel1.Visible = False
        '
        'ugcpMainMenuGroup1
        '
        Me.ugcpMainMenuGroup1.ColumnKey = "MainMenuGroup"
        Me.ugcpMainMenuGroup1.Location = New System.Drawing.Point(309, 46)
        Me.ugcpMainMenuGroup1.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpMainMenuGroup1.Name = "ugcpMainMenuGroup1"
        Me.ugcpMainMenuGroup1.Size = New System.Drawing.Size(27, 25)
        Me.ugcpMainMenuGroup1.TabIndex = 7
        Me.ugcpMainMenuGroup1.Text = "Band or column does not exist."
        Me.ugcpMainMenuGroup1.Visible = False
        '
        'ugcpMainMenuDescription1
        '
        Me.ugcpMainMenuDescription1.ColumnKey = "MainMenuDescription"
        Me.ugcpMainMenuDescription1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpMainMenuDescription1.Location = New System.Drawing.Point(105, 14)
        Me.ugcpMainMenuDescription1.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpMainMenuDescription1.Name = "ugcpMainMenuDescription1"
        Me.ugcpMainMenuDescription1.Size = New System.Drawing.Size(300, 25)
        Me.ugcpMainMenuDescription1.TabIndex = 5
        Me.ugcpMainMenuDescription1.Text = "Band or column does not exist."
        '
        'lblMainMenuDescription1
        '
        Appearance4.TextHAlignAsString = "Right"
        Me.lblMainMenuDescription1.Appearance = Appearance4
        Me.lblMainMenuDescription1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainMenuDescription1.Location = New System.Drawing.Point(14, 14)
        Me.lblMainMenuDescription1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblMainMenuDescription1.Name = "lblMainMenuDescription1"
        Me.lblMainMenuDescription1.Size = New System.Drawing.Size(84, 25)
        Me.lblMainMenuDescription1.TabIndex = 4
        Me.lblMainMenuDescription1.Tag = "MainMenuDescription"
        Me.lblMainMenuDescription1.Text = "Description:"
        '
        'ugcpMainMenuKey1
        '
        Me.ugcpMainMenuKey1.ColumnKey = "MainMenuKey"
        Me.ugcpMainMenuKey1.Location = New System.Drawing.Point(378, 46)
        Me.ugcpMainMenuKey1.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpMainMenuKey1.Name = "ugcpMainMenuKey1"
        Me.ugcpMainMenuKey1.Size = New System.Drawing.Size(27, 25)
        Me.ugcpMainMenuKey1.TabIndex = 3
        Me.ugcpMainMenuKey1.Text = "Band or column does not exist."
        Me.ugcpMainMenuKey1.Visible = False
        '
        'ugcpMainMenuID1
        '
        Me.ugcpMainMenuID1.ColumnKey = "MainMenuID"
        Me.ugcpMainMenuID1.Location = New System.Drawing.Point(343, 46)
        Me.ugcpMainMenuID1.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpMainMenuID1.Name = "ugcpMainMenuID1"
        Me.ugcpMainMenuID1.Size = New System.Drawing.Size(27, 25)
        Me.ugcpMainMenuID1.TabIndex = 1
        Me.ugcpMainMenuID1.Text = "Band or column does not exist."
        Me.ugcpMainMenuID1.Visible = False
        '
        'btnTemplateOk1
        '
        Me.btnTemplateOk1.Location = New System.Drawing.Point(197, 79)
        Me.btnTemplateOk1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTemplateOk1.Name = "btnTemplateOk1"
        Me.btnTemplateOk1.Size = New System.Drawing.Size(100, 35)
        Me.btnTemplateOk1.TabIndex = 16
        Me.btnTemplateOk1.Text = "&OK"
        '
        'btnTemplateCancel1
        '
        Me.btnTemplateCancel1.Location = New System.Drawing.Point(305, 79)
        Me.btnTemplateCancel1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTemplateCancel1.Name = "btnTemplateCancel1"
        Me.btnTemplateCancel1.Size = New System.Drawing.Size(100, 35)
        Me.btnTemplateCancel1.TabIndex = 17
        Me.btnTemplateCancel1.Text = "&Cancel"
        '
        'lblMainHeader
        '
        Me.lblMainHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMainHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainHeader.Location = New System.Drawing.Point(0, 0)
        Me.lblMainHeader.Margin = New System.Windows.Forms.Padding(4)
        Me.lblMainHeader.Name = "lblMainHeader"
        Me.lblMainHeader.Size = New System.Drawing.Size(1361, 43)
        Me.lblMainHeader.TabIndex = 2
        Me.lblMainHeader.Text = "Group Header"
        '
        'dgLevel1
        '
        Me.dgLevel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgLevel1.DataSource = Me.DsappConfigurationBindingSource
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn7.Header.VisiblePosition = 6
        UltraGridColumn8.Header.VisiblePosition = 7
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8})
        Me.dgLevel1.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.dgLevel1.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.dgLevel1.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        Me.dgLevel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgLevel1.Location = New System.Drawing.Point(0, 50)
        Me.dgLevel1.Margin = New System.Windows.Forms.Padding(4)
        Me.dgLevel1.Name = "dgLevel1"
        Me.dgLevel1.Size = New System.Drawing.Size(1361, 348)
        Me.dgLevel1.TabIndex = 1
        '
        'DsappConfigurationBindingSource
        '
        Me.DsappConfigurationBindingSource.DataSource = Me.DsappConfiguration
        Me.DsappConfigurationBindingSource.Position = 0
        '
        'DsappConfiguration
        '
        Me.DsappConfiguration.DataSetName = "dsappConfiguration"
        Me.DsappConfiguration.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'lblItemHeader
        '
        Me.lblItemHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblItemHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemHeader.Location = New System.Drawing.Point(0, 0)
        Me.lblItemHeader.Margin = New System.Windows.Forms.Padding(4)
        Me.lblItemHeader.Name = "lblItemHeader"
        Me.lblItemHeader.Size = New System.Drawing.Size(1361, 43)
        Me.lblItemHeader.TabIndex = 3
        Me.lblItemHeader.Text = "Item Header"
        '
        'dgLevel2
        '
        Me.dgLevel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgLevel2.DataSource = Me.DsappConfigurationBindingSource1
        UltraGridColumn9.Header.VisiblePosition = 0
        UltraGridColumn10.Header.VisiblePosition = 1
        UltraGridColumn11.Header.VisiblePosition = 2
        UltraGridColumn12.Header.VisiblePosition = 3
        UltraGridColumn13.Header.VisiblePosition = 4
        UltraGridColumn14.Header.VisiblePosition = 5
        UltraGridColumn15.Header.VisiblePosition = 6
        UltraGridColumn16.Header.VisiblePosition = 7
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16})
        UltraGridBand2.RowEditTemplate = Me.dgEditItem
        Me.dgLevel2.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.dgLevel2.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.dgLevel2.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        Me.dgLevel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.dgLevel2.Location = New System.Drawing.Point(0, 50)
        Me.dgLevel2.Margin = New System.Windows.Forms.Padding(4)
        Me.dgLevel2.Name = "dgLevel2"
        Me.dgLevel2.Size = New System.Drawing.Size(1361, 740)
        Me.dgLevel2.TabIndex = 0
        '
        'DsappConfigurationBindingSource1
        '
        Me.DsappConfigurationBindingSource1.DataSource = Me.DsappConfiguration
        Me.DsappConfigurationBindingSource1.Position = 0
        '
        'frmConfigurationMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1365, 967)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmConfigurationMenu"
        Me.Text = "frmConfigurationMenu"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgEditItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dgEditItem.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgEditHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dgEditHeader.ResumeLayout(False)
        CType(Me.dgLevel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsappConfigurationBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsappConfiguration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgLevel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsappConfigurationBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents DsappConfigurationBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsappConfiguration As TorsaNo.dsappConfiguration
    Friend WithEvents DsappConfigurationBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents dgEditHeader As Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate
    Friend WithEvents ugcpMainMenuIsActive1 As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpMainMenuPicture1 As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpMainMenuOrder1 As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblMainMenuOrder1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpMainMenuLevel1 As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpMainMenuGroup1 As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpMainMenuDescription1 As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblMainMenuDescription1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpMainMenuKey1 As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpMainMenuID1 As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents btnTemplateOk1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnTemplateCancel1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblMainHeader As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents dgLevel1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents lblItemHeader As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents dgEditItem As Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate
    Friend WithEvents pbIcon As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents btnBrowse As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ugcpMainMenuIsActive As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpMainMenuPicture As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpMainMenuOrder As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblMainMenuOrder As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpMainMenuLevel As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpMainMenuGroup As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpMainMenuDescription As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblMainMenuDescription As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpMainMenuKey As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpMainMenuID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents btnTemplateOk As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnTemplateCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents dgLevel2 As Infragistics.Win.UltraWinGrid.UltraGrid
End Class
