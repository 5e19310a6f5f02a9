' Shows the time sheet rows whose start falls on one chosen day, filtered by a name fragment, in a
' grid that can add, edit, print and export to Excel. Populatedg is the single reload path; it
' runs on load, on Search, on F3, when the hours display mode changes, and after the edit dialog
' closes. Stored durations are rewritten in the grid as decimal hours or through
' FormatHoursMinutes as each row is initialised, so every display change needs a fresh query. The
' splitter position is shared with other code through g_intTimeSheetDailySplitterSize and saved to
' app settings on closing.
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports System.ComponentModel
Imports System.IO

Public Class frmTimeSheetDaily

    ''' <summary>
    ''' Declared WithEvents so m_frmParent_Resize fires when the owning window resizes; the
    ''' placeholder New Form is replaced in the constructor.
    ''' </summary>
    Private WithEvents m_frmParent As New Form       'need this to control the resize of the spit screen

    Private SaveFileDialog1 As New SaveFileDialog

    Public Sub New(ByVal frm As Form)

        ' Set first: the designer's ClientSize raises Resize, which sizes the splitter from this form.
        m_frmParent = frm

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Works out the splitter distance once and then reuses the global value, so later resizes of
    ''' either form reapply the same distance rather than recomputing it from the new height.
    ''' </summary>
    Private Sub ResizeSplitContainer()

        ' The parent's height is used, not this form's, so the default size follows the main
        ' window.
        Dim intFormHeight As Integer = m_frmParent.Size.Height


        ' In VB an empty string compares equal to Nothing, so a missing or blank setting both take
        ' this branch.
        If clsAppConfigSettings.ReadSetting("frmTimeSheetDaily") = Nothing Then
            If g_intTimeSheetDailySplitterSize = 0 Then
                ' The Double product is converted to Integer with banker's rounding, so a height
                ' of 750 gives 112.5, which becomes 112.
                g_intTimeSheetDailySplitterSize = intFormHeight * 0.15
            End If
        Else
            If g_intTimeSheetDailySplitterSize = 0 Then
                ' The stored string is converted to Integer implicitly; text that is not a number
                ' would throw here.
                g_intTimeSheetDailySplitterSize = clsAppConfigSettings.ReadSetting("frmTimeSheetDaily")
            End If
        End If
        SetSplitterDistance(Me.SplitContainer1, g_intTimeSheetDailySplitterSize)

    End Sub

    ''' <summary>
    ''' Saves the user's splitter position both to the global, so a form reopened in this session
    ''' reuses it, and to settings, so the next session's first ResizeSplitContainer call reads it.
    ''' </summary>
    Private Sub frmTimeSheetDaily_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        g_intTimeSheetDailySplitterSize = SplitContainer1.SplitterDistance
        clsAppConfigSettings.WriteSetting("frmTimeSheetDaily", CStr(g_intTimeSheetDailySplitterSize))

    End Sub

    Private Sub frmTimeSheetDaily_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ResizeSplitContainer()

    End Sub

    Private Sub frmTimeSheetDaily_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Assigning Nothing to a WithEvents field detaches its handlers, so a closed form stops
        ' reacting to the parent's Resize.
        m_frmParent = Nothing
    End Sub

    Private Sub m_frmParent_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_frmParent.Resize

        ResizeSplitContainer()

    End Sub


    ''' <summary>
    ''' Reloads the grid for the selected day and name filter. Any failure is reported to the user and
    ''' the grid keeps whatever it showed before.
    ''' </summary>
    Private Sub Populatedg()

        Dim ds As New DataSet
        Dim strParameters As String

        Try
            strParameters = "SELECT tTimeSheet.TimeSheetID, " & _
            "xContact.ContactLastName + ', ' + xContact.ContactFirstName AS Name, " & _
            "tTimeSheet.TimeSheetShiftTotal, " & _
            "tTimeSheet.TimeSheetNormalTime, " & _
            "tTimeSheet.TimeSheetOneHalfTimes, " & _
            "tTimeSheet.TimeSheetTwoTimes, " & _
            "tTimeSheet.TimeSheetTwoHalfTimes, " & _
            "tTimeSheet.TimeSheetBreakTotal, " & _
            "tTimeSheet.TimeSheetSickTime, " & _
            "tTimeSheet.TimeSheetAnnualTime, " & _
            "tTimeSheet.TimeSheetOtherTime, " & _
            "tTimeSheet.TimeSheetStartTime, " & _
            "tTimeSheet.TimeSheetEndTime, " & _
            "xContact.ContactID " & _
            "FROM tTimeSheet INNER JOIN xContact " & _
            "ON tTimeSheet.ContactID = xContact.ContactID " & _
            "WHERE (tTimeSheet.TimeSheetStartTime BETWEEN CONVERT(DATETIME, @DateFrom, 102) " & _
            "AND CONVERT(DATETIME, @DateTo, 102)) " & _
            "AND (xContact.ContactLastName + ', ' + xContact.ContactFirstName LIKE '%' + @Name + '%') ORDER BY Name"

            Using SQLConnection As New SqlClient.SqlConnection(g_strConnectionString)

                Dim SQLCmd As New SqlClient.SqlCommand(strParameters, SQLConnection)
                ' The date is passed as text and converted on the server with style 102; the two
                ' bounds cover the selected day from midnight to 23:59:59 inclusive, since BETWEEN
                ' includes both ends.
                SQLCmd.Parameters.AddWithValue("@DateFrom", Format(dtDateTime.Value, "yyyy-MM-dd") & " 00:00:00")
                SQLCmd.Parameters.AddWithValue("@DateTo", Format(dtDateTime.Value, "yyyy-MM-dd") & " 23:59:59")
                ' The name is wrapped in % on both sides in the SQL, so it matches anywhere in
                ' "Last, First" and an empty box matches every name.
                SQLCmd.Parameters.AddWithValue("@Name", txtName.Text)

                SQLConnection.Open()

                Dim da As New SqlClient.SqlDataAdapter(SQLCmd)
                ' The rows go into a table named tTimeSheet; the grid binds to the whole DataSet,
                ' and its first band holds these columns in the SELECT's order.
                da.Fill(ds, "tTimeSheet")
                SQLConnection.Close()
            End Using

            ' Binding only happens after a successful fill, so a failed query leaves the previous
            ' rows on screen.
            dg.DataSource = ds

            dg.DataBind()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try

    End Sub
    ''' <summary>
    ''' Runs when the grid builds its layout after binding. The id, start, end and contact columns
    ''' are hidden but stay in each row, because the Edit handler reads them from the active row.
    ''' The nine duration columns are editable and share the 90-pixel width in intWidth.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        Dim intWidth As Integer = 90

        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4

        ' Column keys must match the aliases in Populatedg's SELECT; a missing key throws here.
        dg.DisplayLayout.Bands(0).Columns("TimeSheetID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("Name").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(0).Columns("Name").Header.Caption = "Name"
        dg.DisplayLayout.Bands(0).Columns("Name").Width = 200

        dg.DisplayLayout.Bands(0).Columns("TimeSheetShiftTotal").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands(0).Columns("TimeSheetShiftTotal").Header.Caption = "Shift Total"
        dg.DisplayLayout.Bands(0).Columns("TimeSheetShiftTotal").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(0).Columns("TimeSheetShiftTotal").Width = intWidth

        dg.DisplayLayout.Bands(0).Columns("TimeSheetBreakTotal").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands(0).Columns("TimeSheetBreakTotal").Header.Caption = "Break Total"
        dg.DisplayLayout.Bands(0).Columns("TimeSheetBreakTotal").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(0).Columns("TimeSheetBreakTotal").Width = intWidth

        dg.DisplayLayout.Bands(0).Columns("TimeSheetNormalTime").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands(0).Columns("TimeSheetNormalTime").Header.Caption = "Normal"
        dg.DisplayLayout.Bands(0).Columns("TimeSheetNormalTime").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(0).Columns("TimeSheetNormalTime").Width = intWidth

        dg.DisplayLayout.Bands(0).Columns("TimeSheetOneHalfTimes").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands(0).Columns("TimeSheetOneHalfTimes").Header.Caption = "1 1/2x"
        dg.DisplayLayout.Bands(0).Columns("TimeSheetOneHalfTimes").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(0).Columns("TimeSheetOneHalfTimes").Width = intWidth

        dg.DisplayLayout.Bands(0).Columns("TimeSheetTwoTimes").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands(0).Columns("TimeSheetTwoTimes").Header.Caption = "2x"
        dg.DisplayLayout.Bands(0).Columns("TimeSheetTwoTimes").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(0).Columns("TimeSheetTwoTimes").Width = intWidth

        dg.DisplayLayout.Bands(0).Columns("TimeSheetTwoHalfTimes").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands(0).Columns("TimeSheetTwoHalfTimes").Header.Caption = "2 1/2x"
        dg.DisplayLayout.Bands(0).Columns("TimeSheetTwoHalfTimes").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(0).Columns("TimeSheetTwoHalfTimes").Width = intWidth

        dg.DisplayLayout.Bands(0).Columns("TimeSheetSickTime").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands(0).Columns("TimeSheetSickTime").Header.Caption = "Sick"
        dg.DisplayLayout.Bands(0).Columns("TimeSheetSickTime").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(0).Columns("TimeSheetSickTime").Width = intWidth

        dg.DisplayLayout.Bands(0).Columns("TimeSheetAnnualTime").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands(0).Columns("TimeSheetAnnualTime").Header.Caption = "Annual"
        dg.DisplayLayout.Bands(0).Columns("TimeSheetAnnualTime").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(0).Columns("TimeSheetAnnualTime").Width = intWidth

        dg.DisplayLayout.Bands(0).Columns("TimeSheetOtherTime").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        dg.DisplayLayout.Bands(0).Columns("TimeSheetOtherTime").Header.Caption = "Other"
        dg.DisplayLayout.Bands(0).Columns("TimeSheetOtherTime").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        dg.DisplayLayout.Bands(0).Columns("TimeSheetOtherTime").Width = intWidth

        dg.DisplayLayout.Bands(0).Columns("TimeSheetStartTime").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("TimeSheetEndTime").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True

    End Sub

    ''' <summary>
    ''' Rewrites each duration cell in place when a row is first initialised. The stored value is
    ''' divided by 60 and rounded to two places, so 450 shows as 7.5 and 100 as 1.67, or it is
    ''' passed to FormatHoursMinutes when the checkbox is ticked.
    ''' </summary>
    Private Sub dg_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles dg.InitializeRow


        Try
            ' A re-initialised row already holds converted values; converting again would divide
            ' by 60 a second time, turning 7.5 into 0.13.
            If e.ReInitialize Then Exit Sub
            ' The mode is read per row, so changing the checkbox only affects rows initialised
            ' afterwards; its CheckedChanged handler therefore reloads from the database.
            If chkViewHrMin.Checked = True Then
                e.Row.Cells("TimeSheetShiftTotal").Value = FormatHoursMinutes(e.Row.Cells("TimeSheetShiftTotal").Value)
                e.Row.Cells("TimeSheetNormalTime").Value = FormatHoursMinutes(e.Row.Cells("TimeSheetNormalTime").Value)
                e.Row.Cells("TimeSheetOneHalfTimes").Value = FormatHoursMinutes(e.Row.Cells("TimeSheetOneHalfTimes").Value)
                e.Row.Cells("TimeSheetTwoTimes").Value = FormatHoursMinutes(e.Row.Cells("TimeSheetTwoTimes").Value)
                e.Row.Cells("TimeSheetTwoHalfTimes").Value = FormatHoursMinutes(e.Row.Cells("TimeSheetTwoHalfTimes").Value)
                e.Row.Cells("TimeSheetBreakTotal").Value = FormatHoursMinutes(e.Row.Cells("TimeSheetBreakTotal").Value)
                e.Row.Cells("TimeSheetSickTime").Value = FormatHoursMinutes(e.Row.Cells("TimeSheetSickTime").Value)
                e.Row.Cells("TimeSheetAnnualTime").Value = FormatHoursMinutes(e.Row.Cells("TimeSheetAnnualTime").Value)
                e.Row.Cells("TimeSheetOtherTime").Value = FormatHoursMinutes(e.Row.Cells("TimeSheetOtherTime").Value)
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
        Catch ex As Exception

        End Try


    End Sub

    Private Sub frmDaily_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Lets the form see keys before the focused control, so the F3 handler in KeyDown works
        ' anywhere on the form.
        Me.KeyPreview = True

        ' Opens on the previous day; Populatedg then uses this date for both query bounds.
        dtDateTime.Value = Now.AddDays(-1)

        Populatedg()

    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub


    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        ' Reruns the query with the current date and name filter.
        Populatedg()
    End Sub

    Private Sub chkViewHrMin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkViewHrMin.CheckedChanged
        ' Reload is needed because converted cell values cannot be switched back to the other
        ' format in place.
        Populatedg()
    End Sub

    ''' <summary>
    ''' Opens the editor for the selected row and reloads afterwards, whatever the dialog returned,
    ''' so saved changes appear with the current display mode.
    ''' </summary>
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click

        Dim TimeSheetID As Guid
        Dim ContactID As Guid
        Dim dtStartTime As DateTime
        Dim dtEndTime As DateTime

        Try

            ' With no active row, ActiveRow is Nothing and the exception is caught below, so the
            ' menu item then does nothing.
            TimeSheetID = dg.DisplayLayout.ActiveRow.Cells("TimeSheetID").Value
            ContactID = dg.DisplayLayout.ActiveRow.Cells("ContactID").Value
            dtStartTime = dg.DisplayLayout.ActiveRow.Cells("TimeSheetStartTime").Value
            dtEndTime = dg.DisplayLayout.ActiveRow.Cells("TimeSheetEndTime").Value

            Dim frm1 As New frmTimeSheetEdit(TimeSheetID, ContactID, dtStartTime, dtEndTime)

            ' The dialog is modal, so the reload below waits until the editor closes; Dispose is
            ' explicit because ShowDialog does not dispose the form.
            frm1.ShowDialog()
            frm1.Dispose()
            Populatedg()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AddToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToolStripMenuItem.Click

        Try
            ' Nothing for a Guid gives Guid.Empty for both ids, which is what distinguishes adding
            ' from editing when frmTimeSheetEdit is called.
            Dim TimeSheetID As Guid = Nothing
            Dim ContactID As Guid = Nothing
            ' The bounds are taken directly from the selected date, so the current culture does
            ' not affect them.
            Dim dtStartTime As DateTime = dtDateTime.Value.Date
            ' The end bound is 23:59:59 on the selected day, matching the upper bound used by the
            ' query in Populatedg.
            Dim dtEndTime As DateTime = dtDateTime.Value.Date.Add(New TimeSpan(23, 59, 59))

            Dim frm1 As New frmTimeSheetEdit(TimeSheetID, ContactID, dtStartTime, dtEndTime)

            frm1.ShowDialog()
            frm1.Dispose()
            Populatedg()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        ' Shown with this form as owner so the preview stays in front of it.
        UltraPrintPreviewDialog1.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Exports dg as displayed, so the file holds the converted hour values rather than the stored
    ''' ones.
    ''' </summary>
    Private Sub ExportToExcel(ByVal strFileName As String)

        Dim fileName As String = strFileName

        Try
            UltraGridExcelExporter1.Export(dg, fileName)
        Catch ioExcp As IOException
            ' An IOException, such as the file being open elsewhere, is reported to the user.
            If ioExcp.Message.Contains("it is being used by another process.") Then
            End If
            ' The IOException text is shown as is, whichever cause it has.
            MsgBox(ioExcp.Message, MsgBoxStyle.OkOnly)
        Catch ex As Exception
            ' Handle generic exception. This is important because if the export fails part-way through,
            ' you are left with a stream of a corrupt Excel file. If this happens, the user may 
            ' receive "The file be opened said the file is in an unknown format"
            MsgBox(ex.ToString(), MsgBoxStyle.OkOnly)
        End Try

    End Sub

    Private Sub ExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripMenuItem.Click

        ' The first filter entry is .xls, and FilterIndex is 1-based, so it is preselected.
        SaveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        ' RestoreDirectory puts the process's current directory back after the dialog, so relative
        ' paths used elsewhere are not changed by browsing.
        SaveFileDialog1.RestoreDirectory = True

        ' Cancelling the dialog skips the export entirely.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim strFileName As String = SaveFileDialog1.FileName
            ExportToExcel(strFileName)
        End If

    End Sub

    Private Sub MYOBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MYOBToolStripMenuItem.Click
        MessageBox.Show("Feature is currently not active", "Inactive Feature", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    Private Sub frmTimeSheetDaily_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F3 works as a refresh shortcut equal to the Search menu item; it relies on KeyPreview
        ' being set in Load.
        Select Case e.KeyValue
            Case Keys.F3
                Populatedg()
        End Select

    End Sub
End Class
