' Edits a company and its addresses and contacts, where addresses and contacts are edited through
' Infragistics grid row edit templates. Load fills the combos and, for a known company ID,
' PopulateForm reads the company and then calls PopulateAddress and PopulateContact; Save inserts
' or updates the company through clsxCompany. Each template's OK handler reads the proxy controls,
' fills blank keys and dates in the grid's active row, writes through clsxAddress or clsxContact,
' and closes the template with commit, or without it after an error. The contact template's
' Layout, Browse, OK and Cancel handlers share m_Picture and m_guidLoadedContactID. Lookup buttons
' open frmAddLookUp, refresh a list and set the row cell from g_guidID.
Imports System.Drawing
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Documents
Partial Public Class frmCompanyAddEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the contact grid's columns by key, so every key named here must exist in the bound
    ''' table. Key and unused columns are hidden, and the visible ones get a caption, a width and
    ''' AllowEdit activation.
    ''' </summary>
    Private Sub dgContact_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgContact.InitializeLayout
        dgContact.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded1Etched

        ' ContactID and CompanyID stay hidden because the contact template's OK handler fills
        ' them, not the user.
        dgContact.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
        dgContact.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True

        dgContact.DisplayLayout.Bands(0).Columns("DepartmentID").CellActivation = Activation.AllowEdit
        dgContact.DisplayLayout.Bands(0).Columns("DepartmentID").Header.Caption = "Department"
        dgContact.DisplayLayout.Bands(0).Columns("DepartmentID").Width = 100
        ' Binding a value list lets the cell store the DepartmentID GUID while showing the
        ' matching entry from cmbDepartment. PositionID and SalutationID below are bound the same
        ' way.
        dgContact.DisplayLayout.Bands(0).Columns("DepartmentID").ValueList = cmbDepartment
        dgContact.DisplayLayout.Bands(0).Columns("PositionID").CellActivation = Activation.AllowEdit
        dgContact.DisplayLayout.Bands(0).Columns("PositionID").Header.Caption = "Position"
        dgContact.DisplayLayout.Bands(0).Columns("PositionID").Width = 100
        dgContact.DisplayLayout.Bands(0).Columns("PositionID").ValueList = cmbPosition
        dgContact.DisplayLayout.Bands(0).Columns("ContactCode").CellActivation = Activation.AllowEdit
        dgContact.DisplayLayout.Bands(0).Columns("ContactCode").Header.Caption = "Code"
        dgContact.DisplayLayout.Bands(0).Columns("ContactCode").Width = 80
        dgContact.DisplayLayout.Bands(0).Columns("SalutationID").CellActivation = Activation.AllowEdit
        dgContact.DisplayLayout.Bands(0).Columns("SalutationID").Header.Caption = "Salutation"
        dgContact.DisplayLayout.Bands(0).Columns("SalutationID").Width = 100
        dgContact.DisplayLayout.Bands(0).Columns("SalutationID").ValueList = cmbSalutation
        dgContact.DisplayLayout.Bands(0).Columns("ContactFirstName").CellActivation = Activation.AllowEdit
        dgContact.DisplayLayout.Bands(0).Columns("ContactFirstName").Header.Caption = "First Name"
        dgContact.DisplayLayout.Bands(0).Columns("ContactFirstName").Width = 150
        dgContact.DisplayLayout.Bands(0).Columns("ContactInitials").Hidden = True
        dgContact.DisplayLayout.Bands(0).Columns("ContactLastName").CellActivation = Activation.AllowEdit
        dgContact.DisplayLayout.Bands(0).Columns("ContactLastName").Header.Caption = "Last Name"
        dgContact.DisplayLayout.Bands(0).Columns("ContactLastName").Width = 150
        dgContact.DisplayLayout.Bands(0).Columns("ContactPhone").CellActivation = Activation.AllowEdit
        dgContact.DisplayLayout.Bands(0).Columns("ContactPhone").Header.Caption = "Phone"
        dgContact.DisplayLayout.Bands(0).Columns("ContactPhone").Width = 100
        dgContact.DisplayLayout.Bands(0).Columns("ContactMobile").CellActivation = Activation.AllowEdit
        dgContact.DisplayLayout.Bands(0).Columns("ContactMobile").Header.Caption = "Mobile"
        dgContact.DisplayLayout.Bands(0).Columns("ContactMobile").Width = 100
        dgContact.DisplayLayout.Bands(0).Columns("ContactFax").CellActivation = Activation.AllowEdit
        dgContact.DisplayLayout.Bands(0).Columns("ContactFax").Header.Caption = "Fax"
        dgContact.DisplayLayout.Bands(0).Columns("ContactFax").Width = 100
        dgContact.DisplayLayout.Bands(0).Columns("ContactEmail").CellActivation = Activation.AllowEdit
        dgContact.DisplayLayout.Bands(0).Columns("ContactEmail").Header.Caption = "Email"
        dgContact.DisplayLayout.Bands(0).Columns("ContactEmail").Width = 200
        dgContact.DisplayLayout.Bands(0).Columns("ContactNote").CellActivation = Activation.AllowEdit
        dgContact.DisplayLayout.Bands(0).Columns("ContactNote").Header.Caption = "Note"
        dgContact.DisplayLayout.Bands(0).Columns("ContactNote").Width = 250
        dgContact.DisplayLayout.Bands(0).Columns("ContactPicture").Hidden = True
        dgContact.DisplayLayout.Bands(0).Columns("AddressID").Hidden = True
        dgContact.DisplayLayout.Bands(0).Columns("ContactIsActive").Hidden = True

    End Sub
    ''' <summary>
    ''' Reads the company by m_guidCompanyID and copies row 0 of table 0 into the controls, so
    ''' GetRecord must return at least one row; an empty table throws on Rows(0).
    ''' </summary>
    Private Sub PopulateForm()
        Dim dsTable As DataSet = clsxCompany.GetRecord(m_guidCompanyID)

        txtCompanyCode.Text = dsTable.Tables(0).Rows(0)("CompanyCode")
        txtCompanyName.Text = dsTable.Tables(0).Rows(0)("CompanyName")
        txtCompanyABN.Text = dsTable.Tables(0).Rows(0)("CompanyABN")
        txtCompanyPhone.Text = dsTable.Tables(0).Rows(0)("CompanyPhone")
        txtCompanyFax.Text = dsTable.Tables(0).Rows(0)("CompanyFax")
        txtCompanyEmail.Text = dsTable.Tables(0).Rows(0)("CompanyEmail")
        txtCompanyWebSite.Text = dsTable.Tables(0).Rows(0)("CompanyWebsite")
        txtCompanyNote.Text = dsTable.Tables(0).Rows(0)("CompanyNote")
        chkIsActive.Checked = dsTable.Tables(0).Rows(0)("CompanyIsActive")
        ' The created date is kept in a field rather than a control, because Save needs it later.
        m_dtCompanyCreatedDate = dsTable.Tables(0).Rows(0)("CompanyCreatedDate")
        PopulateAddress()
        ' Refreshes the contact list with the current search text and active-only filter, the same
        ' call that F3 and the Search menu make.
        PopulateContact(txtName.Text, chkContactActive.Checked)
    End Sub

    ''' <summary>
    ''' Copies the control values into locals and then either inserts a new company or updates the
    ''' stored one, reporting the outcome in ToolStripStatusLabel2.
    ''' </summary>
    Private Sub Save()

        Dim dblIsActive As Boolean
        Dim guidCompanyID As System.Guid
        Dim guidCompanyTypeID As System.Guid
        Dim strCompanyCode As String
        Dim strCompanyName As String
        Dim strCompanyABN As String
        Dim strCompanyPhone As String
        Dim strCompanyFax As String
        Dim strCompanyEmail As String
        Dim strCompanyWebSite As String
        Dim strCompanyNote As String

        Dim guidEmpty As New System.Guid

        guidCompanyID = m_guidCompanyID
        guidCompanyTypeID = m_guidCompanyTypeID
        ' Any exception from reading the controls or from the data calls is caught here and shown
        ' in red in the status label, and the form stays open with its edits.
        Try
            strCompanyCode = txtCompanyCode.Text
            strCompanyName = txtCompanyName.Text
            strCompanyABN = txtCompanyABN.Text
            strCompanyPhone = txtCompanyPhone.Text
            strCompanyFax = txtCompanyFax.Text
            strCompanyEmail = txtCompanyEmail.Text
            strCompanyWebSite = txtCompanyWebSite.Text
            strCompanyNote = txtCompanyNote.Text
            dblIsActive = chkIsActive.Checked
            ' Guid.Empty means the company has not been stored yet. An insert stamps both dates
            ' with Now and keeps the new ID and created date, so a later Save updates that company;
            ' an update sends the created date read in PopulateForm so it is preserved.
            If guidCompanyID = guidEmpty Then
                m_dtCompanyCreatedDate = Now()
                ' Insert returns the new company's ID. Storing it in m_guidCompanyID also gives
                ' address and contact rows added later their CompanyID.
                m_guidCompanyID = clsxCompany.Insert(guidCompanyTypeID, strCompanyCode, strCompanyName, _
                                 strCompanyABN, strCompanyPhone, strCompanyFax, strCompanyEmail, _
                                  strCompanyWebSite, strCompanyNote, dblIsActive, m_dtCompanyCreatedDate, Now())
                ' The contact grid leaves the designer's typed table for the company's contacts, as
                ' Load gives an existing company.
                PopulateContact(txtName.Text, chkContactActive.Checked)
                ToolStripStatusLabel2.ForeColor = Color.Blue
                ToolStripStatusLabel2.Text = "   Successfully Saved..."
            Else
                ' The update is keyed by the ID held when Save started; the modified date is
                ' always stamped with Now.
                clsxCompany.Update(guidCompanyID, guidCompanyTypeID, strCompanyCode, strCompanyName, _
                                   strCompanyABN, strCompanyPhone, strCompanyFax, strCompanyEmail, _
                                   strCompanyWebSite, strCompanyNote, dblIsActive, m_dtCompanyCreatedDate, Now())
                ToolStripStatusLabel2.ForeColor = Color.Blue
                ToolStripStatusLabel2.Text = "   Successfully Updated..."
            End If
        Catch ex As Exception
            ToolStripStatusLabel2.ForeColor = Color.Red
            ToolStripStatusLabel2.Text = "   Error..." + ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' Close(False) discards the template's edits, so the address row keeps its earlier values.
    ''' </summary>
    Private Sub btnTemplateCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplateCancel.Click
        dgEditAddress.Close(False)
    End Sub

    ''' <summary>
    ''' Saves the address template. Blank keys and dates are filled into the active dgAddress row,
    ''' the row is inserted or updated through clsxAddress, and the template is then closed with
    ''' commit.
    ''' </summary>
    Private Sub btnTemplateOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplateOk.Click
        Try
            Dim _AddressID As System.Guid
            Dim _CompanyID As System.Guid
            Dim _AddressTypeID As System.Guid
            Dim _AddressModifiedDatetime As DateTime
            Dim _AddressLine1 As String
            Dim _AddressLine2 As String
            Dim _SuburbID As System.Guid
            Dim _PostCodeID As System.Guid
            Dim _StateID As System.Guid
            Dim _CountryID As System.Guid
            Dim _AddressCreatedDate As DateTime
            ' The lookup GUIDs are parsed from the proxy text. Empty or malformed text throws
            ' FormatException, which the Catch below turns into a status message and a close
            ' without commit.
            _AddressTypeID = New System.Guid(Me.ugcpAddressTypeID.Text)
            _AddressLine1 = Me.ugcpAddressLine1.Text
            _AddressLine2 = Me.ugcpAddressLine2.Text
            _SuburbID = New System.Guid(Me.ugcpSuburbID.Text)
            _PostCodeID = New System.Guid(Me.ugcpPostcodeID.Text)
            _StateID = New System.Guid(Me.ugcpStateID.Text)
            _CountryID = New System.Guid(Me.ugcpCountryID.Text)

            _AddressModifiedDatetime = Now()

            ' A row with no created date is new, so it is stamped with Now. The value is written
            ' into the grid cell and the proxy is refreshed with Update, so the template and the
            ' row show the same date.
            If String.IsNullOrEmpty(ugcpAddressCreatedDate.Text) Then
                _AddressCreatedDate = Now()
                dgAddress.ActiveRow.Cells("AddressCreatedDate").Value = _AddressCreatedDate
                ugcpAddressCreatedDate.Update()
            Else
                ' An existing created date is converted from its display text to a DateTime by
                ' Visual Basic's implicit conversion.
                _AddressCreatedDate = Me.ugcpAddressCreatedDate.Text
            End If

            ' Every save, of a new or an existing row, stamps the modified date with Now.
            dgAddress.ActiveRow.Cells("AddressModifiedDatetime").Value = _AddressModifiedDatetime
            ugcpAddressModifiedDatetime.Update()

            ' An address row without a company ID is tied to the company being edited on this
            ' form.
            If String.IsNullOrEmpty(ugcpCompanyID.Text) Then
                _CompanyID = m_guidCompanyID
                dgAddress.ActiveRow.Cells("CompanyID").Value = _CompanyID
                ugcpCompanyID.Update()
            Else
                _CompanyID = New System.Guid(Me.ugcpCompanyID.Text)
            End If

            ' Blank address lines are written into the row as empty strings; the values passed to
            ' the data layer still come from the proxy text read above.
            If String.IsNullOrEmpty(ugcpAddressLine1.Text) Then
                dgAddress.ActiveRow.Cells("AddressLine1").Value = ""
                ugcpAddressLine1.Update()
            End If

            If String.IsNullOrEmpty(ugcpAddressLine2.Text) Then
                dgAddress.ActiveRow.Cells("AddressLine2").Value = ""
                ugcpAddressLine2.Update()
            End If

            ' An empty AddressID marks a new address. A fresh GUID is generated and written into
            ' the row before Insert, so the row and the database share the key, and a later OK on
            ' this row takes the Update branch.
            If String.IsNullOrEmpty(ugcpAddressID.Text) Then
                _AddressID = System.Guid.NewGuid
                dgAddress.ActiveRow.Cells("AddressID").Value = _AddressID
                ugcpAddressID.Update()
                clsxAddress.Insert(_AddressID, _CompanyID, _AddressTypeID, _AddressLine1, _AddressLine2, _SuburbID, _PostCodeID, _StateID, _CountryID, _AddressCreatedDate, _AddressModifiedDatetime)

            Else
                _AddressID = New System.Guid(Me.ugcpAddressID.Text)
                clsxAddress.Update(_AddressID, _CompanyID, _AddressTypeID, _AddressLine1, _AddressLine2, _SuburbID, _PostCodeID, _StateID, _CountryID, _AddressCreatedDate, _AddressModifiedDatetime)
            End If
        Catch ex As Exception
            ToolStripStatusLabel2.ForeColor = Color.Red
            ToolStripStatusLabel2.Text = "   Error..." + ex.Message
            dgEditAddress.Close(False)
            Exit Sub
        End Try


        ' Close(True) commits the template's proxy values into the grid row.
        dgEditAddress.Close(True)
    End Sub

    ''' <summary>
    ''' Shows the lookup form modally and reloads the suburb list. It then puts g_guidID into the
    ''' row's SuburbID cell; the dialog's result is not checked, so the cell gets whatever g_guidID
    ''' holds afterwards.
    ''' </summary>
    Private Sub btnSuburb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuburb.Click
        Dim obj As New frmAddLookUp("Suburb")
        obj.ShowDialog()
        PopulateSuburb()
        ' The list is reloaded before the cell is set, so that a newly added suburb can be found
        ' in it.
        dgAddress.ActiveRow.Cells("SuburbID").Value = g_guidID
        ugcpSuburbID.Update()

    End Sub

    ''' <summary>
    ''' Same pattern as the suburb button, for StateID.
    ''' </summary>
    Private Sub btnState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnState.Click
        Dim obj As New frmAddLookUp("State")
        obj.ShowDialog()
        PopulateState()
        dgAddress.ActiveRow.Cells("StateID").Value = g_guidID
        ugcpStateID.Update()
    End Sub

    ''' <summary>
    ''' Same pattern as the suburb button, for the PostcodeID cell.
    ''' </summary>
    Private Sub btnPostcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostcode.Click
        Dim obj As New frmAddLookUp("Postcode")
        obj.ShowDialog()
        PopulatePostcode()
        dgAddress.ActiveRow.Cells("PostcodeID").Value = g_guidID
        ugcpPostcodeID.Update()
    End Sub

    ''' <summary>
    ''' Same pattern as the suburb button, for CountryID.
    ''' </summary>
    Private Sub btnCountry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCountry.Click
        Dim obj As New frmAddLookUp("Country")
        obj.ShowDialog()
        PopulateCountry()
        dgAddress.ActiveRow.Cells("CountryID").Value = g_guidID
        ugcpCountryID.Update()
    End Sub

    ''' <summary>
    ''' Clearing m_guidLoadedContactID makes the next Layout of the template reload the picture from
    ''' the database instead of keeping the one from this cancelled edit.
    ''' </summary>
    Private Sub btnTemplateCancel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplateCancel1.Click
        m_Picture = Nothing
        m_guidLoadedContactID = Nothing
        dgEditContact.Close(False)
    End Sub
    ''' <summary>
    ''' Saves the contact template. Optional lookups that are blank become default GUIDs, a new
    ''' contact gets a generated ContactID, and the shared picture state is reset whatever the
    ''' outcome.
    ''' </summary>
    Private Sub btnTemplateOk1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplateOk1.Click
        Dim _ContactID As System.Guid
        Dim _CompanyID As System.Guid
        Dim _DepartmentID As System.Guid
        Dim _PositionID As System.Guid
        Dim _ContactCode As String = Me.ugcpContactCode.Text
        Dim _SalutationID As System.Guid
        Dim _ContactFirstName As String = Me.ugcpContactFirstName.Text
        Dim _ContactInitials As String = Me.ugcpContactInitials.Text
        Dim _ContactLastName As String = Me.ugcpContactLastName.Text
        Dim _ContactPhone As String = Me.ugcpContactPhone.Text
        Dim _ContactMobile As String = Me.ugcpContactMobile.Text
        Dim _ContactFax As String = Me.ugcpContactFax.Text
        Dim _ContactEmail As String = Me.ugcpContactEmail.Text
        Dim _ContactNote As String = Me.ugcpContactNote.Text
        ' The picture comes from the Layout load or from Browse and may be Nothing when neither
        ' set it.
        Dim _ContactPicture() As Byte = m_Picture
        ' _AddressID is never assigned, so each insert and update passes a default Guid.
        Dim _AddressID As New System.Guid
        Dim _ContactIsActive As Boolean = Me.ugcpContactIsActive.Text
        Try
            ' A contact row without a company ID is tied to the company being edited on this form,
            ' as with addresses.
            If String.IsNullOrEmpty(ugcpCompanyID1.Text) Then
                _CompanyID = m_guidCompanyID
                dgContact.ActiveRow.Cells("CompanyID").Value = _CompanyID
                ugcpCompanyID1.Update()
            Else
                _CompanyID = New System.Guid(Me.ugcpCompanyID1.Text)
            End If
            ' Department, position and salutation are optional. Blank text becomes a default Guid
            ' instead of reaching the Guid constructor, which would throw.
            If String.IsNullOrEmpty(ugcpDepartmentID.Text) Then
                _DepartmentID = New System.Guid
            Else
                _DepartmentID = New System.Guid(Me.ugcpDepartmentID.Text)
            End If

            If String.IsNullOrEmpty(ugcpPositionID.Text) Then
                _PositionID = New System.Guid
            Else
                _PositionID = New System.Guid(Me.ugcpPositionID.Text)
            End If
            If String.IsNullOrEmpty(ugcpSalutationID.Text) Then
                _SalutationID = New System.Guid
            Else
                _SalutationID = New System.Guid(Me.ugcpSalutationID.Text)
            End If

            ' An empty ContactID marks a new contact. The generated ID is written into the row
            ' before Insert, so the next save of this row takes the Update branch.
            If String.IsNullOrEmpty(ugcpContactID.Text) Then
                _ContactID = System.Guid.NewGuid
                dgContact.ActiveRow.Cells("ContactID").Value = _ContactID
                ugcpContactID.Update()
                clsxContact.Insert(_ContactID, _CompanyID, _DepartmentID, _PositionID, _ContactCode, _SalutationID, _ContactFirstName, _ContactInitials, _ContactLastName, _ContactPhone, _ContactMobile, _ContactFax, _ContactEmail, _ContactNote, _ContactPicture, _AddressID, _ContactIsActive)
            Else
                _ContactID = New System.Guid(Me.ugcpContactID.Text)
                clsxContact.Update(_ContactID, _CompanyID, _DepartmentID, _PositionID, _ContactCode, _SalutationID, _ContactFirstName, _ContactInitials, _ContactLastName, _ContactPhone, _ContactMobile, _ContactFax, _ContactEmail, _ContactNote, _ContactPicture, _AddressID, _ContactIsActive)
            End If
            ' The picture and the loaded ID are reset after success so they don't carry over to
            ' the next contact opened in the template.
            m_Picture = Nothing
            m_guidLoadedContactID = Nothing
        Catch ex As Exception
            ToolStripStatusLabel2.ForeColor = Color.Red
            ToolStripStatusLabel2.Text = "   Error..." + ex.Message
            m_Picture = Nothing
            m_guidLoadedContactID = Nothing
            dgEditContact.Close(False)
            Exit Sub
        End Try
        ' Close(True) commits the proxy values into the contact row.
        dgEditContact.Close(True)
    End Sub

    ''' <summary>
    ''' Lets the user pick an image file and keeps its bytes in m_Picture for the contact OK handler
    ''' to save.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim openFile As New OpenFileDialog()
        Dim strName As String
        openFile.InitialDirectory = "c:\"
        openFile.Filter = "jpg files (*.jpg)|*.jpg|All files (*.*)|*.*"
        ' FilterIndex is 1-based, so 2 selects the "All files" filter.
        openFile.FilterIndex = 2
        openFile.RestoreDirectory = True

        If openFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ' Errors are ignored with no message. If the read fails, m_Picture keeps its previous
            ' bytes and pbIcon is unchanged.
            Try
                strName = openFile.FileName
                m_Picture = clsImages.ReadImageToByteArray(strName, 0)
                pbIcon.Image = clsImages.GetImageFromByteArray(m_Picture)
            Catch Ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Layout can fire many times while the template is open. The stored picture is fetched only
    ''' when the contact ID differs from m_guidLoadedContactID.
    ''' </summary>
    Private Sub dgEditContact_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles dgEditContact.Layout
        Dim ds As DataSet
        Dim sID As System.Guid
        Try
            ' A new row has an empty ContactID, so the parse throws and the empty Catch leaves
            ' m_Picture, pbIcon and btnAdditionalInfo as they were.
            sID = New System.Guid(Me.ugcpContactID.Text)
            ' A later layout of the same contact keeps a picture chosen with Browse.
            If sID = m_guidLoadedContactID Then Return
            ds = clsxContact.GetRecord(sID)
            ' Additional Info is enabled only when exactly one stored contact matches the ID; a
            ' contact not yet in the database disables it and clears the picture.
            If ds.Tables(0).Rows.Count = 1 Then
                If ds.Tables(0).Rows(0)("ContactPicture") IsNot DBNull.Value Then
                    m_Picture = ds.Tables(0).Rows(0)("ContactPicture")
                    pbIcon.Image = clsImages.GetImageFromByteArray(m_Picture)
                Else
                    m_Picture = Nothing
                End If
                btnAdditionalInfo.Enabled = True
            Else
                btnAdditionalInfo.Enabled = False
                m_Picture = Nothing
            End If
            ' Recording the ID here makes the early Return above skip later layouts of the same
            ' contact.
            m_guidLoadedContactID = sID
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same lookup pattern as the address buttons, setting SalutationID in the active contact row.
    ''' </summary>
    Private Sub btnSalutation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalutation.Click
        Dim obj As New frmAddLookUp("Salutation")

        obj.ShowDialog()
        PopulateSalutation()
        dgContact.ActiveRow.Cells("SalutationID").Value = g_guidID
        ugcpSalutationID.Update()
    End Sub

    ''' <summary>
    ''' Same lookup pattern, for PositionID.
    ''' </summary>
    Private Sub btnPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPosition.Click
        Dim obj As New frmAddLookUp("Position")
        obj.ShowDialog()
        PopulatePosition()
        dgContact.ActiveRow.Cells("PositionID").Value = g_guidID
        ugcpPositionID.Update()
    End Sub

    ''' <summary>
    ''' Same lookup pattern, for DepartmentID.
    ''' </summary>
    Private Sub btnDepartment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDepartment.Click
        Dim obj As New frmAddLookUp("Department")
        obj.ShowDialog()
        PopulateDepartment()
        dgContact.ActiveRow.Cells("DepartmentID").Value = g_guidID
        ugcpDepartmentID.Update()
    End Sub

    ''' <summary>
    ''' Opens the additional-info form for the template's contact. An empty or invalid ContactID
    ''' makes the Guid constructor throw, and the empty Catch means nothing opens.
    ''' </summary>
    Private Sub btnAdditionalInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdditionalInfo.Click
        Try
            Dim _ContactID As New System.Guid(Me.ugcpContactID.Text)
            Dim frm As New frmContactAdditionalInfo(_ContactID)
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' F3 reruns the contact search with the current name text and active-only filter.
    ''' </summary>
    Private Sub frmCompanyAddEdit_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim key As Integer = e.KeyValue
        Select Case (key)
            Case Microsoft.VisualBasic.vbKeyF3
                PopulateContact(txtName.Text, chkContactActive.Checked)
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Resets the status labels, hides the search menu until the Contacts tab is chosen, and calls
    ''' PopulateCombo before any company data is read.
    ''' </summary>
    Private Sub frmCompanyAddEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolStripStatusLabel2.Text = ""
        SearchF3ToolStripMenuItem.Visible = False
        ToolStripStatusLabel1.ForeColor = Color.Black
        ToolStripStatusLabel1.Text = "Alt + S to save Alt + C to close"
        ' New companies default to active; PopulateForm overwrites this for an existing company.
        chkIsActive.Checked = True
        PopulateCombo()
        ' Comparing a Guid with Nothing compares it with the default Guid, so only a form opened
        ' with a company ID loads a record.
        If m_guidCompanyID <> Nothing Then
            PopulateForm()
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Call Save()
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The search menu is shown only while the tab captioned "Contacts" is selected. The match is
    ''' on the caption text, so renaming that tab would hide the menu.
    ''' </summary>
    Private Sub cntTab_SelectedTabChanged(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles cntTab.SelectedTabChanged
        Dim text As String = cntTab.SelectedTab.Text
        Select Case (text)
            Case "Contacts"
                SearchF3ToolStripMenuItem.Visible = True
                txtName.Focus()
                Application.DoEvents()
            Case Else
                SearchF3ToolStripMenuItem.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Same search as F3.
    ''' </summary>
    Private Sub SearchF3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchF3ToolStripMenuItem.Click
        PopulateContact(txtName.Text, chkContactActive.Checked)
    End Sub

End Class
