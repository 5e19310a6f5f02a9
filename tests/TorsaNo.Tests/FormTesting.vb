''' <summary>
''' Helpers for tests that drive the program's forms (the tests run under Xvfb).
''' </summary>
Module FormTesting

    ''' <summary>
    ''' Lets the form handle the events waiting for it.
    ''' </summary>
    Friend Sub Pump()
        For intI As Integer = 1 To 5
            System.Windows.Forms.Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Shows the form and lets it load.
    ''' </summary>
    Friend Function ShowForm(Of T As System.Windows.Forms.Form)(ByVal frm As T) As T
        frm.Show()
        Pump()
        Return frm
    End Function

    ''' <summary>
    ''' Clicks a cell of the grid as the user would (row intRow, column intColumn of the grid's
    ''' DataGridView).
    ''' </summary>
    Friend Sub ClickGridCell(ByVal grid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal intRow As Integer, Optional ByVal intColumn As Integer = 1)
        Dim dgv As System.Windows.Forms.DataGridView = grid.Controls.OfType(Of System.Windows.Forms.DataGridView)().First()
        GetType(System.Windows.Forms.DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {New System.Windows.Forms.DataGridViewCellEventArgs(intColumn, intRow)})
        Pump()
    End Sub

    ''' <summary>
    ''' Shows the form inside frmHost, as the program hosts its screens.
    ''' </summary>
    Friend Function ShowChild(Of T As System.Windows.Forms.Form)(ByVal frmHost As System.Windows.Forms.Form, ByVal frm As T) As T
        frm.TopLevel = False
        frm.Parent = frmHost
        Return ShowForm(frm)
    End Function

    ''' <summary>
    ''' Clicks the button cell of the column strColumnKey in the row, as the user would.
    ''' </summary>
    Friend Sub ClickGridCellButton(ByVal grid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal row As Infragistics.Win.UltraWinGrid.UltraGridRow, ByVal strColumnKey As String)
        Dim dgv As System.Windows.Forms.DataGridView = grid.Controls.OfType(Of System.Windows.Forms.DataGridView)().First()
        Dim intRow As Integer = dgv.Rows.Cast(Of System.Windows.Forms.DataGridViewRow)().First(Function(dgvRow) dgvRow.Tag Is row).Index
        Dim intColumn As Integer = row.Band.VisibleColumns().IndexOf(row.Band.Columns(strColumnKey)) + 1
        GetType(System.Windows.Forms.DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {New System.Windows.Forms.DataGridViewCellEventArgs(intColumn, intRow)})
        Pump()
    End Sub

    ''' <summary>
    ''' Presses the button strButton of the next message box that shows (a timer looks for it,
    ''' so it also works while the message box holds the test's thread).
    ''' </summary>
    Friend Sub AnswerNextMessageBox(ByVal strButton As String)
        Dim tmrAnswer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmrAnswer.Tick, Sub(sender As Object, e As EventArgs)
                                       For Each frm As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToList()
                                           If frm.GetType().DeclaringType IsNot GetType(System.Windows.Forms.MessageBox) Then Continue For
                                           tmrAnswer.Dispose()
                                           frm.Controls.OfType(Of System.Windows.Forms.Button)().First(Function(btn) btn.Text.Replace("&", "") = strButton).PerformClick()
                                           Exit Sub
                                       Next
                                   End Sub
        tmrAnswer.Start()
    End Sub

    ''' <summary>
    ''' Runs actForm once on the first visible open form that fnMatch accepts (for a dialog that
    ''' is not a message box: an InputBox, or one of the program's own dialogs). Dispose the
    ''' returned timer to stop looking.
    ''' </summary>
    Friend Function WhenShown(ByVal fnMatch As Func(Of System.Windows.Forms.Form, Boolean), ByVal actForm As Action(Of System.Windows.Forms.Form)) As System.Windows.Forms.Timer
        Dim tmrLook As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmrLook.Tick, Sub(sender As Object, e As EventArgs)
                                     For Each frm As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToList()
                                         If Not frm.Visible OrElse Not fnMatch(frm) Then Continue For
                                         tmrLook.Stop()
                                         actForm(frm)
                                         Exit Sub
                                     Next
                                 End Sub
        tmrLook.Start()
        Return tmrLook
    End Function

    ''' <summary>
    ''' Double-clicks the row of the grid as the user would (two presses on its line), which raises
    ''' DoubleClickRow and opens the band's row edit template.
    ''' </summary>
    Friend Sub DoubleClickGridRow(ByVal grid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal row As Infragistics.Win.UltraWinGrid.UltraGridRow)
        Dim dgv As System.Windows.Forms.DataGridView = grid.Controls.OfType(Of System.Windows.Forms.DataGridView)().First()
        Dim intRow As Integer = dgv.Rows.Cast(Of System.Windows.Forms.DataGridViewRow)().First(Function(dgvRow) dgvRow.Tag Is row).Index
        For intI As Integer = 1 To 2
            GetType(System.Windows.Forms.DataGridView).GetMethod("OnCellMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {New System.Windows.Forms.DataGridViewCellMouseEventArgs(1, intRow, 0, 0, New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.Left, 1, 0, 0, 0))})
        Next
        Pump()
    End Sub

End Module
