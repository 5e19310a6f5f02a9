<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimeSheetEdit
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
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("tTransactions", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TransactionID")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TransactionDateTime")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TransactionTypeID")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TransactionIsActive")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TransactionCreatedDate")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TransactionComment")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TransactionIsImported")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContactID")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AbsentTypeID")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TransactionsIsSent")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTimeSheetEdit))
        Me.dgEdit = New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate()
        Me.dtDate = New System.Windows.Forms.DateTimePicker()
        Me.lblDate = New Infragistics.Win.Misc.UltraLabel()
        Me.dtTime = New System.Windows.Forms.DateTimePicker()
        Me.ugcpTransactionsIsSent = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpAbsentTypeID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpContactID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpTransactionIsImported = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpTransactionComment = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpTransactionCreatedDate = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpTransactionIsActive = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.ugcpTransactionTypeID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblTransactionTypeID = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpTransactionDateTime = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.lblTransactionDateTime = New Infragistics.Win.Misc.UltraLabel()
        Me.ugcpTransactionID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy()
        Me.btnTemplateOk = New Infragistics.Win.Misc.UltraButton()
        Me.btnTemplateCancel = New Infragistics.Win.Misc.UltraButton()
        Me.btnOk = New Infragistics.Win.Misc.UltraButton()
        Me.dg = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DstTransactionsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DstTransactions = New TorsaNo.dstTransactions()
        Me.lblName = New Infragistics.Win.Misc.UltraLabel()
        Me.cmbTransactionType = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbContact = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.lblContactSelect = New Infragistics.Win.Misc.UltraLabel()
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton()
        CType(Me.dgEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dgEdit.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DstTransactionsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DstTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTransactionType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbContact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgEdit
        '
        Me.dgEdit.AutoScroll = True
        Me.dgEdit.BandHierarchyLevel = 0
        Me.dgEdit.BandKey = "tTransactions"
        Me.dgEdit.ColumnData.AddRange(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData() {New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("TransactionID", GetType(System.Guid), "tTransactions", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("TransactionDateTime", GetType(System.DateTime), "tTransactions", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("TransactionTypeID", GetType(System.Guid), "tTransactions", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("TransactionIsActive", GetType(Boolean), "tTransactions", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("TransactionCreatedDate", GetType(System.DateTime), "tTransactions", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("TransactionComment", GetType(String), "tTransactions", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("TransactionIsImported", GetType(Boolean), "tTransactions", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ContactID", GetType(System.Guid), "tTransactions", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("AbsentTypeID", GetType(System.Guid), "tTransactions", 0), New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("TransactionsIsSent", GetType(Boolean), "tTransactions", 0)})
        Me.dgEdit.Controls.Add(Me.dtDate)
        Me.dgEdit.Controls.Add(Me.lblDate)
        Me.dgEdit.Controls.Add(Me.dtTime)
        Me.dgEdit.Controls.Add(Me.ugcpTransactionsIsSent)
        Me.dgEdit.Controls.Add(Me.ugcpAbsentTypeID)
        Me.dgEdit.Controls.Add(Me.ugcpContactID)
        Me.dgEdit.Controls.Add(Me.ugcpTransactionIsImported)
        Me.dgEdit.Controls.Add(Me.ugcpTransactionComment)
        Me.dgEdit.Controls.Add(Me.ugcpTransactionCreatedDate)
        Me.dgEdit.Controls.Add(Me.ugcpTransactionIsActive)
        Me.dgEdit.Controls.Add(Me.ugcpTransactionTypeID)
        Me.dgEdit.Controls.Add(Me.lblTransactionTypeID)
        Me.dgEdit.Controls.Add(Me.ugcpTransactionDateTime)
        Me.dgEdit.Controls.Add(Me.lblTransactionDateTime)
        Me.dgEdit.Controls.Add(Me.ugcpTransactionID)
        Me.dgEdit.Controls.Add(Me.btnTemplateOk)
        Me.dgEdit.Controls.Add(Me.btnTemplateCancel)
        Me.dgEdit.DialogSettings.AcceptButton = Me.btnTemplateOk
        Me.dgEdit.DialogSettings.CancelButton = Me.btnTemplateCancel
        Me.dgEdit.Location = New System.Drawing.Point(77, 168)
        Me.dgEdit.Margin = New System.Windows.Forms.Padding(4)
        Me.dgEdit.Name = "dgEdit"
        Me.dgEdit.Size = New System.Drawing.Size(404, 218)
        Me.dgEdit.TabIndex = 13
        Me.dgEdit.Visible = False
        '
        'dtDate
        '
        Me.dtDate.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.dtDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtDate.Location = New System.Drawing.Point(199, 28)
        Me.dtDate.Margin = New System.Windows.Forms.Padding(4)
        Me.dtDate.Name = "dtDate"
        Me.dtDate.Size = New System.Drawing.Size(159, 22)
        Me.dtDate.TabIndex = 0
        '
        'lblDate
        '
        Appearance1.TextHAlignAsString = "Right"
        Me.lblDate.Appearance = Appearance1
        Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(31, 28)
        Me.lblDate.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(160, 25)
        Me.lblDate.TabIndex = 21
        Me.lblDate.Tag = "TransactionDateTime"
        Me.lblDate.Text = "Date:"
        '
        'dtTime
        '
        Me.dtTime.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.dtTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.dtTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtTime.Location = New System.Drawing.Point(199, 60)
        Me.dtTime.Margin = New System.Windows.Forms.Padding(4)
        Me.dtTime.Name = "dtTime"
        Me.dtTime.ShowUpDown = True
        Me.dtTime.Size = New System.Drawing.Size(159, 22)
        Me.dtTime.TabIndex = 1
        '
        'ugcpTransactionsIsSent
        '
        Me.ugcpTransactionsIsSent.ColumnKey = "TransactionsIsSent"
        Me.ugcpTransactionsIsSent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpTransactionsIsSent.Location = New System.Drawing.Point(153, 124)
        Me.ugcpTransactionsIsSent.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpTransactionsIsSent.Name = "ugcpTransactionsIsSent"
        Me.ugcpTransactionsIsSent.Size = New System.Drawing.Size(27, 25)
        Me.ugcpTransactionsIsSent.TabIndex = 3
        Me.ugcpTransactionsIsSent.Text = "TransactionsIsSent"
        Me.ugcpTransactionsIsSent.Visible = False
        '
        'ugcpAbsentTypeID
        '
        Me.ugcpAbsentTypeID.ColumnKey = "AbsentTypeID"
        Me.ugcpAbsentTypeID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpAbsentTypeID.Location = New System.Drawing.Point(119, 156)
        Me.ugcpAbsentTypeID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpAbsentTypeID.Name = "ugcpAbsentTypeID"
        Me.ugcpAbsentTypeID.Size = New System.Drawing.Size(27, 25)
        Me.ugcpAbsentTypeID.TabIndex = 17
        Me.ugcpAbsentTypeID.Text = "AbsentTypeID"
        Me.ugcpAbsentTypeID.Visible = False
        '
        'ugcpContactID
        '
        Me.ugcpContactID.ColumnKey = "ContactID"
        Me.ugcpContactID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpContactID.Location = New System.Drawing.Point(119, 124)
        Me.ugcpContactID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpContactID.Name = "ugcpContactID"
        Me.ugcpContactID.Size = New System.Drawing.Size(27, 25)
        Me.ugcpContactID.TabIndex = 15
        Me.ugcpContactID.Text = "ContactID"
        Me.ugcpContactID.Visible = False
        '
        'ugcpTransactionIsImported
        '
        Me.ugcpTransactionIsImported.ColumnKey = "TransactionIsImported"
        Me.ugcpTransactionIsImported.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpTransactionIsImported.Location = New System.Drawing.Point(84, 61)
        Me.ugcpTransactionIsImported.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpTransactionIsImported.Name = "ugcpTransactionIsImported"
        Me.ugcpTransactionIsImported.Size = New System.Drawing.Size(27, 25)
        Me.ugcpTransactionIsImported.TabIndex = 13
        Me.ugcpTransactionIsImported.Text = "TransactionIsImported"
        Me.ugcpTransactionIsImported.Visible = False
        '
        'ugcpTransactionComment
        '
        Me.ugcpTransactionComment.ColumnKey = "TransactionComment"
        Me.ugcpTransactionComment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpTransactionComment.Location = New System.Drawing.Point(84, 28)
        Me.ugcpTransactionComment.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpTransactionComment.Name = "ugcpTransactionComment"
        Me.ugcpTransactionComment.Size = New System.Drawing.Size(27, 25)
        Me.ugcpTransactionComment.TabIndex = 11
        Me.ugcpTransactionComment.Text = "TransactionComment"
        Me.ugcpTransactionComment.Visible = False
        '
        'ugcpTransactionCreatedDate
        '
        Me.ugcpTransactionCreatedDate.ColumnKey = "TransactionCreatedDate"
        Me.ugcpTransactionCreatedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpTransactionCreatedDate.Location = New System.Drawing.Point(119, 61)
        Me.ugcpTransactionCreatedDate.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpTransactionCreatedDate.Name = "ugcpTransactionCreatedDate"
        Me.ugcpTransactionCreatedDate.Size = New System.Drawing.Size(27, 25)
        Me.ugcpTransactionCreatedDate.TabIndex = 9
        Me.ugcpTransactionCreatedDate.Text = "TransactionCreatedDate"
        Me.ugcpTransactionCreatedDate.Visible = False
        '
        'ugcpTransactionIsActive
        '
        Me.ugcpTransactionIsActive.ColumnKey = "TransactionIsActive"
        Me.ugcpTransactionIsActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpTransactionIsActive.Location = New System.Drawing.Point(119, 28)
        Me.ugcpTransactionIsActive.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpTransactionIsActive.Name = "ugcpTransactionIsActive"
        Me.ugcpTransactionIsActive.Size = New System.Drawing.Size(27, 25)
        Me.ugcpTransactionIsActive.TabIndex = 7
        Me.ugcpTransactionIsActive.Text = "TransactionIsActive"
        Me.ugcpTransactionIsActive.Visible = False
        '
        'ugcpTransactionTypeID
        '
        Me.ugcpTransactionTypeID.ColumnKey = "TransactionTypeID"
        Me.ugcpTransactionTypeID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpTransactionTypeID.Location = New System.Drawing.Point(199, 92)
        Me.ugcpTransactionTypeID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpTransactionTypeID.Name = "ugcpTransactionTypeID"
        Me.ugcpTransactionTypeID.Size = New System.Drawing.Size(160, 25)
        Me.ugcpTransactionTypeID.TabIndex = 2
        Me.ugcpTransactionTypeID.Text = "TransactionTypeID"
        '
        'lblTransactionTypeID
        '
        Appearance2.TextHAlignAsString = "Right"
        Me.lblTransactionTypeID.Appearance = Appearance2
        Me.lblTransactionTypeID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransactionTypeID.Location = New System.Drawing.Point(32, 92)
        Me.lblTransactionTypeID.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTransactionTypeID.Name = "lblTransactionTypeID"
        Me.lblTransactionTypeID.Size = New System.Drawing.Size(160, 25)
        Me.lblTransactionTypeID.TabIndex = 4
        Me.lblTransactionTypeID.Tag = "TransactionTypeID"
        Me.lblTransactionTypeID.Text = "Transaction Type:"
        '
        'ugcpTransactionDateTime
        '
        Me.ugcpTransactionDateTime.ColumnKey = "TransactionDateTime"
        Me.ugcpTransactionDateTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpTransactionDateTime.Location = New System.Drawing.Point(153, 123)
        Me.ugcpTransactionDateTime.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpTransactionDateTime.Name = "ugcpTransactionDateTime"
        Me.ugcpTransactionDateTime.Size = New System.Drawing.Size(61, 25)
        Me.ugcpTransactionDateTime.TabIndex = 0
        Me.ugcpTransactionDateTime.Text = "TransactionDateTime"
        Me.ugcpTransactionDateTime.Visible = False
        '
        'lblTransactionDateTime
        '
        Appearance3.TextHAlignAsString = "Right"
        Me.lblTransactionDateTime.Appearance = Appearance3
        Me.lblTransactionDateTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransactionDateTime.Location = New System.Drawing.Point(32, 60)
        Me.lblTransactionDateTime.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTransactionDateTime.Name = "lblTransactionDateTime"
        Me.lblTransactionDateTime.Size = New System.Drawing.Size(160, 25)
        Me.lblTransactionDateTime.TabIndex = 2
        Me.lblTransactionDateTime.Tag = "TransactionDateTime"
        Me.lblTransactionDateTime.Text = "Time:"
        '
        'ugcpTransactionID
        '
        Me.ugcpTransactionID.ColumnKey = "TransactionID"
        Me.ugcpTransactionID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugcpTransactionID.Location = New System.Drawing.Point(153, 155)
        Me.ugcpTransactionID.Margin = New System.Windows.Forms.Padding(4)
        Me.ugcpTransactionID.Name = "ugcpTransactionID"
        Me.ugcpTransactionID.Size = New System.Drawing.Size(27, 25)
        Me.ugcpTransactionID.TabIndex = 2
        Me.ugcpTransactionID.Text = "TransactionID"
        Me.ugcpTransactionID.Visible = False
        '
        'btnTemplateOk
        '
        Me.btnTemplateOk.Location = New System.Drawing.Point(84, 132)
        Me.btnTemplateOk.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTemplateOk.Name = "btnTemplateOk"
        Me.btnTemplateOk.Size = New System.Drawing.Size(133, 49)
        Me.btnTemplateOk.TabIndex = 20
        Me.btnTemplateOk.Text = "&OK"
        '
        'btnTemplateCancel
        '
        Me.btnTemplateCancel.Location = New System.Drawing.Point(225, 132)
        Me.btnTemplateCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTemplateCancel.Name = "btnTemplateCancel"
        Me.btnTemplateCancel.Size = New System.Drawing.Size(133, 49)
        Me.btnTemplateCancel.TabIndex = 4
        Me.btnTemplateCancel.Text = "&Cancel"
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(422, 577)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(133, 49)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "&OK"
        '
        'dg
        '
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.DataSource = Me.DstTransactionsBindingSource
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn7.Header.VisiblePosition = 6
        UltraGridColumn8.Header.VisiblePosition = 7
        UltraGridColumn9.Header.VisiblePosition = 8
        UltraGridColumn10.Header.VisiblePosition = 9
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10})
        UltraGridBand1.RowEditTemplate = Me.dgEdit
        Me.dg.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.dg.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.FixedAddRowOnTop
        Me.dg.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.dg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dg.Location = New System.Drawing.Point(11, 58)
        Me.dg.Margin = New System.Windows.Forms.Padding(4)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(685, 512)
        Me.dg.TabIndex = 10
        '
        'DstTransactionsBindingSource
        '
        Me.DstTransactionsBindingSource.DataSource = Me.DstTransactions
        Me.DstTransactionsBindingSource.Position = 0
        '
        'DstTransactions
        '
        Me.DstTransactions.DataSetName = "dstTransactions"
        Me.DstTransactions.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'lblName
        '
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(0, 0)
        Me.lblName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(704, 50)
        Me.lblName.TabIndex = 11
        '
        'cmbTransactionType
        '
        Me.cmbTransactionType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Appearance4.BackColor = System.Drawing.SystemColors.Window
        Appearance4.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbTransactionType.DisplayLayout.Appearance = Appearance4
        Me.cmbTransactionType.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbTransactionType.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbTransactionType.DisplayLayout.GroupByBox.Appearance = Appearance5
        Appearance6.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbTransactionType.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance6
        Me.cmbTransactionType.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance7.BackColor2 = System.Drawing.SystemColors.Control
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance7.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbTransactionType.DisplayLayout.GroupByBox.PromptAppearance = Appearance7
        Me.cmbTransactionType.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbTransactionType.DisplayLayout.MaxRowScrollRegions = 1
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Appearance8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbTransactionType.DisplayLayout.Override.ActiveCellAppearance = Appearance8
        Appearance9.BackColor = System.Drawing.SystemColors.Highlight
        Appearance9.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbTransactionType.DisplayLayout.Override.ActiveRowAppearance = Appearance9
        Me.cmbTransactionType.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbTransactionType.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance10.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTransactionType.DisplayLayout.Override.CardAreaAppearance = Appearance10
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbTransactionType.DisplayLayout.Override.CellAppearance = Appearance11
        Me.cmbTransactionType.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbTransactionType.DisplayLayout.Override.CellPadding = 0
        Appearance12.BackColor = System.Drawing.SystemColors.Control
        Appearance12.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance12.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance12.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbTransactionType.DisplayLayout.Override.GroupByRowAppearance = Appearance12
        Appearance13.TextHAlignAsString = "Left"
        Me.cmbTransactionType.DisplayLayout.Override.HeaderAppearance = Appearance13
        Me.cmbTransactionType.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbTransactionType.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance16.BackColor = System.Drawing.SystemColors.Window
        Appearance16.BorderColor = System.Drawing.Color.Silver
        Me.cmbTransactionType.DisplayLayout.Override.RowAppearance = Appearance16
        Me.cmbTransactionType.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance17.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbTransactionType.DisplayLayout.Override.TemplateAddRowAppearance = Appearance17
        Me.cmbTransactionType.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbTransactionType.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbTransactionType.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbTransactionType.Location = New System.Drawing.Point(16, 577)
        Me.cmbTransactionType.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTransactionType.Name = "cmbTransactionType"
        Me.cmbTransactionType.Size = New System.Drawing.Size(152, 25)
        Me.cmbTransactionType.TabIndex = 12
        Me.cmbTransactionType.Text = "UltraCombo1"
        Me.cmbTransactionType.Visible = False
        '
        'cmbContact
        '
        Appearance18.BackColor = System.Drawing.SystemColors.Window
        Appearance18.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbContact.DisplayLayout.Appearance = Appearance18
        Me.cmbContact.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbContact.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance19.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance19.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance19.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbContact.DisplayLayout.GroupByBox.Appearance = Appearance19
        Appearance20.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbContact.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance20
        Me.cmbContact.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance21.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance21.BackColor2 = System.Drawing.SystemColors.Control
        Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance21.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbContact.DisplayLayout.GroupByBox.PromptAppearance = Appearance21
        Me.cmbContact.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbContact.DisplayLayout.MaxRowScrollRegions = 1
        Appearance14.BackColor = System.Drawing.SystemColors.Window
        Appearance14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbContact.DisplayLayout.Override.ActiveCellAppearance = Appearance14
        Appearance15.BackColor = System.Drawing.SystemColors.Highlight
        Appearance15.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbContact.DisplayLayout.Override.ActiveRowAppearance = Appearance15
        Me.cmbContact.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbContact.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance22.BackColor = System.Drawing.SystemColors.Window
        Me.cmbContact.DisplayLayout.Override.CardAreaAppearance = Appearance22
        Appearance23.BorderColor = System.Drawing.Color.Silver
        Appearance23.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbContact.DisplayLayout.Override.CellAppearance = Appearance23
        Me.cmbContact.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbContact.DisplayLayout.Override.CellPadding = 0
        Appearance24.BackColor = System.Drawing.SystemColors.Control
        Appearance24.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance24.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance24.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbContact.DisplayLayout.Override.GroupByRowAppearance = Appearance24
        Appearance25.TextHAlignAsString = "Left"
        Me.cmbContact.DisplayLayout.Override.HeaderAppearance = Appearance25
        Me.cmbContact.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbContact.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance26.BackColor = System.Drawing.SystemColors.Window
        Appearance26.BorderColor = System.Drawing.Color.Silver
        Me.cmbContact.DisplayLayout.Override.RowAppearance = Appearance26
        Me.cmbContact.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance27.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbContact.DisplayLayout.Override.TemplateAddRowAppearance = Appearance27
        Me.cmbContact.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbContact.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbContact.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbContact.Location = New System.Drawing.Point(179, 10)
        Me.cmbContact.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbContact.Name = "cmbContact"
        Me.cmbContact.Size = New System.Drawing.Size(152, 25)
        Me.cmbContact.TabIndex = 14
        '
        'lblContactSelect
        '
        Appearance28.TextHAlignAsString = "Right"
        Me.lblContactSelect.Appearance = Appearance28
        Me.lblContactSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactSelect.Location = New System.Drawing.Point(11, 10)
        Me.lblContactSelect.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactSelect.Name = "lblContactSelect"
        Me.lblContactSelect.Size = New System.Drawing.Size(160, 25)
        Me.lblContactSelect.TabIndex = 22
        Me.lblContactSelect.Tag = ""
        Me.lblContactSelect.Text = "Contact:"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(563, 577)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(133, 49)
        Me.btnCancel.TabIndex = 23
        Me.btnCancel.Text = "&Cancel"
        '
        'frmTimeSheetEdit
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(704, 636)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblContactSelect)
        Me.Controls.Add(Me.cmbContact)
        Me.Controls.Add(Me.dgEdit)
        Me.Controls.Add(Me.cmbTransactionType)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.btnOk)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmTimeSheetEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Time Sheet Edit"
        Me.TopMost = True
        CType(Me.dgEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dgEdit.ResumeLayout(False)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DstTransactionsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DstTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTransactionType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbContact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOk As Infragistics.Win.Misc.UltraButton
    Friend WithEvents dg As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents lblName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmbTransactionType As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents DstTransactionsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DstTransactions As TorsaNo.dstTransactions
    Friend WithEvents dgEdit As Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate
    Friend WithEvents ugcpTransactionsIsSent As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpAbsentTypeID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpContactID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpTransactionIsImported As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpTransactionComment As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpTransactionCreatedDate As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpTransactionIsActive As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpTransactionTypeID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblTransactionTypeID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpTransactionDateTime As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblTransactionDateTime As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpTransactionID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents btnTemplateOk As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnTemplateCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents dtTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDate As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbContact As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents lblContactSelect As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
End Class
