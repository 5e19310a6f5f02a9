''' <summary>
''' Shows a weekly timesheet grid with one parent row per contact of the active Employer companies,
''' carrying seven daily totals from the chosen date, and that contact's individual entries for the
''' week beneath it. Populatedg builds the contact table through CreateDataSet, fetches the week's
''' entries, relates the two by ContactID and binds them to the grid. The grid's InitializeLayout
''' and InitializeRow handlers then set the captions and turn stored minutes into hours or
''' hours-and-minutes text. Loading the form, the Search menu, F3 and the hours/minutes check box
''' all rebuild the grid this way, while the splitter position is shared through a global and an app
''' setting.
''' </summary>
Public Class frmTimeSheetWeekly
    ''' <summary>
    ''' Declared WithEvents so the parent's Resize runs m_frmParent_Resize; the form created here is
    ''' replaced by the constructor argument, and FormClosed later sets it to Nothing.
    ''' </summary>
    Private WithEvents m_frmParent As New Windows.Forms.Form
    Public Sub New(ByVal frm As Windows.Forms.Form)
        ' Set first: the designer's ClientSize raises Resize, which sizes the splitter from this form.
        m_frmParent = frm
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Chooses the splitter distance once per run and applies it on every call. A nonzero global
    ''' wins; otherwise the saved setting is used, or 15% of the parent's height when none is saved.
    ''' For a parent 733 pixels high, 733 * 0.15 = 109.95, which CInt rounds to 110. Because only a
    ''' zero global is replaced, later resizes reapply the same pixel distance instead of rescaling
    ''' it to the new height.
    ''' </summary>
    Private Sub ResizeSplitContainer()
        Dim iHeight As Integer = m_frmParent.Size.Height
        If clsAppConfigSettings.ReadSetting("frmTimeSheetWeekly") = Nothing Then
            If g_intTimeSheetWeeklySplitterSize = 0 Then g_intTimeSheetWeeklySplitterSize = CInt(iHeight * 0.15)
        Else
            If g_intTimeSheetWeeklySplitterSize = 0 Then g_intTimeSheetWeeklySplitterSize = CInt(clsAppConfigSettings.ReadSetting("frmTimeSheetWeekly"))
        End If
        SetSplitterDistance(Me.SplitContainer1, g_intTimeSheetWeeklySplitterSize)
    End Sub
    ''' <summary>
    ''' Keeps the position the user left in the global, so later openings in this run reuse it, and
    ''' in the app setting for the next run, where ResizeSplitContainer reads it while the global is
    ''' still 0.
    ''' </summary>
    Private Sub frmTimeSheetWeekly_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        g_intTimeSheetWeeklySplitterSize = Me.SplitContainer1.SplitterDistance
        clsAppConfigSettings.WriteSetting("frmTimeSheetWeekly", CStr(g_intTimeSheetWeeklySplitterSize))

    End Sub
    ''' <summary>
    ''' Resizes of both this form and the parent reapply the splitter distance, so it stays fixed in
    ''' pixels whichever window changes size.
    ''' </summary>
    Private Sub frmTimeSheetWeekly_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeSplitContainer()
    End Sub
    ''' <summary>
    ''' Assigning Nothing to a WithEvents field unhooks its handlers, so a later resize of the
    ''' parent no longer calls into this closed form.
    ''' </summary>
    Private Sub frmTimeSheetWeekly_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        m_frmParent = Nothing
    End Sub

    Private Sub m_frmParent_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_frmParent.Resize
        ResizeSplitContainer()
    End Sub
    ''' <summary>
    ''' Builds the parent table with one row per active contact of each active Employer company
    ''' whose name contains the Name box, with names as "Last, First". day1 to day7 hold that
    ''' contact's shift totals in minutes for the seven days from the chosen date, and each day's
    ''' cell stays DBNull when nothing is recorded for it.
    ''' </summary>
    Private Function CreateDataSet() As DataSet

        ' The table gets its own DataSet here; Populatedg copies the table out into the DataSet it
        ' actually binds.
        Dim ds As DataSet = New DataSet()
        Dim dt As DataTable = New DataTable

        ' ContactID is the parent key of the relation built in Populatedg and is hidden in the
        ' grid.
        Dim dcID As DataColumn = New DataColumn("ContactID", Type.GetType("System.Guid"))
        Dim dcFullName As DataColumn = New DataColumn("Name", Type.GetType("System.String"))
        ' The day columns are text so that InitializeRow can later store either a decimal hour
        ' count or a formatted hours-and-minutes string in the same cell.
        Dim dcDay1 As DataColumn = New DataColumn("day1", Type.GetType("System.String"))
        Dim dcDay2 As DataColumn = New DataColumn("day2", Type.GetType("System.String"))
        Dim dcDay3 As DataColumn = New DataColumn("day3", Type.GetType("System.String"))
        Dim dcDay4 As DataColumn = New DataColumn("day4", Type.GetType("System.String"))
        Dim dcDay5 As DataColumn = New DataColumn("day5", Type.GetType("System.String"))
        Dim dcDay6 As DataColumn = New DataColumn("day6", Type.GetType("System.String"))
        Dim dcDay7 As DataColumn = New DataColumn("day7", Type.GetType("System.String"))

        dt.Columns.Add(dcID)
        dt.Columns.Add(dcFullName)
        dt.Columns.Add(dcDay1)
        dt.Columns.Add(dcDay2)
        dt.Columns.Add(dcDay3)
        dt.Columns.Add(dcDay4)
        dt.Columns.Add(dcDay5)
        dt.Columns.Add(dcDay6)
        dt.Columns.Add(dcDay7)

        Dim dsCompany, dsContact, dsTimeSheet As DataSet
        Dim typeID As Guid

        ' The two parameters restrict the company list to the Employer type and to active
        ' companies; each company found adds its contacts in the loop below.
        typeID = clsxCompanyType.GetID("Employer")
        Dim paramsCompany(1) As SqlClient.SqlParameter
        paramsCompany(0) = New SqlClient.SqlParameter("@CompanyTypeID", typeID)
        paramsCompany(1) = New SqlClient.SqlParameter("@CompanyIsActive", True)
        dsCompany = clsxCompany.GetDataSet(paramsCompany)

        ' Rows are added company by company and, within a company, in the order GetDataSet returns
        ' the contacts; nothing here sorts them.
        For i As Integer = 0 To dsCompany.Tables(0).Rows.Count - 1
            ' A part of the name finds the contact, as on the Daily screen; an empty box lists all.
            dsContact = clsxContact.GetDataSet(CType(dsCompany.Tables(0).Rows(i).Item("CompanyID"), Guid), txtName.Text, True)


            For j As Integer = 0 To dsContact.Tables(0).Rows.Count - 1
            ' A row is made for every contact even when the week holds no entries for them; its
            ' day cells then stay DBNull until InitializeRow shows them as 0.
            Dim dataRow As DataRow = dt.NewRow()
            dataRow.Item("ContactID") = dsContact.Tables(0).Rows(j).Item("ContactID")
            dataRow.Item("Name") = dsContact.Tables(0).Rows(j).Item("ContactLastName") & ", " & dsContact.Tables(0).Rows(j).Item("ContactFirstName")

            ' Entries are fetched per contact for the week starting at the picker's value; its
            ' time of day plays no part in the day count below, which compares only the .Date
            ' parts.
            dsTimeSheet = clstTimeSheet.GetDataSetWeeklyView(CType(dsContact.Tables(0).Rows(j).Item("ContactID"), Guid), CType(dtDateTime.Value, Date))


            For k As Integer = 0 To dsTimeSheet.Tables(0).Rows.Count - 1
                ' Entries are placed by the number of days from the chosen date to their start
                ' time, so a shift running past midnight counts on the day it began, and the
                ' entries of one day add up to the day's total (the totals are text in minutes).
                Dim strDay As String = "day" & (DateDiff(DateInterval.Day, CType(dtDateTime.Value, Date).Date, CType(dsTimeSheet.Tables(0).Rows(k).Item("TimeSheetStartTime"), Date).Date) + 1)
                ' The day offset has to land in 0 to 6, since only day1 to day7 exist, so this
                ' relies on GetDataSetWeeklyView returning entries of those seven days. With
                ' Monday chosen, an entry starting Wednesday gives DateDiff 2 and so day3. Val of
                ' an empty cell is 0, so the first entry of a day starts the sum: with 480 and
                ' then 30 minutes, the cell goes from DBNull to "480" and then to Val("480") + 30
                ' = 510, stored back as text.
                dataRow.Item(strDay) = Val(dataRow.Item(strDay) & "") + Val(dsTimeSheet.Tables(0).Rows(k).Item("TimeSheetShiftTotal") & "")

            Next

            ' Added only once all of this contact's entries have been summed into it.
            dt.Rows.Add(dataRow)

        Next
       Next

        ds.Tables.Add(dt)


        Return ds
    End Function
    ''' <summary>
    ''' Rebuilds the whole grid from the database on every call, so the cells always start from
    ''' minutes before InitializeRow converts them. Any failure while loading or binding is shown in
    ''' a message box; a failure before the DataSource assignment leaves the grid showing its
    ''' previous data.
    ''' </summary>
    Private Sub Populatedg()
        Dim dsContact = New DataSet()
        Dim dsTimeSheet = New DataSet()
        Dim dsMain = New DataSet()

        Try
            dsContact = CreateDataSet()
            ' Nothing is passed in place of a contact ID here, unlike the per-contact call in
            ' CreateDataSet; these rows reach their contact only through the relation below.
            dsTimeSheet = clstTimeSheet.GetDataSetWeeklyView(Nothing, CType(dtDateTime.Value, Date))
            ' Copies are needed because a DataTable can belong to only one DataSet at a time, and
            ' both tables still sit in the DataSets they came from. Tables(0) becomes band 0 of
            ' the grid and Tables(1), the child side of the relation, becomes band 1.
            dsMain.Tables.Add(dsContact.Tables(0).Copy())
            dsMain.Tables.Add(dsTimeSheet.Tables(0).Copy())


            'TimeSheetlID parent is ContactID

            Dim relTimeSheet As DataRelation
            ' The relation is added without constraints: the week's entries of contacts that are
            ' not listed (filtered out by name, or made inactive) have no parent row and are left
            ' out of the grid instead of making Add throw.
            relTimeSheet = New DataRelation("TimeSheet", dsmain.Tables(0).Columns("ContactID"), dsmain.Tables(1).Columns("ContactID"), False)
            dsmain.Relations.Add(relTimeSheet)


            ' Binding raises InitializeLayout and then InitializeRow for the rows, which set the
            ' captions and convert the minutes for display.
            dg.DataSource = dsmain
            dg.DataBind()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try

    End Sub

    ''' <summary>
    ''' Band 0 is the contact table and band 1 the timesheet entries under each contact. The
    ''' captions are worked out from the picker's date each time the layout is initialized, so they
    ''' follow the date used by the latest rebuild.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = CType(11, Infragistics.Win.UIElementBorderStyle)

        dg.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("Name").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(0).Columns("Name").Header.Caption = "Name"
        dg.DisplayLayout.Bands(0).Columns("Name").Width = 200

        dg.DisplayLayout.Bands(0).Columns("day1").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(0).Columns("day2").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(0).Columns("day3").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(0).Columns("day4").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(0).Columns("day5").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(0).Columns("day6").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(0).Columns("day7").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

        ' These captions count from the chosen date, as day1 to day7 are filled.
        dg.DisplayLayout.Bands(0).Columns("day1").Header.Caption = Format(CType(dtDateTime.Value, Date).AddDays(0), "ddd d MMM")
        ' The "ddd d MMM" pattern gives the short weekday name, the day of the month without a
        ' leading zero and the short month name, so the seven headers read as consecutive days
        ' from the chosen date.
        dg.DisplayLayout.Bands(0).Columns("day2").Header.Caption = Format(CType(dtDateTime.Value, Date).AddDays(1), "ddd d MMM")
        dg.DisplayLayout.Bands(0).Columns("day3").Header.Caption = Format(CType(dtDateTime.Value, Date).AddDays(2), "ddd d MMM")
        dg.DisplayLayout.Bands(0).Columns("day4").Header.Caption = Format(CType(dtDateTime.Value, Date).AddDays(3), "ddd d MMM")
        dg.DisplayLayout.Bands(0).Columns("day5").Header.Caption = Format(CType(dtDateTime.Value, Date).AddDays(4), "ddd d MMM")
        dg.DisplayLayout.Bands(0).Columns("day6").Header.Caption = Format(CType(dtDateTime.Value, Date).AddDays(5), "ddd d MMM")
        dg.DisplayLayout.Bands(0).Columns("day7").Header.Caption = Format(CType(dtDateTime.Value, Date).AddDays(6), "ddd d MMM")


        ' TimeSheetID and ContactID only identify and link rows, so they are hidden in the child
        ' band.
        dg.DisplayLayout.Bands(1).Columns("TimeSheetID").Hidden = True
        dg.DisplayLayout.Bands(1).Columns("ContactID").Hidden = True

        ' The visible child columns are NoEdit, so the values InitializeRow rewrites for display
        ' cannot be edited by the user.
        dg.DisplayLayout.Bands(1).Columns("TimeSheetStartTime").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(1).Columns("TimeSheetStartTime").Header.Caption = "Start Shift"
        dg.DisplayLayout.Bands(1).Columns("TimeSheetStartTime").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(1).Columns("TimeSheetStartTime").Width = 100

        dg.DisplayLayout.Bands(1).Columns("TimeSheetEndTime").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(1).Columns("TimeSheetEndTime").Header.Caption = "End Shift"
        dg.DisplayLayout.Bands(1).Columns("TimeSheetEndTime").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(1).Columns("TimeSheetEndTime").Width = 100

        dg.DisplayLayout.Bands(1).Columns("TimeSheetShiftTotal").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(1).Columns("TimeSheetShiftTotal").Header.Caption = "Shift Total"
        dg.DisplayLayout.Bands(1).Columns("TimeSheetShiftTotal").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(1).Columns("TimeSheetShiftTotal").Width = 100

        dg.DisplayLayout.Bands(1).Columns("TimeSheetBreakTotal").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(1).Columns("TimeSheetBreakTotal").Header.Caption = "Break Total"
        dg.DisplayLayout.Bands(1).Columns("TimeSheetBreakTotal").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(1).Columns("TimeSheetBreakTotal").Width = 100

        dg.DisplayLayout.Bands(1).Columns("TimeSheetNormalTime").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(1).Columns("TimeSheetNormalTime").Header.Caption = "Normal"
        dg.DisplayLayout.Bands(1).Columns("TimeSheetNormalTime").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(1).Columns("TimeSheetNormalTime").Width = 100

        dg.DisplayLayout.Bands(1).Columns("TimeSheetOneHalfTimes").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(1).Columns("TimeSheetOneHalfTimes").Header.Caption = "1 1/2x"
        dg.DisplayLayout.Bands(1).Columns("TimeSheetOneHalfTimes").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(1).Columns("TimeSheetOneHalfTimes").Width = 100


        dg.DisplayLayout.Bands(1).Columns("TimeSheetTwoTimes").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(1).Columns("TimeSheetTwoTimes").Header.Caption = "2x"
        dg.DisplayLayout.Bands(1).Columns("TimeSheetTwoTimes").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(1).Columns("TimeSheetTwoTimes").Width = 100

        dg.DisplayLayout.Bands(1).Columns("TimeSheetTwoHalfTimes").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(1).Columns("TimeSheetTwoHalfTimes").Header.Caption = "2 1/2x"
        dg.DisplayLayout.Bands(1).Columns("TimeSheetTwoHalfTimes").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(1).Columns("TimeSheetTwoHalfTimes").Width = 100

        dg.DisplayLayout.Bands(1).Columns("TimeSheetSickTime").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(1).Columns("TimeSheetSickTime").Header.Caption = "Sick"
        dg.DisplayLayout.Bands(1).Columns("TimeSheetSickTime").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(1).Columns("TimeSheetSickTime").Width = 100

        dg.DisplayLayout.Bands(1).Columns("TimeSheetAnnualTime").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(1).Columns("TimeSheetAnnualTime").Header.Caption = "Annual"
        dg.DisplayLayout.Bands(1).Columns("TimeSheetAnnualTime").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(1).Columns("TimeSheetAnnualTime").Width = 100

        dg.DisplayLayout.Bands(1).Columns("TimeSheetOtherTime").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(1).Columns("TimeSheetOtherTime").Header.Caption = "Other"
        dg.DisplayLayout.Bands(1).Columns("TimeSheetOtherTime").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(1).Columns("TimeSheetOtherTime").Width = 100

        ' These columns arrive with the timesheet rows but are kept out of view.
        dg.DisplayLayout.Bands(1).Columns("TimeSheetRDO").Hidden = True

        dg.DisplayLayout.Bands(1).Columns("TimeSheetIsSentToMYOB").Hidden = True
        dg.DisplayLayout.Bands(1).Columns("TimeSheetSentToMYOBDate").Hidden = True
        dg.DisplayLayout.Bands(1).Columns("TimeSheetComment").Hidden = True

    End Sub

    ''' <summary>
    ''' Turns stored minutes into the chosen display unit as each row is initialized. With the check
    ''' box ticked, FormatHoursMinutes writes its text form; otherwise the value is minutes / 60
    ''' rounded to two places, so 510 minutes shows as 8.5 and 100 minutes, 1.6667, shows as 1.67.
    ''' </summary>
    Private Sub dg_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles dg.InitializeRow
        Try
            ' Band 0 rows carry the contact's day totals, band 1 rows a single timesheet entry.
            Select Case e.Row.Band.Index
                Case 0
                    ' Days with no entries are still DBNull from CreateDataSet; setting 0 first
                    ' lets both conversions below work on a number.
                    If e.Row.Cells("day1").Value Is System.DBNull.Value Then e.Row.Cells("day1").Value = 0
                    If e.Row.Cells("day2").Value Is System.DBNull.Value Then e.Row.Cells("day2").Value = 0
                    If e.Row.Cells("day3").Value Is System.DBNull.Value Then e.Row.Cells("day3").Value = 0
                    If e.Row.Cells("day4").Value Is System.DBNull.Value Then e.Row.Cells("day4").Value = 0
                    If e.Row.Cells("day5").Value Is System.DBNull.Value Then e.Row.Cells("day5").Value = 0
                    If e.Row.Cells("day6").Value Is System.DBNull.Value Then e.Row.Cells("day6").Value = 0
                    If e.Row.Cells("day7").Value Is System.DBNull.Value Then e.Row.Cells("day7").Value = 0

                    If chkViewHrMin.Checked = True Then
                        e.Row.Cells("day1").Value = mdlTimeAndAttendance.FormatHoursMinutes(e.Row.Cells("day1").Value)
                        e.Row.Cells("day2").Value = mdlTimeAndAttendance.FormatHoursMinutes(e.Row.Cells("day2").Value)
                        e.Row.Cells("day3").Value = mdlTimeAndAttendance.FormatHoursMinutes(e.Row.Cells("day3").Value)
                        e.Row.Cells("day4").Value = mdlTimeAndAttendance.FormatHoursMinutes(e.Row.Cells("day4").Value)
                        e.Row.Cells("day5").Value = mdlTimeAndAttendance.FormatHoursMinutes(e.Row.Cells("day5").Value)
                        e.Row.Cells("day6").Value = mdlTimeAndAttendance.FormatHoursMinutes(e.Row.Cells("day6").Value)
                        e.Row.Cells("day7").Value = mdlTimeAndAttendance.FormatHoursMinutes(e.Row.Cells("day7").Value)
                    Else
                        ' The day cells hold text such as "510", which late binding converts to a
                        ' number for the division; the rounded result goes back into the text
                        ' column.
                        e.Row.Cells("day1").Value = Math.Round(e.Row.Cells("day1").Value / 60, 2)
                        e.Row.Cells("day2").Value = Math.Round(e.Row.Cells("day2").Value / 60, 2)
                        e.Row.Cells("day3").Value = Math.Round(e.Row.Cells("day3").Value / 60, 2)
                        e.Row.Cells("day4").Value = Math.Round(e.Row.Cells("day4").Value / 60, 2)
                        e.Row.Cells("day5").Value = Math.Round(e.Row.Cells("day5").Value / 60, 2)
                        e.Row.Cells("day6").Value = Math.Round(e.Row.Cells("day6").Value / 60, 2)
                        e.Row.Cells("day7").Value = Math.Round(e.Row.Cells("day7").Value / 60, 2)
                    End If
                Case 1

                    ' Child rows get no DBNull step. Any conversion that throws is swallowed by
                    ' the empty Catch below, which leaves the remaining cells of that row as they
                    ' were. Start and end times are not converted, only the minute totals.
                    If chkViewHrMin.Checked = True Then
                        e.Row.Cells("TimeSheetShiftTotal").Value = mdlTimeAndAttendance.FormatHoursMinutes(e.Row.Cells("TimeSheetShiftTotal").Value)
                        e.Row.Cells("TimeSheetNormalTime").Value = mdlTimeAndAttendance.FormatHoursMinutes(e.Row.Cells("TimeSheetNormalTime").Value)
                        e.Row.Cells("TimeSheetOneHalfTimes").Value = mdlTimeAndAttendance.FormatHoursMinutes(e.Row.Cells("TimeSheetOneHalfTimes").Value)
                        e.Row.Cells("TimeSheetTwoTimes").Value = mdlTimeAndAttendance.FormatHoursMinutes(e.Row.Cells("TimeSheetTwoTimes").Value)
                        e.Row.Cells("TimeSheetTwoHalfTimes").Value = mdlTimeAndAttendance.FormatHoursMinutes(e.Row.Cells("TimeSheetTwoHalfTimes").Value)
                        e.Row.Cells("TimeSheetBreakTotal").Value = mdlTimeAndAttendance.FormatHoursMinutes(e.Row.Cells("TimeSheetBreakTotal").Value)
                        e.Row.Cells("TimeSheetSickTime").Value = mdlTimeAndAttendance.FormatHoursMinutes(e.Row.Cells("TimeSheetSickTime").Value)
                        e.Row.Cells("TimeSheetAnnualTime").Value = mdlTimeAndAttendance.FormatHoursMinutes(e.Row.Cells("TimeSheetAnnualTime").Value)
                        e.Row.Cells("TimeSheetOtherTime").Value = mdlTimeAndAttendance.FormatHoursMinutes(e.Row.Cells("TimeSheetOtherTime").Value)

                    Else
                        e.Row.Cells("TimeSheetShiftTotal").Value = Math.Round(e.Row.Cells("TimeSheetShiftTotal").Value / 60, 2)
                        e.Row.Cells("TimeSheetNormalTime").Value = Math.Round(e.Row.Cells("TimeSheetNormalTime").Value / 60, 2)
                        e.Row.Cells("TimeSheetOneHalfTimes").Value = Math.Round(e.Row.Cells("TimeSheetOneHalfTimes").Value / 60, 2)
                        e.Row.Cells("TimeSheetTwoTimes").Value = Math.Round(e.Row.Cells("TimeSheetTwoTimes").Value / 60, 2)
                        e.Row.Cells("TimeSheetTwoHalfTimes").Value = Math.Round(e.Row.Cells("TimeSheetTwoHalfTimes").Value / 60, 2)
                        e.Row.Cells("TimeSheetBreakTotal").Value = Math.Round(e.Row.Cells("TimeSheetBreakTotal").Value / 60, 2)
                        e.Row.Cells("TimeSheetSickTime").Value = Math.Round(e.Row.Cells("TimeSheetSickTime").Value / 60, 2)
                        e.Row.Cells("TimeSheetAnnualTime").Value = Math.Round(e.Row.Cells("TimeSheetAnnualTime").Value / 60, 2)
                        e.Row.Cells("TimeSheetOtherTime").Value = Math.Round(e.Row.Cells("TimeSheetOtherTime").Value / 60, 2)
                    End If

            End Select
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' KeyPreview lets the form's KeyDown see F3 even while the grid or another control has focus.
    ''' The picker is moved from the current time by the day offset CheckStartOfWeekDay returns,
    ''' before the first load.
    ''' </summary>
    Private Sub frmTimeSheetWeekly_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
        dtDateTime.Value = Now.AddDays(mdlTimeAndAttendance.CheckStartOfWeekDay())
        Populatedg()
    End Sub
    ''' <summary>
    ''' Closing goes through FormClosing, which saves the splitter position.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Search, F3 and the check box all rebuild the grid with the current name filter and date.
    ''' </summary>
    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        Populatedg()
    End Sub
    ''' <summary>
    ''' A rebuild is needed because the bound cells already hold hours or formatted text; converting
    ''' those again would treat a converted value as minutes.
    ''' </summary>
    Private Sub chkViewHrMin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkViewHrMin.CheckedChanged
        Populatedg()
    End Sub

    ''' <summary>
    ''' F3 does the same as Search; other keys are not handled here.
    ''' </summary>
    Private Sub frmTimeSheetWeekly_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyValue
            Case Keys.F3
                Populatedg()
        End Select
    End Sub
End Class
