''' <summary>
''' The kiosk frmUserParent as Sub Main opens it in User Time mode, driven through the buttons of
''' the keypad, action select, leave reason and job forms it shows in its split panel. Each step
''' of the kiosk pauses one second.
''' </summary>
Public Class KioskTests
    Inherits TestDatabase
    Implements IDisposable

    ' The seeded contact Jane Citizen, kiosk code 1234.
    Private ReadOnly m_guidJane As New Guid("91000000-0000-0000-0000-000000000001")
    ' Made first, as the kiosk stores its splitter and form positions from its creation on.
    Private ReadOnly m_tcConfig As New TestConfig
    Private ReadOnly m_frmKiosk As frmUserParent = ShowForm(New frmUserParent)

    Private Sub CloseKiosk() Implements IDisposable.Dispose
        m_frmKiosk.Close()
        m_tcConfig.Dispose()
        MyBase.Dispose()
    End Sub

    ' The form of type T that the kiosk shows now.
    Private Function Shown(Of T As System.Windows.Forms.Form)() As T
        Return m_frmKiosk.SplitContainer2.Panel1.Controls.OfType(Of T)().Single(Function(frm) Not frm.IsDisposed)
    End Function

    Private Sub KeyIn(ByVal strCode As String)
        Dim frmKeyBoard As frmNumericKeyBoard = Shown(Of frmNumericKeyBoard)()
        For Each chrDigit As Char In strCode
            CType(frmKeyBoard.Controls("btn" & chrDigit), System.Windows.Forms.Button).PerformClick()
        Next
        frmKeyBoard.btnEnter.PerformClick()
    End Sub

    Private Sub Clock(ByVal strType As String, ByVal dtWhen As Date)
        clstTransactions.Insert(dtWhen, clstTransactionType.GetID(strType), True, Now, "", False, m_guidJane)
    End Sub

    ' Jane's transactions from yesterday on, oldest first.
    Private Function Transactions() As DataRowCollection
        Return clstTransactions.GetDataSet(m_guidJane, Today.AddDays(-1), Today.AddDays(2), True).Tables(0).Rows
    End Function

    <Fact>
    Public Sub AKnownCodeShowsTheNameAndTheActionSelectWhoseStartShiftIsRecorded()
        KeyIn("1234")
        Assert.Equal("Citizen, Jane", m_frmKiosk.lblStatus.Text)

        Shown(Of frmActionSelect)().btnStartShift.PerformClick()

        Assert.Equal(clstTransactionType.GetID("Start Shift"), Assert.Single(Transactions())("TransactionTypeID"))
        Assert.StartsWith("Citizen, Jane - Start Shift - ", m_frmKiosk.lblStatus.Text)
    End Sub

    <Fact>
    Public Sub OnFreshSettingsTheSplittersDefaultToAQuarterOfTheHeightAndThreeQuartersOfTheWidth()
        ' None is kept from an earlier kiosk, as on a fresh settings file, when the form is sized.
        Using frmFresh As New frmUserParent
            g_intUserParentSplitterSize1 = 0 : g_intUserParentSplitterSize2 = 0
            frmFresh.Size = New System.Drawing.Size(1280, 1024)
            Assert.Equal(256, frmFresh.SplitContainer1.SplitterDistance)
            Assert.Equal(960, frmFresh.SplitContainer2.SplitterDistance)
        End Using
    End Sub

    <Fact>
    Public Sub AOneCharacterMessageScrollsAndRestsOnItsFrame()
        clstMessage.Insert("A", Nothing, Today, Today, True)
        ' The first message shows on the message timer's first tick, 5 seconds after load, and
        ' scrolls on the scroll timer's ticks, which throw out of Pump if they overrun.
        Using frmMessage As frmUserParent = ShowForm(New frmUserParent)
            Dim dtUntil As Date = Now.AddSeconds(6)
            Do While Now < dtUntil
                Pump()
                Threading.Thread.Sleep(20)
            Loop
            Assert.Equal("A ", frmMessage.lblMessage.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AKioskThatCannotReadTheDatabaseSaysSoInsteadOfShowingNoKeypad()
        g_strConnectionString = "Data Source=" & DatabaseFolder & ";Initial Catalog=Missing"
        Dim blnShown As Boolean = False
        Dim CloseMessage = Sub(frm As System.Windows.Forms.Form)
                               blnShown = True
                               frm.Close()
                           End Sub
        Using tmrMessage As System.Windows.Forms.Timer = WhenShown(Function(frm) frm.GetType().DeclaringType Is GetType(System.Windows.Forms.MessageBox), CloseMessage),
              frmBroken As frmUserParent = ShowForm(New frmUserParent)
            Assert.True(blnShown)
        End Using
    End Sub

    <Fact>
    Public Sub AnUnknownCodeRecordsNothingAndShowsTheKeypadAgain()
        KeyIn("5555")

        Assert.Equal("Error - incorrect code..", m_frmKiosk.lblStatus.Text)
        Assert.Equal(System.Drawing.Color.Red, m_frmKiosk.lblStatus.ForeColor)
        Shown(Of frmNumericKeyBoard)()
        Assert.Empty(Transactions())
    End Sub

    <Fact>
    Public Sub AfterAStartShiftOnlyEndShiftAndStartBreakAreEnabled()
        Clock("Start Shift", Now.AddHours(-1))

        KeyIn("1234")

        Dim frmAction As frmActionSelect = Shown(Of frmActionSelect)()
        Assert.Equal("False True True False", String.Join(" ", frmAction.btnStartShift.Enabled, frmAction.btnEndShift.Enabled, frmAction.btnStartBreak.Enabled, frmAction.btnEndBreak.Enabled))
    End Sub

    <Fact>
    Public Sub AStartBreakInTheSameMinuteAsTheStartShiftIsTheLastAction()
        ' The kiosk records whole minutes, so a quick break shares the start shift's time.
        Dim dtMinute As Date = Today.AddHours(Now.Hour).AddMinutes(Now.Minute)
        Clock("Start Shift", dtMinute)
        Clock("Start Break", dtMinute)

        KeyIn("1234")

        Assert.True(Shown(Of frmActionSelect)().btnEndBreak.Enabled)
    End Sub

    <Fact>
    Public Sub AShortDayEndShiftWithSickLeaveRecordsTheSickLeaveAbsentType()
        ' Eight normal hours every day, two of them worked so far.
        Dim guidPaymentTypeID As Guid = Guid.NewGuid
        clstPaymentType.Insert(guidPaymentTypeID, "Standard", False, False)
        For Each drDay As DataRow In clstDay.GetDataSet().Tables(0).Rows
            clstlnkPaymentDay.Insert(guidPaymentTypeID, CType(drDay("DayID"), Guid), "", 0D, 8D, 0D, 0D, 0D, 0D, True, Now, Now)
        Next
        clstContactAddon.Insert(m_guidJane, guidPaymentTypeID, "1", "1", True)
        Clock("Start Shift", Now.AddHours(-2))

        KeyIn("1234")
        Shown(Of frmActionSelect)().btnEndShift.PerformClick()
        Assert.Equal(1, Transactions().Count)
        Shown(Of frmLeaveReasonSelect)().btnSickLeave.PerformClick()

        Dim drEndShift As DataRow = Transactions()(1)
        Assert.Equal(clstTransactionType.GetID("End Shift"), drEndShift("TransactionTypeID"))
        Assert.Equal(clstAbsentType.GetID("Sick Leave"), drEndShift("AbsentTypeID"))
    End Sub

    <Fact>
    Public Sub SelectJobThenStartRecordsAStartJob()
        KeyIn("1234")
        Shown(Of frmActionSelect)().btnSelectJob.PerformClick()
        Shown(Of frmJobActionSelect)().btnStartJob.PerformClick()

        Assert.Equal(clstTransactionType.GetID("Start Job"), Assert.Single(Transactions())("TransactionTypeID"))
    End Sub

End Class
