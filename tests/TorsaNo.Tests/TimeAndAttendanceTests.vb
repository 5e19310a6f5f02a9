''' <summary>
''' The reconcile engine of mdlTimeAndAttendance and its week and time helpers.
''' </summary>
Public Class TimeAndAttendanceTests
    Inherits TestDatabase

    ''' <summary>
    ''' The company type is looked up by its description, so it must be one the shipped script
    ''' seeds; the new contact is active and has no transactions or payment type until a test adds
    ''' them.
    ''' </summary>
    Private Shared Function NewContact(ByVal strCompanyType As String) As Guid
        Dim guidCompanyID As Guid = clsxCompany.Insert(clsxCompanyType.GetID(strCompanyType), "C", "Company", "", "", "", "", "", "", True, Now, Now)
        Return clsxContact.Insert(guidCompanyID, Nothing, Nothing, "1234", Nothing, "Ann", "A", "Smith", "", "", "", "", "", Nothing, Nothing, True)
    End Function

    Private Shared Sub Clock(ByVal guidContactID As Guid, ByVal strType As String, ByVal dtWhen As Date)
        ' Each call stores one active transaction of the named type for the contact at dtWhen.
        ' Reconcile works on these, so the order of the calls within a test does not matter, only
        ' their times.
        clstTransactions.Insert(dtWhen, clstTransactionType.GetID(strType), True, Now, "", False, guidContactID)
    End Sub

    ' Gives the contact a payment type of 8 normal, 1 one-and-a-half, 2 double and half an hour
    ' two-and-a-half a day, but decTuesdayNormal normal hours on Tuesday.
    Private Shared Sub GivePaymentType(ByVal guidContactID As Guid, ByVal decTuesdayNormal As Decimal)
        ' A new ID on each call, so each contact gets a payment type of its own.
        Dim guidPaymentTypeID As Guid = Guid.NewGuid
        clstPaymentType.Insert(guidPaymentTypeID, "Standard", False, False)
        ' Days are matched by their description, so only the row described as "Tuesday" gets
        ' decTuesdayNormal and every other seeded day gets 8.
        For Each drDay As DataRow In clstDay.GetDataSet().Tables(0).Rows
            clstlnkPaymentDay.Insert(guidPaymentTypeID, CType(drDay("DayID"), Guid), "", 0D, If(CStr(drDay("DayDescription")) = "Tuesday", decTuesdayNormal, 8D), 1D, 2D, 0.5D, 0D, True, Now, Now)
        Next
        ' The link from contact to payment type is what lets reconcile split the worked minutes
        ' into tiers for this contact.
        clstContactAddon.Insert(guidContactID, guidPaymentTypeID, "1", "1", True)
    End Sub

    Private Shared Function ErrorsOf(ByVal guidContactID As Guid) As List(Of String)
        Dim lstErrors As New List(Of String)
        ' The error dataset holds the errors of every contact, so they are filtered here by
        ' ContactID. Keeping them as a list lets a test compare exact contents, and a repeated log
        ' would show as a second entry.
        For Each drError As DataRow In GetReconcileErrorDataset("", True).Tables(0).Rows
            If CType(drError("ContactID"), Guid) = guidContactID Then lstErrors.Add(drError("TransactionTypeDescription") & ": " & drError("ErrorLogDescription"))
        Next
        Return lstErrors
    End Function

    <Fact>
    Public Sub ReconcileTurnsOneCycleIntoATimeSheetRowSplitByThePaymentType()
        Dim guidContactID As Guid = NewContact("Customer")
        GivePaymentType(guidContactID, 8D)
        ' Two days back, so the whole shift lies in the past.
        Dim dtDay As Date = Today.AddDays(-2)
        Clock(guidContactID, "Start Shift", dtDay.AddHours(8))
        Clock(guidContactID, "Start Break", dtDay.AddHours(12))
        Clock(guidContactID, "End Break", dtDay.AddHours(12.5))
        Clock(guidContactID, "End Shift", dtDay.AddHours(18))
        ' A week earlier, 840 minutes fill every tier.
        Clock(guidContactID, "Start Shift", dtDay.AddDays(-7).AddHours(6))
        ' 06:00 to 20:00 is 840 minutes with no break, more than the 480 + 60 + 120 + 30 = 690 the
        ' four tiers hold.
        Clock(guidContactID, "End Shift", dtDay.AddDays(-7).AddHours(20))

        TimeSheetReconcile()

        ' 600 minutes at work less a 30 minute break: 480 normal, 60 at one and a half, 30 double.
        Dim drTimeSheet As DataRow = Assert.Single(clstTimeSheet.GetDataSetWeeklyView(guidContactID, dtDay).Tables(0).Rows)
        Assert.Equal("600 30 480 60 30 0", String.Join(" ", drTimeSheet("TimeSheetShiftTotal"), drTimeSheet("TimeSheetBreakTotal"), drTimeSheet("TimeSheetNormalTime"), drTimeSheet("TimeSheetOneHalfTimes"), drTimeSheet("TimeSheetTwoTimes"), drTimeSheet("TimeSheetTwoHalfTimes")))
        ' With False the clock events that reconcile dealt with are counted, so the four events
        ' are kept rather than deleted.
        Assert.Equal(4, clstTransactions.GetDataSet(guidContactID, dtDay, dtDay.AddDays(1), False).Tables(0).Rows.Count)
        ' The long day lies a week earlier, so its own weekly view holds only its row.
        Dim drLongDay As DataRow = Assert.Single(clstTimeSheet.GetDataSetWeeklyView(guidContactID, dtDay.AddDays(-7)).Tables(0).Rows)
        Assert.Equal("480 60 120 30", String.Join(" ", drLongDay("TimeSheetNormalTime"), drLongDay("TimeSheetOneHalfTimes"), drLongDay("TimeSheetTwoTimes"), drLongDay("TimeSheetTwoHalfTimes")))
    End Sub

    <Fact>
    Public Sub ReconcileStopsAtACycleItCannotWorkOutAndKeepsItForALaterRun()
        Dim guidContactID As Guid = NewContact("Customer")
        GivePaymentType(guidContactID, 8D)
        ' Payment days stored without a break default.
        Using slcConnection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(DatabaseFolder, "TorsaNo.db")), slcCommand As New Mono.Data.Sqlite.SqliteCommand("UPDATE tlnkPaymentDay SET lnkPaymentDayBreakDefault = NULL", slcConnection)
            slcConnection.Open()
            slcCommand.ExecuteNonQuery()
        End Using
        Dim dtDay As Date = Today.AddDays(-2)
        Clock(guidContactID, "Start Shift", dtDay.AddHours(8))
        Clock(guidContactID, "End Shift", dtDay.AddHours(16))

        ' The reconcile runs on a task with a 30 second limit, so if it loops the test fails
        ' instead of hanging.
        Assert.True(Threading.Tasks.Task.Run(AddressOf TimeSheetReconcile).Wait(30000))
        ' Both events are still counted with True, so they stay for the next reconcile.
        Assert.Equal(2, clstTransactions.GetDataSet(guidContactID, dtDay, dtDay.AddDays(1), True).Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub ReconcileLogsAndDeactivatesALoneStartShiftAndAnEndShiftWithoutStart()
        Dim guidStartOnly As Guid = NewContact("Customer")
        Dim guidEndOnly As Guid = NewContact("Customer")
        Clock(guidStartOnly, "Start Shift", Now.AddHours(-13))
        Clock(guidEndOnly, "End Shift", Now.AddHours(-13))

        TimeSheetReconcile()

        Assert.Equal({"Start Shift: No end shift found for period"}, ErrorsOf(guidStartOnly))
        Assert.Equal({"End Shift: No start shift found for period"}, ErrorsOf(guidEndOnly))
        ' The window runs from a day back to now, covering the lone event; no rows with True means
        ' reconcile has deactivated it.
        Assert.Equal(0, clstTransactions.GetDataSet(guidStartOnly, Now.AddDays(-1), Now, True).Tables(0).Rows.Count)
        Assert.Equal(0, clstTransactions.GetDataSet(guidEndOnly, Now.AddDays(-1), Now, True).Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub ReconcileLogsAShiftWithABreakAndNoEndOnceAndDeactivatesItsStartShift()
        Dim guidContactID As Guid = NewContact("Customer")
        GivePaymentType(guidContactID, 8D)
        ' Three days back, so the complete shift on the next day also lies in the past.
        Dim dtDay As Date = Today.AddDays(-3)
        Clock(guidContactID, "Start Shift", dtDay.AddHours(8))
        Clock(guidContactID, "Start Break", dtDay.AddHours(10))
        Clock(guidContactID, "End Break", dtDay.AddHours(10.5))
        Clock(guidContactID, "Start Shift", dtDay.AddDays(1).AddHours(8))
        Clock(guidContactID, "End Shift", dtDay.AddDays(1).AddHours(16))

        TimeSheetReconcile()

        ' Exactly one error: the break events add none of their own.
        Assert.Equal({"Start Shift: No end shift found for period"}, ErrorsOf(guidContactID))
        Assert.Equal(0, clstTransactions.GetDataSet(guidContactID, dtDay, dtDay.AddDays(1), True).Tables(0).Rows.Count)
        Dim drTimeSheet As DataRow = Assert.Single(clstTimeSheet.GetDataSetWeeklyView(guidContactID, dtDay).Tables(0).Rows)
        ' The only timesheet row is the next day's complete shift, 08:00 to 16:00 = 480 minutes;
        ' the cycle without an end makes none.
        Assert.Equal(480, CInt(drTimeSheet("TimeSheetShiftTotal")))
    End Sub

    <Fact>
    Public Sub ReconcileLeavesAnOpenShiftWithABreakAlone()
        Dim guidContactID As Guid = NewContact("Customer")
        Clock(guidContactID, "Start Shift", Now.AddHours(-2))
        Clock(guidContactID, "Start Break", Now.AddHours(-1))

        ' Before the mend, the open shift made the reconcile loop for ever.
        Assert.True(Threading.Tasks.Task.Run(AddressOf TimeSheetReconcile).Wait(30000))
        ' The open shift is not logged as an error, and both of its events stay counted with True.
        Assert.Equal(2, clstTransactions.GetDataSet(guidContactID, Now.AddHours(-3), Now, True).Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub ReconcileGivesAnEmployerContactWithoutTransactionsASystemStartShift()
        Dim guidContactID As Guid = NewContact("Employer")

        TimeSheetReconcile()

        ' The missing login is logged under the Start Shift type.
        Assert.Equal({"Start Shift: Contact did not log in"}, ErrorsOf(guidContactID))
    End Sub

    <Fact>
    Public Sub DayNormalHourIsTheNormalHoursOfTheDayOfTheLastStartShift()
        Dim guidContactID As Guid = NewContact("Customer")
        GivePaymentType(guidContactID, 7.5D)
        ' (7 + DayOfWeek - Tuesday) Mod 7 gives the days since the latest Tuesday, and 7 more days
        ' go back a further week. For example, on a Thursday: (7 + 4 - 2) Mod 7 = 2, so the date
        ' is 9 days back.
        Dim dtTuesday As Date = Today.AddDays(-7 - (7 + Today.DayOfWeek - DayOfWeek.Tuesday) Mod 7)
        Clock(guidContactID, "Start Shift", dtTuesday.AddHours(8))

        ' 7.5 is Tuesday's normal hours, not the 8 of every other day, so the result comes from
        ' the day of that start shift.
        Assert.Equal(7.5, GetDayNormalHour(guidContactID))
    End Sub

    <Fact>
    Public Sub CheckStartOfWeekDayCountsBackToTheConfiguredDay()
        ' The seeded "Start Of Week Day" setting.
        Dim guidSettingID As New Guid("50000000-0000-0000-0000-000000000001")

        clstConfiguration.Update(guidSettingID, "Start Of Week Day", Today.DayOfWeek.ToString, "")
        ' With today as the start day, no days back are needed.
        Assert.Equal(0, CheckStartOfWeekDay())
        clstConfiguration.Update(guidSettingID, "Start Of Week Day", Today.AddDays(1).DayOfWeek.ToString, "")
        ' With tomorrow as the start day, the week began six days ago.
        Assert.Equal(-6, CheckStartOfWeekDay())
    End Sub

    <Fact>
    Public Sub FormatHoursMinutesPadsTheMinutesAndDoesNotWrapTheHours()
        ' 125 minutes is 2 hours and 5 minutes, with the minutes padded to two digits; 1500
        ' minutes gives 25 hours, not 1:00.
        Assert.Equal("2:05", FormatHoursMinutes(125))
        Assert.Equal("25:00", FormatHoursMinutes(1500))
    End Sub

End Class
