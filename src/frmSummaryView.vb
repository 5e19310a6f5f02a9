''' <summary>
''' Shows two grids. The first lists contacts whose recent Start Shift has not been followed by an
''' End Shift as their latest active transaction. The second lists reconciliation errors grouped
''' under their contact, with Edit and Cancel buttons. ResizeSplitContainer applies splitter
''' positions from shared display variables and the app config on load and on each parent resize,
''' and FormClosing writes the current positions back. Every edit, cancel, key command and menu
''' command ends by calling PopulatedgErrors, which rebuilds the whole errors grid. Errors are
''' removed by setting ErrorLogIsActive to False through clstErrorLog.Update rather than by deleting
''' rows.
''' </summary>
Public Class frmSummaryView

    ''' <summary>
    ''' Declared WithEvents so the Resize handler below binds to whatever form this field holds; the
    ''' constructor's assignment moves the handler onto the caller's form.
    ''' </summary>
    Private WithEvents m_frmParent As New Form

    ''' <summary>
    ''' Holds the last choice from the Select All or Clear All menu items; PopulatedgErrors uses
    ''' only its Boolean type to type the Selected column and takes the tick value from its own
    ''' parameter.
    ''' </summary>
    Private m_blnSelected As Boolean

    ''' <summary>
    ''' The parent form passed here supplies the size used for first-time splitter defaults and
    ''' raises the Resize events that reapply them.
    ''' </summary>
    Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        Call InitializeComponent()
        m_frmParent = frm
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Settles each splitter distance from its shared display variable and the "SummaryViewSize" or
    ''' "SummaryViewSize2" setting, then applies it. With no setting and a zero variable, a default
    ''' of a quarter of the parent is computed and saved. With a setting and a zero variable, the
    ''' setting is loaded. With both present, the variable is kept. Once the variable is nonzero,
    ''' later parent resizes reapply that distance instead of recomputing a quarter.
    ''' </summary>
    Private Sub ResizeSplitContainer()
        Dim PanelSize As Size

        If clsAppConfigSettings.ReadSetting("SummaryViewSize") = Nothing Then
            If mdlDisplayVariables.g_intSummaryViewSplitterSize = 0 Then
                PanelSize = Me.m_frmParent.Size
                ' The default is a quarter of the parent's width, e.g. a parent 1000 pixels wide
                ' gives 250.
                mdlDisplayVariables.g_intSummaryViewSplitterSize = PanelSize.Width * 0.25
                Call clsAppConfigSettings.WriteSetting("SummaryViewSize", g_intSummaryViewSplitterSize)
            End If
        Else
            ' Setting present but variable still zero: the stored value is taken.
            If mdlDisplayVariables.g_intSummaryViewSplitterSize = 0 Then
                'Splitter size not set yet as within designer 
                mdlDisplayVariables.g_intSummaryViewSplitterSize = clsAppConfigSettings.ReadSetting("SummaryViewSize")
            Else
                ' Both sides set: the config value is read into the variable and, if it differs,
                ' the held value is restored, so the in-memory value wins; e.g. variable 300 and
                ' config 250 end as 300.
                Dim intTempSplitterSizeHolder As Integer
                intTempSplitterSizeHolder = mdlDisplayVariables.g_intSummaryViewSplitterSize
                'Splitter size not set yet as within designer (BUT resides in config - so has been previously AUTO set?
                mdlDisplayVariables.g_intSummaryViewSplitterSize = clsAppConfigSettings.ReadSetting("SummaryViewSize")
                If mdlDisplayVariables.g_intSummaryViewSplitterSize = intTempSplitterSizeHolder Then
                    'No Need to re-set
                Else
                    'Reset
                    mdlDisplayVariables.g_intSummaryViewSplitterSize = intTempSplitterSizeHolder
                End If
            End If
        End If

        ' The value must lie between Panel1MinSize and the container width less Panel2MinSize, or
        ' the setter throws. In that case the current distance is kept.
        SetSplitterDistance(Me.SplitContainer1, mdlDisplayVariables.g_intSummaryViewSplitterSize)

        ' Same rules as the first splitter, but the default uses the parent's height, e.g. 800
        ' high gives 200.
        If clsAppConfigSettings.ReadSetting("SummaryViewSize2") = Nothing Then
            If mdlDisplayVariables.g_intSummaryViewSplitterSize2 = 0 Then
                PanelSize = Me.m_frmParent.Size
                mdlDisplayVariables.g_intSummaryViewSplitterSize2 = PanelSize.Height * 0.25
                Call clsAppConfigSettings.WriteSetting("SummaryViewSize2", g_intSummaryViewSplitterSize2)
            End If
        Else
            If mdlDisplayVariables.g_intSummaryViewSplitterSize2 = 0 Then
                'Splitter size not set yet as within designer 
                mdlDisplayVariables.g_intSummaryViewSplitterSize2 = clsAppConfigSettings.ReadSetting("SummaryViewSize2")
            Else
                Dim intTempSplitterSizeHolder As Integer
                intTempSplitterSizeHolder = mdlDisplayVariables.g_intSummaryViewSplitterSize2
                'Splitter size not set yet as within designer (BUT resides in config - so has been previously AUTO set?
                mdlDisplayVariables.g_intSummaryViewSplitterSize2 = clsAppConfigSettings.ReadSetting("SummaryViewSize2")
                If mdlDisplayVariables.g_intSummaryViewSplitterSize2 = intTempSplitterSizeHolder Then
                    'No Need to re-set
                Else
                    'Reset
                    mdlDisplayVariables.g_intSummaryViewSplitterSize2 = intTempSplitterSizeHolder
                End If
            End If
        End If

        SetSplitterDistance(Me.SplitContainer2, mdlDisplayVariables.g_intSummaryViewSplitterSize2)


    End Sub

    ''' <summary>
    ''' Each resize of the parent reruns the splitter logic; after load the variables are nonzero,
    ''' so this reapplies the stored distances.
    ''' </summary>
    Private Sub m_frmParent_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_frmParent.Resize
        Call ResizeSplitContainer()
    End Sub

    ''' <summary>
    ''' Stores the positions the user left in both the variables and the settings, so the next
    ''' ResizeSplitContainer call takes the branch where both are set.
    ''' </summary>
    Private Sub frmSummaryView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        mdlDisplayVariables.g_intSummaryViewSplitterSize = Me.SplitContainer1.SplitterDistance
        Call clsAppConfigSettings.WriteSetting("SummaryViewSize", g_intSummaryViewSplitterSize)
        mdlDisplayVariables.g_intSummaryViewSplitterSize2 = Me.SplitContainer2.SplitterDistance
        Call clsAppConfigSettings.WriteSetting("SummaryViewSize2", g_intSummaryViewSplitterSize2)
    End Sub

    Private Sub frmSummaryView_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing the WithEvents field removes the Resize handler from the parent.
        m_frmParent = Nothing
    End Sub

    ''' <summary>
    ''' Returns True only when the contact's most recent active transaction by TransactionDateTime
    ''' is "End Shift"; a contact with no active transactions returns False. Opens its own
    ''' connection on each call.
    ''' </summary>
    Private Function CheckIsEndShift(ByVal guidContactID As Guid) As Boolean
        Dim dstDataSet As New DataSet
        Dim blnIsEndShift As Boolean = False

        Dim strOptionsRecordSelect As String = _
            "SELECT TOP (1) tTransactionType.TransactionTypeDescription FROM tTransactions INNER JOIN tTransactionType ON " & _
            "tTransactions.TransactionTypeID = tTransactionType.TransactionTypeID WHERE (tTransactions.ContactID = @ContactID) AND " & _
            "(tTransactions.TransactionIsActive = 1) ORDER BY tTransactions.TransactionDateTime DESC"

        Using sqlConnection1 As New SqlClient.SqlConnection(g_strConnectionString)
            Dim sqlCommand As New SqlClient.SqlCommand(strOptionsRecordSelect, sqlConnection1)
            sqlConnection1.Open()

            With sqlCommand.Parameters
                ' The Guid is bound as a parameter rather than concatenated into the SQL text.
                .AddWithValue("@ContactID", guidContactID).Value = guidContactID
            End With

            Dim reader As SqlClient.SqlDataReader = sqlCommand.ExecuteReader()
            ' TOP (1) means this loop sees at most one row.
            While reader.Read()
                If reader(0) = "End Shift" Then
                    blnIsEndShift = True
                End If
            End While

            reader.Close()
            sqlConnection1.Close()

        End Using

        Return blnIsEndShift

    End Function
    ''' <summary>
    ''' Builds the on-shift list. It fetches active Start Shift transactions from the last 24 hours
    ''' up to one minute ahead, then keeps each one whose contact's latest active transaction is not
    ''' End Shift. A contact with two Start Shift rows in that window yields two grid rows. On any
    ''' failure a message is shown and the grid keeps its earlier binding.
    ''' </summary>
    Private Sub PopulatedgLiveData()
        Dim dstDataSet As DataSet = New DataSet
        Dim dstDataSetAllQuery As DataSet = New DataSet

        Try

            Dim dtbData As DataTable = New DataTable
            Dim dcoName As DataColumn
            Dim dcoDate As DataColumn
            Dim dcoTime As DataColumn
            Dim drwNewRow As DataRow

            'Create table structure
            dcoName = New DataColumn("Name", Type.GetType("System.String"))
            ' Date and Time both receive the same TransactionDateTime; only the formats set in
            ' dgLiveData_InitializeLayout split it into a date part and a time part.
            dcoDate = New DataColumn("Date", Type.GetType("System.DateTime"))
            dcoTime = New DataColumn("Time", Type.GetType("System.DateTime"))

            'Add columns to table 
            dtbData.Columns.Add(dcoName)
            dtbData.Columns.Add(dcoDate)
            dtbData.Columns.Add(dcoTime)


            'Get data and populate datatable
            Dim strSQL As String = _
"SELECT xContact.ContactID, xContact.ContactLastName + ', ' + xContact.ContactFirstName AS Name, tTransactions.TransactionDateTime " & _
"FROM tTransactions INNER JOIN tTransactionType ON tTransactions.TransactionTypeID = tTransactionType.TransactionTypeID INNER JOIN " & _
"xContact ON tTransactions.ContactID = xContact.ContactID WHERE (tTransactions.TransactionDateTime BETWEEN @FromDateTime AND @ToDateTime)" & _
" AND " & _
" (tTransactions.TransactionIsActive = 1) AND (tTransactionType.TransactionTypeDescription = N'Start Shift') ORDER BY tTransactions.TransactionDateTime DESC"

            Dim dtaData As SqlClient.SqlDataAdapter

            Using cnnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                Dim cmmCommand As New SqlClient.SqlCommand(strSQL, cnnConnection)
                cmmCommand.Parameters.AddWithValue("@FromDateTime", Now.AddHours(-24))
                ' The window includes transactions stamped up to a minute after now, e.g. at 14:00
                ' it runs from 14:00 the previous day to 14:01.
                cmmCommand.Parameters.AddWithValue("@ToDateTime", Now.AddMinutes(1))
                cnnConnection.Open()

                dtaData = New SqlClient.SqlDataAdapter(cmmCommand)
                dtaData.Fill(dstDataSetAllQuery, "tTransactions")
                cnnConnection.Close()
            End Using

            Dim intCount As Integer

            ' Rows arrive newest first, and CheckIsEndShift runs one extra query per row.
            For intCount = 0 To dstDataSetAllQuery.Tables(0).Rows.Count - 1

                'Check last Transaction for contact was not an 'End Shift'
                If Not CheckIsEndShift(dstDataSetAllQuery.Tables(0).Rows(intCount)("ContactID")) Then
                    'If it isn't add the info for the contact to the live data grid

                    drwNewRow = dtbData.NewRow()
                    drwNewRow.Item("Name") = dstDataSetAllQuery.Tables(0).Rows(intCount)("Name")
                    drwNewRow.Item("Date") = dstDataSetAllQuery.Tables(0).Rows(intCount)("TransactionDateTime")
                    drwNewRow.Item("Time") = dstDataSetAllQuery.Tables(0).Rows(intCount)("TransactionDateTime")
                    dtbData.Rows.Add(drwNewRow)
                End If
            Next

            ' Binding the DataSet makes this table the grid's first band, with the column keys
            ' created above.
            dstDataSet.Tables.Add(dtbData)
            Me.dgLiveData.DataSource = dstDataSet
            Me.dgLiveData.DataBind()
        Catch ex As Exception
            MessageBox.Show("Unable to load on-shift staff: " & ex.Message, "Summary", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' The column keys used here must match the names given to dtbData in PopulatedgLiveData.
    ''' </summary>
    Private Sub dgLiveData_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgLiveData.InitializeLayout
        'Set column options & caption
        Me.dgLiveData.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched

        Me.dgLiveData.DisplayLayout.Bands(0).Columns("Name").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Me.dgLiveData.DisplayLayout.Bands(0).Columns("Name").Header.Caption = "Name"
        Me.dgLiveData.DisplayLayout.Bands(0).Columns("Name").Width = 130

        Me.dgLiveData.DisplayLayout.Bands(0).Columns("Date").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Me.dgLiveData.DisplayLayout.Bands(0).Columns("Date").Header.Caption = "Date"
        Me.dgLiveData.DisplayLayout.Bands(0).Columns("Date").Width = 80
        Me.dgLiveData.DisplayLayout.Bands(0).Columns("Date").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        ' dd/MM/yyyy and HH:mm show the same DateTime as a date in one column and a 24-hour time
        ' in the other.
        Me.dgLiveData.DisplayLayout.Bands(0).Columns("Date").Format = "dd/MM/yyyy"


        Me.dgLiveData.DisplayLayout.Bands(0).Columns("Time").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Me.dgLiveData.DisplayLayout.Bands(0).Columns("Time").Header.Caption = "Time"
        Me.dgLiveData.DisplayLayout.Bands(0).Columns("Time").Width = 80
        Me.dgLiveData.DisplayLayout.Bands(0).Columns("Time").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.dgLiveData.DisplayLayout.Bands(0).Columns("Time").Format = "HH:mm"
    End Sub


    ''' <summary>
    ''' Rebuilds the errors grid as two bands joined on ContactID: contacts from
    ''' GetReconcileErrorContact as parents and error rows from GetReconcileErrorDataset as
    ''' children, both called with the name text box contents. Every error row's Selected cell is
    ''' set to blnSelected, so True ticks every row and False clears them all.
    ''' </summary>
    Private Sub PopulatedgErrors(ByVal blnSelected As Boolean)
        Dim dstDataSet As DataSet = New DataSet
        Dim dstDataSet1 As DataSet = New DataSet
        Dim dstDataSet2 As DataSet = New DataSet

        Try
            dstDataSet = GetReconcileErrorContact(Me.txtName.Text, True)
            dstDataSet1 = GetReconcileErrorDataset(Me.txtName.Text, True)

            ' Edit and Cancel are added as string columns for the button captions written in
            ' dgErrors_InitializeRow; Selected takes the Boolean type of m_blnSelected.
            dstDataSet1.Tables(0).Columns.Add("Edit")
            dstDataSet1.Tables(0).Columns.Add("Cancel")
            dstDataSet1.Tables(0).Columns.Add("Selected", m_blnSelected.GetType)

            Dim drwRow As DataRow

            For Each drwRow In dstDataSet1.Tables(0).Rows
                drwRow.Item("Selected") = blnSelected
            Next

            ' Copies are added because a DataTable already owned by one DataSet cannot be added to
            ' another.
            dstDataSet2.Tables.Add(dstDataSet.Tables(0).Copy)
            dstDataSet2.Tables.Add(dstDataSet1.Tables(0).Copy)

            ' With the default constraints, a duplicate ContactID among the contacts, or an error
            ' whose contact is absent, makes Relations.Add throw. The Catch shows the error and the
            ' grid keeps its previous data.
            Dim relErrorLog As DataRelation = New DataRelation("tErrorLog", _
            dstDataSet2.Tables(0).Columns("ContactID"), dstDataSet2.Tables(1).Columns("ContactID"))
            'Add the relation to the DataSet.
            dstDataSet2.Relations.Add(relErrorLog)

            ' Band 0 is the contacts table and band 1 the errors table, matching the band indexes
            ' used by the layout, row, button and menu handlers.
            Me.dgErrors.DataSource = dstDataSet2
            Me.dgErrors.DataBind()
            Me.dgErrors.Rows.ExpandAll(True)

        Catch ex As Exception
            MessageBox.Show("Unable to load reconciliation errors: " & ex.Message, "Summary", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads ErrorLogID and TransactionDateTime from the active row, so the active row must be the
    ''' band 1 error row whose button was clicked. Either path marks the error inactive and reloads
    ''' the grid with no rows selected.
    ''' </summary>
    Private Sub dgErrors_ClickCellButton(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles dgErrors.ClickCellButton
        Dim guidErrorLogID As Guid = Me.dgErrors.ActiveRow.Cells("ErrorLogID").Value
        Dim dtmTransactionDateTime As Date = Me.dgErrors.ActiveRow.Cells("TransactionDateTime").Value
        Dim frmForm As frmTimeSheetEdit
        Dim dtmTransactionDateTimeHolder As Date = Me.dgErrors.ActiveRow.Cells("TransactionDateTime").Value

        ' The comparison relies on the captions written in dgErrors_InitializeRow.
        If e.Cell.Value = "Edit" Then
            ' Opens the timesheet editor for that contact over a two-minute window around the
            ' errored transaction, e.g. 09:30 gives 09:29 to 09:31.
            frmForm = New frmTimeSheetEdit(Nothing, Me.dgErrors.ActiveRow.Cells("ContactID").Value, dtmTransactionDateTimeHolder.AddMinutes(-1), dtmTransactionDateTimeHolder.AddMinutes(1))
            Dim result As DialogResult = frmForm.ShowDialog()

            ' Only an OK result clears the error; closing the editor any other way leaves the
            ' error active.
            If result = DialogResult.OK Then
                clstErrorLog.Update(guidErrorLogID, New SqlClient.SqlParameter("@ErrorLogIsActive", False))
                Call PopulatedgErrors(False)
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            frmForm.Dispose()
        ElseIf e.Cell.Value = "Cancel" Then

            Dim result As DialogResult = MessageBox.Show("Are you sure you want to cancel error?", "Removing Error", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = DialogResult.Yes Then
                clstErrorLog.Update(guidErrorLogID, New SqlClient.SqlParameter("@ErrorLogIsActive", False))
                Call PopulatedgErrors(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Font size comes from the shared g_intFontSize; columns not configured here, such as
    ''' Selected, keep the grid defaults.
    ''' </summary>
    Private Sub dgErrors_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgErrors.InitializeLayout
        'Set column options & caption
        Me.dgErrors.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.dgErrors.DisplayLayout.Appearance.FontData.SizeInPoints = g_intFontSize

        ' ContactID is hidden in both bands; it carries the relation and supplies the contact
        ' passed to the editor.
        Me.dgErrors.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True


        Me.dgErrors.DisplayLayout.Bands(0).Columns("Name").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Me.dgErrors.DisplayLayout.Bands(0).Columns("Name").Header.Caption = "Name"
        Me.dgErrors.DisplayLayout.Bands(0).Columns("Name").PerformAutoResize(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.AllRowsInBand)

        Me.dgErrors.DisplayLayout.Bands(1).Columns("ErrorLogID").Hidden = True
        Me.dgErrors.DisplayLayout.Bands(1).Columns("ContactID").Hidden = True

        Me.dgErrors.DisplayLayout.Bands(1).Columns("TransactionDateTime").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Me.dgErrors.DisplayLayout.Bands(1).Columns("TransactionDateTime").Header.Caption = "Date Time"
        Me.dgErrors.DisplayLayout.Bands(1).Columns("TransactionDateTime").PerformAutoResize(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.AllRowsInBand)

        Me.dgErrors.DisplayLayout.Bands(1).Columns("TransactionTypeDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Me.dgErrors.DisplayLayout.Bands(1).Columns("TransactionTypeDescription").Header.Caption = "Action"
        Me.dgErrors.DisplayLayout.Bands(1).Columns("TransactionTypeDescription").PerformAutoResize(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.AllRowsInBand)

        Me.dgErrors.DisplayLayout.Bands(1).Columns("ErrorLogDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Me.dgErrors.DisplayLayout.Bands(1).Columns("ErrorLogDescription").Header.Caption = "Error Description"
        Me.dgErrors.DisplayLayout.Bands(1).Columns("ErrorLogDescription").PerformAutoResize(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.AllRowsInBand)


        ' The Button style makes clicks on these cells raise ClickCellButton.
        Me.dgErrors.DisplayLayout.Bands(1).Columns("Edit").Width = 70
        Me.dgErrors.DisplayLayout.Bands(1).Columns("Edit").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
        Me.dgErrors.DisplayLayout.Bands(1).Columns("Edit").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right

        Me.dgErrors.DisplayLayout.Bands(1).Columns("Cancel").Width = 70
        Me.dgErrors.DisplayLayout.Bands(1).Columns("Cancel").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
        Me.dgErrors.DisplayLayout.Bands(1).Columns("Cancel").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right

    End Sub

    ''' <summary>
    ''' Runs for each row as it is bound; only band 1 error rows get Edit and Cancel captions,
    ''' because band 0 contact rows have no such columns.
    ''' </summary>
    Private Sub dgErrors_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles dgErrors.InitializeRow
        Dim intBandIndex As Integer
        intBandIndex = e.Row.Band.Index

        If intBandIndex = 1 Then
            e.Row.Cells("Edit").Value = "Edit"
            e.Row.Cells("Edit").Appearance.ForeColor = Color.Blue
            e.Row.Cells("Edit").Appearance.FontData.Underline = Infragistics.Win.DefaultableBoolean.True

            e.Row.Cells("Cancel").Value = "Cancel"
            e.Row.Cells("Cancel").Appearance.ForeColor = Color.Red
            e.Row.Cells("Cancel").Appearance.FontData.Underline = Infragistics.Win.DefaultableBoolean.True

        End If
    End Sub

    ''' <summary>
    ''' KeyPreview, set in Load, lets the form see these keys before the grids do. F3 and Escape
    ''' reload with all rows unselected, and the second case reloads with all rows selected.
    ''' </summary>
    Private Sub frmSummaryView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        With e
            Select Case .KeyValue
                Case Windows.Forms.Keys.F3
                    'Search 
                    Call PopulatedgErrors(False)
                Case .Control And Windows.Forms.Keys.A
                    'Select All
                    Call PopulatedgErrors(True)
                Case Windows.Forms.Keys.Escape
                    Call PopulatedgErrors(False)
            End Select
        End With


    End Sub

    ''' <summary>
    ''' The splitters are sized before the grids are filled; both grids are docked to fill their
    ''' panels, and the errors grid loads with no rows selected.
    ''' </summary>
    Private Sub frmSummaryView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True

        'Set the Splitter Size 
        Me.ResizeSplitContainer()

        Me.dgLiveData.Dock = DockStyle.Fill
        Me.dgErrors.Dock = DockStyle.Fill

        Me.dgLiveData.Visible = True
        Me.dgErrors.Visible = True

        Call Me.PopulatedgErrors(False)
        Call Me.PopulatedgLiveData()
    End Sub

    ''' <summary>
    ''' Ticks every error row and shows the Cancel menu item so the ticked rows can then be
    ''' cancelled.
    ''' </summary>
    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        m_blnSelected = True
        Call Me.PopulatedgErrors(True)
        Me.CancelToolStripMenuItem.Visible = True
    End Sub

    ''' <summary>
    ''' Clears every tick and likewise leaves the Cancel menu item visible.
    ''' </summary>
    Private Sub ClearAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearAllToolStripMenuItem.Click
        m_blnSelected = False
        Call Me.PopulatedgErrors(False)
        Me.CancelToolStripMenuItem.Visible = True
    End Sub

    ''' <summary>
    ''' Walks every data row of the errors band and deactivates each one whose Selected cell shows
    ''' "True". It then reloads once after the loop, which clears all ticks. Declining the prompt
    ''' changes nothing.
    ''' </summary>
    Private Sub CancelToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelToolStripMenuItem.Click
        Dim ugbGridReconcileErrors As Infragistics.Win.UltraWinGrid.UltraGridBand = Me.dgErrors.DisplayLayout.Bands(1)
        Dim guidErrorLogID As Guid
        Dim obj As Object

        Dim result As DialogResult = MessageBox.Show("Are you sure you want to cancel selected errors?", "Removing Error", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If result = DialogResult.Yes Then
            For Each obj In ugbGridReconcileErrors.GetRowEnumerator(Infragistics.Win.UltraWinGrid.GridRowType.DataRow)
                ' Compares the cell's display text, so this depends on a ticked Boolean cell
                ' rendering as "True".
                If obj.Cells("Selected").text = "True" Then
                    guidErrorLogID = obj.Cells("ErrorLogID").Value
                    clstErrorLog.Update(guidErrorLogID, New SqlClient.SqlParameter("@ErrorLogIsActive", False))
                End If
            Next

            Call PopulatedgErrors(False)

        End If
    End Sub

    ''' <summary>
    ''' Unlike F3, which reloads with nothing selected, this reloads with every error row ticked.
    ''' </summary>
    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        Call Me.PopulatedgErrors(True)
    End Sub
End Class
