<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPaymentType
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
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("tPaymentType", -1)
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("tlnkPaymentDay", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PaymentTypeID")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PaymentTypeDescription")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PaymentTypeRDOIsActive")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PaymentTypeSatExceptionIsActive")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("lnkPaymentDayID")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PaymentTypeID")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DayID")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("lnkPaymentDayMYOB")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("lnkPaymentDayOthers")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("lnkPaymentDayNormal")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("lnkPaymentDayOneHalf")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("lnkPaymentDayTwo")
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("lnkPaymentDayTwoHalf")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("lnkPaymentDayBreakDefault")
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("lnkPaymentDayIsActive")
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("lnkPaymentDayCreateDate")
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("lnkPaymentDayModifiedDate")
        Me.dgEditPaymentType = New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate()
        Me.ugcpPaymentTypeSatExceptionIsActive = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpPaymentTypeRDOIsActive = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpPaymentTypeDescription = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblPaymentTypeDescription = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpPaymentTypeID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.btnTemplateOk = New Infragistics.Win.Misc.UltraButton()
        Me.btnTemplateCancel = New Infragistics.Win.Misc.UltraButton()
        Me.dgEditDetails = New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate()
        Me.ugcplnkPaymentDayModifiedDate = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcplnkPaymentDayCreateDate = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcplnkPaymentDayIsActive = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcplnkPaymentDayBreakDefault = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lbllnkPaymentDayBreakDefault = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcplnkPaymentDayTwoHalf = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lbllnkPaymentDayTwoHalf = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcplnkPaymentDayTwo = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lbllnkPaymentDayTwo = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcplnkPaymentDayOneHalf = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lbllnkPaymentDayOneHalf = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcplnkPaymentDayNormal = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lbllnkPaymentDayNormal = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcplnkPaymentDayOthers = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcplnkPaymentDayMYOB = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lbllnkPaymentDayMYOB = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpDayID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblDayID = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpPaymentTypeID1 = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcplnkPaymentDayID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.btnTemplateOk1 = New Infragistics.Win.Misc.UltraButton()
        Me.btnTemplateCancel1 = New Infragistics.Win.Misc.UltraButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgPaymentType = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DstPaymentTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DstPaymentType = New TorsaNo.dstPaymentType()
        Me.cmbDay = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.lblStatus = New Infragistics.Win.Misc.UltraLabel()
        Me.dg = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DstlnkPaymentDayBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DstlnkPaymentDay = New TorsaNo.dstlnkPaymentDay()
        CType(Me.dgEditPaymentType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dgEditPaymentType.SuspendLayout()
        CType(Me.dgEditDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dgEditDetails.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgPaymentType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DstPaymentTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DstPaymentType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DstlnkPaymentDayBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DstlnkPaymentDay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgEditPaymentType
        '
        Me.dgEditPaymentType.AutoScroll = True
        Me.dgEditPaymentType.BandHierarchyLevel = 0
        Me.dgEditPaymentType.BandKey = "tPaymentType"
        Me.dgEditPaymentType.ColumnData.AddRange(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData() {New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("PaymentTypeID", GetType(System.Guid), "tPaymentType", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("PaymentTypeDescription", GetType(String), "tPaymentType", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("PaymentTypeRDOIsActive", GetType(Boolean), "tPaymentType", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("PaymentTypeSatExceptionIsActive", GetType(Boolean), "tPaymentType", 0)})
        Me.dgEditPaymentType.Controls.Add(Me.ugcpPaymentTypeSatExceptionIsActive)
        Me.dgEditPaymentType.Controls.Add(Me.ugcpPaymentTypeRDOIsActive)
        Me.dgEditPaymentType.Controls.Add(Me.ugcpPaymentTypeDescription)
        Me.dgEditPaymentType.Controls.Add(Me.lblPaymentTypeDescription)
        Me.dgEditPaymentType.Controls.Add(Me.ugcpPaymentTypeID)
        Me.dgEditPaymentType.Controls.Add(Me.btnTemplateOk)
        Me.dgEditPaymentType.Controls.Add(Me.btnTemplateCancel)
        Me.dgEditPaymentType.DialogSettings.AcceptButton = Me.btnTemplateOk
        Me.dgEditPaymentType.DialogSettings.CancelButton = Me.btnTemplateCancel
        Me.dgEditPaymentType.Location = New System.Drawing.Point(279, 32)
        Me.dgEditPaymentType.Margin = New System.Windows.Forms.Padding(4)
        Me.dgEditPaymentType.Name = "dgEditPaymentType"
        Me.dgEditPaymentType.Size = New System.Drawing.Size(425, 178)
        Me.dgEditPaymentType.TabIndex = 2
        Me.dgEditPaymentType.Visible = False
        '
        'ugcpPaymentTypeSatExceptionIsActive
        '
        Me.ugcpPaymentTypeSatExceptionIsActive.ColumnKey = "PaymentTypeSatExceptionIsActive"
        Me.ugcpPaymentTypeSatExceptionIsActive.Location = New System.Drawing.Point(32, 116)
        Me.ugcpPaymentTypeSatExceptionIsActive.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpPaymentTypeSatExceptionIsActive.Name = "ugcpPaymentTypeSatExceptionIsActive"
        Me.ugcpPaymentTypeSatExceptionIsActive.Size = New System.Drawing.Size(27, 25)
        Me.ugcpPaymentTypeSatExceptionIsActive.TabIndex = 7
        Me.ugcpPaymentTypeSatExceptionIsActive.Text = "PaymentTypeSatExceptionIsActive"
        Me.ugcpPaymentTypeSatExceptionIsActive.Visible = False
        '
        'ugcpPaymentTypeRDOIsActive
        '
        Me.ugcpPaymentTypeRDOIsActive.ColumnKey = "PaymentTypeRDOIsActive"
        Me.ugcpPaymentTypeRDOIsActive.Location = New System.Drawing.Point(32, 91)
        Me.ugcpPaymentTypeRDOIsActive.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpPaymentTypeRDOIsActive.Name = "ugcpPaymentTypeRDOIsActive"
        Me.ugcpPaymentTypeRDOIsActive.Size = New System.Drawing.Size(27, 25)
        Me.ugcpPaymentTypeRDOIsActive.TabIndex = 5
        Me.ugcpPaymentTypeRDOIsActive.Text = "PaymentTypeRDOIsActive"
        Me.ugcpPaymentTypeRDOIsActive.Visible = False
        '
        'ugcpPaymentTypeDescription
        '
        Me.ugcpPaymentTypeDescription.ColumnKey = "PaymentTypeDescription"
        Me.ugcpPaymentTypeDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ugcpPaymentTypeDescription.Location = New System.Drawing.Point(151, 37)
        Me.ugcpPaymentTypeDescription.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpPaymentTypeDescription.Name = "ugcpPaymentTypeDescription"
        Me.ugcpPaymentTypeDescription.Size = New System.Drawing.Size(225, 25)
        Me.ugcpPaymentTypeDescription.TabIndex = 3
        Me.ugcpPaymentTypeDescription.Text = "PaymentTypeDescription"
        '
        'lblPaymentTypeDescription
        '
        Me.lblPaymentTypeDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblPaymentTypeDescription.Location = New System.Drawing.Point(11, 37)
        Me.lblPaymentTypeDescription.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPaymentTypeDescription.Name = "lblPaymentTypeDescription"
        Me.lblPaymentTypeDescription.Size = New System.Drawing.Size(133, 25)
        Me.lblPaymentTypeDescription.TabIndex = 2
        Me.lblPaymentTypeDescription.Tag = "PaymentTypeDescription"
        Me.lblPaymentTypeDescription.Text = "Payment Type:"
        '
        'ugcpPaymentTypeID
        '
        Me.ugcpPaymentTypeID.ColumnKey = "PaymentTypeID"
        Me.ugcpPaymentTypeID.Location = New System.Drawing.Point(67, 91)
        Me.ugcpPaymentTypeID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpPaymentTypeID.Name = "ugcpPaymentTypeID"
        Me.ugcpPaymentTypeID.Size = New System.Drawing.Size(27, 25)
        Me.ugcpPaymentTypeID.TabIndex = 1
        Me.ugcpPaymentTypeID.Text = "PaymentTypeID"
        Me.ugcpPaymentTypeID.Visible = False
        '
        'btnTemplateOk
        '
        Me.btnTemplateOk.Location = New System.Drawing.Point(101, 91)
        Me.btnTemplateOk.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTemplateOk.Name = "btnTemplateOk"
        Me.btnTemplateOk.Size = New System.Drawing.Size(133, 49)
        Me.btnTemplateOk.TabIndex = 8
        Me.btnTemplateOk.Text = "&OK"
        '
        'btnTemplateCancel
        '
        Me.btnTemplateCancel.Location = New System.Drawing.Point(243, 91)
        Me.btnTemplateCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTemplateCancel.Name = "btnTemplateCancel"
        Me.btnTemplateCancel.Size = New System.Drawing.Size(133, 49)
        Me.btnTemplateCancel.TabIndex = 9
        Me.btnTemplateCancel.Text = "&Cancel"
        '
        'dgEditDetails
        '
        Me.dgEditDetails.AutoScroll = True
        Me.dgEditDetails.BandHierarchyLevel = 0
        Me.dgEditDetails.BandKey = "tlnkPaymentDay"
        Me.dgEditDetails.ColumnData.AddRange(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData() {New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("lnkPaymentDayID", GetType(System.Guid), "tlnkPaymentDay", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("PaymentTypeID", GetType(System.Guid), "tlnkPaymentDay", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("DayID", GetType(System.Guid), "tlnkPaymentDay", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("lnkPaymentDayMYOB", GetType(String), "tlnkPaymentDay", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("lnkPaymentDayOthers", GetType(Decimal), "tlnkPaymentDay", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("lnkPaymentDayNormal", GetType(Decimal), "tlnkPaymentDay", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("lnkPaymentDayOneHalf", GetType(Decimal), "tlnkPaymentDay", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("lnkPaymentDayTwo", GetType(Decimal), "tlnkPaymentDay", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("lnkPaymentDayTwoHalf", GetType(Decimal), "tlnkPaymentDay", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("lnkPaymentDayBreakDefault", GetType(Decimal), "tlnkPaymentDay", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("lnkPaymentDayIsActive", GetType(Boolean), "tlnkPaymentDay", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("lnkPaymentDayCreateDate", GetType(DateTime), "tlnkPaymentDay", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("lnkPaymentDayModifiedDate", GetType(DateTime), "tlnkPaymentDay", 0)})
        Me.dgEditDetails.Controls.Add(Me.ugcplnkPaymentDayModifiedDate)
        Me.dgEditDetails.Controls.Add(Me.ugcplnkPaymentDayCreateDate)
        Me.dgEditDetails.Controls.Add(Me.ugcplnkPaymentDayIsActive)
        Me.dgEditDetails.Controls.Add(Me.ugcplnkPaymentDayBreakDefault)
        Me.dgEditDetails.Controls.Add(Me.lbllnkPaymentDayBreakDefault)
        Me.dgEditDetails.Controls.Add(Me.ugcplnkPaymentDayTwoHalf)
        Me.dgEditDetails.Controls.Add(Me.lbllnkPaymentDayTwoHalf)
        Me.dgEditDetails.Controls.Add(Me.ugcplnkPaymentDayTwo)
        Me.dgEditDetails.Controls.Add(Me.lbllnkPaymentDayTwo)
        Me.dgEditDetails.Controls.Add(Me.ugcplnkPaymentDayOneHalf)
        Me.dgEditDetails.Controls.Add(Me.lbllnkPaymentDayOneHalf)
        Me.dgEditDetails.Controls.Add(Me.ugcplnkPaymentDayNormal)
        Me.dgEditDetails.Controls.Add(Me.lbllnkPaymentDayNormal)
        Me.dgEditDetails.Controls.Add(Me.ugcplnkPaymentDayOthers)
        Me.dgEditDetails.Controls.Add(Me.ugcplnkPaymentDayMYOB)
        Me.dgEditDetails.Controls.Add(Me.lbllnkPaymentDayMYOB)
        Me.dgEditDetails.Controls.Add(Me.ugcpDayID)
        Me.dgEditDetails.Controls.Add(Me.lblDayID)
        Me.dgEditDetails.Controls.Add(Me.ugcpPaymentTypeID1)
        Me.dgEditDetails.Controls.Add(Me.ugcplnkPaymentDayID)
        Me.dgEditDetails.Controls.Add(Me.btnTemplateOk1)
        Me.dgEditDetails.Controls.Add(Me.btnTemplateCancel1)
        Me.dgEditDetails.DialogSettings.AcceptButton = Me.btnTemplateOk1
        Me.dgEditDetails.DialogSettings.CancelButton = Me.btnTemplateCancel1
        Me.dgEditDetails.Location = New System.Drawing.Point(111, 70)
        Me.dgEditDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.dgEditDetails.Name = "dgEditDetails"
        Me.dgEditDetails.Size = New System.Drawing.Size(692, 252)
        Me.dgEditDetails.TabIndex = 3
        Me.dgEditDetails.Visible = False
        '
        'ugcplnkPaymentDayModifiedDate
        '
        Me.ugcplnkPaymentDayModifiedDate.ColumnKey = "lnkPaymentDayModifiedDate"
        Me.ugcplnkPaymentDayModifiedDate.Location = New System.Drawing.Point(144, 176)
        Me.ugcplnkPaymentDayModifiedDate.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcplnkPaymentDayModifiedDate.Name = "ugcplnkPaymentDayModifiedDate"
        Me.ugcplnkPaymentDayModifiedDate.Size = New System.Drawing.Size(27, 25)
        Me.ugcplnkPaymentDayModifiedDate.TabIndex = 25
        Me.ugcplnkPaymentDayModifiedDate.Text = "lnkPaymentDayModifiedDate"
        Me.ugcplnkPaymentDayModifiedDate.Visible = False
        '
        'ugcplnkPaymentDayCreateDate
        '
        Me.ugcplnkPaymentDayCreateDate.ColumnKey = "lnkPaymentDayCreateDate"
        Me.ugcplnkPaymentDayCreateDate.Location = New System.Drawing.Point(212, 176)
        Me.ugcplnkPaymentDayCreateDate.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcplnkPaymentDayCreateDate.Name = "ugcplnkPaymentDayCreateDate"
        Me.ugcplnkPaymentDayCreateDate.Size = New System.Drawing.Size(27, 25)
        Me.ugcplnkPaymentDayCreateDate.TabIndex = 23
        Me.ugcplnkPaymentDayCreateDate.Text = "lnkPaymentDayCreateDate"
        Me.ugcplnkPaymentDayCreateDate.Visible = False
        '
        'ugcplnkPaymentDayIsActive
        '
        Me.ugcplnkPaymentDayIsActive.ColumnKey = "lnkPaymentDayIsActive"
        Me.ugcplnkPaymentDayIsActive.Location = New System.Drawing.Point(316, 176)
        Me.ugcplnkPaymentDayIsActive.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcplnkPaymentDayIsActive.Name = "ugcplnkPaymentDayIsActive"
        Me.ugcplnkPaymentDayIsActive.Size = New System.Drawing.Size(27, 25)
        Me.ugcplnkPaymentDayIsActive.TabIndex = 21
        Me.ugcplnkPaymentDayIsActive.Text = "lnkPaymentDayIsActive"
        Me.ugcplnkPaymentDayIsActive.Visible = False
        '
        'ugcplnkPaymentDayBreakDefault
        '
        Me.ugcplnkPaymentDayBreakDefault.ColumnKey = "lnkPaymentDayBreakDefault"
        Me.ugcplnkPaymentDayBreakDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcplnkPaymentDayBreakDefault.Location = New System.Drawing.Point(157, 133)
        Me.ugcplnkPaymentDayBreakDefault.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcplnkPaymentDayBreakDefault.Name = "ugcplnkPaymentDayBreakDefault"
        Me.ugcplnkPaymentDayBreakDefault.Size = New System.Drawing.Size(160, 25)
        Me.ugcplnkPaymentDayBreakDefault.TabIndex = 6
        Me.ugcplnkPaymentDayBreakDefault.Text = "lnkPaymentDayBreakDefault"
        '
        'lbllnkPaymentDayBreakDefault
        '
        Appearance2.TextHAlignAsString = "Right"
        Me.lbllnkPaymentDayBreakDefault.Appearance = Appearance2
        Me.lbllnkPaymentDayBreakDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllnkPaymentDayBreakDefault.Location = New System.Drawing.Point(17, 133)
        Me.lbllnkPaymentDayBreakDefault.Margin = New System.Windows.Forms.Padding(4)
        Me.lbllnkPaymentDayBreakDefault.Name = "lbllnkPaymentDayBreakDefault"
        Me.lbllnkPaymentDayBreakDefault.Size = New System.Drawing.Size(133, 25)
        Me.lbllnkPaymentDayBreakDefault.TabIndex = 18
        Me.lbllnkPaymentDayBreakDefault.Tag = "lnkPaymentDayBreakDefault"
        Me.lbllnkPaymentDayBreakDefault.Text = "BreakDefault:"
        '
        'ugcplnkPaymentDayTwoHalf
        '
        Me.ugcplnkPaymentDayTwoHalf.ColumnKey = "lnkPaymentDayTwoHalf"
        Me.ugcplnkPaymentDayTwoHalf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcplnkPaymentDayTwoHalf.Location = New System.Drawing.Point(465, 101)
        Me.ugcplnkPaymentDayTwoHalf.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcplnkPaymentDayTwoHalf.Name = "ugcplnkPaymentDayTwoHalf"
        Me.ugcplnkPaymentDayTwoHalf.Size = New System.Drawing.Size(160, 25)
        Me.ugcplnkPaymentDayTwoHalf.TabIndex = 5
        Me.ugcplnkPaymentDayTwoHalf.Text = "lnkPaymentDayTwoHalf"
        '
        'lbllnkPaymentDayTwoHalf
        '
        Appearance3.TextHAlignAsString = "Right"
        Me.lbllnkPaymentDayTwoHalf.Appearance = Appearance3
        Me.lbllnkPaymentDayTwoHalf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllnkPaymentDayTwoHalf.Location = New System.Drawing.Point(325, 101)
        Me.lbllnkPaymentDayTwoHalf.Margin = New System.Windows.Forms.Padding(4)
        Me.lbllnkPaymentDayTwoHalf.Name = "lbllnkPaymentDayTwoHalf"
        Me.lbllnkPaymentDayTwoHalf.Size = New System.Drawing.Size(133, 25)
        Me.lbllnkPaymentDayTwoHalf.TabIndex = 16
        Me.lbllnkPaymentDayTwoHalf.Tag = "lnkPaymentDayTwoHalf"
        Me.lbllnkPaymentDayTwoHalf.Text = "2 1/2x:"
        '
        'ugcplnkPaymentDayTwo
        '
        Me.ugcplnkPaymentDayTwo.ColumnKey = "lnkPaymentDayTwo"
        Me.ugcplnkPaymentDayTwo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcplnkPaymentDayTwo.Location = New System.Drawing.Point(157, 101)
        Me.ugcplnkPaymentDayTwo.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcplnkPaymentDayTwo.Name = "ugcplnkPaymentDayTwo"
        Me.ugcplnkPaymentDayTwo.Size = New System.Drawing.Size(160, 25)
        Me.ugcplnkPaymentDayTwo.TabIndex = 4
        Me.ugcplnkPaymentDayTwo.Text = "lnkPaymentDayTwo"
        '
        'lbllnkPaymentDayTwo
        '
        Appearance4.TextHAlignAsString = "Right"
        Me.lbllnkPaymentDayTwo.Appearance = Appearance4
        Me.lbllnkPaymentDayTwo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllnkPaymentDayTwo.Location = New System.Drawing.Point(17, 101)
        Me.lbllnkPaymentDayTwo.Margin = New System.Windows.Forms.Padding(4)
        Me.lbllnkPaymentDayTwo.Name = "lbllnkPaymentDayTwo"
        Me.lbllnkPaymentDayTwo.Size = New System.Drawing.Size(133, 25)
        Me.lbllnkPaymentDayTwo.TabIndex = 14
        Me.lbllnkPaymentDayTwo.Tag = "lnkPaymentDayTwo"
        Me.lbllnkPaymentDayTwo.Text = "2x:"
        '
        'ugcplnkPaymentDayOneHalf
        '
        Me.ugcplnkPaymentDayOneHalf.ColumnKey = "lnkPaymentDayOneHalf"
        Me.ugcplnkPaymentDayOneHalf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcplnkPaymentDayOneHalf.Location = New System.Drawing.Point(465, 69)
        Me.ugcplnkPaymentDayOneHalf.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcplnkPaymentDayOneHalf.Name = "ugcplnkPaymentDayOneHalf"
        Me.ugcplnkPaymentDayOneHalf.Size = New System.Drawing.Size(160, 25)
        Me.ugcplnkPaymentDayOneHalf.TabIndex = 3
        Me.ugcplnkPaymentDayOneHalf.Text = "lnkPaymentDayOneHalf"
        '
        'lbllnkPaymentDayOneHalf
        '
        Appearance5.TextHAlignAsString = "Right"
        Me.lbllnkPaymentDayOneHalf.Appearance = Appearance5
        Me.lbllnkPaymentDayOneHalf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllnkPaymentDayOneHalf.Location = New System.Drawing.Point(325, 69)
        Me.lbllnkPaymentDayOneHalf.Margin = New System.Windows.Forms.Padding(4)
        Me.lbllnkPaymentDayOneHalf.Name = "lbllnkPaymentDayOneHalf"
        Me.lbllnkPaymentDayOneHalf.Size = New System.Drawing.Size(133, 25)
        Me.lbllnkPaymentDayOneHalf.TabIndex = 12
        Me.lbllnkPaymentDayOneHalf.Tag = "lnkPaymentDayOneHalf"
        Me.lbllnkPaymentDayOneHalf.Text = "1 1/2x:"
        '
        'ugcplnkPaymentDayNormal
        '
        Me.ugcplnkPaymentDayNormal.ColumnKey = "lnkPaymentDayNormal"
        Me.ugcplnkPaymentDayNormal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcplnkPaymentDayNormal.Location = New System.Drawing.Point(157, 69)
        Me.ugcplnkPaymentDayNormal.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcplnkPaymentDayNormal.Name = "ugcplnkPaymentDayNormal"
        Me.ugcplnkPaymentDayNormal.Size = New System.Drawing.Size(160, 25)
        Me.ugcplnkPaymentDayNormal.TabIndex = 2
        Me.ugcplnkPaymentDayNormal.Text = "lnkPaymentDayNormal"
        '
        'lbllnkPaymentDayNormal
        '
        Appearance6.TextHAlignAsString = "Right"
        Me.lbllnkPaymentDayNormal.Appearance = Appearance6
        Me.lbllnkPaymentDayNormal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllnkPaymentDayNormal.Location = New System.Drawing.Point(17, 69)
        Me.lbllnkPaymentDayNormal.Margin = New System.Windows.Forms.Padding(4)
        Me.lbllnkPaymentDayNormal.Name = "lbllnkPaymentDayNormal"
        Me.lbllnkPaymentDayNormal.Size = New System.Drawing.Size(133, 25)
        Me.lbllnkPaymentDayNormal.TabIndex = 10
        Me.lbllnkPaymentDayNormal.Tag = "lnkPaymentDayNormal"
        Me.lbllnkPaymentDayNormal.Text = "Normal:"
        '
        'ugcplnkPaymentDayOthers
        '
        Me.ugcplnkPaymentDayOthers.ColumnKey = "lnkPaymentDayOthers"
        Me.ugcplnkPaymentDayOthers.Location = New System.Drawing.Point(247, 176)
        Me.ugcplnkPaymentDayOthers.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcplnkPaymentDayOthers.Name = "ugcplnkPaymentDayOthers"
        Me.ugcplnkPaymentDayOthers.Size = New System.Drawing.Size(27, 25)
        Me.ugcplnkPaymentDayOthers.TabIndex = 9
        Me.ugcplnkPaymentDayOthers.Text = "lnkPaymentDayOthers"
        Me.ugcplnkPaymentDayOthers.Visible = False
        '
        'ugcplnkPaymentDayMYOB
        '
        Me.ugcplnkPaymentDayMYOB.ColumnKey = "lnkPaymentDayMYOB"
        Me.ugcplnkPaymentDayMYOB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcplnkPaymentDayMYOB.Location = New System.Drawing.Point(465, 37)
        Me.ugcplnkPaymentDayMYOB.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcplnkPaymentDayMYOB.Name = "ugcplnkPaymentDayMYOB"
        Me.ugcplnkPaymentDayMYOB.Size = New System.Drawing.Size(160, 25)
        Me.ugcplnkPaymentDayMYOB.TabIndex = 1
        Me.ugcplnkPaymentDayMYOB.Text = "lnkPaymentDayMYOB"
        '
        'lbllnkPaymentDayMYOB
        '
        Appearance7.TextHAlignAsString = "Right"
        Me.lbllnkPaymentDayMYOB.Appearance = Appearance7
        Me.lbllnkPaymentDayMYOB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllnkPaymentDayMYOB.Location = New System.Drawing.Point(325, 37)
        Me.lbllnkPaymentDayMYOB.Margin = New System.Windows.Forms.Padding(4)
        Me.lbllnkPaymentDayMYOB.Name = "lbllnkPaymentDayMYOB"
        Me.lbllnkPaymentDayMYOB.Size = New System.Drawing.Size(133, 25)
        Me.lbllnkPaymentDayMYOB.TabIndex = 6
        Me.lbllnkPaymentDayMYOB.Tag = "lnkPaymentDayMYOB"
        Me.lbllnkPaymentDayMYOB.Text = "MYOB:"
        '
        'ugcpDayID
        '
        Me.ugcpDayID.ColumnKey = "DayID"
        Me.ugcpDayID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpDayID.Location = New System.Drawing.Point(157, 37)
        Me.ugcpDayID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpDayID.Name = "ugcpDayID"
        Me.ugcpDayID.Size = New System.Drawing.Size(160, 25)
        Me.ugcpDayID.TabIndex = 0
        Me.ugcpDayID.Text = "DayID"
        '
        'lblDayID
        '
        Appearance8.TextHAlignAsString = "Right"
        Me.lblDayID.Appearance = Appearance8
        Me.lblDayID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDayID.Location = New System.Drawing.Point(17, 37)
        Me.lblDayID.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDayID.Name = "lblDayID"
        Me.lblDayID.Size = New System.Drawing.Size(133, 25)
        Me.lblDayID.TabIndex = 4
        Me.lblDayID.Tag = "DayID"
        Me.lblDayID.Text = "DayID:"
        '
        'ugcpPaymentTypeID1
        '
        Me.ugcpPaymentTypeID1.ColumnKey = "PaymentTypeID"
        Me.ugcpPaymentTypeID1.Location = New System.Drawing.Point(177, 176)
        Me.ugcpPaymentTypeID1.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpPaymentTypeID1.Name = "ugcpPaymentTypeID1"
        Me.ugcpPaymentTypeID1.Size = New System.Drawing.Size(27, 25)
        Me.ugcpPaymentTypeID1.TabIndex = 3
        Me.ugcpPaymentTypeID1.Text = "PaymentTypeID"
        Me.ugcpPaymentTypeID1.Visible = False
        '
        'ugcplnkPaymentDayID
        '
        Me.ugcplnkPaymentDayID.ColumnKey = "lnkPaymentDayID"
        Me.ugcplnkPaymentDayID.Location = New System.Drawing.Point(281, 176)
        Me.ugcplnkPaymentDayID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcplnkPaymentDayID.Name = "ugcplnkPaymentDayID"
        Me.ugcplnkPaymentDayID.Size = New System.Drawing.Size(27, 25)
        Me.ugcplnkPaymentDayID.TabIndex = 1
        Me.ugcplnkPaymentDayID.Text = "lnkPaymentDayID"
        Me.ugcplnkPaymentDayID.Visible = False
        '
        'btnTemplateOk1
        '
        Me.btnTemplateOk1.Location = New System.Drawing.Point(351, 165)
        Me.btnTemplateOk1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTemplateOk1.Name = "btnTemplateOk1"
        Me.btnTemplateOk1.Size = New System.Drawing.Size(133, 49)
        Me.btnTemplateOk1.TabIndex = 7
        Me.btnTemplateOk1.Text = "&OK"
        '
        'btnTemplateCancel1
        '
        Me.btnTemplateCancel1.Location = New System.Drawing.Point(492, 165)
        Me.btnTemplateCancel1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTemplateCancel1.Name = "btnTemplateCancel1"
        Me.btnTemplateCancel1.Size = New System.Drawing.Size(133, 49)
        Me.btnTemplateCancel1.TabIndex = 8
        Me.btnTemplateCancel1.Text = "&Cancel"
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgEditPaymentType)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgPaymentType)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgEditDetails)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmbDay)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dg)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblStatus)
        Me.SplitContainer1.Size = New System.Drawing.Size(1365, 782)
        Me.SplitContainer1.SplitterDistance = 259
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 0
        '
        'dgPaymentType
        '
        Me.dgPaymentType.DataSource = Me.DstPaymentTypeBindingSource
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4})
        UltraGridBand1.RowEditTemplate = Me.dgEditPaymentType
        Me.dgPaymentType.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.dgPaymentType.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.FixedAddRowOnTop
        Me.dgPaymentType.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgPaymentType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgPaymentType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgPaymentType.Location = New System.Drawing.Point(0, 0)
        Me.dgPaymentType.Margin = New System.Windows.Forms.Padding(4)
        Me.dgPaymentType.Name = "dgPaymentType"
        Me.dgPaymentType.Size = New System.Drawing.Size(1361, 255)
        Me.dgPaymentType.TabIndex = 1
        Me.dgPaymentType.Tag = ""
        '
        'DstPaymentTypeBindingSource
        '
        Me.DstPaymentTypeBindingSource.DataSource = Me.DstPaymentType
        Me.DstPaymentTypeBindingSource.Position = 0
        '
        'DstPaymentType
        '
        Me.DstPaymentType.DataSetName = "dstPaymentType"
        Me.DstPaymentType.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'cmbDay
        '
        Appearance9.BackColor = System.Drawing.SystemColors.Window
        Appearance9.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbDay.DisplayLayout.Appearance = Appearance9
        Me.cmbDay.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbDay.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance10.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance10.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance10.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbDay.DisplayLayout.GroupByBox.Appearance = Appearance10
        Appearance11.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbDay.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance11
        Me.cmbDay.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance12.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance12.BackColor2 = System.Drawing.SystemColors.Control
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance12.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbDay.DisplayLayout.GroupByBox.PromptAppearance = Appearance12
        Me.cmbDay.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbDay.DisplayLayout.MaxRowScrollRegions = 1
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Appearance13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbDay.DisplayLayout.Override.ActiveCellAppearance = Appearance13
        Appearance14.BackColor = System.Drawing.SystemColors.Highlight
        Appearance14.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbDay.DisplayLayout.Override.ActiveRowAppearance = Appearance14
        Me.cmbDay.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbDay.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance15.BackColor = System.Drawing.SystemColors.Window
        Me.cmbDay.DisplayLayout.Override.CardAreaAppearance = Appearance15
        Appearance16.BorderColor = System.Drawing.Color.Silver
        Appearance16.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbDay.DisplayLayout.Override.CellAppearance = Appearance16
        Me.cmbDay.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Me.cmbDay.DisplayLayout.Override.CellPadding = 0
        Appearance17.BackColor = System.Drawing.SystemColors.Control
        Appearance17.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance17.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance17.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbDay.DisplayLayout.Override.GroupByRowAppearance = Appearance17
        Appearance18.TextHAlignAsString = "Left"
        Me.cmbDay.DisplayLayout.Override.HeaderAppearance = Appearance18
        Me.cmbDay.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbDay.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance19.BackColor = System.Drawing.SystemColors.Window
        Appearance19.BorderColor = System.Drawing.Color.Silver
        Me.cmbDay.DisplayLayout.Override.RowAppearance = Appearance19
        Me.cmbDay.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance20.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbDay.DisplayLayout.Override.TemplateAddRowAppearance = Appearance20
        Me.cmbDay.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbDay.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbDay.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbDay.Location = New System.Drawing.Point(552, -1)
        Me.cmbDay.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbDay.Name = "cmbDay"
        Me.cmbDay.Size = New System.Drawing.Size(152, 25)
        Me.cmbDay.TabIndex = 2
        Me.cmbDay.Text = "UltraCombo1"
        Me.cmbDay.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(0, 0)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(1361, 43)
        Me.lblStatus.TabIndex = 1
        '
        'dg
        '
        Me.dg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dg.DataSource = Me.DstlnkPaymentDayBindingSource
        UltraGridColumn5.Header.VisiblePosition = 0
        UltraGridColumn6.Header.VisiblePosition = 1
        UltraGridColumn7.Header.VisiblePosition = 2
        UltraGridColumn8.Header.VisiblePosition = 3
        UltraGridColumn9.Header.VisiblePosition = 4
        UltraGridColumn10.Header.VisiblePosition = 5
        UltraGridColumn11.Header.VisiblePosition = 6
        UltraGridColumn12.Header.VisiblePosition = 7
        UltraGridColumn13.Header.VisiblePosition = 8
        UltraGridColumn14.Header.VisiblePosition = 9
        UltraGridColumn15.Header.VisiblePosition = 10
        UltraGridColumn16.Header.VisiblePosition = 11
        UltraGridColumn17.Header.VisiblePosition = 12
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17})
        UltraGridBand2.RowEditTemplate = Me.dgEditDetails
        Me.dg.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.dg.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.dg.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.dg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dg.Location = New System.Drawing.Point(0, 51)
        Me.dg.Margin = New System.Windows.Forms.Padding(4)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(1363, 465)
        Me.dg.TabIndex = 2
        '
        'DstlnkPaymentDayBindingSource
        '
        Me.DstlnkPaymentDayBindingSource.DataSource = Me.DstlnkPaymentDay
        Me.DstlnkPaymentDayBindingSource.Position = 0
        '
        'DstlnkPaymentDay
        '
        Me.DstlnkPaymentDay.DataSetName = "dstlnkPaymentDay"
        Me.DstlnkPaymentDay.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'frmPaymentType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1365, 782)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmPaymentType"
        Me.Text = "frmConfigurationMenu"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgEditPaymentType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dgEditPaymentType.ResumeLayout(False)
        CType(Me.dgEditDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dgEditDetails.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgPaymentType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DstPaymentTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DstPaymentType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DstlnkPaymentDayBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DstlnkPaymentDay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dg As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents dgPaymentType As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents lblStatus As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents DstPaymentTypeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DstPaymentType As TorsaNo.dstPaymentType
    Friend WithEvents dgEditPaymentType As Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate
    Friend WithEvents ugcpPaymentTypeSatExceptionIsActive As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpPaymentTypeRDOIsActive As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpPaymentTypeDescription As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblPaymentTypeDescription As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpPaymentTypeID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents btnTemplateOk As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnTemplateCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents DstlnkPaymentDayBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DstlnkPaymentDay As TorsaNo.dstlnkPaymentDay
    Friend WithEvents cmbDay As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents dgEditDetails As Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate
    Friend WithEvents ugcplnkPaymentDayModifiedDate As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcplnkPaymentDayCreateDate As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcplnkPaymentDayIsActive As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcplnkPaymentDayBreakDefault As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lbllnkPaymentDayBreakDefault As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcplnkPaymentDayTwoHalf As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lbllnkPaymentDayTwoHalf As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcplnkPaymentDayTwo As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lbllnkPaymentDayTwo As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcplnkPaymentDayOneHalf As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lbllnkPaymentDayOneHalf As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcplnkPaymentDayNormal As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lbllnkPaymentDayNormal As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcplnkPaymentDayOthers As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcplnkPaymentDayMYOB As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lbllnkPaymentDayMYOB As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpDayID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblDayID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpPaymentTypeID1 As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcplnkPaymentDayID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents btnTemplateOk1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnTemplateCancel1 As Infragistics.Win.Misc.UltraButton
End Class
