<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLeaveReasonSelect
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnAnnualLeave = New System.Windows.Forms.Button()
        Me.btnSickLeave = New System.Windows.Forms.Button()
        Me.btnOthers = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnAnnualLeave
        '
        Me.btnAnnualLeave.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold)
        Me.btnAnnualLeave.Location = New System.Drawing.Point(12, 12)
        Me.btnAnnualLeave.Name = "btnAnnualLeave"
        Me.btnAnnualLeave.Size = New System.Drawing.Size(306, 80)
        Me.btnAnnualLeave.TabIndex = 0
        Me.btnAnnualLeave.Text = "Annual Leave"
        Me.btnAnnualLeave.UseVisualStyleBackColor = True
        '
        'btnSickLeave
        '
        Me.btnSickLeave.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold)
        Me.btnSickLeave.Location = New System.Drawing.Point(12, 98)
        Me.btnSickLeave.Name = "btnSickLeave"
        Me.btnSickLeave.Size = New System.Drawing.Size(306, 80)
        Me.btnSickLeave.TabIndex = 1
        Me.btnSickLeave.Text = "Sick Leave"
        Me.btnSickLeave.UseVisualStyleBackColor = True
        '
        'btnOthers
        '
        Me.btnOthers.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold)
        Me.btnOthers.Location = New System.Drawing.Point(12, 184)
        Me.btnOthers.Name = "btnOthers"
        Me.btnOthers.Size = New System.Drawing.Size(306, 80)
        Me.btnOthers.TabIndex = 2
        Me.btnOthers.Text = "Others"
        Me.btnOthers.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold)
        Me.btnCancel.Location = New System.Drawing.Point(12, 270)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(306, 80)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmLeaveReasonSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 378)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnAnnualLeave)
        Me.Controls.Add(Me.btnSickLeave)
        Me.Controls.Add(Me.btnOthers)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLeaveReasonSelect"
        Me.ShowIcon = False
        Me.Text = "Leave Reason"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAnnualLeave As System.Windows.Forms.Button
    Friend WithEvents btnSickLeave As System.Windows.Forms.Button
    Friend WithEvents btnOthers As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
