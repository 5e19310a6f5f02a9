' Declares the controls and fields of a company add/edit form, plus its Dispose override. The form
' has a tab control with details, contacts and address pages, a contact grid with a row edit
' template, and combos and buttons. The private fields at the end hold the company's Guid keys,
' its created date, picture bytes and the last loaded contact, and are shared by all code in the
' class.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCompanyAddEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form still releases its handle and child controls even
        ' if disposing the component container throws.
        Try
            ' In the standard Dispose pattern, disposing is False when called from a finalizer,
            ' where managed objects must not be touched. The container can also be Nothing when no
            ' designer component needed one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same flag is passed on so the base class follows the same managed/unmanaged
            ' split.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents on each control field lets handler methods attach with Handles clauses.
    ''' Reassigning a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents dgContact As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DsxContactBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsxContact As TorsaNo.dsxContact
    ''' <summary>
    ''' The row edit template edits one grid row in a form-like layout. Each UltraGridCellProxy
    ''' below shows the editor for one cell of the row being edited, and most are paired with an
    ''' UltraLabel caption.
    ''' </summary>
    Friend WithEvents dgEditContact As Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate
    Friend WithEvents ugcpContactIsActive As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblContactIsActive As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' ugcpAddressID1, ugcpCompanyID1 and ugcpContactID have no matching label, unlike the other
    ''' proxies.
    ''' </summary>
    Friend WithEvents ugcpAddressID1 As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpContactPicture As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblContactPicture As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpContactNote As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblContactNote As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpContactEmail As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblContactEmail As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpContactFax As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblContactFax As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpContactMobile As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblContactMobile As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpContactPhone As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblContactPhone As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpContactLastName As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblContactLastName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpContactInitials As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblContactInitials As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpContactFirstName As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblContactFirstName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpSalutationID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblSalutationID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpContactCode As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblContactCode As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpPositionID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblPositionID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpDepartmentID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblDepartmentID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpCompanyID1 As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpContactID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    ''' <summary>
    ''' These two buttons sit beside the proxies, declared next to the template.
    ''' </summary>
    Friend WithEvents btnTemplateOk1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnTemplateCancel1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents pbIcon As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents btnBrowse As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' Each of the three UltraCombo fields is declared next to a same-named UltraButton:
    ''' salutation, department and position.
    ''' </summary>
    Friend WithEvents cmbSalutation As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cmbDepartment As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cmbPosition As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents btnPosition As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSalutation As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnDepartment As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnAdditionalInfo As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' The UltraTabSharedControlsPage holds controls shown on every tab. The three
    ''' UltraTabPageControl fields each hold the controls of one tab.
    ''' </summary>
    Friend WithEvents cntTab As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents tabDetails As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabContacts As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabAddress As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents chkContactActive As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents SearchF3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Variable area"
    ''' <summary>
    ''' A Guid field starts as Guid.Empty until assigned, so code reading it before assignment sees
    ''' the empty key.
    ''' </summary>
    Private m_guidCompanyID As Guid
    Private m_guidCompanyTypeID As Guid
    ''' <summary>
    ''' An unassigned DateTime field holds DateTime.MinValue.
    ''' </summary>
    Private m_dtCompanyCreatedDate As DateTime
    ''' <summary>
    ''' The array is Nothing until assigned, so readers must handle a missing picture.
    ''' </summary>
    Private m_Picture() As Byte
    ''' <summary>
    ''' Contact whose stored picture was last loaded into the contact template; Guid.Empty when none is.
    ''' </summary>
    Private m_guidLoadedContactID As Guid

#End Region

End Class
