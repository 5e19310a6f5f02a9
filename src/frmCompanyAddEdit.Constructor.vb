' Builds the form's controls, then stores the given company and company-type IDs.
Partial Public Class frmCompanyAddEdit
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal guidCompanyID As Guid, ByVal guidCompanyTypeID As Guid)
        InitializeComponent()
        m_guidCompanyID = guidCompanyID
        m_guidCompanyTypeID = guidCompanyTypeID
    End Sub

End Class
