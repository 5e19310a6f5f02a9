''' <summary>
''' A time-clock terminal screen that shows a clock, rotates daily messages through a scrolling
''' label, and drives a loop of embedded child forms (keypad, action select, leave reason, job
''' action) inside SplitContainer2.Panel1. Load sets m_Form to Key_Board and calls ShowForm. When a
''' child closes, ChildFormClosed calls FormAction, which reads g_strKeyBoardResult, may record a
''' transaction through Shift, Break or Job, and sets m_Form to the next form; ShowForm then opens
''' it. m_Form, m_frm and several g_ globals carry state between these steps. Splitter and child
''' positions are kept in app config settings and mirrored in globals.
''' </summary>
Public Class frmUserParent

    ''' <summary>
    ''' Why a shift ends: _None makes Shift compare hours worked first, and the others record a
    ''' matching absence type.
    ''' </summary>
    Private Enum m_Reason
        _None
        _Sick
        _Annual
        _Other
    End Enum

    ''' <summary>
    ''' Shared by Shift, Break and Job to mark the start or end of each.
    ''' </summary>
    Private Enum m_action
        _Start
        _End
    End Enum

    ''' <summary>
    ''' Fires every second (interval set in Load) to refresh the clock label through the background
    ''' worker.
    ''' </summary>
    Private WithEvents tmrSynch As New Timer
    ''' <summary>
    ''' Fires every 5 seconds to pick the next daily message and start it scrolling.
    ''' </summary>
    Private WithEvents tmrMessage As New Timer
    ''' <summary>
    ''' One scroll frame per character of the current message, built by ScrollType2 and indexed by
    ''' intPosition.
    ''' </summary>
    Private strDisplayText() As String
    Private intPosition As Integer = 0
    Private WithEvents tmrScroll As New Timer
    Private m_tSpan As TimeSpan
    ''' <summary>
    ''' Time the message set was last loaded, compared in tmrMessage_Tick to reload it hourly.
    ''' </summary>
    Private m_dtDate As Date = Now()
    Private m_strApplicationTitle As String
    Private m_ChildFormNumber As Int64
    ''' <summary>
    ''' Selects which child ShowForm opens next and how FormAction reads the closed child's result.
    ''' </summary>
    Private m_Form As FormType
    ''' <summary>
    ''' The single child currently shown; ChildFormClosed detaches its handler before the next one
    ''' replaces it.
    ''' </summary>
    Private m_frm As Form
    Private m_dsMessage As DataSet
    ''' <summary>
    ''' Row index of the next message to show, wrapped to 0 after the last row.
    ''' </summary>
    Private m_intMessage As Integer = 0
    Private m_strMessage As String
    Private WithEvents m_frmParent As New Form

    Private Enum FormType
        Key_Board
        Select_Action
        Select_Job
        Job_Action
        Select_Reason
    End Enum

#Region "Splitter"

    ''' <summary>
    ''' Makes sure both splitter globals hold a size, taken from the stored setting or a default,
    ''' and applies them.
    ''' </summary>
    Private Sub ResizeSplitContainer()

        Dim intDifference As Integer
        Dim recForm As Drawing.Size
        Dim intSize As Integer

        ' With no saved setting, the first splitter defaults to a quarter of the form height and is
        ' saved. A 748-pixel-high form gives 187.
        If ClsAppConfigSettings.ReadSetting("frmUserParent") = Nothing Then

            ' A default is written only while the global is still 0; once set, the global is
            ' applied as it stands.
            If g_intUserParentSplitterSize1 = 0 Then
                recForm = Me.Size
                g_intUserParentSplitterSize1 = recForm.Height * 0.25
                ClsAppConfigSettings.WriteSetting("frmUserParent", g_intUserParentSplitterSize1)
            End If

        Else

            If g_intUserParentSplitterSize1 = 0 Then
                g_intUserParentSplitterSize1 = ClsAppConfigSettings.ReadSetting("frmUserParent")
            Else

                ' With a value already in memory, the stored setting is read but the in-memory
                ' size is kept, so a size set earlier in the session wins over the stored one.
                intSize = g_intUserParentSplitterSize1
                g_intUserParentSplitterSize1 = ClsAppConfigSettings.ReadSetting("frmUserParent")
                If g_intUserParentSplitterSize1 <> intSize Then
                    g_intUserParentSplitterSize1 = intSize
                End If

            End If

        End If
        ' Runs on every Resize, so each resize re-applies the global value to the splitter.
        SetSplitterDistance(SplitContainer1, g_intUserParentSplitterSize1)

        ' The second splitter defaults to three quarters of the form width, so 1008 pixels gives
        ' 756.
        If ClsAppConfigSettings.ReadSetting("frmUserParent2") = Nothing Then

            If g_intUserParentSplitterSize2 = 0 Then
                recForm = Me.Size
                g_intUserParentSplitterSize2 = recForm.Width * 0.75
                ClsAppConfigSettings.WriteSetting("frmUserParent2", g_intUserParentSplitterSize2)
            End If

        Else

            If g_intUserParentSplitterSize2 = 0 Then
                g_intUserParentSplitterSize2 = ClsAppConfigSettings.ReadSetting("frmUserParent2")
            Else

                intSize = g_intUserParentSplitterSize2
                g_intUserParentSplitterSize2 = ClsAppConfigSettings.ReadSetting("frmUserParent2")
                If g_intUserParentSplitterSize2 <> intSize Then
                    g_intUserParentSplitterSize2 = intSize
                End If

            End If

        End If
        SetSplitterDistance(SplitContainer2, g_intUserParentSplitterSize2)

    End Sub

    Private Sub frmUserParent_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeSplitContainer()
    End Sub

    ''' <summary>
    ''' Saves both current splitter distances to the globals and settings, so the next
    ''' ResizeSplitContainer restores them.
    ''' </summary>
    Private Sub frmUserParent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        g_intUserParentSplitterSize1 = SplitContainer1.SplitterDistance
        ClsAppConfigSettings.WriteSetting("frmUserParent", g_intUserParentSplitterSize1)
        g_intUserParentSplitterSize2 = SplitContainer2.SplitterDistance
        ClsAppConfigSettings.WriteSetting("frmUserParent2", g_intUserParentSplitterSize2)
    End Sub

#End Region

    ''' <summary>
    ''' Shows a 300 by 300 form at screen centre as a modal dialog; ShowDialog blocks until it is
    ''' closed.
    ''' </summary>
    Private Sub CreateMyOpaqueForm()

        Dim frmUserParentOpaque As New Form

        ' Set whatever properties you want for the form
        frmUserParentOpaque.Text = "My Form"
        frmUserParentOpaque.Opacity = 0.75
        frmUserParentOpaque.Size = New Size(300, 300)
        frmUserParentOpaque.StartPosition = FormStartPosition.CenterScreen

        ' Show the form
        frmUserParentOpaque.ShowDialog()
    End Sub

#Region "Clocks ans Messages"

    Private Sub tmrSynch_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSynch.Tick
        ' Disabled while StartClock runs, because its DoEvents pumps messages and could let
        ' another tick re-enter.
        tmrSynch.Enabled = False
        StartClock()
        tmrSynch.Enabled = True
    End Sub

    ''' <summary>
    ''' With 3 rows the messages run rows 0, 1, 2, 0 and so on. With no rows, m_strMessage keeps its
    ''' previous value, and DisplayText does nothing while it is still empty.
    ''' </summary>
    Private Sub tmrMessage_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrMessage.Tick
        tmrMessage.Enabled = False
        If m_dsMessage.Tables(0).Rows.Count > 0 Then
            m_strMessage = m_dsMessage.Tables(0).Rows(m_intMessage)("MessageDescription")
            m_intMessage = m_intMessage + 1
            If m_intMessage > m_dsMessage.Tables(0).Rows.Count - 1 Then
                m_intMessage = 0
            End If
        End If
        m_tSpan = Now - m_dtDate
        ' Compares the Hours part of the span, so the set is reloaded once an hour has passed
        ' since the last load.
        If m_tSpan.Hours >= 1 Then
            m_dsMessage.Dispose()
            m_dsMessage = New DataSet
            m_dsMessage = clstMessage.GetDailyMessages()
            m_dtDate = Now()
            ' The new set may hold fewer rows, so the rotation starts again at its first.
            m_intMessage = 0
        End If
        DisplayText()
        tmrMessage.Enabled = True
    End Sub

    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' RunWorkerAsync throws while the worker is still busy; that exception is discarded here, so
    ''' that tick simply does not update the clock.
    ''' </summary>
    Private Sub StartClock()

        Try
            Application.DoEvents()
            Me.BackgroundWorker1.RunWorkerAsync()

        Catch ex As System.Exception

        End Try

    End Sub

    Private Sub StopClock()
        BackgroundWorker1.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread; its result goes to RunWorkerCompleted, which updates the label on
    ''' the UI thread.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)

        e.Result = WaitForTime(e.Argument, worker, e)

    End Sub

    ''' <summary>
    ''' An error is shown in a message box; a cancelled run leaves the clock unchanged.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        If Not e.Error Is Nothing Then

            MsgBox(e.Error.Message)

        ElseIf e.Cancelled Then

            Exit Sub

        Else

            ' Day/month/year with 24-hour time and seconds.
            lblClock.Text = Format(e.Result, "dd/MM/yyyy HH:mm:ss")

        End If

    End Sub

    ''' <summary>
    ''' Returns the current time; e.Argument is Nothing because RunWorkerAsync is called without an
    ''' argument.
    ''' </summary>
    Private Function WaitForTime(ByVal strRFiDData As String, ByVal Worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As Date

        Return Now()

    End Function

    Public Sub DisplayText()
        If String.IsNullOrEmpty(m_strMessage) Then
            Exit Sub
        End If
        ' One slot per character, so a 10-character message gives frames 0 to 9.
        ReDim strDisplayText(m_strMessage.Length - 1)
        ScrollType2(m_strMessage)
        tmrScroll.Interval = 50
        tmrScroll.Enabled = True
        tmrScroll.Start()
    End Sub

    ''' <summary>
    ''' Frames are successive tails of the message: "abc" gives "abc", "bc", "c".
    ''' </summary>
    Private Sub ScrollType1(ByVal strMessage As String)

        Dim intCount As Integer
        Dim strText As String

        For intCount = 0 To UBound(strDisplayText)
            strText = ""
            strText = strMessage.Substring(intCount)
            strDisplayText(intCount) = strText
        Next

    End Sub

    ''' <summary>
    ''' Frames rotate the message with a space at the join: "abc" gives "abc ", "bc a", "c ab".
    ''' </summary>
    Private Sub ScrollType2(ByVal strMessage As String)

        Dim intCount As Integer
        Dim strText As String

        For intCount = 0 To UBound(strDisplayText)
            strText = ""
            strText = strMessage.Substring(intCount) & " " & strMessage.Substring(0, intCount)
            strDisplayText(intCount) = strText
        Next

    End Sub

#End Region

    Private Sub tmrScroll_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrScroll.Tick

        ' Incremented before display, so frame 0 is shown only when the run ends. A 40-character
        ' message runs 39 ticks of 50 ms, about 2 seconds, inside the 5-second message interval.
        ' The count wraps within the frames, which a one-character message or a shorter message
        ' that arrives during a long one's run would otherwise overrun.
        intPosition = (intPosition + 1) Mod (UBound(strDisplayText) + 1)
        lblMessage.Text = strDisplayText(intPosition)
        ' At the last frame, frame 0 replaces it in the same tick and the timer stops. With "abc",
        ' tick 1 shows "bc a", and tick 2 ends the run on "abc ".
        If intPosition = UBound(strDisplayText) Then
            intPosition = 0
            lblMessage.Text = strDisplayText(intPosition)
            tmrScroll.Enabled = False
        End If

    End Sub

#Region "Show Forms"

    ''' <summary>
    ''' Opens the child for m_Form inside SplitContainer2.Panel1. Its default spot is 30% across and
    ''' 60% down SplitContainer1.Panel1, so a 400 by 300 panel gives (120, 180).
    ''' </summary>
    Private Sub ShowForm()

        Dim intWidth As Integer = SplitContainer1.Panel1.Width
        Dim intHeight As Integer = SplitContainer1.Panel1.Height

        Select Case m_Form

            Case FormType.Key_Board

                m_frm = New frmNumericKeyBoard
                ' A form must stop being top-level before it can take a Parent control.
                m_frm.TopLevel = False
                ' Without a stored setting, the default is used and saved only while the global is
                ' 0; otherwise the in-memory global is used unsaved.
                If ClsAppConfigSettings.ReadSetting("frmNumericKeyBoard_X") = Nothing Then

                    If g_intNumericKeyBoard_X = 0 Then
                        m_frm.Location = New Point(intWidth * 0.3, intHeight * 0.6)
                        ClsAppConfigSettings.WriteSetting("frmNumericKeyBoard_X", intWidth * 0.3)
                        ClsAppConfigSettings.WriteSetting("frmNumericKeyBoard_Y", intHeight * 0.6)
                    Else
                        m_frm.Location = New Point(g_intNumericKeyBoard_X, g_intNumericKeyBoard_Y)
                    End If

                Else

                    ' The globals are loaded from settings once and reused on later shows.
                    If g_intNumericKeyBoard_X = 0 Then
                        g_intNumericKeyBoard_X = ClsAppConfigSettings.ReadSetting("frmNumericKeyBoard_X")
                        g_intNumericKeyBoard_Y = ClsAppConfigSettings.ReadSetting("frmNumericKeyBoard_Y")
                    End If
                    m_frm.Location = New Point(g_intNumericKeyBoard_X, g_intNumericKeyBoard_Y)

                End If
                m_frm.Parent = SplitContainer2.Panel1
                m_frm.Text = "Enter User Code"
                m_ChildFormNumber += 1
                ' Attaches the handler that continues the loop; ChildFormClosed removes it again
                ' so it is never attached twice.
                AddHandler m_frm.FormClosed, AddressOf ChildFormClosed
                m_frm.Show()

            Case FormType.Select_Action

                m_frm = New frmActionSelect
                m_frm.TopLevel = False
                If ClsAppConfigSettings.ReadSetting("frmActionSelect_X") = Nothing Then

                    If g_intActionSelect_X = 0 Then
                        m_frm.Location = New Point(intWidth * 0.3, intHeight * 0.6)
                        ClsAppConfigSettings.WriteSetting("frmActionSelect_X", intWidth * 0.3)
                        ClsAppConfigSettings.WriteSetting("frmActionSelect_Y", intHeight * 0.6)
                    Else
                        m_frm.Location = New Point(g_intActionSelect_X, g_intActionSelect_Y)
                    End If

                Else

                    If g_intActionSelect_X = 0 Then
                        g_intActionSelect_X = ClsAppConfigSettings.ReadSetting("frmActionSelect_X")
                        g_intActionSelect_Y = ClsAppConfigSettings.ReadSetting("frmActionSelect_Y")
                    End If
                    m_frm.Location = New Point(g_intActionSelect_X, g_intActionSelect_Y)

                End If
                m_frm.Parent = SplitContainer2.Panel1
                m_frm.Text = "Select Action"
                m_ChildFormNumber += 1
                AddHandler m_frm.FormClosed, AddressOf ChildFormClosed
                m_frm.Show()

            Case FormType.Select_Reason

                m_frm = New frmLeaveReasonSelect
                m_frm.TopLevel = False
                If ClsAppConfigSettings.ReadSetting("frmLeaveReasonSelect_X") = Nothing Then

                    If g_intLeaveReasonSelect_X = 0 Then
                        m_frm.Location = New Point(intWidth * 0.3, intHeight * 0.6)
                        ClsAppConfigSettings.WriteSetting("frmLeaveReasonSelect_X", intWidth * 0.3)
                        ClsAppConfigSettings.WriteSetting("frmLeaveReasonSelect_Y", intHeight * 0.6)
                    Else
                        m_frm.Location = New Point(g_intLeaveReasonSelect_X, g_intLeaveReasonSelect_Y)
                    End If

                Else

                    If g_intLeaveReasonSelect_X = 0 Then
                        g_intLeaveReasonSelect_X = ClsAppConfigSettings.ReadSetting("frmLeaveReasonSelect_X")
                        g_intLeaveReasonSelect_Y = ClsAppConfigSettings.ReadSetting("frmLeaveReasonSelect_Y")
                    End If
                    m_frm.Location = New Point(g_intLeaveReasonSelect_X, g_intLeaveReasonSelect_Y)

                End If
                m_frm.Parent = SplitContainer2.Panel1
                m_ChildFormNumber += 1
                AddHandler m_frm.FormClosed, AddressOf ChildFormClosed
                m_frm.Show()

            Case FormType.Job_Action

                ' Opens where the action select it replaces was closed, not centred on the screen.
                m_frm = New frmJobActionSelect
                m_frm.TopLevel = False
                ' Manual start position lets the Location set below take effect.
                m_frm.StartPosition = FormStartPosition.Manual
                m_frm.Location = New Point(g_intActionSelect_X, g_intActionSelect_Y)
                m_frm.Parent = SplitContainer2.Panel1
                m_ChildFormNumber += 1
                AddHandler m_frm.FormClosed, AddressOf ChildFormClosed
                m_frm.Show()

        End Select

    End Sub

    ''' <summary>
    ''' Each close runs FormAction to choose the next form and then shows it, which keeps the
    ''' keypad, action and reason forms cycling.
    ''' </summary>
    Private Sub ChildFormClosed(ByVal sender As Object, ByVal e As System.EventArgs)

        RemoveHandler m_frm.FormClosed, AddressOf ChildFormClosed
        FormAction()
        ' After Application.Exit this form is disposed and nothing more is shown; under Mono,
        ' DoEvents would also swallow the quit message and keep the program running.
        If Me.IsDisposed Then Exit Sub
        Application.DoEvents()
        ' After DoEvents repaints the status text FormAction set, the UI thread blocks for one
        ' second before the next child appears.
        System.Threading.Thread.Sleep(1000)
        ShowForm()

    End Sub

#End Region

    ''' <summary>
    ''' Records a shift start or end for g_guidContactID. m_Form is reset to Key_Board first, so the
    ''' flow returns to the keypad unless an end shift is found short.
    ''' </summary>
    Private Sub Shift(ByVal acShift As m_action, Optional ByVal enReason As m_Reason = m_Reason._None)

        Dim guidTransactionType As System.Guid
        Dim guidAbsentType As System.Guid
        Dim dtDate As Date
        Dim dblNormalHours As Double
        Dim dblHours As Double

        ' Formatting without seconds and parsing back drops the seconds, so 14:37:52 becomes
        ' 14:37.
        dtDate = CDate(Format(Now(), "yyyy-MM-dd HH:mm"))

        m_Form = FormType.Key_Board

        Select Case acShift

            Case m_action._Start

                guidTransactionType = clstTransactionType.GetID("Start Shift")
                lblStatus.Text = clsxContact.GetName(g_guidContactID) & " - Start Shift - " & dtDate
                clstTransactions.Insert(dtDate, guidTransactionType, True, Now(), "", False, g_guidContactID, Nothing, False)

            Case m_action._End

                guidTransactionType = clstTransactionType.GetID("End Shift")
                lblStatus.Text = clsxContact.GetName(g_guidContactID) & " - End Shift - " & dtDate

                Select Case enReason

                    Case m_Reason._None

                        dblHours = mdlTimeAndAttendance.GetHoursWorkedToNow(g_guidContactID)
                        dblNormalHours = mdlTimeAndAttendance.GetDayNormalHour(g_guidContactID)

                        ' With 6 hours worked against 8 normal, nothing is stored yet and the
                        ' reason form is opened. FormAction then calls Shift again with the chosen
                        ' reason, and that call records the end with the absence type.
                        If dblHours < dblNormalHours Then
                            m_Form = FormType.Select_Reason
                        Else
                            clstTransactions.Insert(dtDate, guidTransactionType, True, Now(), "", False, g_guidContactID, Nothing, False)
                        End If

                    Case m_Reason._Sick
                        guidAbsentType = clstAbsentType.GetID("Sick Leave")
                        clstTransactions.Insert(dtDate, guidTransactionType, True, Now(), "", False, g_guidContactID, guidAbsentType, False)

                    Case m_Reason._Annual
                        guidAbsentType = clstAbsentType.GetID("Annual Leave")
                        clstTransactions.Insert(dtDate, guidTransactionType, True, Now(), "", False, g_guidContactID, guidAbsentType, False)

                    Case m_Reason._Other
                        guidAbsentType = clstAbsentType.GetID("Others")
                        clstTransactions.Insert(dtDate, guidTransactionType, True, Now(), "", False, g_guidContactID, guidAbsentType, False)

                End Select

        End Select


    End Sub

    ''' <summary>
    ''' Records a break start or end and sends the flow back to the keypad.
    ''' </summary>
    Private Sub Break(ByVal acBreak As m_action)

        Dim guidTransactionType As System.Guid
        Dim dtDate As Date = CDate(Format(Now(), "yyyy-MM-dd HH:mm"))

        m_Form = FormType.Key_Board

        Select Case acBreak

            Case m_action._Start
                guidTransactionType = clstTransactionType.GetID("Start Break")
                lblStatus.Text = clsxContact.GetName(g_guidContactID) & " - Start Break - " & dtDate

            Case m_action._End

                guidTransactionType = clstTransactionType.GetID("End Break")
                lblStatus.Text = clsxContact.GetName(g_guidContactID) & " - End Break - " & dtDate

        End Select

        clstTransactions.Insert(dtDate, guidTransactionType, True, Now(), "", False, g_guidContactID, Nothing, False)

    End Sub

    ''' <summary>
    ''' Records a job start or end for g_guidContactID, as Break does for a break.
    ''' </summary>
    Private Sub Job(ByVal acJob As m_action)

        Dim guidTransactionType As System.Guid
        Dim dtDate As Date = CDate(Format(Now(), "yyyy-MM-dd HH:mm"))

        Select Case acJob

            Case m_action._Start
                guidTransactionType = clstTransactionType.GetID("Start Job")
                lblStatus.Text = clsxContact.GetName(g_guidContactID) & " - Start Job - " & dtDate

            Case m_action._End
                guidTransactionType = clstTransactionType.GetID("End Job")
                lblStatus.Text = clsxContact.GetName(g_guidContactID) & " - End Job - " & dtDate

        End Select

        clstTransactions.Insert(dtDate, guidTransactionType, True, Now(), "", False, g_guidContactID, Nothing, False)

    End Sub

    ''' <summary>
    ''' Advances the child-form sequence from g_strKeyBoardResult after a child closes, and sets
    ''' m_Form for ShowForm.
    ''' </summary>
    Private Sub FormAction()

        Dim frmRestartScreen As frmRestartScreen
        Dim guidContactID As Guid
        Dim chrColor As Color

        Select Case m_Form

            Case FormType.Key_Board

                ' Keypad input is first checked against the configured exit and mode-change codes
                ' before it is treated as a user code.
                If g_strKeyBoardResult = clstConfiguration.GetValue("Exit Application") Then

                    Application.Exit()

                ElseIf g_strKeyBoardResult = clstConfiguration.GetValue("Change Mode") Then

                    ' The mode-change path stores Mode as Admin, shows the restart screen modally,
                    ' then exits the application.
                    g_strKeyBoardResult = ""
                    clsAppConfigSettings.WriteSetting("Mode", "Admin")
                    System.Threading.Thread.Sleep(500)
                    Application.DoEvents()
                    frmRestartScreen = New frmRestartScreen()
                    frmRestartScreen.ShowDialog()
                    Application.Exit()

                Else

                    g_guidContactID = clsxContact.GetIDLogonCode(g_strKeyBoardResult)

                    ' guidContactID is never assigned, so it holds Guid.Empty; a lookup that
                    ' returns the empty Guid is treated as an unknown code and the keypad is shown
                    ' again.
                    If g_guidContactID = guidContactID Then
                        ' Error invalid code
                        lblStatus.Appearance.ForeColor = Color.Red
                        lblStatus.Text = "Error - incorrect code.."
                        m_Form = FormType.Key_Board
                    Else
                        lblStatus.Appearance.ForeColor = Color.Black
                        lblStatus.Text = clsxContact.GetName(g_guidContactID)
                        m_Form = FormType.Select_Action
                    End If

                End If

            Case FormType.Select_Action

                ' Shift and Break set m_Form themselves; "Select Job" moves to the job form, and
                ' any other result returns to the keypad.
                Select Case g_strKeyBoardResult

                    Case "Start Shift"
                        Shift(m_action._Start)

                    Case "End Shift"
                        Shift(m_action._End)

                    Case "Start Break"
                        Break(m_action._Start)

                    Case "End Break"
                        Break(m_action._End)

                    Case "Select Job"
                        m_Form = FormType.Job_Action

                    Case Else
                        m_Form = FormType.Key_Board

                End Select


            Case FormType.Select_Reason

                ' Set before the Select, so a result other than the three reasons goes back to the
                ' keypad without recording an end of shift.
                m_Form = FormType.Key_Board

                Select Case g_strKeyBoardResult

                    Case "Annual Leave"
                        Shift(m_action._End, m_Reason._Annual)

                    Case "Sick Leave"
                        Shift(m_action._End, m_Reason._Sick)

                    Case "Others"
                        Shift(m_action._End, m_Reason._Other)

                End Select

            Case FormType.Job_Action

                ' Cancel returns to the keypad without recording anything.
                m_Form = FormType.Key_Board

                Select Case g_strKeyBoardResult

                    Case "Start Job"
                        Job(m_action._Start)

                    Case "End Job"
                        Job(m_action._End)

                End Select


        End Select

    End Sub

    ''' <summary>
    ''' Starts the clock and message timers, loads messages, sets the title and rounding globals,
    ''' then opens the keypad.
    ''' </summary>
    Private Sub frmUserParent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If any step throws, the rest of Load is skipped, including ShowForm, so no keypad
        ' appears, and the error is shown.
        Try

            tmrSynch.Interval = 1000
            tmrSynch.Enabled = True
            ' Loaded before the first message tick, which comes 5 seconds after the timer is
            ' enabled.
            m_dsMessage = clstMessage.GetDailyMessages()
            tmrMessage.Interval = 5000
            tmrMessage.Enabled = True

            If (My.Application.Info.Title <> "") Then
                m_strApplicationTitle = My.Application.Info.Title
            Else
                m_strApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
            End If

            Me.Text = [String].Format("{0} {1}", m_strApplicationTitle, "  Version : " + Application.ProductVersion)
            ' Rounding values from configuration are stored in globals; this form does not read
            ' them.
            g_intRoundingShift = clstConfiguration.GetValue("Rounding Shift")
            g_intRoundingBreak = clstConfiguration.GetValue("Rounding Break")
            m_Form = FormType.Key_Board
            ShowForm()

        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
