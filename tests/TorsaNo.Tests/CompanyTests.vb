Imports System.Windows.Forms

''' <summary>
''' The company screens: frmCompanyAddEdit with its address and contact templates, the lookups of
''' frmAddLookUp, the contact details of frmContactAdditionalInfo and the import from the old system.
''' </summary>
Public Class CompanyTests
    Inherits TestDatabase

    ''' <summary>
    ''' Takes the first TabControl among cntTab's direct child controls and selects the page at
    ''' intIndex. The tests use 1 for the address grid and 2 for the contact grid. Pump is called
    ''' before the caller touches that page's controls.
    ''' </summary>
    Private Shared Sub SelectTab(ByVal frm As frmCompanyAddEdit, ByVal intIndex As Integer)
        frm.cntTab.Controls.OfType(Of TabControl)().First().SelectedIndex = intIndex
        Pump()
    End Sub

    ''' <summary>Starts a new row on the grid's add row and opens the row edit template for it.</summary>
    Private Shared Sub OpenNewRow(ByVal grid As Infragistics.Win.UltraWinGrid.UltraGrid)
        ' OpenTemplate opens on grid.ActiveRow, so this click must leave the new row active. The
        ' template controls that the tests fill next belong to that row.
        ClickGridCell(grid, 0)
        grid.OpenTemplate(grid.ActiveRow)
        Pump()
    End Sub

    <Fact>
    Public Sub SavingANewCompanyWithAnAddressAndAContactWritesTheThreeRows()
        ' The form stores its splitter size in the program's settings; TestConfig puts them back.
        Using cfg As New TestConfig, frm As frmCompanyAddEdit = ShowForm(New frmCompanyAddEdit(Guid.Empty, clsxCompanyType.GetID("Customer")))
            frm.txtCompanyCode.Text = "ACME"
            frm.txtCompanyName.Text = "Acme"
            ' The company is saved before any address or contact exists, so the rows added later
            ' are entered against a company that is already stored.
            frm.SaveToolStripMenuItem.PerformClick()

            SelectTab(frm, 1)
            OpenNewRow(frm.dgAddress)
            ' AddressTypeID reuses the first address type already present. Suburb, postcode, state
            ' and country are inserted here, and their returned IDs are set into the new row's
            ' cells through SetCellValueByUser.
            Dim dictLookups As New Dictionary(Of String, Object) From {
                {"AddressTypeID", clsxAddressType.GetDataSet(True).Tables(0).Rows(0)("AddressTypeID")},
                {"SuburbID", clsxSuburb.Insert("Springfield")}, {"PostcodeID", clsxPostcode.Insert("3000")},
                {"StateID", clsxState.Insert("VIC")}, {"CountryID", clsxCountry.Insert("Australia")}}
            For Each kvLookup As KeyValuePair(Of String, Object) In dictLookups
                frm.dgAddress.SetCellValueByUser(frm.dgAddress.ActiveRow.Cells(kvLookup.Key), kvLookup.Value)
            Next
            frm.ugcpAddressLine1.Text = "1 Main Street"
            frm.btnTemplateOk.PerformClick()

            SelectTab(frm, 2)
            OpenNewRow(frm.dgContact)
            ' Only names and a code: once saved, the new company's grid takes empty initials, phones, email and note.
            frm.ugcpContactCode.Text = "5001"
            frm.ugcpContactFirstName.Text = "John"
            frm.ugcpContactLastName.Text = "Doe"
            frm.dgContact.SetCellValueByUser(frm.dgContact.ActiveRow.Cells("ContactIsActive"), True)
            frm.btnTemplateOk1.PerformClick()
            ' After OK, the grid must hold exactly one contact row, and its first name cell must
            ' read John.
            Assert.Equal("John", Assert.Single(frm.dgContact.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow)()).Cells("ContactFirstName").Text)
            ' A second Save updates the company it inserted.
            frm.SaveToolStripMenuItem.PerformClick()
        End Using

        ' These checks run after the form is disposed. Exactly one ACME company must exist.
        ' Assert.Single over every address row means the test database must start with no
        ' addresses, because the new address is the only row allowed.
        Dim guidCompanyID As Guid = Assert.Single(clsxCompany.GetDataSet().Tables(0).Select("CompanyCode = 'ACME'"))("CompanyID")
        Dim drAddress As DataRow = Assert.Single(clsxAddress.GetDataSet().Tables(0).Rows)
        Assert.Equal("1 Main Street", drAddress("AddressLine1"))
        Assert.Equal(guidCompanyID, drAddress("CompanyID"))
        Dim drContact As DataRow = Assert.Single(clsxContact.GetDataSet().Tables(0).Select("ContactCode = '5001'"))
        ' String.Join turns the Boolean into its text, so an active contact reads "John Doe True".
        Assert.Equal("John Doe True", String.Join(" ", drContact("ContactFirstName"), drContact("ContactLastName"), drContact("ContactIsActive")))
        Assert.Equal(guidCompanyID, drContact("CompanyID"))
    End Sub

    ''' <summary>The companies listed in frmCompanyParent, each with the first names of its contacts.</summary>
    Private Shared Function CompanyList(ByVal frm As frmCompanyParent) As String
        ' Each top-level row becomes "name: first names". The first names come from the row's
        ' first child band and are separated by commas, and the companies are separated by
        ' semicolons, for example "Example Employer: Jane; Zeta Works: Zoe".
        Return String.Join("; ", frm.dg.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow)().Select(Function(row) row.Cells("CompanyName").Text & ": " &
            String.Join(", ", row.ChildBands(0).Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow)().Select(Function(rowContact) rowContact.Cells("ContactFirstName").Text))))
    End Function

    <Fact>
    Public Sub EachListedCompanyShowsItsOwnActiveContacts()
        Dim guidCompanyID As Guid = clsxCompany.Insert(clsxCompanyType.GetID("Employer"), "ZW", "Zeta Works", "", "", "", "", "", "", True, Now, Now)
        clsxContact.Insert(guidCompanyID, Nothing, Nothing, "5002", Nothing, "Zoe", "", "Zed", "", "", "", "", "", Nothing, Nothing, True)
        ' This contact is inserted with its last argument False, and the expected list below shows
        ' only Zoe under Zeta Works, so this contact must not be listed.
        clsxContact.Insert(guidCompanyID, Nothing, Nothing, "5003", Nothing, "Former", "", "Zed", "", "", "", "", "", Nothing, Nothing, False)
        Using cfg As New TestConfig, frmHost As Form = ShowForm(New Form), frm As frmCompanyParent = ShowChild(frmHost, New frmCompanyParent(frmHost))
            ' This test does not insert Example Employer or its contact Jane, so both must come
            ' from the test database's starting data.
            Assert.Equal("Example Employer: Jane; Zeta Works: Zoe", CompanyList(frm))
        End Using
    End Sub

    <Fact>
    Public Sub ASearchMatchingNoCompanyEmptiesTheListAndAMatchingOneFillsItAgain()
        Using cfg As New TestConfig, frmHost As Form = ShowForm(New Form), frm As frmCompanyParent = ShowChild(frmHost, New frmCompanyParent(frmHost))
            Dim strFound As New List(Of String)
            ' A name that matches nothing must leave the list empty, giving "zzz -> ". The
            ' following search must fill the list again with only the matching company.
            For Each strName As String In {"zzz", "Example"}
                frm.txtCompanyName.Text = strName
                ' F3, as the user presses it in the name box (KeyPreview hands it to the form).
                GetType(Form).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {New KeyEventArgs(Keys.F3)})
                strFound.Add(strName & " -> " & CompanyList(frm))
            Next
            Assert.Equal({"zzz -> ", "Example -> Example Employer: Jane"}, strFound)
        End Using
    End Sub

    ''' <summary>
    ''' Enters the name and confirms with OK. After the form is disposed, returns g_guidID as that
    ''' OK left it.
    ''' </summary>
    Private Shared Function AddLookUp(ByVal strType As String, ByVal strName As String) As Guid
        Using frm As frmAddLookUp = ShowForm(New frmAddLookUp(strType))
            frm.txtName.Text = strName
            frm.btnOk.PerformClick()
        End Using
        Return g_guidID
    End Function

    <Theory>
    <InlineData("Suburb")>
    <InlineData("State")>
    <InlineData("Postcode")>
    <InlineData("Country")>
    <InlineData("Salutation")>
    <InlineData("Position")>
    <InlineData("Department")>
    Public Sub ALookupAddedInfrmAddLookUpIsRefusedTheSecondTime(ByVal strType As String)
        ' The same name "4000" serves every lookup type, one theory case each, and the first add
        ' must give a non-empty ID.
        Dim guidAdded As Guid = AddLookUp(strType, "4000")
        Assert.NotEqual(Guid.Empty, guidAdded)
        ' The second time the name is found, so no second row is made and its ID is handed back.
        Assert.Equal(guidAdded, AddLookUp(strType, "4000"))
    End Sub

    <Fact>
    Public Sub TheAdditionalInfoOfAContactIsStoredAndReadBack()
        ' The contact with logon code 1234 is expected in the starting data. The payment type gets
        ' a new Guid, so the combo value can be compared exactly after the form is reopened.
        Dim guidContactID As Guid = clsxContact.GetIDLogonCode("1234")
        Dim guidPaymentTypeID As Guid = Guid.NewGuid
        clstPaymentType.Insert(guidPaymentTypeID, "Weekly", False, False)
        Using frm As frmContactAdditionalInfo = ShowForm(New frmContactAdditionalInfo(guidContactID))
            frm.cmbPaymentType.Value = guidPaymentTypeID
            frm.txtEmployeeCode.Text = "EC7"
            frm.txtEmployeeNumber.Text = "77"
            frm.btnOK.PerformClick()
        End Using
        Using frm As frmContactAdditionalInfo = ShowForm(New frmContactAdditionalInfo(guidContactID))
            ' Reopening the form with the same contact ID reads the saved values back, so the
            ' combo's value must equal the Guid inserted above.
            Assert.Equal(guidPaymentTypeID, frm.cmbPaymentType.Value)
            Assert.Equal("EC7 77", frm.txtEmployeeCode.Text & " " & frm.txtEmployeeNumber.Text)
            ' A second OK updates the contact's one row.
            frm.txtEmployeeNumber.Text = "78"
            frm.btnOK.PerformClick()
        End Using
        Using frm As frmContactAdditionalInfo = ShowForm(New frmContactAdditionalInfo(guidContactID))
            Assert.Equal("EC7 78", frm.txtEmployeeCode.Text & " " & frm.txtEmployeeNumber.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DeletingTwoSelectedContactsDeactivatesBoth()
        Dim guidEmployerTypeID As Guid = clsxCompanyType.GetID("Employer")
        ' Single throws unless exactly one company has the Employer type, so the starting data
        ' must hold exactly one employer.
        Dim guidEmployerID As Guid = clsxCompany.GetDataSet().Tables(0).Rows.Cast(Of DataRow)().Single(Function(dr) guidEmployerTypeID.Equals(dr("CompanyTypeID")))("CompanyID")
        clsxContact.Insert(guidEmployerID, Nothing, Nothing, "5002", Nothing, "John", "", "Doe", "", "", "", "", "", Nothing, Nothing, True)
        Using cfg As New TestConfig, frm As frmCompanyAddEdit = ShowForm(New frmCompanyAddEdit(guidEmployerID, guidEmployerTypeID))
            SelectTab(frm, 2)
            ' dgContact is read through the DataGridView it contains. Only rows whose Tag is an
            ' UltraGridRow are selected, and every other row is left unselected.
            Dim dgv As DataGridView = frm.dgContact.Controls.OfType(Of DataGridView)().First()
            For Each dgvRow As DataGridViewRow In dgv.Rows
                dgvRow.Selected = TypeOf dgvRow.Tag Is Infragistics.Win.UltraWinGrid.UltraGridRow
            Next
            ' This is set up before the key press, so the message box the delete raises is
            ' answered Yes.
            AnswerNextMessageBox("Yes")
            ' The Delete key.
            GetType(DataGridView).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {New Message, Keys.Delete})
            Pump()
        End Using

        ' No rows may come back for the employer with these arguments, which covers both selected
        ' contacts.
        Assert.Empty(clsxContact.GetDataSet(guidEmployerID, "", True).Tables(0).Rows)
    End Sub

    <Fact>
    Public Sub TheImportBringsTheOldSystemsActiveContactsInUnderTheEmployer()
        Using cfg As New TestConfig
            ' MakeDatabase gives the connection string that is stored below as
            ' ConnectionStringOld. The same database is also opened directly as OldSystem.db in
            ' DatabaseFolder, through Mono.Data.Sqlite rather than SqlClient, to clear Mary's
            ' initials before the import.
            Dim strOld As String = MakeDatabase("OldSystem")
            ' Mary has no initials in the old system.
            Using cnnOld As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(DatabaseFolder, "OldSystem.db")), cmdNoInitials As New Mono.Data.Sqlite.SqliteCommand("UPDATE xContacts SET ContactInitials = NULL WHERE ContactCode = '2002'", cnnOld)
                cnnOld.Open()
                cmdNoInitials.ExecuteNonQuery()
            End Using
            ' The import reads the old database through this setting, which is stored inside the
            ' TestConfig block and is therefore put back when cfg is disposed.
            cfg.Store("ConnectionStringOld", strOld)
            Using frm As frmImportFromOldSystem = ShowForm(New frmImportFromOldSystem)
                frm.btnImportContacts.PerformClick()
            End Using
        End Using

        Dim guidEmployerTypeID As Guid = clsxCompanyType.GetID("Employer")
        Dim guidEmployerID As Guid = clsxCompany.GetDataSet().Tables(0).Rows.Cast(Of DataRow)().Single(Function(dr) guidEmployerTypeID.Equals(dr("CompanyTypeID")))("CompanyID")
        ' Tom Green (2003) is not active in the old system and stays out.
        Dim lstImported As List(Of DataRow) = clsxContact.GetDataSet().Tables(0).Rows.Cast(Of DataRow)().Where(Function(dr) CStr(dr("ContactNote")).StartsWith("Imported")).ToList()
        Assert.Equal("2001 Peter Brown, 2002 Mary Smith", String.Join(", ", lstImported.Select(Function(dr) dr("ContactCode") & " " & dr("ContactFirstName") & " " & dr("ContactLastName"))))
        ' Each imported contact must belong to the one Employer company found above.
        Assert.All(lstImported, Sub(dr) Assert.Equal(guidEmployerID, dr("CompanyID")))
    End Sub

End Class
