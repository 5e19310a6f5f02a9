' Sets up the company edit form's splitter width, its lookup drop-downs and its address and
' contact grids. The splitter width is kept both in g_intCompanyAddEditSplitterSize and in an app
' setting. Resizing reads those values, and closing the form writes the current width back. Each
' PopulateX routine binds one lookup combo to a DataSet, and the address grid then uses the
' address-related combos as value lists for its ID columns. Deletion in both grids is split across
' two events: BeforeRowsDeleted records the row IDs, and AfterRowsDeleted acts on the database and
' empties the list.
Imports System.Data.SqlClient

Partial Public Class frmCompanyAddEdit
    Inherits System.Windows.Forms.Form

#Region " Variables "
    ''' <summary>
    ''' IDs of the address rows being removed from dgAddress. BeforeRowsDeleted fills this list and
    ''' AfterRowsDeleted consumes and empties it, so it only carries data between those two events.
    ''' </summary>
    Private m_lstDeletedAddressIDs As New List(Of Guid)
    ''' <summary>
    ''' Plays the same role for dgContact, except that these IDs are later marked inactive rather
    ''' than deleted.
    ''' </summary>
    Private m_lstDeletedContactIDs As New List(Of Guid)
#End Region

#Region " Controls "

#End Region

#Region " Size "

    ''' <summary>
    ''' Works out the splitter width and hands it to SetSplitterDistance for SplitContainer1. There
    ''' are three cases. With no stored setting and no in-memory width, a default is computed and
    ''' stored. With a stored setting but no in-memory width, the stored value is loaded. When both
    ''' exist, the in-memory width is kept.
    ''' </summary>
    Private Sub ResizeSplitContainer()
        Dim intPreviousWidth As Integer

        If clsAppConfigSettings.ReadSetting("frmCompanyAddEdit") = Nothing Then
            If g_intCompanyAddEditSplitterSize = 0 Then
                ' Example: a form 1000 pixels wide gives 1000 * 0.25 = 250 as the first splitter
                ' width. It is written to the setting at once, so later runs take the second
                ' branch.
                g_intCompanyAddEditSplitterSize = Me.Size.Width * 0.25
                clsAppConfigSettings.WriteSetting("frmCompanyAddEdit", g_intCompanyAddEditSplitterSize)
            End If
        ElseIf g_intCompanyAddEditSplitterSize = 0 Then
            g_intCompanyAddEditSplitterSize = clsAppConfigSettings.ReadSetting("frmCompanyAddEdit")
        Else
            ' The in-memory width is remembered before reading the setting and put back if the two
            ' differ. As a result, in this branch a width already set this session is never
            ' replaced by the stored one.
            intPreviousWidth = g_intCompanyAddEditSplitterSize
            g_intCompanyAddEditSplitterSize = clsAppConfigSettings.ReadSetting("frmCompanyAddEdit")
            If g_intCompanyAddEditSplitterSize <> intPreviousWidth Then
                g_intCompanyAddEditSplitterSize = intPreviousWidth
            End If
        End If

        ' This runs on every Resize event, so this width is reapplied each time the form changes
        ' size.
        SetSplitterDistance(Me.SplitContainer1, g_intCompanyAddEditSplitterSize)
    End Sub

    Private Sub frmCompanyAddEdit_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeSplitContainer()
    End Sub

    ''' <summary>
    ''' Saves where the user left the splitter. The next ResizeSplitContainer call then starts from
    ''' it, whether in this session through the global or in a later one through the stored setting.
    ''' </summary>
    Private Sub frmCompanyAddEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        g_intCompanyAddEditSplitterSize = SplitContainer1.SplitterDistance
        clsAppConfigSettings.WriteSetting("frmCompanyAddEdit", g_intCompanyAddEditSplitterSize)
    End Sub

#End Region

#Region " DataSet Population "

    ''' <summary>
    ''' Binds all eight lookup combos. The first five serve as value lists in
    ''' dgAddress_InitializeLayout. Once they are bound, the address grid can show their display
    ''' text in place of the stored IDs.
    ''' </summary>
    Private Sub PopulateCombo()
        PopulateAddressType()
        PopulateSuburb()
        PopulatePostcode()
        PopulateState()
        PopulateCountry()

        PopulateSalutation()
        PopulateDepartment()
        PopulatePosition()
    End Sub

#Region "Position"
    ''' <summary>
    ''' Every PopulateX below follows the same pattern. It fetches a DataSet and binds the combo,
    ''' with ValueMember carrying the ID and DisplayMember the text shown. Binding triggers the
    ''' combo's InitializeLayout handler, where the columns are styled.
    ''' </summary>
    Private Sub PopulatePosition()
        Dim objDataSet As DataSet

        objDataSet = clsxPosition.GetDataSet()

        With cmbPosition
            .DataSource = objDataSet
            .ValueMember = "PositionID"
            .DisplayMember = "PositionDescription"

            .DataBind()
        End With
    End Sub

    ''' <summary>
    ''' Hides the ID column so that only the description appears in the drop-down, and disables the
    ''' description cells so they can't be edited in place. Each combo below gets this same layout
    ''' with its own caption.
    ''' </summary>
    Private Sub cmbPosition_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbPosition.InitializeLayout
        cmbPosition.DisplayLayout.Bands(0).Columns("PositionID").Hidden = True

        cmbPosition.DisplayLayout.Bands(0).Columns("PositionDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        cmbPosition.DisplayLayout.Bands(0).Columns("PositionDescription").Header.Caption = "Position"
        cmbPosition.DisplayLayout.Bands(0).Columns("PositionDescription").Width = 250
    End Sub
#End Region

#Region "Department"
    Private Sub PopulateDepartment()
        Dim objDataSet As DataSet

        objDataSet = clsxDepartment.GetDataSet()

        With cmbDepartment
            .DataSource = objDataSet
            .ValueMember = "DepartmentID"
            .DisplayMember = "DepartmentName"

            .DataBind()
        End With
    End Sub

    ''' <summary>
    ''' Uses the same layout as cmbPosition: DepartmentID hidden and DepartmentName shown at 250
    ''' pixels, not editable.
    ''' </summary>
    Private Sub cmbDepartment_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbDepartment.InitializeLayout
        cmbDepartment.DisplayLayout.Bands(0).Columns("DepartmentID").Hidden = True

        cmbDepartment.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        cmbDepartment.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        cmbDepartment.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 250
    End Sub
#End Region

#Region "Salutation"
    Private Sub PopulateSalutation()
        Dim objDataSet As DataSet

        objDataSet = clsxSalutation.GetDataSet()

        With cmbSalutation
            .DataSource = objDataSet
            .ValueMember = "SalutationID"
            .DisplayMember = "SalutationName"

            .DataBind()
        End With
    End Sub

    ''' <summary>
    ''' Uses the same layout again, captioned Salutation.
    ''' </summary>
    Private Sub cmbSalutation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbSalutation.InitializeLayout
        cmbSalutation.DisplayLayout.Bands(0).Columns("SalutationID").Hidden = True

        cmbSalutation.DisplayLayout.Bands(0).Columns("SalutationName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        cmbSalutation.DisplayLayout.Bands(0).Columns("SalutationName").Header.Caption = "Salutation"
        cmbSalutation.DisplayLayout.Bands(0).Columns("SalutationName").Width = 250
    End Sub
#End Region

#Region "AddressType"
    Private Sub PopulateAddressType()
        Dim objDataSet As DataSet

        ' The True argument is passed straight through to clsxAddressType.GetDataSet. Among the
        ' lookups here, this is the only one fetched with an argument.
        objDataSet = clsxAddressType.GetDataSet(True)

        With cmbAddressType
            .DataSource = objDataSet
            .ValueMember = "AddressTypeID"
            .DisplayMember = "AddressTypeName"

            .DataBind()
        End With
    End Sub

    ''' <summary>
    ''' Hides AddressTypeID so that an address grid cell shows the type name while still storing the
    ''' ID.
    ''' </summary>
    Private Sub cmbAddressType_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbAddressType.InitializeLayout
        cmbAddressType.DisplayLayout.Bands(0).Columns("AddressTypeID").Hidden = True

        cmbAddressType.DisplayLayout.Bands(0).Columns("AddressTypeName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        cmbAddressType.DisplayLayout.Bands(0).Columns("AddressTypeName").Header.Caption = "Address Type"
        cmbAddressType.DisplayLayout.Bands(0).Columns("AddressTypeName").Width = 250
    End Sub
#End Region

#Region "Suburb"
    Private Sub PopulateSuburb()
        Dim objDataSet As DataSet

        objDataSet = clsxSuburb.GetDataSet()

        With cmbSuburb
            .DataSource = objDataSet
            .ValueMember = "SuburbID"
            .DisplayMember = "SuburbName"

            .DataBind()
        End With
    End Sub

    ''' <summary>
    ''' Suburb rows are shown by name while SuburbID stays the stored value.
    ''' </summary>
    Private Sub cmbSuburb_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbSuburb.InitializeLayout
        cmbSuburb.DisplayLayout.Bands(0).Columns("SuburbID").Hidden = True

        cmbSuburb.DisplayLayout.Bands(0).Columns("SuburbName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        cmbSuburb.DisplayLayout.Bands(0).Columns("SuburbName").Header.Caption = "Suburb"
        cmbSuburb.DisplayLayout.Bands(0).Columns("SuburbName").Width = 250
    End Sub
#End Region

#Region "Postcode"
    Private Sub PopulatePostcode()
        Dim objDataSet As DataSet

        objDataSet = clsxPostcode.GetDataSet()

        With cmbPostcode
            .DataSource = objDataSet
            .ValueMember = "PostcodeID"
            ' The visible text comes from the PostcodeNumber column, while address cells still
            ' hold PostcodeID.
            .DisplayMember = "PostcodeNumber"

            .DataBind()
        End With
    End Sub

    ''' <summary>
    ''' Hides PostcodeID so the drop-down lists only the postcode numbers.
    ''' </summary>
    Private Sub cmbPostcode_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbPostcode.InitializeLayout
        cmbPostcode.DisplayLayout.Bands(0).Columns("PostcodeID").Hidden = True

        cmbPostcode.DisplayLayout.Bands(0).Columns("PostcodeNumber").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        cmbPostcode.DisplayLayout.Bands(0).Columns("PostcodeNumber").Header.Caption = "Postcode"
        cmbPostcode.DisplayLayout.Bands(0).Columns("PostcodeNumber").Width = 250
    End Sub
#End Region

#Region "State"
    Private Sub PopulateState()
        Dim objDataSet As DataSet

        objDataSet = clsxState.GetDataSet()

        With cmbState
            .DataSource = objDataSet
            .ValueMember = "StateID"
            .DisplayMember = "StateName"

            .DataBind()
        End With
    End Sub

    ''' <summary>
    ''' Uses the same hidden-ID, read-only-name layout for states.
    ''' </summary>
    Private Sub cmbState_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbState.InitializeLayout
        cmbState.DisplayLayout.Bands(0).Columns("StateID").Hidden = True

        cmbState.DisplayLayout.Bands(0).Columns("StateName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        cmbState.DisplayLayout.Bands(0).Columns("StateName").Header.Caption = "State"
        cmbState.DisplayLayout.Bands(0).Columns("StateName").Width = 250
    End Sub
#End Region

#Region "Country"

    Private Sub PopulateCountry()
        Dim objDataSet As DataSet

        objDataSet = clsxCountry.GetDataSet()

        With cmbCountry
            .DataSource = objDataSet
            .ValueMember = "CountryID"
            .DisplayMember = "CountryName"

            .DataBind()
        End With
    End Sub

    ''' <summary>
    ''' Uses the same layout for countries, which back the CountryID column of the address grid.
    ''' </summary>
    Private Sub cmbCountry_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbCountry.InitializeLayout
        cmbCountry.DisplayLayout.Bands(0).Columns("CountryID").Hidden = True

        cmbCountry.DisplayLayout.Bands(0).Columns("CountryName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        cmbCountry.DisplayLayout.Bands(0).Columns("CountryName").Header.Caption = "Country"
        cmbCountry.DisplayLayout.Bands(0).Columns("CountryName").Width = 250
    End Sub
#End Region

#End Region

#Region "Address"
    Private Sub PopulateAddress()
        Dim objDataSet As DataSet
        Dim objParams(0) As SqlParameter

        objParams(0) = New SqlParameter("@CompanyID", m_guidCompanyID)

        objDataSet = clsxAddress.GetDataSet(objParams)

        dgAddress.DataSource = objDataSet
        dgAddress.DataBind()

        dgAddress.DisplayLayout.Bands(0).RowEditTemplate = dgEditAddress
    End Sub

    Private Sub dgAddress_AfterRowsDeleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgAddress.AfterRowsDeleted
        ' Uses the IDs captured in BeforeRowsDeleted, because the rows are gone by the time this
        ' handler runs. This removes the addresses from the database, not just from the grid.
        For Each guidAddressID As Guid In m_lstDeletedAddressIDs
            clsxAddress.Delete(guidAddressID)
        Next
        ' Emptied so that these IDs are not deleted a second time by a later event.
        m_lstDeletedAddressIDs.Clear()
    End Sub

    Private Sub dgAddress_BeforeRowsDeleted(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowsDeletedEventArgs) Handles dgAddress.BeforeRowsDeleted
        ' The ID of every row being deleted is kept, and one database delete runs for each.
        m_lstDeletedAddressIDs.Clear()
        ' The list was emptied just before this loop. IDs left over from a deletion that never
        ' reached AfterRowsDeleted are therefore not acted on along with this one.
        For Each objRow As Infragistics.Win.UltraWinGrid.UltraGridRow In e.Rows
            ' The cell value is converted to Guid as it is added. AfterRowsDeleted walks exactly
            ' this list.
            m_lstDeletedAddressIDs.Add(objRow.Cells("AddressID").Value)
        Next
    End Sub

    ''' <summary>
    ''' Hides the key and timestamp columns and makes the address fields editable. Each ID column
    ''' given a ValueList shows the matching combo's display text and offers that combo as its
    ''' drop-down. For example, an AddressTypeID cell displays the AddressTypeName of the row with
    ''' that ID, and choosing another entry stores that entry's AddressTypeID.
    ''' </summary>
    Private Sub dgAddress_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgAddress.InitializeLayout
        With dgAddress
            .DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4

            .DisplayLayout.Bands(0).Columns("AddressID").Hidden = True

            .DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True

            .DisplayLayout.Bands(0).Columns("AddressCreatedDate").Hidden = True
            .DisplayLayout.Bands(0).Columns("AddressModifiedDatetime").Hidden = True

            .DisplayLayout.Bands(0).Columns("AddressTypeID").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            .DisplayLayout.Bands(0).Columns("AddressTypeID").Header.Caption = "Address Type"
            .DisplayLayout.Bands(0).Columns("AddressTypeID").Width = 100
            ' The combo is bound in PopulateAddressType, and the grid uses its
            ' ValueMember/DisplayMember pair to translate the stored ID.
            .DisplayLayout.Bands(0).Columns("AddressTypeID").ValueList = cmbAddressType

            .DisplayLayout.Bands(0).Columns("AddressLine1").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            .DisplayLayout.Bands(0).Columns("AddressLine1").Header.Caption = "Line 1"
            .DisplayLayout.Bands(0).Columns("AddressLine1").Width = 250
            .DisplayLayout.Bands(0).Columns("AddressLine2").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            .DisplayLayout.Bands(0).Columns("AddressLine2").Header.Caption = "Line 2"
            .DisplayLayout.Bands(0).Columns("AddressLine2").Width = 100
            .DisplayLayout.Bands(0).Columns("SuburbID").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            .DisplayLayout.Bands(0).Columns("SuburbID").Header.Caption = "Suburb"
            .DisplayLayout.Bands(0).Columns("SuburbID").Width = 150
            .DisplayLayout.Bands(0).Columns("SuburbID").ValueList = cmbSuburb
            .DisplayLayout.Bands(0).Columns("PostcodeID").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            .DisplayLayout.Bands(0).Columns("PostcodeID").Header.Caption = "Postcode"
            .DisplayLayout.Bands(0).Columns("PostcodeID").Width = 100
            .DisplayLayout.Bands(0).Columns("PostcodeID").ValueList = cmbPostcode
            .DisplayLayout.Bands(0).Columns("StateID").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            .DisplayLayout.Bands(0).Columns("StateID").Header.Caption = "State"
            .DisplayLayout.Bands(0).Columns("StateID").Width = 150
            .DisplayLayout.Bands(0).Columns("StateID").ValueList = cmbState
            .DisplayLayout.Bands(0).Columns("CountryID").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            .DisplayLayout.Bands(0).Columns("CountryID").Header.Caption = "Country"
            .DisplayLayout.Bands(0).Columns("CountryID").Width = 150
            .DisplayLayout.Bands(0).Columns("CountryID").ValueList = cmbCountry
        End With
    End Sub
#End Region

#Region "Contact"
    ''' <summary>
    ''' Passes the company ID, strName and blnIsActive to clsxContact.GetDataSet. The rows shown
    ''' therefore depend on those arguments as well as on m_guidCompanyID. As with addresses, rows
    ''' are edited through dgEditContact.
    ''' </summary>
    Private Sub PopulateContact(ByVal strName As String, ByVal blnIsActive As Boolean)
        Dim objDataSet As DataSet

        objDataSet = clsxContact.GetDataSet(m_guidCompanyID, strName, blnIsActive)

        dgContact.DataSource = objDataSet
        dgContact.DataBind()

        dgContact.DisplayLayout.Bands(0).RowEditTemplate = dgEditContact
    End Sub

    Private Sub dgContact_AfterRowsDeleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgContact.AfterRowsDeleted
        Dim objNewParams(0) As SqlParameter

        For Each guidContactID As Guid In m_lstDeletedContactIDs
            objNewParams(0) = New SqlParameter("@ContactIsActive", False)

            clsxContact.Update(guidContactID, objNewParams)
        Next
        ' Emptied so that a later event does not update these contacts again.
        m_lstDeletedContactIDs.Clear()
    End Sub

    Private Sub dgContact_BeforeRowsDeleted(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowsDeletedEventArgs) Handles dgContact.BeforeRowsDeleted
        ' Captured here because the rows no longer exist in AfterRowsDeleted. As with addresses,
        ' the ID of every row being deleted is kept.
        m_lstDeletedContactIDs.Clear()
        For Each objRow As Infragistics.Win.UltraWinGrid.UltraGridRow In e.Rows
            ' The ContactID cell value is converted to Guid as it is added. If the user deletes
            ' three contacts at once, three IDs are stored here and three Update calls follow.
            m_lstDeletedContactIDs.Add(objRow.Cells("ContactID").Value)
        Next
    End Sub
#End Region

End Class
