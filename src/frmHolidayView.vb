' Shows public holidays on a week and a month calendar, with the holidays loaded from
' clstPublicHoliday's DataSet into the week calendar's holiday list. Double-clicking a day opens
' frmHolidayAddEdit as a modal dialog. Afterwards the form reads shared globals (description,
' start, end) to delete, insert or update one record per day of that range, then rebuilds the list
' and resets the globals. The splitter follows the parent form's height whenever either form
' resizes.
Imports Infragistics.Win.UltraWinSchedule

Public Class frmHolidayView

    ''' <summary>
    ''' Declared WithEvents so the parent's Resize event reaches m_frmParent_Resize; the constructor
    ''' replaces the initial Form.
    ''' </summary>
    Private WithEvents m_frmParent As New Form

    Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        m_frmParent = frm
    End Sub
    Private Sub ResizeSplitContainer()
        Dim intScreenHeight As Integer = My.Computer.Screen.Bounds.Height
        Dim intScreenWidth As Integer = My.Computer.Screen.Bounds.Width
        Dim intFormHeight As Integer = m_frmParent.Size.Height
        Dim intFormWidth As Integer = m_frmParent.Size.Width
        ' The splitter sits at a fifth of the parent's height, so an 800-pixel parent gives 160.
        SplitContainer1.SplitterDistance = intFormHeight * 0.2
    End Sub

    Private Sub frmHolidayView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeSplitContainer()
    End Sub

    Private Sub frmHolidayView_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing the WithEvents field detaches its handler, so later parent resizes no longer
        ' call into this closed form.
        m_frmParent = Nothing
    End Sub

    Private Sub m_frmParent_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_frmParent.Resize
        ResizeSplitContainer()
    End Sub
    Private Sub PopulateCalendar()
        Dim dsHoliday As DataSet = clstPublicHoliday.GetDataSet

        ' Adds one holiday per row without clearing first, so callers must clear the list
        ' beforehand to avoid duplicates.
        For intCounter As Integer = 0 To dsHoliday.Tables(0).Rows.Count - 1
            calWeekCalendar.CalendarInfo.Holidays.Add(dsHoliday.Tables(0).Rows(intCounter).Item("PublicHolidayDate"), dsHoliday.Tables(0).Rows(intCounter).Item("PublicHolidayDescription"))

        Next
    End Sub

    Private Sub frmHolidayView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        calMonthCalendar.CalendarLook.HolidayAppearance.ForeColor = Color.Red
        calMonthCalendar.CalendarLook.HolidayAppearance.FontData.SizeInPoints = 20
        PopulateCalendar()
        lblTitle.Text = "Holidays"
    End Sub

    Private Sub calWeekCalendar_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles calWeekCalendar.DoubleClick
        Try
            Dim dtmHoliday As DateTime = calWeekCalendar.CalendarInfo.ActiveDay.Date
            Dim guidID As Guid = clstPublicHoliday.GetID(dtmHoliday)
            Dim frmHoliday As New frmHolidayAddEdit(guidID, dtmHoliday)
            frmHoliday.ShowDialog()
            ' The word "delete" in the shared description selects removal instead of saving.
            If g_strPublicHolidayDescription = "delete" Then

                Dim spn As TimeSpan = g_dtPublicHolidayEnd - g_dtPublicHolidayStart
                ' The range includes both ends, so a start two days before the end covers three
                ' days.
                For intCounter As Integer = 0 To spn.Days
                    guidID = clstPublicHoliday.GetID(g_dtPublicHolidayStart.AddDays(intCounter))
                    ' Comparing with Nothing tests for Guid.Empty, so days that have no record are
                    ' skipped.
                    If guidID <> Nothing Then
                        clstPublicHoliday.Delete(guidID)
                    End If
                Next
            Else
                ' An empty description changes no data, but the calendars are still rebuilt.
                If String.IsNullOrEmpty(g_strPublicHolidayDescription) = False Then
                    Dim spn As TimeSpan = g_dtPublicHolidayEnd - g_dtPublicHolidayStart
                    For intCounter As Integer = 0 To spn.Days
                        guidID = clstPublicHoliday.GetID(g_dtPublicHolidayStart.AddDays(intCounter))
                        If guidID = Nothing Then
                            clstPublicHoliday.Insert(g_dtPublicHolidayStart.AddDays(intCounter), g_strPublicHolidayDescription, True)
                        Else
                            clstPublicHoliday.Update(guidID, g_dtPublicHolidayStart.AddDays(intCounter), g_strPublicHolidayDescription, True)
                        End If
                    Next
                End If
            End If
            calWeekCalendar.CalendarInfo.Holidays.Clear()
            PopulateCalendar()
            calMonthCalendar.Refresh()
            calWeekCalendar.Refresh()
            ' Resetting the globals keeps the next double-click from reusing this range.
            g_dtPublicHolidayStart = Nothing
            g_dtPublicHolidayEnd = Nothing
            g_strPublicHolidayDescription = ""
        Catch ex As Exception
            ' Any failure is only reported here, and the globals are not reset.
            MessageBox.Show(ex.Message, "Holidays", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
