''' <summary>
''' Tests the start-up path and the main window: the connection check, log-on, the menu built from a
''' privilege's links, the screens its items open, and the settings that menu commands and splitters
''' store through TestConfig. Dialogs that hold the thread, such as InputBox, frmLogOn, message
''' boxes, frmAbout and frmRestartScreen, are answered by WhenShown timers, which are started before
''' the call that shows them. m_strAsked carries the text an InputBox showed from the timer's
''' handler back to the test.
''' </summary>
Public Class StartUpTests
    Inherits TestDatabase

    ' The seeded user admin and its privilege Administrator (src/Database/TorsaNo.sql).
    Private Shared ReadOnly s_guidAdmin As New Guid("80000000-0000-0000-0000-000000000001")
    Private Shared ReadOnly s_guidAdministrator As New Guid("70000000-0000-0000-0000-000000000001")

    ' The text the last InputBox answered by AnswerInputBox showed.
    Private m_strAsked As String

    ''' <summary>
    ''' Answers the next InputBox with strAnswer, or presses Cancel when strAnswer is Nothing.
    ''' </summary>
    Private Function AnswerInputBox(ByVal strAnswer As String) As System.Windows.Forms.Timer
        ' Any visible form with a TextBox is taken as the InputBox, except frmLogOn, which also
        ' has text boxes.
        Return WhenShown(Function(frm) frm.Controls.OfType(Of System.Windows.Forms.TextBox)().Any() AndAlso Not TypeOf frm Is frmLogOn,
                         Sub(frm)
                             Dim txtAnswer As System.Windows.Forms.TextBox = frm.Controls.OfType(Of System.Windows.Forms.TextBox)().First()
                             ' The text the InputBox was opened with is kept before any answer is
                             ' typed over it.
                             m_strAsked = txtAnswer.Text
                             If strAnswer IsNot Nothing Then txtAnswer.Text = strAnswer
                             ' The button is found by its caption: Cancel when no answer is given,
                             ' OK otherwise.
                             frm.Controls.OfType(Of System.Windows.Forms.Button)().First(Function(btn) btn.Text = If(strAnswer Is Nothing, "Cancel", "OK")).PerformClick()
                         End Sub)
    End Function

    ''' <summary>
    ''' Logs on through frmLogOn as Sub Main shows it; a refused pair's message is closed and the
    ''' log-on cancelled.
    ''' </summary>
    Private Shared Function LogOn(ByVal strUserName As String, ByVal strPassword As String) As System.Windows.Forms.DialogResult
        ' frmLogOn is made before its timer so the match can compare the form itself.
        Using frmLog As New frmLogOn,
              tmrLogOn As System.Windows.Forms.Timer = WhenShown(Function(frm) frm Is frmLog,
                                                                 Sub()
                                                                     frmLog.txtUserName.Text = strUserName
                                                                     frmLog.txtPassword.Text = strPassword
                                                                     frmLog.btnOK.PerformClick()
                                                                     ' A refused pair leaves DialogResult unset and the
                                                                     ' form open, and its message box is closed by the
                                                                     ' second timer, so Cancel ends ShowDialog.
                                                                     If frmLog.DialogResult <> System.Windows.Forms.DialogResult.OK Then frmLog.btnCancel.PerformClick()
                                                                 End Sub),
              tmrMessage As System.Windows.Forms.Timer = WhenShown(Function(frm) frm.GetType().DeclaringType Is GetType(System.Windows.Forms.MessageBox), Sub(frm) frm.Close())
            ' OK for an accepted pair, Cancel after a refusal.
            Return frmLog.ShowDialog()
        End Using
    End Function

    ''' <summary>
    ''' The groups of the main window's menu, each as "GroupKey: ItemKey, ItemKey".
    ''' </summary>
    Private Shared Function MenuOfMainWindow() As String()
        Using cfg As New TestConfig, frm As frmParent = ShowForm(New frmParent)
            ' Each group becomes one string, e.g. "Setup: Users".
            Return frm.MainMenu.Groups.Cast(Of Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup)().Select(Function(grp) grp.Key & ": " & String.Join(", ", grp.Items.Select(Function(item) item.Key))).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub ConnectToDatabaseFailsForAMissingDatabase()
        ' The current string connects; the same folder with the catalog Missing does not.
        Assert.True(ConnectToDatabase(g_strConnectionString))
        Assert.False(ConnectToDatabase("Data Source=" & DatabaseFolder & ";Initial Catalog=Missing"))
    End Sub

    <Fact>
    Public Sub AStoredGoodConnectionPassesWithoutAsking()
        ' Any InputBox would be cancelled and would leave its text in m_strAsked.
        Using cfg As New TestConfig, tmrAnswer As System.Windows.Forms.Timer = AnswerInputBox(Nothing)
            cfg.Store("ConnectionString", g_strConnectionString)
            Dim strStored As String = g_strConnectionString
            ' The global is cleared so a match below can only come from the stored setting.
            g_strConnectionString = ""

            Assert.True(CheckFirstTimeRun(False))
            Assert.Equal(strStored, g_strConnectionString)
            ' Still Nothing: no InputBox was shown.
            Assert.Null(m_strAsked)
        End Using
    End Sub

    <Fact>
    Public Sub ABadConnectionWithNoBackupAsksUntilCancelledOrAnswered()
        Dim strGood As String = g_strConnectionString
        Dim strBad As String = "Data Source=" & DatabaseFolder & ";Initial Catalog=Missing"
        Using cfg As New TestConfig
            cfg.Store("ConnectionString", strBad)
            ' With the backup folder gone the bad string has nothing to fall back on, so the user
            ' is asked.
            IO.Directory.Delete(cfg.BackupFolder, True)

            Using tmrAnswer As System.Windows.Forms.Timer = AnswerInputBox(Nothing)
                Assert.False(CheckFirstTimeRun(False))
            End Using
            ' The InputBox was opened with the stored bad string.
            Assert.Equal(strBad, m_strAsked)

            ' Cleared again so the good string below can only come from the answer.
            g_strConnectionString = ""
            Using tmrAnswer As System.Windows.Forms.Timer = AnswerInputBox(strGood)
                Assert.True(CheckFirstTimeRun(False))
            End Using
            Assert.Equal(strGood, g_strConnectionString)
            ' Load reads the file again so ReadSetting sees what was written.
            cfg.Load()
            Assert.Equal(strGood, clsAppConfigSettings.ReadSetting("ConnectionString"))
        End Using
    End Sub

    <Fact>
    Public Sub LogOnAcceptsTheSeededUser()
        ' Cleared so the assertion shows that this log-on set it.
        g_guidLoggedOnID = Guid.Empty

        Assert.Equal(System.Windows.Forms.DialogResult.OK, LogOn("admin", "admin"))
        Assert.Equal(s_guidAdmin, g_guidLoggedOnID)
        Assert.Equal(s_guidAdministrator, g_guidLoggedOnPrivilegeID)
    End Sub

    <Fact>
    Public Sub LogOnRefusesAWrongPasswordAndAnInactiveUser()
        ' An inactive user whose password matches its name.
        clsxUsers.Insert(Guid.NewGuid(), "former", "former", s_guidAdministrator, False)
        g_guidLoggedOnID = Guid.Empty

        Assert.Equal(System.Windows.Forms.DialogResult.Cancel, LogOn("admin", "wrong"))
        Assert.Equal(System.Windows.Forms.DialogResult.Cancel, LogOn("former", "former"))
        ' Neither refused log-on set the logged on user.
        Assert.Equal(Guid.Empty, g_guidLoggedOnID)
    End Sub

    <Fact>
    Public Sub TheMenuShowsTheGroupsAndItemsOfThePrivilege()
        g_guidLoggedOnPrivilegeID = Guid.NewGuid()
        ' A new privilege linked to the Setup group and its Users item only.
        clsxPrivilege.Insert(g_guidLoggedOnPrivilegeID, 2, "Clerk")
        clslnkPrivilegeMenu.Insert(g_guidLoggedOnPrivilegeID, New Guid("60000000-0000-0000-0000-000000000003"), True, Now, Now)
        clslnkPrivilegeMenu.Insert(g_guidLoggedOnPrivilegeID, New Guid("60000000-0000-0000-0000-000000000032"), True, Now, Now)

        Assert.Equal({"Setup: Users"}, MenuOfMainWindow())
    End Sub

    <Fact>
    Public Sub TheMenuShowsEveryTimeMenuForAPrivilegeWithNone()
        ' This privilege has no links and no row of its own.
        g_guidLoggedOnPrivilegeID = Guid.NewGuid()

        Assert.Equal({"TimeAndAttendance: Summary, Daily, Weekly", "Companies: Company", "Setup: Payment, Users, Holiday, Message, MainMenuSetup, PermissionSetup"}, MenuOfMainWindow())
    End Sub

    <Fact>
    Public Sub EachMenuItemOpensItsScreenBesideTheMenu()
        ' Each item's button text mapped to the screen type it opens.
        Dim dicScreens As New Dictionary(Of String, Type) From {
            {"Summary", GetType(frmSummaryView)}, {"Daily Time Sheet", GetType(frmTimeSheetDaily)}, {"Weekly Time Sheet", GetType(frmTimeSheetWeekly)},
            {"Companies", GetType(frmCompanyParent)}, {"Payment Types", GetType(frmPaymentType)}, {"Users", GetType(frmUsersView)},
            {"Public Holidays", GetType(frmHolidayView)}, {"Messages", GetType(frmMessagesView)}, {"Main Menu Setup", GetType(frmConfigurationMenu)},
            {"Permission Setup", GetType(frmPermissionSetup)}}
        g_guidLoggedOnPrivilegeID = s_guidAdministrator

        Using cfg As New TestConfig, frm As frmParent = ShowForm(New frmParent)
            ' The summary screen is open from the start.
            Assert.IsType(Of frmSummaryView)(frm.SplitContainer1.Panel2.Controls.Cast(Of Object)().Single())
            For Each grp As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup In frm.MainMenu.Groups
                ' Every group is expanded before its item buttons are collected.
                grp.Expanded = True
            Next

            ' Only buttons whose font is not bold are taken; the count must equal the ten screens.
            Dim lstItems As List(Of System.Windows.Forms.Button) = frm.MainMenu.Controls.OfType(Of System.Windows.Forms.Button)().Where(Function(btn) Not btn.Font.Bold).ToList()
            Assert.Equal(dicScreens.Count, lstItems.Count)
            For Each btnItem As System.Windows.Forms.Button In lstItems
                btnItem.PerformClick()
                Pump()
                ' Each click leaves a single screen in the panel, of the type mapped to the
                ' button's text.
                Assert.IsType(dicScreens(btnItem.Text), frm.SplitContainer1.Panel2.Controls.Cast(Of Object)().Single())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheMainWindowAndKeepsTheMenuWidth()
        Using cfg As New TestConfig
            Dim frm As frmParent = ShowForm(New frmParent)
            frm.SplitContainer1.SplitterDistance = 300

            ' Exit disposes the window and stores the menu width under MenuSize.
            frm.ExitToolStripMenuItem.PerformClick()

            Assert.True(frm.IsDisposed)
            cfg.Load()
            Assert.Equal("300", clsAppConfigSettings.ReadSetting("MenuSize"))
        End Using
    End Sub

    <Fact>
    Public Sub TheStoredSplitterWidthsSurviveTheWindowsGrowingFromTheirDesignedSize()
        Using cfg As New TestConfig
            cfg.Store("MenuSize", "300")
            cfg.Store("frmUserParent", "200")
            cfg.Store("frmUserParent2", "700")
            ' Zeroed so the kiosk's splitters come from the stored settings.
            g_intUserParentSplitterSize1 = 0 : g_intUserParentSplitterSize2 = 0
            ' A larger font scales each window up from its designed size, as a wider screen font does.
            For Each frm As System.Windows.Forms.Form In {New frmParent, New frmUserParent}
                ' A font 1.5 times larger scales each window up from its designed size.
                frm.Font = New System.Drawing.Font(frm.Font.FontFamily, frm.Font.Size * 1.5F)
                ' Closing stores the splitter widths again.
                ShowForm(frm).Close()
            Next

            cfg.Load()
            ' The widths read back unchanged by the scaling.
            Assert.Equal({"300", "200", "700"}, {"MenuSize", "frmUserParent", "frmUserParent2"}.Select(Function(strKey) clsAppConfigSettings.ReadSetting(strKey)))
        End Using
    End Sub

    <Fact>
    Public Sub ReconcileOpensTheReconcileErrorsWhenThereAreAny()
        Using cfg As New TestConfig, frm As frmParent = ShowForm(New frmParent)
            ' An active error for Jane, so Reconcile has errors to open.
            clstErrorLog.Insert(Now, clstTransactions.Insert(Now, clstTransactionType.GetID("Start Shift"), False, Now, "", False, New Guid("91000000-0000-0000-0000-000000000001")), "No end shift found for period", True)

            frm.ReconcileToolStripMenuItem.PerformClick()

            Assert.IsType(Of frmReconcileError)(frm.SplitContainer1.Panel2.Controls.Cast(Of Object)().Single())
        End Using
    End Sub

    <Fact>
    Public Sub DatabaseConnectionAsksWithTheCurrentStringAndStoresTheAnswer()
        ' The connection string of a second database.
        Dim strOther As String = MakeDatabase("OldSystem")
        Using cfg As New TestConfig, frm As frmParent = ShowForm(New frmParent)
            cfg.Store("ConnectionString", g_strConnectionString)
            Dim strCurrent As String = g_strConnectionString

            Using tmrAnswer As System.Windows.Forms.Timer = AnswerInputBox(strOther)
                frm.DatabaseConnectionToolStripMenuItem.PerformClick()
            End Using

            ' The InputBox showed the current string.
            Assert.Equal(strCurrent, m_strAsked)
            Assert.Equal(strOther, g_strConnectionString)
            cfg.Load()
            ' The answer is both the global and the stored setting.
            Assert.Equal(strOther, clsAppConfigSettings.ReadSetting("ConnectionString"))
        End Using
    End Sub

    <Fact>
    Public Sub ConvertToUserScreenStoresTheUserTimeMode()
        Using cfg As New TestConfig, frm As frmParent = ShowForm(New frmParent),
              tmrRestart As System.Windows.Forms.Timer = WhenShown(Function(frmOpen) TypeOf frmOpen Is frmRestartScreen, Sub(frmOpen) frmOpen.Close())
            ' The restart screen is closed by the timer.
            frm.ConvertToUserScreenToolStripMenuItem.PerformClick()
            ' Takes the quit message that Application.Exit leaves for this thread.
            Pump()

            cfg.Load()
            Assert.Equal("User Time", clsAppConfigSettings.ReadSetting("Mode"))
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheProductAndVersion()
        Dim strShown As String = ""
        Using cfg As New TestConfig, frm As frmParent = ShowForm(New frmParent),
              tmrAbout As System.Windows.Forms.Timer = WhenShown(Function(frmOpen) TypeOf frmOpen Is frmAbout,
                                                                 Sub(frmOpen)
                                                                     ' The labels are read before the form is closed.
                                                                     strShown = CType(frmOpen, frmAbout).lblProductName.Text & " " & CType(frmOpen, frmAbout).lblVersion.Text
                                                                     frmOpen.Close()
                                                                 End Sub)
            frm.AboutToolStripMenuItem1.PerformClick()
        End Using

        Assert.Equal("TorsaNo Version " & GetType(frmAbout).Assembly.GetName().Version.ToString(), strShown)
    End Sub

End Class
