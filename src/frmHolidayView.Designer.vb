<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHolidayView
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.calMonthCalendar = New Infragistics.Win.UltraWinSchedule.UltraMonthViewMulti()
        Me.UltraCalendarInfo1 = New Infragistics.Win.UltraWinSchedule.UltraCalendarInfo(Me.components)
        Me.UltraCalendarLook1 = New Infragistics.Win.UltraWinSchedule.UltraCalendarLook(Me.components)
        Me.calWeekCalendar = New Infragistics.Win.UltraWinSchedule.UltraWeekView()
        Me.lblTitle = New Infragistics.Win.Misc.UltraLabel()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.calMonthCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calWeekCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.calMonthCalendar)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.calWeekCalendar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblTitle)
        Me.SplitContainer1.Size = New System.Drawing.Size(1365, 741)
        Me.SplitContainer1.SplitterDistance = 182
        Me.SplitContainer1.TabIndex = 7
        '
        'calMonthCalendar
        '
        Me.calMonthCalendar.BackColor = System.Drawing.SystemColors.Window
        Me.calMonthCalendar.CalendarAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.calMonthCalendar.CalendarInfo = Me.UltraCalendarInfo1
        Me.calMonthCalendar.CalendarLook = Me.UltraCalendarLook1
        Me.calMonthCalendar.DayOfWeekCaptionStyle = Infragistics.Win.UltraWinSchedule.DayOfWeekCaptionStyle.AbbreviatedDayName
        Me.calMonthCalendar.DayOfWeekDisplayStyle = Infragistics.Win.UltraWinSchedule.DayOfWeekDisplayStyle.SingleCharacter
        Me.calMonthCalendar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.calMonthCalendar.Location = New System.Drawing.Point(0, 0)
        Me.calMonthCalendar.MonthDimensions = New System.Drawing.Size(1, 5)
        Me.calMonthCalendar.Name = "calMonthCalendar"
        Me.calMonthCalendar.Size = New System.Drawing.Size(167, 630)
        Me.calMonthCalendar.TabIndex = 0
        '
        'UltraCalendarInfo1
        '
        Me.UltraCalendarInfo1.DataBindingsForAppointments.BindingContextControl = Me
        Me.UltraCalendarInfo1.DataBindingsForOwners.BindingContextControl = Me
        Me.UltraCalendarInfo1.FirstDayOfWeek = Infragistics.Win.UltraWinSchedule.FirstDayOfWeek.Monday
        Me.UltraCalendarInfo1.SaveSettingsCategories = Infragistics.Win.UltraWinSchedule.CalendarInfoCategories.Holidays
        '
        'UltraCalendarLook1
        '
        Me.UltraCalendarLook1.ViewStyle = Infragistics.Win.UltraWinSchedule.ViewStyle.OutlookXP
        '
        'calWeekCalendar
        '
        Me.calWeekCalendar.AutoAppointmentDialog = False
        Me.calWeekCalendar.CalendarInfo = Me.UltraCalendarInfo1
        Me.calWeekCalendar.CalendarLook = Me.UltraCalendarLook1
        Me.calWeekCalendar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.calWeekCalendar.Location = New System.Drawing.Point(0, 45)
        Me.calWeekCalendar.Name = "calWeekCalendar"
        Me.calWeekCalendar.Size = New System.Drawing.Size(1175, 692)
        Me.calWeekCalendar.TabIndex = 9
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(1175, 45)
        Me.lblTitle.TabIndex = 8
        Me.lblTitle.Tag = ""
        '
        'frmHolidayView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1365, 741)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmHolidayView"
        Me.Text = "frmConfigurationMenu"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.calMonthCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calWeekCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lblTitle As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraCalendarLook1 As Infragistics.Win.UltraWinSchedule.UltraCalendarLook
    Friend WithEvents UltraCalendarInfo1 As Infragistics.Win.UltraWinSchedule.UltraCalendarInfo
    Friend WithEvents calMonthCalendar As Infragistics.Win.UltraWinSchedule.UltraMonthViewMulti
    Friend WithEvents calWeekCalendar As Infragistics.Win.UltraWinSchedule.UltraWeekView
End Class
