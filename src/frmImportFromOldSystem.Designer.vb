<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportFromOldSystem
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
        Me.btnImportContacts = New Infragistics.Win.Misc.UltraButton()
        Me.SuspendLayout()
        '
        'btnImportContacts
        '
        Me.btnImportContacts.Location = New System.Drawing.Point(12, 12)
        Me.btnImportContacts.Name = "btnImportContacts"
        Me.btnImportContacts.Size = New System.Drawing.Size(164, 44)
        Me.btnImportContacts.TabIndex = 0
        Me.btnImportContacts.Text = "Import Contact"
        '
        'frmImportFromOldSystem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 262)
        Me.Controls.Add(Me.btnImportContacts)
        Me.Name = "frmImportFromOldSystem"
        Me.Text = "frmImportFromOldSystem"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnImportContacts As Infragistics.Win.Misc.UltraButton
End Class
