<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactAdditionalInfo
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
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton
        Me.btnOK = New Infragistics.Win.Misc.UltraButton
        Me.lblSalutationID = New Infragistics.Win.Misc.UltraLabel
        Me.txtEmployeeNumber = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.txtEmployeeCode = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.cmbPaymentType = New Infragistics.Win.UltraWinGrid.UltraCombo
        CType(Me.txtEmployeeNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmployeeCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPaymentType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(345, 135)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(133, 49)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(204, 135)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(133, 49)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "&OK"
        '
        'lblSalutationID
        '
        Appearance6.TextHAlignAsString = "Right"
        Me.lblSalutationID.Appearance = Appearance6
        Me.lblSalutationID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblSalutationID.Location = New System.Drawing.Point(77, 23)
        Me.lblSalutationID.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lblSalutationID.Name = "lblSalutationID"
        Me.lblSalutationID.Size = New System.Drawing.Size(133, 25)
        Me.lblSalutationID.TabIndex = 5
        Me.lblSalutationID.Tag = "SalutationID"
        Me.lblSalutationID.Text = "Payment Type:"
        '
        'txtEmployeeNumber
        '
        Me.txtEmployeeNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeNumber.Location = New System.Drawing.Point(218, 86)
        Me.txtEmployeeNumber.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtEmployeeNumber.Name = "txtEmployeeNumber"
        Me.txtEmployeeNumber.Size = New System.Drawing.Size(260, 24)
        Me.txtEmployeeNumber.TabIndex = 2
        '
        'UltraLabel1
        '
        Appearance14.TextHAlignAsString = "Right"
        Me.UltraLabel1.Appearance = Appearance14
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.UltraLabel1.Location = New System.Drawing.Point(49, 59)
        Me.UltraLabel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(161, 25)
        Me.UltraLabel1.TabIndex = 6
        Me.UltraLabel1.Tag = "SalutationID"
        Me.UltraLabel1.Text = "Employee Code:"
        '
        'UltraLabel2
        '
        Appearance15.TextHAlignAsString = "Right"
        Me.UltraLabel2.Appearance = Appearance15
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.UltraLabel2.Location = New System.Drawing.Point(48, 91)
        Me.UltraLabel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(163, 25)
        Me.UltraLabel2.TabIndex = 7
        Me.UltraLabel2.Tag = "SalutationID"
        Me.UltraLabel2.Text = "Employee Number:"
        '
        'txtEmployeeCode
        '
        Me.txtEmployeeCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeCode.Location = New System.Drawing.Point(218, 54)
        Me.txtEmployeeCode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtEmployeeCode.Name = "txtEmployeeCode"
        Me.txtEmployeeCode.Size = New System.Drawing.Size(260, 24)
        Me.txtEmployeeCode.TabIndex = 1
        '
        'cmbPaymentType
        '
        Appearance10.BackColor = System.Drawing.SystemColors.Window
        Appearance10.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbPaymentType.DisplayLayout.Appearance = Appearance10
        Me.cmbPaymentType.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbPaymentType.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance7.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance7.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance7.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbPaymentType.DisplayLayout.GroupByBox.Appearance = Appearance7
        Appearance19.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbPaymentType.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance19
        Me.cmbPaymentType.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance18.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance18.BackColor2 = System.Drawing.SystemColors.Control
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance18.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbPaymentType.DisplayLayout.GroupByBox.PromptAppearance = Appearance18
        Me.cmbPaymentType.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbPaymentType.DisplayLayout.MaxRowScrollRegions = 1
        Appearance22.BackColor = System.Drawing.SystemColors.Window
        Appearance22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbPaymentType.DisplayLayout.Override.ActiveCellAppearance = Appearance22
        Appearance9.BackColor = System.Drawing.SystemColors.Highlight
        Appearance9.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbPaymentType.DisplayLayout.Override.ActiveRowAppearance = Appearance9
        Me.cmbPaymentType.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbPaymentType.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPaymentType.DisplayLayout.Override.CardAreaAppearance = Appearance1
        Appearance2.BorderColor = System.Drawing.Color.Silver
        Appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbPaymentType.DisplayLayout.Override.CellAppearance = Appearance2
        Me.cmbPaymentType.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbPaymentType.DisplayLayout.Override.CellPadding = 0
        Appearance8.BackColor = System.Drawing.SystemColors.Control
        Appearance8.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance8.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance8.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbPaymentType.DisplayLayout.Override.GroupByRowAppearance = Appearance8
        Appearance3.TextHAlignAsString = "Left"
        Me.cmbPaymentType.DisplayLayout.Override.HeaderAppearance = Appearance3
        Me.cmbPaymentType.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbPaymentType.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance4.BackColor = System.Drawing.SystemColors.Window
        Appearance4.BorderColor = System.Drawing.Color.Silver
        Me.cmbPaymentType.DisplayLayout.Override.RowAppearance = Appearance4
        Me.cmbPaymentType.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbPaymentType.DisplayLayout.Override.TemplateAddRowAppearance = Appearance5
        Me.cmbPaymentType.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbPaymentType.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbPaymentType.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbPaymentType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPaymentType.Location = New System.Drawing.Point(218, 21)
        Me.cmbPaymentType.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbPaymentType.Name = "cmbPaymentType"
        Me.cmbPaymentType.Size = New System.Drawing.Size(260, 25)
        Me.cmbPaymentType.TabIndex = 0
        '
        'frmContactAdditionalInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(552, 217)
        Me.Controls.Add(Me.cmbPaymentType)
        Me.Controls.Add(Me.txtEmployeeCode)
        Me.Controls.Add(Me.UltraLabel2)
        Me.Controls.Add(Me.UltraLabel1)
        Me.Controls.Add(Me.txtEmployeeNumber)
        Me.Controls.Add(Me.lblSalutationID)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmContactAdditionalInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contact Additional Info"
        Me.TopMost = True
        CType(Me.txtEmployeeNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmployeeCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPaymentType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblSalutationID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtEmployeeNumber As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtEmployeeCode As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cmbPaymentType As Infragistics.Win.UltraWinGrid.UltraCombo
End Class
