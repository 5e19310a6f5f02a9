' Stand-in for Infragistics.Win.UltraWinSchedule (not available here): the calendar information
' (holidays, active day), the calendar look (holiday appearance), a week view and a multi-month
' view that draw the days of the shown week or months with the holidays marked, and the calendar
' combo, built on a standard owner-drawn Control and the standard DateTimePicker. Clicking a day
' in a view makes it the active day of the view's CalendarInfo.
Namespace Infragistics.Win.UltraWinSchedule

    ''' <summary>
    ''' Calendar views are repainted through the UltraCalendarInfo.Changed event, which each view
    ''' handles by its WithEvents field: adding or clearing holidays, or setting FirstDayOfWeek or
    ''' ActiveDay, invalidates every view that shares that CalendarInfo. A mouse-down goes through
    ''' DayAt, which maps the point to a day; that day becomes ActiveDay, and the view repaints
    ''' through the same event. WeekStart uses GetFirstDayOfWeek, so the week view always shows the
    ''' seven days from the start of the active day's week. The month view keeps its own first
    ''' month, which only its arrows move, whatever the active day is. HolidayFont shrinks the
    ''' holiday font to fit a box, and HolidayForeColor falls back to red.
    ''' </summary>
    Public Enum FirstDayOfWeek
        [Default]
        Sunday
        Monday
        Tuesday
        Wednesday
        Thursday
        Friday
        Saturday
    End Enum

    <Flags()>
    Public Enum CalendarInfoCategories
        None = 0
        Appointments = 1
        Holidays = 2
        Notes = 4
        Owners = 8
    End Enum

    Public Enum DayOfWeekCaptionStyle
        [Default]
        AbbreviatedDayName
        FullDayName
    End Enum

    Public Enum DayOfWeekDisplayStyle
        [Default]
        None
        SingleCharacter
        Abbreviated
    End Enum

    Public Enum ViewStyle
        [Default]
        Standard
        OutlookXP
        Office2003
        Office2007
    End Enum

    ''' <summary>One day of the calendar.</summary>
    Public Class Day
        Private ReadOnly m_dtDate As DateTime

        Friend Sub New(ByVal dtDate As DateTime)
            m_dtDate = dtDate.Date
        End Sub

        Public ReadOnly Property [Date]() As DateTime
            Get
                Return m_dtDate
            End Get
        End Property
    End Class

    Public Class Holiday
        Private ReadOnly m_dtDate As DateTime
        Private ReadOnly m_strName As String

        Friend Sub New(ByVal dtDate As DateTime, ByVal strName As String)
            m_dtDate = dtDate.Date
            m_strName = strName
        End Sub

        Public ReadOnly Property [Date]() As DateTime
            Get
                Return m_dtDate
            End Get
        End Property

        Public ReadOnly Property Name() As String
            Get
                Return m_strName
            End Get
        End Property
    End Class

    Public Class HolidaysCollection
        Inherits System.Collections.ObjectModel.Collection(Of Holiday)

        Private ReadOnly m_Owner As UltraCalendarInfo

        Friend Sub New(ByVal owner As UltraCalendarInfo)
            m_Owner = owner
        End Sub

        Public Overloads Function Add(ByVal dtDate As DateTime, ByVal strName As String) As Holiday
            Dim hol As New Holiday(dtDate, strName)
            MyBase.Add(hol)
            Return hol
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Holiday)
            MyBase.InsertItem(index, item)
            m_Owner.OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            m_Owner.OnChanged()
        End Sub
    End Class

    Public Class CalendarDataBindings
        Public Property BindingContextControl As Control
    End Class

    ''' <summary>The holidays and the active day shared by the views given this CalendarInfo.</summary>
    Public Class UltraCalendarInfo
        Inherits Component

        Private ReadOnly m_Holidays As HolidaysCollection
        Private ReadOnly m_DataBindingsForAppointments As New CalendarDataBindings
        Private ReadOnly m_DataBindingsForOwners As New CalendarDataBindings
        Private m_ActiveDay As New Day(DateTime.Today)
        Private m_FirstDayOfWeek As FirstDayOfWeek

        Friend Event Changed As EventHandler

        Public Sub New()
            m_Holidays = New HolidaysCollection(Me)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Property SaveSettingsCategories As CalendarInfoCategories

        Public ReadOnly Property DataBindingsForAppointments() As CalendarDataBindings
            Get
                Return m_DataBindingsForAppointments
            End Get
        End Property

        Public ReadOnly Property DataBindingsForOwners() As CalendarDataBindings
            Get
                Return m_DataBindingsForOwners
            End Get
        End Property

        Public ReadOnly Property Holidays() As HolidaysCollection
            Get
                Return m_Holidays
            End Get
        End Property

        Public Property FirstDayOfWeek() As FirstDayOfWeek
            Get
                Return m_FirstDayOfWeek
            End Get
            Set(ByVal value As FirstDayOfWeek)
                m_FirstDayOfWeek = value
                OnChanged()
            End Set
        End Property

        ''' <summary>The day last clicked in a view (today at first).</summary>
        Public Property ActiveDay() As Day
            Get
                Return m_ActiveDay
            End Get
            Set(ByVal value As Day)
                m_ActiveDay = value
                OnChanged()
            End Set
        End Property

        ''' <summary>The first day of a week, Default taking the culture's.</summary>
        Friend Function GetFirstDayOfWeek() As DayOfWeek
            If m_FirstDayOfWeek = FirstDayOfWeek.Default Then
                Return Globalization.CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek
            End If
            Return CType(m_FirstDayOfWeek - 1, DayOfWeek)
        End Function

        Friend Function GetHolidays(ByVal dtDay As DateTime) As List(Of Holiday)
            Dim lstHolidays As New List(Of Holiday)
            For Each hol As Holiday In m_Holidays
                If hol.Date = dtDay.Date Then lstHolidays.Add(hol)
            Next
            Return lstHolidays
        End Function

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>The look shared by the views given this CalendarLook; the views draw holidays with HolidayAppearance.</summary>
    Public Class UltraCalendarLook
        Inherits Component

        Private ReadOnly m_HolidayAppearance As New Infragistics.Win.Appearance

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ViewStyle As ViewStyle

        Public ReadOnly Property HolidayAppearance() As Infragistics.Win.Appearance
            Get
                Return m_HolidayAppearance
            End Get
        End Property
    End Class

    ''' <summary>The owner-drawn base of the week and month views.</summary>
    Public MustInherit Class UltraScheduleControlBase
        Inherits Control
        Implements ISupportInitialize

        Private WithEvents m_CalendarInfo As UltraCalendarInfo
        Private m_CalendarLook As UltraCalendarLook

        Protected Sub New()
            Me.DoubleBuffered = True
            Me.SetStyle(ControlStyles.ResizeRedraw, True)
            Me.BackColor = SystemColors.Window
        End Sub

        Public Property CalendarInfo() As UltraCalendarInfo
            Get
                If m_CalendarInfo Is Nothing Then m_CalendarInfo = New UltraCalendarInfo
                Return m_CalendarInfo
            End Get
            Set(ByVal value As UltraCalendarInfo)
                m_CalendarInfo = value
                Invalidate()
            End Set
        End Property

        Public Property CalendarLook() As UltraCalendarLook
            Get
                If m_CalendarLook Is Nothing Then m_CalendarLook = New UltraCalendarLook
                Return m_CalendarLook
            End Get
            Set(ByVal value As UltraCalendarLook)
                m_CalendarLook = value
                Invalidate()
            End Set
        End Property

        Private Sub m_CalendarInfo_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles m_CalendarInfo.Changed
            Invalidate()
        End Sub

        ''' <summary>The day drawn at the point, or Nothing.</summary>
        Protected MustOverride Function DayAt(ByVal pt As Point) As DateTime?

        ''' <summary>A click on a day makes it the active day, before any Click or DoubleClick is raised.</summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Dim dtDay As DateTime? = DayAt(e.Location)
            If dtDay.HasValue Then CalendarInfo.ActiveDay = New Day(dtDay.Value)
            MyBase.OnMouseDown(e)
        End Sub

        ''' <summary>The first day of the week that holds the day.</summary>
        Protected Function WeekStart(ByVal dtDay As DateTime) As DateTime
            Dim intBack As Integer = (7 + dtDay.DayOfWeek - CalendarInfo.GetFirstDayOfWeek()) Mod 7
            Return dtDay.Date.AddDays(-intBack)
        End Function

        ''' <summary>The font for the text of a holiday: the HolidayAppearance font, no taller than sngMaxHeight pixels.</summary>
        Protected Function HolidayFont(ByVal sngMaxHeight As Single) As Font
            Dim fnt As Font = CalendarLook.HolidayAppearance.FontData.Apply(Me.Font)
            Dim sngMaxPoints As Single = sngMaxHeight * 72.0F / 96.0F
            If fnt.SizeInPoints > sngMaxPoints AndAlso sngMaxPoints > 1 Then
                fnt = New Font(fnt.FontFamily, sngMaxPoints, fnt.Style, GraphicsUnit.Point)
            End If
            Return fnt
        End Function

        Protected Function HolidayForeColor() As Color
            If CalendarLook.HolidayAppearance.ForeColor.IsEmpty Then Return Color.Red
            Return CalendarLook.HolidayAppearance.ForeColor
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Shows the seven days of the week of the active day, each box listing its holidays.</summary>
    Public Class UltraWeekView
        Inherits UltraScheduleControlBase

        Public Property AutoAppointmentDialog As Boolean

        ''' <summary>The box of each day: three on the left, then two and the two week-end halves on the right.</summary>
        Private Function DayRectangles() As Rectangle()
            Dim intW As Integer = Me.ClientSize.Width \ 2
            Dim intH As Integer = Me.ClientSize.Height \ 3
            Dim arrRect(6) As Rectangle
            For intI As Integer = 0 To 2
                arrRect(intI) = New Rectangle(0, intI * intH, intW, intH)
            Next
            arrRect(3) = New Rectangle(intW, 0, intW, intH)
            arrRect(4) = New Rectangle(intW, intH, intW, intH)
            arrRect(5) = New Rectangle(intW, 2 * intH, intW, intH \ 2)
            arrRect(6) = New Rectangle(intW, 2 * intH + intH \ 2, intW, intH - intH \ 2)
            Return arrRect
        End Function

        Protected Overrides Function DayAt(ByVal pt As Point) As DateTime?
            Dim arrRect() As Rectangle = DayRectangles()
            Dim dtStart As DateTime = WeekStart(CalendarInfo.ActiveDay.Date)
            For intI As Integer = 0 To 6
                If arrRect(intI).Contains(pt) Then Return dtStart.AddDays(intI)
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim arrRect() As Rectangle = DayRectangles()
            Dim dtStart As DateTime = WeekStart(CalendarInfo.ActiveDay.Date)
            Dim intHeader As Integer = Me.Font.Height + 4
            For intI As Integer = 0 To 6
                Dim dtDay As DateTime = dtStart.AddDays(intI)
                Dim rect As Rectangle = arrRect(intI)
                Dim lstHolidays As List(Of Holiday) = CalendarInfo.GetHolidays(dtDay)
                Dim rectHeader As New Rectangle(rect.X, rect.Y, rect.Width, intHeader)
                Dim blnActive As Boolean = (dtDay = CalendarInfo.ActiveDay.Date)

                If lstHolidays.Count > 0 AndAlso Not CalendarLook.HolidayAppearance.BackColor.IsEmpty Then
                    Using br As New SolidBrush(CalendarLook.HolidayAppearance.BackColor)
                        g.FillRectangle(br, rect)
                    End Using
                End If
                g.FillRectangle(If(blnActive, SystemBrushes.Highlight, SystemBrushes.Control), rectHeader)
                TextRenderer.DrawText(g, dtDay.ToString("dddd, d MMMM"), Me.Font, rectHeader,
                                      If(blnActive, SystemColors.HighlightText, Me.ForeColor),
                                      TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

                Dim intY As Integer = rect.Y + intHeader + 2
                Dim sngMax As Single = rect.Bottom - intY
                For Each hol As Holiday In lstHolidays
                    Using fnt As Font = HolidayFont(sngMax)
                        Dim rectText As New Rectangle(rect.X + 4, intY, rect.Width - 8, fnt.Height)
                        TextRenderer.DrawText(g, hol.Name, fnt, rectText, HolidayForeColor(), TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                        intY += fnt.Height
                    End Using
                Next
                g.DrawRectangle(SystemPens.ControlDark, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
            Next
        End Sub
    End Class

    ''' <summary>Shows MonthDimensions months (columns by rows) from the first shown month, holidays in the holiday appearance; the arrows on the first and last month captions scroll by a month.</summary>
    Public Class UltraMonthViewMulti
        Inherits UltraScheduleControlBase

        Private m_dtFirstMonth As New DateTime(DateTime.Today.Year, DateTime.Today.Month, 1)
        Private m_MonthDimensions As New Size(1, 1)

        Public Property CalendarAlign As ContentAlignment
        Public Property DayOfWeekCaptionStyle As DayOfWeekCaptionStyle
        Public Property DayOfWeekDisplayStyle As DayOfWeekDisplayStyle

        Public Property MonthDimensions() As Size
            Get
                Return m_MonthDimensions
            End Get
            Set(ByVal value As Size)
                m_MonthDimensions = value
                Invalidate()
            End Set
        End Property

        Private ReadOnly Property MonthCount() As Integer
            Get
                Return Math.Max(1, m_MonthDimensions.Width) * Math.Max(1, m_MonthDimensions.Height)
            End Get
        End Property

        Private Function MonthRectangle(ByVal intMonth As Integer) As Rectangle
            Dim intCols As Integer = Math.Max(1, m_MonthDimensions.Width)
            Dim intRows As Integer = Math.Max(1, m_MonthDimensions.Height)
            Dim intW As Integer = Me.ClientSize.Width \ intCols
            Dim intH As Integer = Me.ClientSize.Height \ intRows
            Return New Rectangle((intMonth Mod intCols) * intW, (intMonth \ intCols) * intH, intW, intH)
        End Function

        Private Function CaptionRectangle(ByVal intMonth As Integer) As Rectangle
            Dim rect As Rectangle = MonthRectangle(intMonth)
            Return New Rectangle(rect.X, rect.Y, rect.Width, Me.Font.Height + 4)
        End Function

        Private Function PreviousArrow() As Rectangle
            Dim rect As Rectangle = CaptionRectangle(0)
            Return New Rectangle(rect.X, rect.Y, rect.Height, rect.Height)
        End Function

        Private Function NextArrow() As Rectangle
            Dim rect As Rectangle = CaptionRectangle(MonthCount - 1)
            Return New Rectangle(rect.Right - rect.Height, rect.Y, rect.Height, rect.Height)
        End Function

        ''' <summary>The cell of a day of the month: a row of day names under the caption, then six week rows.</summary>
        Private Function DayCell(ByVal intMonth As Integer, ByVal intRow As Integer, ByVal intCol As Integer) As Rectangle
            Dim rect As Rectangle = MonthRectangle(intMonth)
            Dim intTop As Integer = rect.Y + 2 * (Me.Font.Height + 4)
            Dim intW As Integer = rect.Width \ 7
            Dim intH As Integer = Math.Max(1, (rect.Bottom - intTop) \ 6)
            Return New Rectangle(rect.X + intCol * intW, intTop + intRow * intH, intW, intH)
        End Function

        ''' <summary>The day in week row intRow and column intCol of the month, or Nothing for a cell outside it.</summary>
        Private Function CellDay(ByVal intMonth As Integer, ByVal intRow As Integer, ByVal intCol As Integer) As DateTime?
            Dim dtMonth As DateTime = m_dtFirstMonth.AddMonths(intMonth)
            Dim dtDay As DateTime = WeekStart(dtMonth).AddDays(intRow * 7 + intCol)
            If dtDay.Month <> dtMonth.Month Then Return Nothing
            Return dtDay
        End Function

        Protected Overrides Function DayAt(ByVal pt As Point) As DateTime?
            For intMonth As Integer = 0 To MonthCount - 1
                For intRow As Integer = 0 To 5
                    For intCol As Integer = 0 To 6
                        If DayCell(intMonth, intRow, intCol).Contains(pt) Then Return CellDay(intMonth, intRow, intCol)
                    Next
                Next
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If PreviousArrow().Contains(e.Location) Then
                m_dtFirstMonth = m_dtFirstMonth.AddMonths(-1)
                Invalidate()
            ElseIf NextArrow().Contains(e.Location) Then
                m_dtFirstMonth = m_dtFirstMonth.AddMonths(1)
                Invalidate()
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim dayFirst As DayOfWeek = CalendarInfo.GetFirstDayOfWeek()
            For intMonth As Integer = 0 To MonthCount - 1
                Dim dtMonth As DateTime = m_dtFirstMonth.AddMonths(intMonth)
                Dim rectCaption As Rectangle = CaptionRectangle(intMonth)
                g.FillRectangle(SystemBrushes.ActiveCaption, rectCaption)
                TextRenderer.DrawText(g, dtMonth.ToString("MMMM yyyy"), Me.Font, rectCaption, SystemColors.ActiveCaptionText,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                If intMonth = 0 Then
                    TextRenderer.DrawText(g, "<", Me.Font, PreviousArrow(), SystemColors.ActiveCaptionText,
                                          TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End If
                If intMonth = MonthCount - 1 Then
                    TextRenderer.DrawText(g, ">", Me.Font, NextArrow(), SystemColors.ActiveCaptionText,
                                          TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End If

                For intCol As Integer = 0 To 6
                    Dim strName As String = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.GetAbbreviatedDayName(CType((dayFirst + intCol) Mod 7, DayOfWeek))
                    If DayOfWeekDisplayStyle = DayOfWeekDisplayStyle.SingleCharacter Then strName = strName.Substring(0, 1)
                    Dim rectCell As Rectangle = DayCell(intMonth, 0, intCol)
                    Dim rectName As New Rectangle(rectCell.X, rectCaption.Bottom, rectCell.Width, rectCaption.Height)
                    TextRenderer.DrawText(g, strName, Me.Font, rectName, SystemColors.GrayText,
                                          TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                Next

                For intRow As Integer = 0 To 5
                    For intCol As Integer = 0 To 6
                        Dim dtDay As DateTime? = CellDay(intMonth, intRow, intCol)
                        If Not dtDay.HasValue Then Continue For
                        Dim rectCell As Rectangle = DayCell(intMonth, intRow, intCol)
                        Dim blnHoliday As Boolean = CalendarInfo.GetHolidays(dtDay.Value).Count > 0
                        Dim clrText As Color = Me.ForeColor
                        If dtDay.Value = CalendarInfo.ActiveDay.Date Then
                            g.FillRectangle(SystemBrushes.Highlight, rectCell)
                            clrText = SystemColors.HighlightText
                        ElseIf blnHoliday AndAlso Not CalendarLook.HolidayAppearance.BackColor.IsEmpty Then
                            Using br As New SolidBrush(CalendarLook.HolidayAppearance.BackColor)
                                g.FillRectangle(br, rectCell)
                            End Using
                        End If
                        If dtDay.Value = DateTime.Today Then
                            g.DrawRectangle(SystemPens.ControlDarkDark, rectCell.X, rectCell.Y, rectCell.Width - 1, rectCell.Height - 1)
                        End If
                        If blnHoliday Then
                            ' The number must fit the cell's width too (two digits in a narrow cell).
                            Using fnt As Font = HolidayFont(Math.Min(rectCell.Height, rectCell.Width * 0.7F))
                                TextRenderer.DrawText(g, dtDay.Value.Day.ToString(), fnt, rectCell,
                                                      If(clrText = Me.ForeColor, HolidayForeColor(), clrText),
                                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPadding)
                            End Using
                        Else
                            TextRenderer.DrawText(g, dtDay.Value.Day.ToString(), Me.Font, rectCell, clrText,
                                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPadding)
                        End If
                    Next
                Next
            Next
        End Sub
    End Class

    ''' <summary>A date box with a drop-down calendar; Value is the chosen date (no time of day).</summary>
    Public Class UltraCalendarCombo
        Inherits DateTimePicker
        Implements ISupportInitialize

        Private ReadOnly m_DateButtons As New List(Of CalendarCombo.DateButton)
        Private WithEvents m_Appearance As New Infragistics.Win.Appearance

        Public Sub New()
            Me.Format = DateTimePickerFormat.Short
        End Sub

        Public Property NonAutoSizeHeight As Integer

        ''' <summary>The buttons of the drop-down; the drop-down's own Today link does what the default Today button does.</summary>
        Public ReadOnly Property DateButtons() As List(Of CalendarCombo.DateButton)
            Get
                Return m_DateButtons
            End Get
        End Property

        ''' <summary>
        ''' In this stub Value always holds a date. Setting Nothing gives CDate's minimum date,
        ''' which the DateTimePicker rejects as below its MinDate, and setting DBNull makes CDate
        ''' throw. The Infragistics combo is different: its Object-typed Value can be empty.
        ''' </summary>
        Public Shadows Property Value() As Object
            Get
                Return MyBase.Value.Date
            End Get
            Set(ByVal value As Object)
                MyBase.Value = CDate(value).Date
            End Set
        End Property

        Public Property Appearance() As Infragistics.Win.Appearance
            Get
                Return m_Appearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                m_Appearance = value
                If m_Appearance IsNot Nothing Then m_Appearance.ApplyTo(Me)
            End Set
        End Property

        Private Sub m_Appearance_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles m_Appearance.Changed
            m_Appearance.ApplyTo(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinSchedule.CalendarCombo

    ''' <summary>A button of the calendar combo's drop-down (by default the Today button).</summary>
    Public Class DateButton
    End Class

End Namespace
