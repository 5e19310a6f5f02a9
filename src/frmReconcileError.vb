' Shows a name's reconciliation errors grouped under their contacts in a two-level grid, and lets
' the user edit or cancel each error. Populatedg fetches contacts and error rows for the name in
' txtName, links them by ContactID and binds the result. The grid's InitializeLayout and
' InitializeRow handlers then style band 0 (contacts) and band 1 (errors) and fill the Edit and
' Cancel button cells. A button click either opens the timesheet editor or asks for confirmation,
' then marks that error inactive and reloads. The splitter follows the parent form's height, so
' the parent reference is kept until this form closes.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Public Class frmReconcileError
    ''' <summary>
    ''' Declared WithEvents so the parent's Resize reaches m_frmParent_Resize; the placeholder Form
    ''' is replaced by the constructor argument.
    ''' </summary>
    Private WithEvents m_frmParent As New Windows.Forms.Form


#Region "Initialize Code"

    Public Sub New(ByVal frm As Windows.Forms.Form)

        ' This call is required by the designer.
        InitializeComponent()
        m_frmParent = frm
        ' Add any initialization after the InitializeComponent() call.
    End Sub

#End Region

#Region "Resize Splitcontainer"
    Private Sub ResizeSplitContainer()
        '# Get Screen and Size
        Dim intScreenHeight As Integer = My.Computer.Screen.Bounds.Height
        Dim intScreenWidth As Integer = My.Computer.Screen.Bounds.Width
        Dim intFormHeight As Integer = m_frmParent.Size.Height
        Dim intFormWidth As Integer = m_frmParent.Size.Width

        ' The header gets 7 percent of the parent's height, e.g. an 800 px parent gives a splitter
        ' distance of 56; the Double result is narrowed to Integer on assignment.
        SplitContainer1.SplitterDistance = intFormHeight * 0.07 '7 percent for the header
    End Sub
    Private Sub frmReconcileError_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeSplitContainer()
    End Sub

    Private Sub frmReconcileError_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing a WithEvents field unhooks its handlers, so a closed form stops reacting to the
        ' parent's resizes.
        m_frmParent = Nothing
    End Sub

    Private Sub m_frmParent_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_frmParent.Resize
        ResizeSplitContainer()
    End Sub
#End Region

#Region "Populate dg"
    Private Sub Populatedg()
        Dim dsContacts As New DataSet
        Dim dsData As New DataSet
        Dim dsCombine As New DataSet

        Try
            dsContacts = GetReconcileErrorContact(txtName.Text, True)
            dsData = GetReconcileErrorDataset(txtName.Text, True)
            ' These start empty; InitializeRow writes the button captions into error rows.
            dsData.Tables(0).Columns.Add("Edit")
            dsData.Tables(0).Columns.Add("Cancel")
            ' Copies are added because a DataTable can belong to only one DataSet at a time.
            dsCombine.Tables.Add(dsContacts.Tables(0).Copy)
            dsCombine.Tables.Add(dsData.Tables(0).Copy)
            ' Contacts are the parent table and error rows the child, joined on ContactID. This
            ' order is what makes Bands(0) and Bands(1) in dg_InitializeLayout. If an error row's
            ' ContactID has no matching contact, Relations.Add throws, and the Catch shows the
            ' error and leaves the grid showing its previous data.
            Dim dr As DataRelation = New DataRelation("tErrorLog", dsCombine.Tables(0).Columns("ContactID"), dsCombine.Tables(1).Columns("ContactID"))
            dsCombine.Relations.Add(dr)

            dg.DataSource = dsCombine
            dg.DataBind()
            ' Expanding every contact shows all its errors without extra clicks.
            dg.Rows.ExpandAll(True)

        Catch ex As Exception
            ' Any failure in fetching, relating or binding is reported here, and the grid keeps
            ' whatever it showed before.
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    Private Sub dg_ClickCellButton(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles dg.ClickCellButton
        ' All values come from the active row, so they belong to the error whose button was
        ' clicked.
        Dim guErrorLogID As Guid = dg.ActiveRow.Cells("ErrorLogID").Value
        Dim dateOld As Date = dg.ActiveRow.Cells("TransactionDateTime").Value
        Dim dateNew As Date = dg.ActiveRow.Cells("TransactionDateTime").Value
        ' The cell's caption, set in InitializeRow, tells which button was pressed.
        If e.Cell.Value = "Edit" Then
            ' The editor gets a two-minute window around the transaction, e.g. 09:30 gives 09:29
            ' to 09:31.
            Dim frm As New frmTimeSheetEdit(Nothing, dg.ActiveRow.Cells("ContactID").Value, dateOld.AddMinutes(-1), dateOld.AddMinutes(1))
            ' The error is marked inactive only when the edit is confirmed with OK; the grid is
            ' then reloaded.
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                clstErrorLog.Update(guErrorLogID, New SqlClient.SqlParameter("@ErrorLogIsActive", False))
                Populatedg()
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            frm.Dispose()
        ElseIf e.Cell.Value = "Cancel" Then
            ' Cancel marks the error inactive without editing, but only after a Yes.
            Dim result As DialogResult = System.Windows.Forms.MessageBox.Show("Are you sure you want to cancel error?", "Removing Error", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = DialogResult.Yes Then
                clstErrorLog.Update(guErrorLogID, New SqlClient.SqlParameter("@ErrorLogIsActive", False))
                Populatedg()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Column names must match those returned by the two fetch functions plus the added Edit and
    ''' Cancel columns, or the lookup throws.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded1Etched
        'Main Grid
        dg.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("Name").CellActivation = Activation.NoEdit
        dg.DisplayLayout.Bands(0).Columns("Name").Header.Caption = "Name"
        dg.DisplayLayout.Bands(0).Columns("Name").Width = 200

        'Error Log Grid
        dg.DisplayLayout.Bands(1).Columns("ErrorLogID").Hidden = True
        dg.DisplayLayout.Bands(1).Columns("ContactID").Hidden = True
        dg.DisplayLayout.Bands(1).Columns("TransactionDateTime").CellActivation = Activation.NoEdit
        dg.DisplayLayout.Bands(1).Columns("TransactionDateTime").Header.Caption = "Date Time"
        dg.DisplayLayout.Bands(1).Columns("TransactionTypeDescription").CellActivation = Activation.NoEdit
        dg.DisplayLayout.Bands(1).Columns("TransactionTypeDescription").Header.Caption = "Action"
        dg.DisplayLayout.Bands(1).Columns("ErrorLogDescription").CellActivation = Activation.NoEdit
        dg.DisplayLayout.Bands(1).Columns("ErrorLogDescription").Header.Caption = "Error Description"
        ' Sizes the description column to its content.
        dg.DisplayLayout.Bands(1).Columns("ErrorLogDescription").PerformAutoResize(100)
        dg.DisplayLayout.Bands(1).Columns("Edit").Width = 70
        dg.DisplayLayout.Bands(1).Columns("Edit").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
        dg.DisplayLayout.Bands(1).Columns("Edit").CellAppearance.TextHAlign = HAlign.Center
        dg.DisplayLayout.Bands(1).Columns("Cancel").Width = 70
        dg.DisplayLayout.Bands(1).Columns("Cancel").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
        dg.DisplayLayout.Bands(1).Columns("Cancel").CellAppearance.TextHAlign = HAlign.Center
    End Sub

    Private Sub dg_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles dg.InitializeRow
        Dim iBandIndex As Integer = e.Row.Band.Index

        ' Only error rows get button captions; contact rows have no Edit or Cancel columns.
        If iBandIndex = 1 Then

            e.Row.Cells("Edit").Value = "Edit"
            e.Row.Cells("Edit").Appearance.ForeColor = Color.Blue
            e.Row.Cells("Edit").Appearance.FontData.Underline = Infragistics.Win.DefaultableBoolean.True
            e.Row.Cells("Cancel").Value = "Cancel"
            e.Row.Cells("Cancel").Appearance.ForeColor = Color.Red
            e.Row.Cells("Cancel").Appearance.FontData.Underline = Infragistics.Win.DefaultableBoolean.True

        End If
    End Sub

    Private Sub frmReconcileError_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyValue
            ' 114 is the F3 key; it reloads the grid because Load sets KeyPreview, so the form
            ' sees keys before the focused control does.
            Case 114
                Call Populatedg()
        End Select
    End Sub
    Private Sub frmReconcileError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        KeyPreview = True
        ' The date picker starts at today shifted by the day count CheckStartOfWeekDay returns.
        dtDateTime.Value = Now.AddDays(CheckStartOfWeekDay())
        Call Populatedg()
    End Sub
#End Region


    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        Call Populatedg()
    End Sub


    Private Sub chkViewHrMin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Populatedg()
    End Sub
End Class
