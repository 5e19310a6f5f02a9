Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The setup screens opened from the main window's Setup menu: payment types, users, holidays,
''' messages and permission setup, each driven through its grid, templates and buttons.
''' </summary>
Public Class SetupTests
    Inherits TestDatabase

    ' The seeded privilege Administrator (src/Database/TorsaNo.sql).
    Private Shared ReadOnly s_guidAdministrator As New Guid("70000000-0000-0000-0000-000000000001")

    ''' <summary>Starts a new row on the grid's add row and opens its template with a double-click.</summary>
    Private Shared Sub OpenNewRow(ByVal grid As UltraGrid)
        ' Row 0 of the grid's DataGridView is clicked, which makes it the grid's ActiveRow; this
        ' fits grids whose add row comes first, and the privilege grid, whose add row is at the
        ' bottom, clicks its last row instead.
        ClickGridCell(grid, 0)
        ' ActiveRow is read after the click, so the double-click lands on the row the click
        ' activated.
        DoubleClickGridRow(grid, grid.ActiveRow)
    End Sub

    ''' <summary>The first row of the grid's rows whose cell strColumnKey holds objValue.</summary>
    Private Shared Function RowWith(ByVal rows As RowsCollection, ByVal strColumnKey As String, ByVal objValue As Object) As UltraGridRow
        ' Object.Equals compares by value, so a Guid argument matches a boxed Guid cell; First
        ' throws when no row holds the value, which fails the test.
        Return rows.Cast(Of UltraGridRow)().First(Function(row) Object.Equals(row.Cells(strColumnKey).Value, objValue))
    End Function

    <Fact>
    Public Sub APaymentTypeWithDayHoursAddedHereDrivesTheReconcileTiers()
        ' This one date names both the weekday row whose hours are set below and the day the shift
        ' is clocked on, so the hours apply to that shift.
        Dim dtDay As Date = Today.AddDays(-2)
        ' The form stores its splitter size in the program's settings; TestConfig puts them back.
        Using cfg As New TestConfig, frmHost As Form = ShowForm(New Form With {.Size = New Drawing.Size(1000, 800)}), frm As frmPaymentType = ShowChild(frmHost, New frmPaymentType(frmHost))
            OpenNewRow(frm.dgPaymentType)
            ' The payment type is added through the form's template, not through the data classes.
            frm.ugcpPaymentTypeDescription.Text = "Casual"
            frm.btnTemplateOk.PerformClick()
            ' The events left by the save are handled before the grid's rows are searched for the
            ' new type.
            Pump()

            ' The double-click lists the type's days (and opens its own template, left unchanged).
            DoubleClickGridRow(frm.dgPaymentType, RowWith(frm.dgPaymentType.Rows, "PaymentTypeDescription", "Casual"))
            ' The double-click also opened the payment type's own template; Cancel closes it
            ' unchanged and leaves the type's day grid filled.
            frm.btnTemplateCancel.PerformClick()
            ' One row per day of the week.
            Assert.Equal(7, frm.dg.Rows.Count)
            ' The DayID cell shows the day's name, matched against the English DayOfWeek name,
            ' e.g. "Wednesday" when dtDay is a Wednesday.
            DoubleClickGridRow(frm.dg, frm.dg.Rows.Cast(Of UltraGridRow)().First(Function(row) row.Cells("DayID").Text = dtDay.DayOfWeek.ToString()))
            ' Eight normal hours, then one hour at one and a half, then two hours at double for
            ' that weekday.
            frm.ugcplnkPaymentDayNormal.Text = "8"
            frm.ugcplnkPaymentDayOneHalf.Text = "1"
            frm.ugcplnkPaymentDayTwo.Text = "2"
            frm.btnTemplateOk1.PerformClick()
        End Using

        ' The company and contact are made in code; only the payment type comes from the form.
        Dim guidCompanyID As Guid = clsxCompany.Insert(clsxCompanyType.GetID("Customer"), "C", "Company", "", "", "", "", "", "", True, Now, Now)
        Dim guidContactID As Guid = clsxContact.Insert(guidCompanyID, Nothing, Nothing, "1234", Nothing, "Ann", "A", "Smith", "", "", "", "", "", Nothing, Nothing, True)
        ' Row 0 of the payment types is the one linked, so the result below holds only while that
        ' row is the type saved above with its day hours.
        clstContactAddon.Insert(guidContactID, clstPaymentType.GetDataSet().Tables(0).Rows(0)("PaymentTypeID"), "1", "1", True)
        ' A clock in at 08:00 and out at 18:00 of dtDay: ten hours, 600 minutes.
        For Each kvClock As KeyValuePair(Of String, Double) In {New KeyValuePair(Of String, Double)("Start Shift", 8), New KeyValuePair(Of String, Double)("End Shift", 18)}
            clstTransactions.Insert(dtDay.AddHours(kvClock.Value), clstTransactionType.GetID(kvClock.Key), True, Now, "", False, guidContactID)
        Next

        TimeSheetReconcile()

        ' 600 minutes: 480 normal, 60 at one and a half, the other 60 double.
        Dim drTimeSheet As DataRow = Assert.Single(clstTimeSheet.GetDataSetWeeklyView(guidContactID, dtDay).Tables(0).Rows)
        ' Traced: of 600 minutes, the first 480 fill the 8 normal hours, the next 60 fill the one
        ' hour at one and a half, and the last 60 use half of the 120 double minutes.
        Assert.Equal("480 60 60", String.Join(" ", drTimeSheet("TimeSheetNormalTime"), drTimeSheet("TimeSheetOneHalfTimes"), drTimeSheet("TimeSheetTwoTimes")))
    End Sub

    <Fact>
    Public Sub AUserAddedHereCanLogOn()
        ' The template's fields are ugcp controls; the combo box and check box are found among
        ' their child controls.
        Using cfg As New TestConfig, frmHost As Form = ShowForm(New Form), frm As frmUsersView = ShowChild(frmHost, New frmUsersView(frmHost))
            OpenNewRow(frm.dg)
            frm.ugcpUserName.Text = "sam"
            frm.ugcpUserPassword.Text = "secret"
            ' Index 0 picks the first privilege the combo lists, which the assertion below expects
            ' to be Administrator.
            frm.ugcpPrivilegeID.Controls.OfType(Of ComboBox)().First().SelectedIndex = 0
            frm.ugcpUserIsActive.Controls.OfType(Of CheckBox)().First().Checked = True
            frm.btnTemplateOk.PerformClick()
        End Using

        ' frmLogOn is shown without ShowDialog, so OK can be pressed directly and the result read
        ' from DialogResult.
        Using frmLog As frmLogOn = ShowForm(New frmLogOn)
            frmLog.txtUserName.Text = "sam"
            frmLog.txtPassword.Text = "secret"
            frmLog.btnOK.PerformClick()

            Assert.Equal(DialogResult.OK, frmLog.DialogResult)
            ' Log-on stores the user's ID and privilege in the globals, checked here through the
            ' user's name.
            Assert.Equal("sam", clsxUsers.GetName(g_guidLoggedOnID))
            Assert.Equal(s_guidAdministrator, g_guidLoggedOnPrivilegeID)
        End Using
    End Sub

    <Fact>
    Public Sub AHolidayRangeFromTheEditorLandsOneRowPerDayAndIsDeletedTheSameWay()
        Using frmHost As Form = ShowForm(New Form), frm As frmHolidayView = ShowChild(frmHost, New frmHolidayView(frmHost))
            ' Double-clicks the first day of the week view and answers the editor with actEditor.
            Dim DoubleClickMonday = Sub(actEditor As Action(Of frmHolidayAddEdit))
                                        ' The timer starts before the double-click because the
                                        ' editor holds the thread until actEditor answers it;
                                        ' Using disposes the timer afterwards so it cannot answer
                                        ' a later editor.
                                        Using tmrEditor As Timer = WhenShown(Function(frmShown) TypeOf frmShown Is frmHolidayAddEdit, Sub(frmShown) actEditor(frmShown))
                                            ' A left press with two clicks at x 5, y 30, inside
                                            ' the first day of the week view.
                                            Dim arrArgs() As Object = {New MouseEventArgs(MouseButtons.Left, 2, 5, 30, 0)}
                                            ' The protected OnMouseDown and OnDoubleClick are
                                            ' reached by reflection, pressing first so the day
                                            ' under the point is the calendar's active day when
                                            ' the double-click opens the editor.
                                            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.calWeekCalendar, arrArgs)
                                            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.calWeekCalendar, {EventArgs.Empty})
                                        End Using
                                    End Sub

            DoubleClickMonday(Sub(frmEditor)
                                  ' End date two days after the start: a range of three days.
                                  frmEditor.dtpEndDate.Value = frmEditor.dtpStartDate.Value.AddDays(2)
                                  frmEditor.txtDescription.Text = "Show Days"
                                  frmEditor.btnOK.PerformClick()
                              End Sub)
            ' The active day is read after the editor closed; it is the day the press landed on.
            Dim dtMonday As Date = frm.calWeekCalendar.CalendarInfo.ActiveDay.Date
            Dim dtHolidays As DataTable = clstPublicHoliday.GetDataSet().Tables(0)
            ' The rows are sorted, as the data set's order is not relied on: one row for each of
            ' the three days.
            Assert.Equal({dtMonday, dtMonday.AddDays(1), dtMonday.AddDays(2)}, dtHolidays.Rows.Cast(Of DataRow)().Select(Function(dr) CDate(dr("PublicHolidayDate"))).OrderBy(Function(dt) dt).ToArray())
            ' The calendar shows the three days as holidays, so the view reloads them after the
            ' save.
            Assert.Equal(3, frm.calWeekCalendar.CalendarInfo.Holidays.Count)

            ' Cancel in the editor leaves the three rows as they were.
            DoubleClickMonday(Sub(frmEditor) frmEditor.btnCancel.PerformClick())
            Assert.Equal(3, clstPublicHoliday.GetDataSet().Tables(0).Rows.Count)

            DoubleClickMonday(Sub(frmEditor)
                                  ' The editor, opened on a saved day, loads that day's
                                  ' description.
                                  Assert.Equal("Show Days", frmEditor.txtDescription.Text)
                                  ' The same three-day range is given to Delete, so every row it
                                  ' added is removed.
                                  frmEditor.dtpEndDate.Value = frmEditor.dtpStartDate.Value.AddDays(2)
                                  frmEditor.btnDelete.PerformClick()
                              End Sub)
            Assert.Equal(0, clstPublicHoliday.GetDataSet().Tables(0).Rows.Count)
            ' The calendar drops them too.
            Assert.Equal(0, frm.calWeekCalendar.CalendarInfo.Holidays.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AMessageAddedHereIsAmongTheDailyMessages()
        Using frmHost As Form = ShowForm(New Form), frm As frmMessagesView = ShowChild(frmHost, New frmMessagesView(frmHost))
            OpenNewRow(frm.dgMessages)
            frm.ugcpMessageDescription.Text = "Welcome back"
            ' Start yesterday and end today, so today falls in the message's range.
            frm.ugcpMessageDateStart.Text = Today.AddDays(-1).ToShortDateString()
            frm.ugcpMessageDateEnd.Text = Today.ToShortDateString()
            frm.ugcpContactID.Controls.OfType(Of ComboBox)().First().SelectedIndex = 0
            frm.ugcpMessageIsActive.Controls.OfType(Of CheckBox)().First().Checked = True
            frm.btnTemplateOk.PerformClick()
        End Using

        ' Single also proves that only this message is among today's messages.
        Dim drMessage As DataRow = Assert.Single(clstMessage.GetDailyMessages().Tables(0).Rows)
        Assert.Equal("Welcome back", drMessage("MessageDescription"))
    End Sub

    <Fact>
    Public Sub EachPrivilegeAddedHereGetsOneLinkPerMenuAlsoWhenSavedAgain()
        ' Links sums each privilege's permission rows for the values 1 and 2 passed to
        ' GetDataSetPermission; every privilege is expected to have one link per main menu row.
        Dim intMenus As Integer = clsappMainMenu.GetDataSet().Tables(0).Rows.Count
        ' The number of links of each privilege.
        Dim Links = Function() clsxPrivilege.GetDataSet().Tables(0).Rows.Cast(Of DataRow)().Select(Function(dr) clslnkPrivilegeMenu.GetDataSetPermission(dr("PrivilegeID"), 1, "").Tables(0).Rows.Count + clslnkPrivilegeMenu.GetDataSetPermission(dr("PrivilegeID"), 2, "").Tables(0).Rows.Count)
        Using frmHost As Form = ShowForm(New Form With {.Size = New Drawing.Size(1000, 800)}), frm As frmPermissionSetup = ShowChild(frmHost, New frmPermissionSetup(frmHost))
            ' With the seeded Administrator these make three privileges.
            For Each strDescription As String In {"Clerk", "Viewer"}
                ' The grid's add row is at the bottom.
                ClickGridCell(frm.dgPrivilege, frm.dgPrivilege.Controls.OfType(Of DataGridView)().First().Rows.Count - 1)
                ' The click made the add row active, so this opens the new row's template.
                DoubleClickGridRow(frm.dgPrivilege, frm.dgPrivilege.ActiveRow)
                frm.ugcpPrivilegeDescription.Text = strDescription
                frm.btnTemplateOk.PerformClick()
                Pump()
            Next
            ' Three entries: Administrator, Clerk and Viewer, each with intMenus links.
            Assert.Equal({intMenus, intMenus, intMenus}, Links())

            ' OK on an existing privilege's template saves its links again.
            DoubleClickGridRow(frm.dgPrivilege, RowWith(frm.dgPrivilege.Rows, "PrivilegeDescription", "Viewer"))
            ' Saving an existing privilege unchanged must not add a second set of links.
            frm.btnTemplateOk.PerformClick()
            Assert.Equal({intMenus, intMenus, intMenus}, Links())

            ' A new description keeps the level that Viewer got as the third privilege.
            DoubleClickGridRow(frm.dgPrivilege, RowWith(frm.dgPrivilege.Rows, "PrivilegeDescription", "Viewer"))
            ' Viewer was added third, so its level is 3; a renamed privilege keeps that level.
            frm.ugcpPrivilegeDescription.Text = "Viewers"
            frm.btnTemplateOk.PerformClick()
            Assert.Equal(3, CInt(clsxPrivilege.GetDataSet().Tables(0).Select("PrivilegeDescription = 'Viewers'").Single()("PrivilegeLevel")))
        End Using
    End Sub

    <Fact>
    Public Sub APrivilegeWhoseMenuCannotBeLoadedShowsTheErrorAndNoOtherPrivilegesSwitches()
        ' Clerk is inserted in code, at level 2.
        clsxPrivilege.Insert(Guid.NewGuid, 2, "Clerk")
        Using frmHost As Form = ShowForm(New Form With {.Size = New Drawing.Size(1000, 800)}), frm As frmPermissionSetup = ShowChild(frmHost, New frmPermissionSetup(frmHost))
            ' Opening Administrator first fills frm.dg with its menu; Cancel only closes its
            ' template.
            DoubleClickGridRow(frm.dgPrivilege, RowWith(frm.dgPrivilege.Rows, "PrivilegeID", s_guidAdministrator))
            frm.btnTemplateCancel.PerformClick()
            ' An item of a group that has no group menu cannot be related to one.
            clsappMainMenu.Insert(Guid.NewGuid, "Orphan", "Orphan", 9, 2, 1, Nothing, True, False, True, False)

            ' The timer is set before the double-click, since the error's message box holds the
            ' thread until OK is pressed.
            AnswerNextMessageBox("OK")
            ' Loading Clerk's menu now fails on the orphan item inserted above.
            DoubleClickGridRow(frm.dgPrivilege, RowWith(frm.dgPrivilege.Rows, "PrivilegeDescription", "Clerk"))
            frm.btnTemplateCancel.PerformClick()

            ' The status switches to Clerk while the grid is left empty, so Administrator's rows
            ' are not shown under Clerk's name.
            Assert.Equal("Set Permission : Clerk", frm.lblStatus.Text)
            Assert.Equal(0, frm.dg.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub MainMenuSetupSavesAGroupAndAnItemWithTheirOwnPictureAndModules()
        ' The seeded Setup group and its Users item.
        Dim guidSetup As New Guid("60000000-0000-0000-0000-000000000003")
        Dim guidUsers As New Guid("60000000-0000-0000-0000-000000000032")
        Dim dicPictures As New Dictionary(Of Guid, Byte())
        For Each guidMenu As Guid In {guidSetup, guidUsers}
            ' A 2 by 2 PNG whose one coloured pixel differs between the two, so each menu gets its
            ' own bytes.
            Using bmp As New Drawing.Bitmap(2, 2), msPicture As New IO.MemoryStream
                bmp.SetPixel(0, 0, If(guidMenu = guidSetup, Drawing.Color.Red, Drawing.Color.Blue))
                bmp.Save(msPicture, Drawing.Imaging.ImageFormat.Png)
                dicPictures(guidMenu) = msPicture.ToArray()
            End Using
            Dim drMenu As DataRow = clsappMainMenu.GetRecord(guidMenu).Tables(0).Rows(0)
            ' The other columns are read back and written again, so only the picture changes
            ' before the form opens.
            clsappMainMenu.Update(guidMenu, drMenu("MainMenuKey"), drMenu("MainMenuDescription"), drMenu("MainMenuGroup"), drMenu("MainMenuLevel"), drMenu("MainMenuOrder"), dicPictures(guidMenu), True, False, True, False)
        Next

        Using cfg As New TestConfig, frmHost As Form = ShowForm(New Form With {.Size = New Drawing.Size(1000, 800)}), frm As frmConfigurationMenu = ShowChild(frmHost, New frmConfigurationMenu(frmHost))
            ' Users' template loads its picture and is cancelled; then the group and the item are saved.
            DoubleClickGridRow(frm.dgLevel1, RowWith(frm.dgLevel1.Rows, "MainMenuID", guidSetup))
            frm.btnTemplateCancel1.PerformClick()
            ' Opening Users' template loads its picture; Cancel leaves it unsaved.
            DoubleClickGridRow(frm.dgLevel2, RowWith(frm.dgLevel2.Rows, "MainMenuID", guidUsers))
            frm.btnTemplateCancel.PerformClick()
            DoubleClickGridRow(frm.dgLevel1, RowWith(frm.dgLevel1.Rows, "MainMenuID", guidSetup))
            frm.ugcpMainMenuDescription1.Text = "Settings"
            frm.btnTemplateOk1.PerformClick()
            DoubleClickGridRow(frm.dgLevel2, RowWith(frm.dgLevel2.Rows, "MainMenuID", guidUsers))
            ' The item is saved with nothing changed in its template.
            frm.btnTemplateOk.PerformClick()
        End Using

        For Each guidMenu As Guid In {guidSetup, guidUsers}
            Dim drMenu As DataRow = clsappMainMenu.GetRecord(guidMenu).Tables(0).Rows(0)
            ' Each row keeps its own bytes after the form saved it, so neither picture replaced
            ' the other.
            Assert.Equal(dicPictures(guidMenu), drMenu("MainMenuPicture"))
            ' The module flags read False, True, False after the save.
            Assert.Equal("False True False", String.Join(" ", drMenu("MainMenuIsAssetInventory"), drMenu("MainMenuIsTime"), drMenu("MainMenuIsPOS")))
        Next
        Assert.Equal("Settings", clsappMainMenu.GetRecord(guidSetup).Tables(0).Rows(0)("MainMenuDescription"))
    End Sub

    <Fact>
    Public Sub UncheckingAMenuInPermissionSetupTakesItOutOfThatPrivilegesMenu()
        Using frmHost As Form = ShowForm(New Form With {.Size = New Drawing.Size(1000, 800)}), frm As frmPermissionSetup = ShowChild(frmHost, New frmPermissionSetup(frmHost))
            DoubleClickGridRow(frm.dgPrivilege, RowWith(frm.dgPrivilege.Rows, "PrivilegeID", s_guidAdministrator))
            frm.btnTemplateCancel.PerformClick()
            ' Users is a child row in the band below the Setup group row.
            Dim rowUsers As UltraGridRow = RowWith(RowWith(frm.dg.Rows, "MainMenuDescription", "Setup").ChildBands(0).Rows, "MainMenuDescription", "Users")
            ' The click on the row's check box: its row becomes the active one, then its value changes.
            DoubleClickGridRow(frm.dg, rowUsers)
            ' SetCellValueByUser changes the check box as the user would, so the grid's own events
            ' save the change.
            frm.dg.SetCellValueByUser(rowUsers.Cells("lnkPrivilegeMenuIsActive"), False)
        End Using

        ' Logging on as Administrator, the main window builds its menu from the links just
        ' changed.
        g_guidLoggedOnPrivilegeID = s_guidAdministrator
        Using cfg As New TestConfig, frm As frmParent = ShowForm(New frmParent)
            Dim lstKeys As List(Of String) = frm.MainMenu.Groups("Setup").Items.Select(Function(item) item.Key).ToList()
            ' Setup lists its other five items and no Users.
            Assert.Equal({"Payment", "Holiday", "Message", "MainMenuSetup", "PermissionSetup"}, lstKeys)
        End Using
    End Sub

End Class
