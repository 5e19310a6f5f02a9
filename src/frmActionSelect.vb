''' <summary>
''' Lets the user pick a shift or break action: each button stores a fixed action text in the shared
''' g_strKeyBoardResult and closes the form, and Cancel stores an empty string, so the caller reads
''' that global once the form has closed. On load, the buttons are enabled from the last action
''' recorded for g_guidContactID. On close, the window position is kept in globals and written to
''' app settings.
''' </summary>
Public Class frmActionSelect
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        ' An empty result means no action was chosen.
        g_strKeyBoardResult = ""
        Me.Close()

    End Sub

    Private Sub btnSelectJob_Click(sender As Object, e As EventArgs) Handles btnSelectJob.Click

        g_strKeyBoardResult = "Select Job"
        Me.Close()

    End Sub


    Private Sub btnStartShift_Click(sender As Object, e As EventArgs) Handles btnStartShift.Click

        g_strKeyBoardResult = "Start Shift"
        Me.Close()

    End Sub

    Private Sub btnEndShift_Click(sender As Object, e As EventArgs) Handles btnEndShift.Click

        g_strKeyBoardResult = "End Shift"
        Me.Close()

    End Sub


    Private Sub btnStartBreak_Click(sender As Object, e As EventArgs) Handles btnStartBreak.Click

        g_strKeyBoardResult = "Start Break"
        Me.Close()

    End Sub

    Private Sub btnEndBreak_Click(sender As Object, e As EventArgs) Handles btnEndBreak.Click

        g_strKeyBoardResult = "End Break"
        Me.Close()

    End Sub

    Private Sub frmActionSelect_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' FormClosing runs for every close, including the button handlers' Me.Close calls, so the
        ' position is saved whichever way the form is left.
        g_intActionSelect_X = Me.Location.X
        g_intActionSelect_Y = Me.Location.Y

        clsAppConfigSettings.WriteSetting("frmActionSelect_X", CStr(Me.Location.X))
        clsAppConfigSettings.WriteSetting("frmActionSelect_Y", CStr(Me.Location.Y))

    End Sub

    Private Sub frmActionSelect_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim datLastEntry As Date
        Dim strLastEntry As String = ""
        btnStartShift.ForeColor = Color.Blue
        btnEndShift.ForeColor = Color.Blue
        btnStartBreak.ForeColor = Color.Blue
        btnEndBreak.ForeColor = Color.Blue

        ' GetLastAction fills datLastEntry and strLastEntry by reference. The If below then
        ' applies the 12-hour rule: DateDiff counts hour boundaries crossed, so a last entry at
        ' 08:59 with Now at 20:00 gives 12 and goes to the Else branch.
        clstTransactions.GetLastAction(g_guidContactID, datLastEntry, strLastEntry)

        'Only show buttons that make sense based on the last action and time
        If DateDiff(DateInterval.Hour, datLastEntry, Now) < 12 Then
            Select Case strLastEntry
                Case Is = "Start Shift"
                    ' While a shift is running, it can be ended or a break started, but not
                    ' started again.
                    btnStartShift.Enabled = False
                    btnEndShift.Enabled = True
                    btnStartBreak.Enabled = True
                    btnEndBreak.Enabled = False

                Case Is = "End Shift"
                    btnStartShift.Enabled = True
                    btnEndShift.Enabled = False
                    btnStartBreak.Enabled = False
                    btnEndBreak.Enabled = False

                Case Is = "Start Break"
                    ' During a break, End Shift stays enabled so a shift can end without ending
                    ' the break first.
                    btnStartShift.Enabled = False
                    btnEndShift.Enabled = True
                    btnStartBreak.Enabled = False
                    btnEndBreak.Enabled = True

                Case Is = "End Break"
                    btnStartShift.Enabled = False
                    btnEndShift.Enabled = True
                    btnStartBreak.Enabled = True
                    btnEndBreak.Enabled = False

                Case Else
                    ' An unrecognised last action within 12 hours leaves every choice open.
                    btnStartShift.Enabled = True
                    btnEndShift.Enabled = True
                    btnStartBreak.Enabled = True
                    btnEndBreak.Enabled = True
            End Select
        Else
            ' With no action in the last 12 hours, the shift is treated as over, so only Start
            ' Shift is offered.
            btnStartShift.Enabled = True
            btnEndShift.Enabled = False
            btnStartBreak.Enabled = False
            btnEndBreak.Enabled = False
        End If

    End Sub


End Class
