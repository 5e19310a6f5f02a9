''' <summary>
''' Edits one contact's payment type, employee code and employee number. On load it binds the
''' payment type list first and then fills the fields from the contact's existing add-on record, if
''' there is one. OK saves through an insert or an update, chosen by whether that record exists, and
''' then closes the form.
''' </summary>
Public Class frmContactAdditionalInfo

    ''' <summary>
    ''' Contact whose add-on record is read and saved; set once in the constructor.
    ''' </summary>
    Private m_guidContactID As Guid

    Public Sub New(ByVal guidContactID As Guid)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        m_guidContactID = guidContactID
    End Sub

    Private Sub PopulatePaymentType()
        Dim dstData As DataSet

        dstData = clstPaymentType.GetDataSet

        cmbPaymentType.DataSource = dstData
        ' Binding by PaymentTypeID means cmbPaymentType.Value holds the ID that gets saved, not
        ' the description.
        cmbPaymentType.ValueMember = "PaymentTypeID"
        cmbPaymentType.DisplayMember = "PaymentTypeDescription"
        cmbPaymentType.DataBind()
    End Sub

    Private Sub cmbPaymentType_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbPaymentType.InitializeLayout
        ' Only the description column stays visible, and it is read-only.
        cmbPaymentType.DisplayLayout.Bands(0).Columns("PaymentTypeID").Hidden = True
        cmbPaymentType.DisplayLayout.Bands(0).Columns("PaymentTypeDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        cmbPaymentType.DisplayLayout.Bands(0).Columns("PaymentTypeDescription").Header.Caption = "Payment Type"
        cmbPaymentType.DisplayLayout.Bands(0).Columns("PaymentTypeDescription").Width = 250
        cmbPaymentType.DisplayLayout.Bands(0).Columns("PaymentTypeRDOIsActive").Hidden = True
        cmbPaymentType.DisplayLayout.Bands(0).Columns("PaymentTypeSatExceptionIsActive").Hidden = True
    End Sub

    Private Sub PopulateForm()
        Dim dstData As DataSet
        Dim guidID As Guid

        guidID = clstContactAddon.GetID(m_guidContactID)
        ' In VB, Nothing for a Guid is Guid.Empty, so an empty ID means no record exists and the
        ' fields stay blank.
        If guidID <> Nothing Then
            dstData = clstContactAddon.GetRecord(guidID)
            Me.cmbPaymentType.Value = dstData.Tables(0).Rows(0).Item("PaymentTypeID")
            Me.txtEmployeeCode.Text = dstData.Tables(0).Rows(0).Item("ContactAddonEmployeeCode")
            Me.txtEmployeeNumber.Text = dstData.Tables(0).Rows(0).Item("ContactAddonEmployeeNumber")
        End If
    End Sub

    Private Sub frmContactAdditionalInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo must be bound before PopulateForm sets its Value, or that value has no row to
        ' match.
        PopulatePaymentType()
        PopulateForm()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim guidID As Guid

        guidID = clstContactAddon.GetID(m_guidContactID)
        ' An empty ID means no record exists, so the values are inserted; otherwise the existing
        ' row is updated.
        If guidID = Nothing Then
            clstContactAddon.Insert(m_guidContactID, Me.cmbPaymentType.Value, Me.txtEmployeeNumber.Text, Me.txtEmployeeCode.Text, True)
        Else
            clstContactAddon.Update(guidID, m_guidContactID, Me.cmbPaymentType.Value, Me.txtEmployeeNumber.Text, Me.txtEmployeeCode.Text, True)
        End If

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without saving, so any edits are discarded.
        Me.Close()
    End Sub

End Class
