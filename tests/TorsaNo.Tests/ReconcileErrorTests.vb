''' <summary>
''' Tests CheckReconcileError and GetReconcileErrorContact against error log rows made by LogError,
''' each tied to a Start Shift transaction of one contact. The Boolean passed to each function is
''' matched against the active flag the error rows were logged with. The contact list is filtered by
''' the text given as a name prefix, with an empty text matching every contact.
''' </summary>
Public Class ReconcileErrorTests
    Inherits TestDatabase

    ' The employer and its contact Jane Citizen from the seed rows of TorsaNo.sql.
    Private Shared ReadOnly s_guidEmployer As New Guid("90000000-0000-0000-0000-000000000001")
    Private Shared ReadOnly s_guidJaneCitizen As New Guid("91000000-0000-0000-0000-000000000001")

    Private Shared Sub LogError(ByVal guidContactID As Guid, ByVal blnIsActive As Boolean)
        ' The error row refers to a transaction, so a Start Shift is inserted for the contact
        ' first and its ID is passed on to the error log.
        Dim guidTransactionID As Guid = clstTransactions.Insert(Now, clstTransactionType.GetID("Start Shift"), False, Now, "", False, guidContactID)

        clstErrorLog.Insert(Now, guidTransactionID, "No end shift found for period", blnIsActive)
    End Sub

    <Fact>
    Public Sub CheckReconcileErrorLooksForTheGivenFlag()
        Assert.False(CheckReconcileError(True))

        LogError(s_guidJaneCitizen, True)

        Assert.True(CheckReconcileError(True))
        Assert.False(CheckReconcileError(False))
    End Sub

    <Fact>
    Public Sub GetReconcileErrorContactListsEachContactOnceByNamePrefix()
        Dim guidPeterBrown As Guid = clsxContact.Insert(s_guidEmployer, Nothing, Nothing, "2001", Nothing, "Peter", "P", "Brown", "", "", "", "", "", Nothing, Nothing, True)

        ' Jane gets two errors so the list below shows that a contact with several errors still
        ' appears only once.
        LogError(s_guidJaneCitizen, True)
        LogError(s_guidJaneCitizen, True)
        LogError(guidPeterBrown, True)

        Dim dtContacts As DataTable = GetReconcileErrorContact("", True).Tables(0)
        Assert.Equal({"Brown, Peter", "Citizen, Jane"}, dtContacts.Rows.Cast(Of DataRow).Select(Function(dr) CStr(dr("Name"))).ToArray())

        dtContacts = GetReconcileErrorContact("Cit", True).Tables(0)
        Assert.Equal(1, dtContacts.Rows.Count)
        Assert.Equal(s_guidJaneCitizen, dtContacts.Rows(0)("ContactID"))

        ' All errors were logged active, so asking for inactive ones finds no contact.
        Assert.Equal(0, GetReconcileErrorContact("", False).Tables(0).Rows.Count)
    End Sub

End Class
