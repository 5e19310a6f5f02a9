Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The time screens as frmParent opens them: Summary, Daily, Weekly, the timesheet editor and the
''' reconcile errors.
''' </summary>
Public Class TimeScreenTests
    Inherits TestDatabase

    ' The contact Jane Citizen of the seeded Employer company.
    Private Shared ReadOnly s_guidJane As New Guid("91000000-0000-0000-0000-000000000001")

    ''' <summary>
    ''' Every event belongs to the seeded contact. With blnIsActive False the event is stored as
    ''' reconcile leaves events it has dealt with.
    ''' </summary>
    Private Shared Sub Clock(ByVal strType As String, ByVal dtWhen As Date, Optional ByVal blnIsActive As Boolean = True)
        clstTransactions.Insert(dtWhen, clstTransactionType.GetID(strType), blnIsActive, Now, "", False, s_guidJane)
    End Sub

    ''' <summary>Jane works yesterday 08:00 to 16:30 with a half hour break, and the reconcile runs.</summary>
    Private Shared Sub ReconcileYesterday()
        ' 08:00 to 16:30 is 510 minutes, less a 30 minute break, which gives 480 normal minutes.
        ' These are the 8:30, 8:00 and 0:30 (8.5, 8 and 0.5) the Daily test expects.
        Dim dtDay As Date = Today.AddDays(-1)
        Clock("Start Shift", dtDay.AddHours(8))
        Clock("Start Break", dtDay.AddHours(12))
        Clock("End Break", dtDay.AddHours(12.5))
        Clock("End Shift", dtDay.AddHours(16.5))
        TimeSheetReconcile()
    End Sub

    ''' <summary>A reconciled shift of intMinutes from dtStart, all normal time.</summary>
    Private Shared Sub Shift(ByVal guidContactID As Guid, ByVal dtStart As Date, ByVal intMinutes As Integer)
        ' The row is written straight to the timesheet, without reconcile. intMinutes is passed
        ' both as the shift total and as the normal time, and every other total is "0".
        clstTimeSheet.Insert(guidContactID, dtStart, dtStart.AddMinutes(intMinutes), CStr(intMinutes), "0", CStr(intMinutes), "0", "0", "0", "0", "0", "0", "0", False, Now, "")
    End Sub

    Private Shared Function NewHost() As Form
        ' Each screen under test opens as a child of this host, as the main window would open it.
        Return ShowForm(New Form With {.Size = New Drawing.Size(1475, 1062)})
    End Function

    Private Shared Function Texts(ByVal row As UltraGridRow, ByVal ParamArray astrColumns() As String) As String()
        ' Text is the cell's shown value, so the tests check the formatting the user sees, such as
        ' "8:30" against "8.5".
        Return astrColumns.Select(Function(strColumn) row.Cells(strColumn).Text).ToArray()
    End Function

    <Fact>
    Public Sub SummaryListsTheContactOnShiftAndCancelDeactivatesTheErrorOfALoneOldStartShift()
        ' The start three days back gets the "No end shift" error. The start an hour ago keeps the
        ' contact on the live grid.
        Clock("Start Shift", Now.AddDays(-3))
        Clock("Start Shift", Now.AddHours(-1))
        TimeSheetReconcile()

        Using frmHost As Form = NewHost()
            Dim frm As frmSummaryView = ShowChild(frmHost, New frmSummaryView(frmHost))
            Assert.Equal("Citizen, Jane", frm.dgLiveData.Rows.Cast(Of UltraGridRow)().Single().Cells("Name").Text)
            ' The error grid is grouped: its first row is the contact, and that row's child band
            ' holds the contact's errors.
            Dim rowError As UltraGridRow = frm.dgErrors.Rows(0).ChildBands(0).Rows.Cast(Of UltraGridRow)().Single()
            Assert.Equal("No end shift found for period", rowError.Cells("ErrorLogDescription").Text)

            ' Cancel asks for confirmation, so the answer is queued before the click; otherwise
            ' the message box would block the test.
            AnswerNextMessageBox("Yes")
            ClickGridCellButton(frm.dgErrors, rowError, "Cancel")

            ' With True, no error is left to report, and the grid shows no errors either.
            Assert.False(CheckReconcileError(True))
            Assert.Equal(0, frm.dgErrors.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DailyShowsTheReconciledDayInHoursAndMinutesAndInDecimalHours()
        ReconcileYesterday()

        Using frmHost As Form = NewHost()
            Dim frm As frmTimeSheetDaily = ShowChild(frmHost, New frmTimeSheetDaily(frmHost))
            Dim astrColumns() As String = {"Name", "TimeSheetShiftTotal", "TimeSheetNormalTime", "TimeSheetBreakTotal"}
            Assert.Equal({"Citizen, Jane", "8:30", "8:00", "0:30"}, Texts(frm.dg.Rows.Cast(Of UltraGridRow)().Single(), astrColumns))

            ' Unchecking switches the grid to decimal hours. Pump lets the form handle the change
            ' before the cells are read.
            frm.chkViewHrMin.Checked = False
            Pump()

            Assert.Equal({"Citizen, Jane", "8.5", "8", "0.5"}, Texts(frm.dg.Rows.Cast(Of UltraGridRow)().Single(), astrColumns))
        End Using
    End Sub

    <Fact>
    Public Sub DailyExcelExportWritesTheRowsOfTheGrid()
        ReconcileYesterday()
        ' The file lies in the database folder, so it is deleted with that folder after the test.
        Dim strFile As String = IO.Path.Combine(DatabaseFolder, "Daily.xls")

        Using frmHost As Form = NewHost()
            Dim frm As frmTimeSheetDaily = ShowChild(frmHost, New frmTimeSheetDaily(frmHost))
            ' What the Excel menu item does with the file chosen in its save dialog.
            GetType(frmTimeSheetDaily).GetMethod("ExportToExcel", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {strFile})
        End Using

        Using fsFile As New IO.FileStream(strFile, IO.FileMode.Open, IO.FileAccess.Read)
            Dim sheet As NPOI.SS.UserModel.ISheet = New NPOI.HSSF.UserModel.HSSFWorkbook(fsFile).GetSheetAt(0)
            ' Row 0 holds the column headers and row 1 the single reconciled day. LastRowNum
            ' counts from zero, so 1 means no further rows.
            Assert.Equal({"Name", "Shift Total"}, {sheet.GetRow(0).GetCell(0).StringCellValue, sheet.GetRow(0).GetCell(1).StringCellValue})
            Assert.Equal({"Citizen, Jane", "8:30"}, {sheet.GetRow(1).GetCell(0).StringCellValue, sheet.GetRow(1).GetCell(1).StringCellValue})
            Assert.Equal(1, sheet.LastRowNum)
        End Using
    End Sub

    <Fact>
    Public Sub WeeklyShowsTheWeekFromTheStartOfWeekDayOfTheContactsFoundByName()
        ' The seeded start of the week is Monday, the weekly grid's first day column.
        Dim dtWeekStart As Date = Today.AddDays(CheckStartOfWeekDay())
        clstTimeSheet.Insert(s_guidJane, dtWeekStart.AddHours(8), dtWeekStart.AddHours(16), "480", "0", "480", "0", "0", "0", "0", "0", "0", "0", False, Now, "")
        ' A second contact with a 240 minute shift from 09:00, so the grid has two rows before the
        ' search.
        Shift(clsxContact.Insert(New Guid("90000000-0000-0000-0000-000000000001"), Nothing, Nothing, "2001", Nothing, "Peter", "P", "Brown", "", "", "", "", "", Nothing, Nothing, True), dtWeekStart.AddHours(9), 240)

        Using frmHost As Form = NewHost()
            Dim frm As frmTimeSheetWeekly = ShowChild(frmHost, New frmTimeSheetWeekly(frmHost))
            Assert.Equal(2, frm.dg.Rows.Count)
            ' A part of the name, as on the Daily screen; Peter's shift is left out of the grid.
            frm.txtName.Text = "itiz"
            frm.SearchToolStripMenuItem.PerformClick()
            Pump()
            Dim row As UltraGridRow = frm.dg.Rows.Cast(Of UltraGridRow)().Single()
            ' day1 is the start day with 480 minutes, shown as 8:00; day2 has no shift and shows
            ' 0:00.
            Assert.Equal({"Citizen, Jane", "8:00", "0:00"}, Texts(row, "Name", "day1", "day2"))
            ' The child band holds the separate timesheet rows behind the day totals.
            Assert.Equal("8:00", row.ChildBands(0).Rows.Cast(Of UltraGridRow)().Single().Cells("TimeSheetShiftTotal").Text)
        End Using
    End Sub

    <Fact>
    Public Sub WeeklyFromAMidWeekDateAddsUpEachDaysShiftsUnderItsOwnDate()
        ' A Wednesday picked in the date box: its two shifts add up, and the next Monday's shift
        ' sits under that Monday's date.
        Dim dtWednesday As Date = #5/1/2024#
        Shift(s_guidJane, dtWednesday.AddHours(8), 240)
        Shift(s_guidJane, dtWednesday.AddHours(13), 240)
        ' Five days after the Wednesday, 450 minutes, shown as 7:30.
        Shift(s_guidJane, dtWednesday.AddDays(5).AddHours(8), 450)

        Using frmHost As Form = NewHost()
            Dim frm As frmTimeSheetWeekly = ShowChild(frmHost, New frmTimeSheetWeekly(frmHost))
            frm.dtDateTime.Value = dtWednesday
            frm.SearchToolStripMenuItem.PerformClick()
            Pump()
            ' The week starts at the picked date: day1 sums 240 + 240 = 480 minutes, shown as
            ' 8:00, and day6 is the picked date plus 5.
            Assert.Equal({"8:00", "0:00", "7:30"}, Texts(frm.dg.Rows.Cast(Of UltraGridRow)().Single(), "day1", "day2", "day6"))
            Assert.Equal(Format(dtWednesday.AddDays(5), "ddd d MMM"), frm.dg.DisplayLayout.Bands(0).Columns("day6").Header.Caption)
        End Using
    End Sub

    <Fact>
    Public Sub TimeSheetEditOkOnAGoodSequenceMakesATimeSheetRow()
        ' A lone start shift as the reconcile leaves it, edited as the Summary's Edit opens it.
        Dim dtStart As Date = Today.AddDays(-1).AddHours(8)
        Clock("Start Shift", dtStart, False)
        ' The window runs one minute either side of the start, so the grid holds just that
        ' transaction.
        Using frm As frmTimeSheetEdit = ShowForm(New frmTimeSheetEdit(Nothing, s_guidJane, dtStart.AddMinutes(-1), dtStart.AddMinutes(1)))
            ClickGridCell(frm.dg, 0)
            frm.dg.OpenTemplate(frm.dg.ActiveRow)
            Pump()
            frm.dtTime.Value = dtStart.AddHours(8)
            ' The type picker is the ComboBox inside ugcpTransactionTypeID, so the type is chosen
            ' by its exact text.
            Dim cboType As ComboBox = frm.ugcpTransactionTypeID.Controls.OfType(Of ComboBox)().First()
            cboType.SelectedIndex = cboType.FindStringExact("End Shift")
            frm.btnTemplateOk.PerformClick()
            Pump()
            ' Template OK added the end shift as a second row.
            Assert.Equal(2, frm.dg.Rows.Count)

            ' Form OK turns the now complete start and end pair into a timesheet row of 480
            ' minutes.
            frm.btnOk.PerformClick()
            Pump()
        End Using

        Dim drSheet As DataRow = clstTimeSheet.GetDataSetWeeklyView(s_guidJane, dtStart).Tables(0).Rows.Cast(Of DataRow)().Single()
        Assert.Equal({dtStart, dtStart.AddHours(8)}, {CDate(drSheet("TimeSheetStartTime")), CDate(drSheet("TimeSheetEndTime"))})
        Assert.Equal("480", CStr(drSheet("TimeSheetShiftTotal")))
    End Sub

    <Fact>
    Public Sub TimeSheetEditInAddModeTakesATransactionForThePickedContact()
        ' As Daily's Add opens it: no contact, the whole chosen day.
        Dim dtDay As Date = Today.AddDays(-1)
        ' Ending at 23:59:59 covers the whole chosen day.
        Using frm As frmTimeSheetEdit = ShowForm(New frmTimeSheetEdit(Nothing, Nothing, dtDay, dtDay.Add(New TimeSpan(23, 59, 59))))
            ' The contact has to be picked before a transaction can be added; Pump lets the form
            ' react first.
            frm.cmbContact.Value = s_guidJane
            Pump()
            ClickGridCell(frm.dg, 0)
            frm.dg.OpenTemplate(frm.dg.ActiveRow)
            Pump()
            frm.dtTime.Value = dtDay.AddHours(8)
            Dim cboType As ComboBox = frm.ugcpTransactionTypeID.Controls.OfType(Of ComboBox)().First()
            cboType.SelectedIndex = cboType.FindStringExact("Start Shift")
            frm.btnTemplateOk.PerformClick()
            Pump()
        End Using

        ' Exactly one transaction of that day is found for the picked contact, at the time set in
        ' the template.
        Dim drTransaction As DataRow = clstTransactions.GetDataSet(s_guidJane, dtDay, dtDay.AddDays(1), False).Tables(0).Rows.Cast(Of DataRow)().Single()
        Assert.Equal(dtDay.AddHours(8), CDate(drTransaction("TransactionDateTime")))
    End Sub

    <Fact>
    Public Sub TimeSheetEditOkOnTwoStartShiftsChangesNothingAndMarksTheSecond()
        Dim dtStart As Date = Today.AddDays(-1).AddHours(8)
        Clock("Start Shift", dtStart, False)
        Clock("Start Shift", dtStart.AddHours(1), False)
        ' Two start shifts in a row, then an end, is a sequence the edit screen refuses.
        Clock("End Shift", dtStart.AddHours(8), False)

        Using frm As frmTimeSheetEdit = ShowForm(New frmTimeSheetEdit(Nothing, s_guidJane, dtStart, dtStart.AddHours(8)))
            ' OK on this sequence shows a message box, so its answer is queued first.
            AnswerNextMessageBox("OK")
            frm.btnOk.PerformClick()
            Pump()

            Assert.Equal(DialogResult.None, frm.DialogResult)
            ' DialogResult stays None, so the form is not closed. The second start shift, in row
            ' 1, is marked in red.
            Assert.Equal(Drawing.Color.Red, frm.dg.Rows(1).Appearance.ForeColor)
        End Using

        ' Nothing as contact asks for every contact's rows; none were made.
        Assert.Equal(0, clstTimeSheet.GetDataSetWeeklyView(Nothing, dtStart).Tables(0).Rows.Count)
        ' All three transactions are still counted.
        Assert.Equal(3, clstTransactions.GetDataSet(s_guidJane, dtStart, dtStart.AddHours(8), False).Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub ReconcileErrorsListTheErrorsOfTheContactsFoundByName()
        Clock("Start Shift", Now.AddDays(-3))
        Clock("Start Shift", Now.AddHours(-1))
        TimeSheetReconcile()

        Using frmHost As Form = NewHost()
            Dim frm As frmReconcileError = ShowChild(frmHost, New frmReconcileError(frmHost))
            Dim row As UltraGridRow = frm.dg.Rows.Cast(Of UltraGridRow)().Single()
            Assert.Equal("Citizen, Jane", row.Cells("Name").Text)
            Assert.Equal("No end shift found for period", row.ChildBands(0).Rows(0).Cells("ErrorLogDescription").Text)

            ' No contact with errors matches this name, so the search leaves the grid empty.
            frm.txtName.Text = "Brown"
            frm.SearchToolStripMenuItem.PerformClick()
            Pump()

            Assert.Equal(0, frm.dg.Rows.Count)
        End Using
    End Sub

End Class
