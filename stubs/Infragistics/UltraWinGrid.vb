' Stand-in for Infragistics.Win.UltraWinGrid (not available here): the grid that the forms use,
' built on a DataGridView. It lists the rows of the DataSet, DataTable or BindingSource it is bound
' to, shows the child rows of each relation of a DataSet as the next band, writes cell edits to the
' bound DataRow and raises the grid events that the forms handle. This file holds the enumerations,
' the event arguments, the binding shared with UltraCombo (UltraGridBase) and the UltraGrid control.
Namespace Infragistics.Win.UltraWinGrid

#Region "Enumerations"

    Public Enum Activation
        AllowEdit
        ActivateOnly
        NoEdit
        Disabled
    End Enum

    Public Enum AllowAddNew
        [Default]
        No
        Yes
        TemplateOnBottom
        TemplateOnTop
        FixedAddRowOnTop
    End Enum

    Public Enum CellClickAction
        [Default]
        Edit
        EditAndSelectText
    End Enum

    Public Enum ColumnStyle
        [Default]
        Button
    End Enum

    Public Enum GridRowType
        DataRow
    End Enum

    Public Enum HeaderClickAction
        [Default]
        SortMulti
    End Enum

    Public Enum PerformAutoSizeType
        AllRowsInBand
    End Enum

    Public Enum RowSelectorHeaderStyle
        [Default]
        ColumnChooserButton
    End Enum

    Public Enum ScrollBounds
        [Default]
        ScrollToFill
    End Enum

    Public Enum ScrollStyle
        [Default]
        Immediate
    End Enum

    Public Enum SelectType
        [Default]
        [Single]
    End Enum

    Public Enum ViewStyleBand
        [Default]
        OutlookGroupBy
    End Enum

#End Region

#Region "Event arguments"

    Public Class InitializeLayoutEventArgs
        Inherits EventArgs

        Private ReadOnly m_Layout As UltraGridLayout

        Friend Sub New(ByVal layout As UltraGridLayout)
            m_Layout = layout
        End Sub

        Public ReadOnly Property Layout() As UltraGridLayout
            Get
                Return m_Layout
            End Get
        End Property
    End Class

    Public Class InitializeRowEventArgs
        Inherits RowEventArgs

        Friend Sub New(ByVal row As UltraGridRow)
            MyBase.New(row)
        End Sub

        ''' <summary>Always False: InitializeRow is raised only for a row just made, never again for it.</summary>
        Public ReadOnly Property ReInitialize() As Boolean
            Get
                ' Infragistics raises InitializeRow again after a row's cell values change, with
                ' ReInitialize set to True. This stub never raises it again for a row, so any
                ' branch a handler keeps for ReInitialize never runs here.
                Return False
            End Get
        End Property
    End Class

    Public Class RowEventArgs
        Inherits EventArgs

        Private ReadOnly m_Row As UltraGridRow

        Friend Sub New(ByVal row As UltraGridRow)
            m_Row = row
        End Sub

        Public ReadOnly Property Row() As UltraGridRow
            Get
                Return m_Row
            End Get
        End Property
    End Class

    Public Class DoubleClickRowEventArgs
        Inherits RowEventArgs

        Friend Sub New(ByVal row As UltraGridRow)
            MyBase.New(row)
        End Sub
    End Class

    Public Class CellEventArgs
        Inherits EventArgs

        Private ReadOnly m_Cell As UltraGridCell

        Friend Sub New(ByVal cell As UltraGridCell)
            m_Cell = cell
        End Sub

        Public ReadOnly Property Cell() As UltraGridCell
            Get
                Return m_Cell
            End Get
        End Property
    End Class

    Public Class ClickCellEventArgs
        Inherits CellEventArgs

        Friend Sub New(ByVal cell As UltraGridCell)
            MyBase.New(cell)
        End Sub
    End Class

    ''' <summary>Set Cancel to keep the rows; DisplayPromptMsg asks the user to confirm.</summary>
    Public Class BeforeRowsDeletedEventArgs
        Inherits CancelEventArgs

        Private ReadOnly m_Rows As UltraGridRow()
        Private m_blnDisplayPromptMsg As Boolean

        Friend Sub New(ByVal rows As UltraGridRow(), ByVal blnDisplayPromptMsg As Boolean)
            m_Rows = rows
            m_blnDisplayPromptMsg = blnDisplayPromptMsg
        End Sub

        Public ReadOnly Property Rows() As UltraGridRow()
            Get
                Return m_Rows
            End Get
        End Property

        Public Property DisplayPromptMsg() As Boolean
            Get
                Return m_blnDisplayPromptMsg
            End Get
            Set(ByVal value As Boolean)
                m_blnDisplayPromptMsg = value
            End Set
        End Property
    End Class

#End Region

    ''' <summary>
    ''' The binding shared by UltraGrid and UltraCombo: DataSource (a DataSet, whose first table is
    ''' band 0 and whose relations give the child bands, a DataTable, a DataView or a BindingSource
    ''' over one of them), DataBind, the layout with its bands and rows, InitializeLayout and
    ''' InitializeRow. Binding happens when DataSource is set (after EndInit in designer code).
    ''' </summary>
    Public MustInherit Class UltraGridBase
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly m_Layout As UltraGridLayout
        Private m_objDataSource As Object
        Private m_blnInitializing As Boolean
        Private m_blnBound As Boolean
        Private m_ActiveRow As UltraGridRow

        Public Event InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs)
        Public Event InitializeRow(ByVal sender As Object, ByVal e As InitializeRowEventArgs)

        Protected Sub New()
            m_Layout = New UltraGridLayout(Me)
        End Sub

        Public ReadOnly Property DisplayLayout() As UltraGridLayout
            Get
                Return m_Layout
            End Get
        End Property

        Public Property DataSource() As Object
            Get
                Return m_objDataSource
            End Get
            Set(ByVal value As Object)
                If value Is m_objDataSource AndAlso m_blnBound Then Return
                m_objDataSource = value
                m_blnBound = False
                If Not m_blnInitializing Then BindNow()
            End Set
        End Property

        ''' <summary>Binds to DataSource, unless the grid is already bound to it.</summary>
        Public Sub DataBind()
            If Not m_blnBound Then BindNow()
        End Sub

        ''' <summary>The rows of band 0.</summary>
        Public ReadOnly Property Rows() As RowsCollection
            Get
                Return m_Layout.Rows
            End Get
        End Property

        Public Property ActiveRow() As UltraGridRow
            Get
                Return m_ActiveRow
            End Get
            Set(ByVal value As UltraGridRow)
                SetActiveRow(value)
            End Set
        End Property

        Friend ReadOnly Property IsInitializing() As Boolean
            Get
                Return m_blnInitializing
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_blnInitializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_blnInitializing = False
            If m_objDataSource IsNot Nothing AndAlso Not m_blnBound Then BindNow()
            OnLayoutChanged()
        End Sub

        Friend Overridable Sub SetActiveRow(ByVal row As UltraGridRow)
            m_ActiveRow = row
        End Sub

        ''' <summary>Runs before the bands are rebuilt for a new data source.</summary>
        Friend Overridable Sub OnBinding()
        End Sub

        ''' <summary>Runs once the bands and rows of the new data source are in place.</summary>
        Friend Overridable Sub OnBound()
        End Sub

        ''' <summary>A band, column, row or layout setting changed, so the display is out of date.</summary>
        Friend Overridable Sub OnLayoutChanged()
        End Sub

        ''' <summary>A cell's value was set, by code or by the user.</summary>
        Friend Overridable Sub OnCellValueChanged(ByVal cell As UltraGridCell)
        End Sub

        Friend Sub RaiseInitializeRow(ByVal row As UltraGridRow)
            RaiseEvent InitializeRow(Me, New InitializeRowEventArgs(row))
        End Sub

        Private Sub BindNow()
            Dim dvRoot As DataView = ResolveView(m_objDataSource)
            OnBinding()
            m_ActiveRow = Nothing
            m_Layout.Build(If(dvRoot Is Nothing, Nothing, dvRoot.Table))
            m_blnBound = True
            If dvRoot IsNot Nothing Then
                RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(m_Layout))
                m_Layout.LoadRows(dvRoot)
                ' As with a currency manager at position 0, the first row is the active one.
                If m_Layout.Rows.Count > 0 Then m_ActiveRow = m_Layout.Rows(0)
            End If
            OnBound()
            OnLayoutChanged()
        End Sub

        ''' <summary>The view whose rows make band 0 (a DataSet gives its first table, or the member of a BindingSource).</summary>
        Private Shared Function ResolveView(ByVal objSource As Object) As DataView
            Dim strMember As String = ""
            Dim bs As BindingSource = TryCast(objSource, BindingSource)
            Do While bs IsNot Nothing
                If Not String.IsNullOrEmpty(bs.DataMember) Then strMember = bs.DataMember
                objSource = bs.DataSource
                bs = TryCast(objSource, BindingSource)
            Loop
            If TypeOf objSource Is DataView Then Return DirectCast(objSource, DataView)
            If TypeOf objSource Is DataTable Then Return DirectCast(objSource, DataTable).DefaultView
            Dim ds As DataSet = TryCast(objSource, DataSet)
            If ds IsNot Nothing Then
                If strMember <> "" AndAlso ds.Tables.Contains(strMember) Then Return ds.Tables(strMember).DefaultView
                If ds.Tables.Count > 0 Then Return ds.Tables(0).DefaultView
            End If
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' The grid. One DataGridView shows band 0 and, under each expanded row, a caption line and the
    ''' rows of each child band; column 0 holds the +/- expansion sign. The shown rows follow the
    ''' model (DisplayLayout.Rows) and are rebuilt after each change once the current event is over.
    ''' A band's RowEditTemplate opens on a left double-click of a row (or of the add row).
    ''' </summary>
    Public Class UltraGrid
        Inherits UltraGridBase

        Private WithEvents m_dgv As GridView
        Private m_blnFilling As Boolean
        Private m_dtMouseDown As DateTime = DateTime.MinValue
        Private m_intMouseDownRow As Integer = -1
        Private m_blnRefreshPending As Boolean
        Private m_blnRefreshPosted As Boolean
        Private ReadOnly m_dictViewRows As New Dictionary(Of UltraGridRow, DataGridViewRow)
        Private ReadOnly m_dictVisibleColumns As New Dictionary(Of UltraGridBand, List(Of UltraGridColumn))
        Private ReadOnly m_dictFonts As New Dictionary(Of FontStyle, Font)
        Private m_OpenTemplate As UltraGridRowEditTemplate
        Private m_PendingAddRow As UltraGridRow
        Private m_blnAddRowTouched As Boolean
        Private m_DirtyRow As UltraGridRow
        Private m_SortColumn As UltraGridColumn
        Private m_blnSortDescending As Boolean

        Public Event ClickCell(ByVal sender As Object, ByVal e As ClickCellEventArgs)
        Public Event ClickCellButton(ByVal sender As Object, ByVal e As CellEventArgs)
        Public Event DoubleClickRow(ByVal sender As Object, ByVal e As DoubleClickRowEventArgs)
        Public Event AfterCellUpdate(ByVal sender As Object, ByVal e As CellEventArgs)
        Public Event AfterRowUpdate(ByVal sender As Object, ByVal e As RowEventArgs)
        Public Event BeforeRowsDeleted(ByVal sender As Object, ByVal e As BeforeRowsDeletedEventArgs)
        Public Event AfterRowsDeleted As EventHandler

        Private Class AddRowMarker
            Public ReadOnly Band As UltraGridBand
            Public ReadOnly ParentRow As UltraGridRow

            Public Sub New(ByVal band As UltraGridBand, ByVal parentRow As UltraGridRow)
                Me.Band = band
                Me.ParentRow = parentRow
            End Sub
        End Class

        ''' <summary>The DataGridView, which hands the Delete key to the grid.</summary>
        Private Class GridView
            Inherits DataGridView

            Private ReadOnly m_Grid As UltraGrid

            Public Sub New(ByVal grid As UltraGrid)
                m_Grid = grid
            End Sub

            Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
                If keyData = Keys.Delete AndAlso Not IsCurrentCellInEditMode Then
                    m_Grid.DeleteSelectedRows()
                    Return True
                End If
                Return MyBase.ProcessCmdKey(msg, keyData)
            End Function
        End Class

        Public Sub New()
            m_dgv = New GridView(Me)
            With m_dgv
                .Dock = DockStyle.Fill
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                .BackgroundColor = SystemColors.Window
                .RowHeadersWidth = 24
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            End With
            Controls.Add(m_dgv)
        End Sub

#Region "Model side"

        Friend Overrides Sub SetActiveRow(ByVal row As UltraGridRow)
            Dim rowOld As UltraGridRow = ActiveRow
            If rowOld Is row Then Return
            MyBase.SetActiveRow(row)
            If rowOld IsNot Nothing Then
                If rowOld Is m_PendingAddRow AndAlso m_OpenTemplate Is Nothing Then
                    ' Leaving an add row edited in the grid itself keeps it if anything was typed.
                    If m_blnAddRowTouched Then CommitAddRow(rowOld) Else DiscardAddRow(rowOld)
                ElseIf rowOld Is m_DirtyRow Then
                    m_DirtyRow = Nothing
                    RaiseEvent AfterRowUpdate(Me, New RowEventArgs(rowOld))
                End If
            End If
            If Not m_blnRefreshPending Then SyncCurrentCell()
        End Sub

        Friend Overrides Sub OnBinding()
            If m_OpenTemplate IsNot Nothing Then m_OpenTemplate.Close(False)
            m_PendingAddRow = Nothing
            m_DirtyRow = Nothing
            m_SortColumn = Nothing
        End Sub

        Friend Overrides Sub OnLayoutChanged()
            RequestRefresh()
        End Sub

        Friend Overrides Sub OnCellValueChanged(ByVal cell As UltraGridCell)
            Dim dgvRow As DataGridViewRow = Nothing
            If Not m_blnRefreshPending AndAlso m_dictViewRows.TryGetValue(cell.Row, dgvRow) Then
                Dim intIndex As Integer = VisibleColumnsOf(cell.Row.Band).IndexOf(cell.Column)
                If intIndex >= 0 AndAlso intIndex + 1 < dgvRow.Cells.Count Then
                    m_blnFilling = True
                    Try
                        dgvRow.Cells(intIndex + 1).Value = ViewValue(cell)
                    Finally
                        m_blnFilling = False
                    End Try
                End If
            End If
            If m_OpenTemplate IsNot Nothing Then m_OpenTemplate.OnCellValueChanged(cell)
        End Sub

        ''' <summary>A value typed by the user (in a cell or in a template proxy) goes to the row.</summary>
        Friend Function SetCellValueByUser(ByVal cell As UltraGridCell, ByVal objValue As Object) As Boolean
            Try
                cell.Value = objValue
            Catch ex As Exception
                MessageBox.Show("Unable to update the data value: " & ex.Message, "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                OnCellValueChanged(cell)
                Return False
            End Try
            If cell.Row Is m_PendingAddRow Then
                m_blnAddRowTouched = True
            Else
                m_DirtyRow = cell.Row
            End If
            RaiseEvent AfterCellUpdate(Me, New CellEventArgs(cell))
            Return True
        End Function

        ''' <summary>Deletes the rows from their tables after BeforeRowsDeleted (which may cancel) and the prompt.</summary>
        Friend Function DeleteRows(ByVal lstRows As List(Of UltraGridRow), ByVal blnDisplayPrompt As Boolean) As Boolean
            If lstRows.Count = 0 Then Return False
            Dim e As New BeforeRowsDeletedEventArgs(lstRows.ToArray(), blnDisplayPrompt)
            RaiseEvent BeforeRowsDeleted(Me, e)
            If e.Cancel Then Return False
            If e.DisplayPromptMsg Then
                Dim strMessage As String = "You have selected " & lstRows.Count & " row(s) for deletion." & vbCrLf &
                    "Choose Yes to delete the row(s) or No to exit."
                If MessageBox.Show(strMessage, "Delete Rows", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> DialogResult.Yes Then Return False
            End If
            For Each row As UltraGridRow In lstRows
                Dim rowActive As UltraGridRow = ActiveRow
                Do While rowActive IsNot Nothing
                    If rowActive Is row Then
                        MyBase.SetActiveRow(Nothing)
                        Exit Do
                    End If
                    rowActive = rowActive.ParentRow
                Loop
                If m_DirtyRow Is row Then m_DirtyRow = Nothing
                row.DeleteData()
            Next
            RequestRefresh()
            RaiseEvent AfterRowsDeleted(Me, EventArgs.Empty)
            Return True
        End Function

        ''' <summary>Opens the band's RowEditTemplate for the row, which becomes the active row.</summary>
        Friend Sub OpenTemplate(ByVal row As UltraGridRow)
            Dim tpl As UltraGridRowEditTemplate = row.Band.RowEditTemplate
            If tpl Is Nothing OrElse m_OpenTemplate IsNot Nothing OrElse Not row.IsLive Then Return
            If m_dgv.IsCurrentCellInEditMode Then m_dgv.EndEdit()
            SetActiveRow(row)
            m_OpenTemplate = tpl
            m_dgv.Enabled = False
            If Not row.IsAddRow Then row.DataRow.BeginEdit()
            tpl.OpenFor(Me, row)
        End Sub

        ''' <summary>Called by the template's Close: keeps or drops what was edited.</summary>
        Friend Sub OnTemplateClosed(ByVal row As UltraGridRow, ByVal blnSaveChanges As Boolean)
            m_OpenTemplate = Nothing
            m_dgv.Enabled = True
            If m_dgv.CanFocus Then m_dgv.Focus()
            If row.IsAddRow Then
                If blnSaveChanges Then CommitAddRow(row) Else DiscardAddRow(row)
            Else
                If m_DirtyRow Is row Then m_DirtyRow = Nothing
                If blnSaveChanges Then
                    Try
                        row.DataRow.EndEdit()
                    Catch ex As Exception
                        MessageBox.Show("Unable to update the row: " & ex.Message, "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        row.DataRow.CancelEdit()
                    End Try
                    RaiseEvent AfterRowUpdate(Me, New RowEventArgs(row))
                Else
                    row.DataRow.CancelEdit()
                End If
            End If
            RequestRefresh()
        End Sub

        Private Sub StartAddRow(ByVal band As UltraGridBand, ByVal rowParent As UltraGridRow)
            If m_PendingAddRow IsNot Nothing Then Return
            Dim row As UltraGridRow = UltraGridRow.CreateAddRow(band, rowParent)
            SetActiveRow(row)
            m_PendingAddRow = row
            m_blnAddRowTouched = False
            RequestRefresh()
        End Sub

        Private Sub CommitAddRow(ByVal row As UltraGridRow)
            m_PendingAddRow = Nothing
            Try
                row.Band.Table.Rows.Add(row.DataRow)
            Catch ex As Exception
                MessageBox.Show("Unable to add the row: " & ex.Message, "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                If ActiveRow Is row Then MyBase.SetActiveRow(Nothing)
                RequestRefresh()
                Return
            End Try
            row.AttachAdded()
            RaiseInitializeRow(row)
            RaiseEvent AfterRowUpdate(Me, New RowEventArgs(row))
            RequestRefresh()
        End Sub

        Private Sub DiscardAddRow(ByVal row As UltraGridRow)
            m_PendingAddRow = Nothing
            If ActiveRow Is row Then MyBase.SetActiveRow(Nothing)
            RequestRefresh()
        End Sub

#End Region

#Region "Display"

        Private Sub RequestRefresh()
            m_blnRefreshPending = True
            If IsHandleCreated AndAlso Not m_blnRefreshPosted AndAlso Not IsInitializing Then
                m_blnRefreshPosted = True
                BeginInvoke(New MethodInvoker(AddressOf FlushRefresh))
            End If
        End Sub

        Private Sub FlushRefresh()
            m_blnRefreshPosted = False
            If m_blnRefreshPending AndAlso Not IsDisposed Then RefreshView()
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            If m_blnRefreshPending Then RequestRefresh()
        End Sub

        Private Function VisibleColumnsOf(ByVal band As UltraGridBand) As List(Of UltraGridColumn)
            Dim lst As List(Of UltraGridColumn) = Nothing
            If Not m_dictVisibleColumns.TryGetValue(band, lst) Then
                lst = band.VisibleColumns()
                m_dictVisibleColumns(band) = lst
            End If
            Return lst
        End Function

        ''' <summary>Rebuilds the shown rows from the bands and rows of the layout.</summary>
        Private Sub RefreshView()
            m_blnRefreshPending = False
            m_blnFilling = True
            Dim intFirstShown As Integer = m_dgv.FirstDisplayedScrollingRowIndex
            Try
                If m_dgv.IsCurrentCellInEditMode Then m_dgv.CancelEdit()
                m_dgv.Rows.Clear()
                m_dictViewRows.Clear()
                m_dictVisibleColumns.Clear()
                For Each fnt As Font In m_dictFonts.Values
                    fnt.Dispose()
                Next
                m_dictFonts.Clear()
                Dim layout As UltraGridLayout = DisplayLayout
                layout.Appearance.ApplyTo(m_dgv)
                For Each band As UltraGridBand In layout.Bands
                    band.ApplyAutoResize(m_dgv.Font)
                Next

                Dim intColumns As Integer = 0
                For Each band As UltraGridBand In layout.Bands
                    intColumns = Math.Max(intColumns, VisibleColumnsOf(band).Count)
                Next
                If m_dgv.Columns.Count <> intColumns + 1 Then
                    m_dgv.Columns.Clear()
                    For intIndex As Integer = 0 To intColumns
                        Dim dgvColumn As New DataGridViewTextBoxColumn
                        dgvColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                        m_dgv.Columns.Add(dgvColumn)
                    Next
                    m_dgv.Columns(0).Width = 20
                    m_dgv.Columns(0).Resizable = DataGridViewTriState.False
                End If
                m_dgv.Columns(0).Visible = layout.Bands.Count > 1
                For intIndex As Integer = 1 To intColumns
                    Dim dgvColumn As DataGridViewColumn = m_dgv.Columns(intIndex)
                    Dim strCaption As String = ""
                    Dim intWidth As Integer = 0
                    For Each band As UltraGridBand In layout.Bands
                        Dim lstColumns As List(Of UltraGridColumn) = VisibleColumnsOf(band)
                        If intIndex <= lstColumns.Count Then
                            If band.Index = 0 Then strCaption = lstColumns(intIndex - 1).Header.Caption
                            intWidth = Math.Max(intWidth, lstColumns(intIndex - 1).ShownWidth)
                        End If
                    Next
                    dgvColumn.HeaderText = strCaption
                    dgvColumn.Width = Math.Max(intWidth, 5)
                Next
                m_dgv.RowHeadersVisible = layout.Override.RowSelectors <> DefaultableBoolean.False
                m_dgv.MultiSelect = layout.Override.SelectTypeRow <> SelectType.Single

                If layout.Bands.Count > 0 Then AddViewRows(layout.Rows, layout.Bands(0), Nothing)
                If intFirstShown > 0 AndAlso intFirstShown < m_dgv.Rows.Count Then m_dgv.FirstDisplayedScrollingRowIndex = intFirstShown
            Finally
                m_blnFilling = False
            End Try
            SyncCurrentCell()
        End Sub

        Private Sub AddViewRows(ByVal rows As RowsCollection, ByVal band As UltraGridBand, ByVal rowParent As UltraGridRow)
            Dim addNew As AllowAddNew = DisplayLayout.Override.AllowAddNew
            If addNew = AllowAddNew.FixedAddRowOnTop OrElse addNew = AllowAddNew.TemplateOnTop Then AddAddRow(band, rowParent)
            For Each row As UltraGridRow In rows
                AddViewRow(row)
                If row.Expanded Then
                    For Each childBand As UltraGridChildBand In row.ChildBands
                        If childBand.Rows.Count > 0 Then
                            AddCaptionRow(childBand.Band)
                            AddViewRows(childBand.Rows, childBand.Band, row)
                        End If
                    Next
                End If
            Next
            If addNew = AllowAddNew.TemplateOnBottom Then AddAddRow(band, rowParent)
        End Sub

        ''' <summary>The add row: a blank line until clicked, then the pending new row.</summary>
        Private Sub AddAddRow(ByVal band As UltraGridBand, ByVal rowParent As UltraGridRow)
            If m_PendingAddRow IsNot Nothing AndAlso m_PendingAddRow.Band Is band AndAlso m_PendingAddRow.ParentRow Is rowParent Then
                AddViewRow(m_PendingAddRow)
                Return
            End If
            Dim dgvRow As New DataGridViewRow
            For intIndex As Integer = 0 To m_dgv.Columns.Count - 1
                dgvRow.Cells.Add(New DataGridViewTextBoxCell)
            Next
            dgvRow.Tag = New AddRowMarker(band, rowParent)
            dgvRow.ReadOnly = True
            Dim colorBack As Color = DisplayLayout.Override.TemplateAddRowAppearance.BackColor
            dgvRow.DefaultCellStyle.BackColor = If(colorBack.IsEmpty, SystemColors.ControlLight, colorBack)
            m_dgv.Rows.Add(dgvRow)
        End Sub

        Private Sub AddCaptionRow(ByVal band As UltraGridBand)
            Dim dgvRow As New DataGridViewRow
            dgvRow.Cells.Add(New DataGridViewTextBoxCell)
            Dim lstColumns As List(Of UltraGridColumn) = VisibleColumnsOf(band)
            For intIndex As Integer = 1 To m_dgv.Columns.Count - 1
                Dim cell As New DataGridViewTextBoxCell
                If intIndex <= lstColumns.Count Then cell.Value = lstColumns(intIndex - 1).Header.Caption
                dgvRow.Cells.Add(cell)
            Next
            dgvRow.ReadOnly = True
            dgvRow.DefaultCellStyle.BackColor = SystemColors.Control
            dgvRow.DefaultCellStyle.Font = StyledFont(FontStyle.Bold)
            m_dgv.Rows.Add(dgvRow)
        End Sub

        Private Sub AddViewRow(ByVal row As UltraGridRow)
            Dim dgvRow As New DataGridViewRow
            Dim cellSign As New DataGridViewTextBoxCell
            If row.HasChildRows Then cellSign.Value = If(row.Expanded, "-", "+")
            dgvRow.Cells.Add(cellSign)
            Dim lstColumns As List(Of UltraGridColumn) = VisibleColumnsOf(row.Band)
            For intIndex As Integer = 1 To m_dgv.Columns.Count - 1
                If intIndex <= lstColumns.Count Then
                    dgvRow.Cells.Add(CreateViewCell(row, lstColumns(intIndex - 1)))
                Else
                    dgvRow.Cells.Add(New DataGridViewTextBoxCell)
                End If
            Next
            dgvRow.Tag = row
            If row.HasAppearance Then
                If Not row.Appearance.ForeColor.IsEmpty Then dgvRow.DefaultCellStyle.ForeColor = row.Appearance.ForeColor
                If Not row.Appearance.BackColor.IsEmpty Then dgvRow.DefaultCellStyle.BackColor = row.Appearance.BackColor
            End If
            Dim intRow As Integer = m_dgv.Rows.Add(dgvRow)
            Dim dgvAdded As DataGridViewRow = m_dgv.Rows(intRow)
            dgvAdded.Cells(0).ReadOnly = True
            For intIndex As Integer = 1 To m_dgv.Columns.Count - 1
                dgvAdded.Cells(intIndex).ReadOnly = intIndex > lstColumns.Count OrElse Not IsEditable(row, lstColumns(intIndex - 1))
            Next
            m_dictViewRows(row) = dgvAdded
        End Sub

        Private Function CreateViewCell(ByVal row As UltraGridRow, ByVal column As UltraGridColumn) As DataGridViewCell
            Dim cell As DataGridViewCell
            If column.Style = ColumnStyle.Button Then
                cell = New DataGridViewButtonCell
            ElseIf column.ValueList IsNot Nothing Then
                Dim cellCombo As New DataGridViewComboBoxCell
                cellCombo.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
                cellCombo.DataSource = ValueListEntry.ListOf(column.ValueList)
                cellCombo.ValueMember = "DataValue"
                cellCombo.DisplayMember = "DisplayText"
                cell = cellCombo
            ElseIf column.DataType Is GetType(Boolean) Then
                cell = New DataGridViewCheckBoxCell
            Else
                cell = New DataGridViewTextBoxCell
            End If
            If column.DataType IsNot Nothing AndAlso column.DataType IsNot GetType(Byte()) AndAlso Not TypeOf cell Is DataGridViewButtonCell Then
                cell.ValueType = column.DataType
            End If
            Dim gridCell As UltraGridCell = row.Cells(column)
            cell.Value = ViewValue(gridCell)
            cell.Style.DataSourceNullValue = DBNull.Value
            Select Case column.CellAppearance.TextHAlign
                Case HAlign.Left
                    cell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                Case HAlign.Center
                    cell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case HAlign.Right
                    cell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            End Select
            If column.CellActivation = Activation.Disabled Then cell.Style.ForeColor = SystemColors.GrayText
            If gridCell.HasAppearance Then
                Dim app As Infragistics.Win.Appearance = gridCell.Appearance
                If Not app.ForeColor.IsEmpty Then cell.Style.ForeColor = app.ForeColor
                If Not app.BackColor.IsEmpty Then cell.Style.BackColor = app.BackColor
                Dim style As FontStyle = m_dgv.Font.Style
                If app.FontData.Underline = DefaultableBoolean.True Then style = style Or FontStyle.Underline
                If app.FontData.Bold = DefaultableBoolean.True Then style = style Or FontStyle.Bold
                If style <> m_dgv.Font.Style Then cell.Style.Font = StyledFont(style)
            End If
            Return cell
        End Function

        ''' <summary>The grid's font in a style, made once per rebuild of the shown rows.</summary>
        Private Function StyledFont(ByVal style As FontStyle) As Font
            Dim fnt As Font = Nothing
            If Not m_dictFonts.TryGetValue(style, fnt) Then
                fnt = New Font(m_dgv.Font, style)
                m_dictFonts(style) = fnt
            End If
            Return fnt
        End Function

        ''' <summary>What a shown cell holds: the value, or for a button or a picture the text.</summary>
        Private Shared Function ViewValue(ByVal cell As UltraGridCell) As Object
            If cell.Column.Style = ColumnStyle.Button Then Return cell.Text
            Dim objValue As Object = cell.Value
            If TypeOf objValue Is Byte() Then Return Nothing
            Return objValue
        End Function

        Private Function IsEditable(ByVal row As UltraGridRow, ByVal column As UltraGridColumn) As Boolean
            If column.CellActivation <> Activation.AllowEdit Then Return False
            If column.Style = ColumnStyle.Button OrElse column.DataType Is GetType(Byte()) Then Return False
            Return DisplayLayout.Override.AllowUpdate <> DefaultableBoolean.False OrElse row.IsAddRow
        End Function

        Private Sub SyncCurrentCell()
            Dim dgvRow As DataGridViewRow = Nothing
            Dim row As UltraGridRow = ActiveRow
            m_blnFilling = True
            Try
                If row IsNot Nothing AndAlso m_dictViewRows.TryGetValue(row, dgvRow) Then
                    If m_dgv.CurrentCell Is Nothing OrElse m_dgv.CurrentCell.RowIndex <> dgvRow.Index Then
                        Dim intColumn As Integer = If(m_dgv.Columns.Count > 1, 1, 0)
                        If m_dgv.Columns(intColumn).Visible Then m_dgv.CurrentCell = dgvRow.Cells(intColumn)
                    End If
                ElseIf m_dgv.CurrentCell IsNot Nothing Then
                    m_dgv.CurrentCell = Nothing
                End If
            Finally
                m_blnFilling = False
            End Try
        End Sub

        ''' <summary>The model row shown on a line of the DataGridView, if it is a live data row.</summary>
        Private Function RowAt(ByVal intRowIndex As Integer) As UltraGridRow
            If intRowIndex < 0 OrElse intRowIndex >= m_dgv.Rows.Count Then Return Nothing
            Dim row As UltraGridRow = TryCast(m_dgv.Rows(intRowIndex).Tag, UltraGridRow)
            If row Is Nothing OrElse Not row.IsLive Then Return Nothing
            Return row
        End Function

        Private Function ColumnAt(ByVal row As UltraGridRow, ByVal intColumnIndex As Integer) As UltraGridColumn
            Dim lstColumns As List(Of UltraGridColumn) = VisibleColumnsOf(row.Band)
            If intColumnIndex < 1 OrElse intColumnIndex > lstColumns.Count Then Return Nothing
            Return lstColumns(intColumnIndex - 1)
        End Function

#End Region

#Region "DataGridView events"

        Private Sub m_dgv_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles m_dgv.CellFormatting
            Dim row As UltraGridRow = RowAt(e.RowIndex)
            If row Is Nothing Then Return
            Dim column As UltraGridColumn = ColumnAt(row, e.ColumnIndex)
            If column Is Nothing OrElse TypeOf m_dgv.Rows(e.RowIndex).Cells(e.ColumnIndex) Is DataGridViewCheckBoxCell Then Return
            e.Value = row.Cells(column).Text
            e.FormattingApplied = True
        End Sub

        Private Sub m_dgv_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles m_dgv.CellClick
            If m_blnFilling OrElse e.RowIndex < 0 Then Return
            Dim marker As AddRowMarker = TryCast(m_dgv.Rows(e.RowIndex).Tag, AddRowMarker)
            If marker IsNot Nothing Then
                StartAddRow(marker.Band, marker.ParentRow)
                Return
            End If
            Dim row As UltraGridRow = RowAt(e.RowIndex)
            If row Is Nothing Then Return
            If e.ColumnIndex = 0 Then
                If row.HasChildRows Then row.Expanded = Not row.Expanded
                Return
            End If
            Dim column As UltraGridColumn = ColumnAt(row, e.ColumnIndex)
            If column Is Nothing Then Return
            SetActiveRow(row)
            RaiseEvent ClickCell(Me, New ClickCellEventArgs(row.Cells(column)))
            ' A band with a template is edited through it (double-click), so a click only selects.
            If row.Band.RowEditTemplate Is Nothing AndAlso Not m_blnRefreshPending AndAlso IsEditable(row, column) _
                AndAlso column.DataType IsNot GetType(Boolean) AndAlso m_dgv.CurrentCellAddress = New Point(e.ColumnIndex, e.RowIndex) Then
                m_dgv.BeginEdit(DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText)
            End If
        End Sub

        Private Sub m_dgv_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles m_dgv.CellContentClick
            If m_blnFilling Then Return
            ' Mono raises no CurrentCellDirtyStateChanged for a check box click, so the click commits it.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso TypeOf m_dgv.Rows(e.RowIndex).Cells(e.ColumnIndex) Is DataGridViewCheckBoxCell _
                AndAlso m_dgv.IsCurrentCellInEditMode Then m_dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
            Dim row As UltraGridRow = RowAt(e.RowIndex)
            If row Is Nothing Then Return
            Dim column As UltraGridColumn = ColumnAt(row, e.ColumnIndex)
            If column Is Nothing OrElse column.Style <> ColumnStyle.Button Then Return
            SetActiveRow(row)
            RaiseEvent ClickCellButton(Me, New CellEventArgs(row.Cells(column)))
        End Sub

        ''' <summary>Two presses on the same line within the double-click time make a double-click.</summary>
        Private Sub m_dgv_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles m_dgv.CellMouseDown
            If m_blnFilling OrElse e.RowIndex < 0 Then Return
            Dim dtNow As DateTime = DateTime.UtcNow
            Dim blnDouble As Boolean = e.RowIndex = m_intMouseDownRow AndAlso (dtNow - m_dtMouseDown).TotalMilliseconds <= SystemInformation.DoubleClickTime
            m_dtMouseDown = dtNow
            m_intMouseDownRow = If(blnDouble, -1, e.RowIndex)
            If blnDouble AndAlso e.ColumnIndex <> 0 Then OnRowDoubleClicked(e.RowIndex, e.Button)
        End Sub

        Private Sub OnRowDoubleClicked(ByVal intRowIndex As Integer, ByVal button As MouseButtons)
            Dim row As UltraGridRow = RowAt(intRowIndex)
            If row Is Nothing AndAlso TypeOf m_dgv.Rows(intRowIndex).Tag Is AddRowMarker Then row = m_PendingAddRow
            If row Is Nothing Then Return
            SetActiveRow(row)
            RaiseEvent DoubleClickRow(Me, New DoubleClickRowEventArgs(row))
            If button = MouseButtons.Left AndAlso row.Band.RowEditTemplate IsNot Nothing AndAlso row.IsLive Then
                BeginInvoke(New Action(Of UltraGridRow)(AddressOf OpenTemplate), row)
            End If
        End Sub

        ''' <summary>
        ''' A band with a template is edited through it: a click there only selects, and a key that
        ''' would start editing a cell opens the template instead.
        ''' </summary>
        Private Sub m_dgv_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles m_dgv.CellBeginEdit
            If m_blnFilling Then Return
            Dim row As UltraGridRow = RowAt(e.RowIndex)
            If row Is Nothing AndAlso TypeOf m_dgv.Rows(e.RowIndex).Tag Is AddRowMarker Then row = m_PendingAddRow
            If row Is Nothing OrElse row.Band.RowEditTemplate Is Nothing Then Return
            e.Cancel = True
            Dim blnByMouse As Boolean = (DateTime.UtcNow - m_dtMouseDown).TotalMilliseconds <= SystemInformation.DoubleClickTime + 500 OrElse Control.MouseButtons <> MouseButtons.None
            If Not blnByMouse AndAlso m_OpenTemplate Is Nothing Then BeginInvoke(New Action(Of UltraGridRow)(AddressOf OpenTemplate), row)
        End Sub

        Private Sub m_dgv_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_dgv.CurrentCellChanged
            If m_blnFilling Then Return
            Dim row As UltraGridRow = RowAt(m_dgv.CurrentCellAddress.Y)
            If row IsNot Nothing Then SetActiveRow(row)
        End Sub

        Private Sub m_dgv_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_dgv.CurrentCellDirtyStateChanged
            If m_blnFilling OrElse Not m_dgv.IsCurrentCellDirty Then Return
            If TypeOf m_dgv.CurrentCell Is DataGridViewCheckBoxCell OrElse TypeOf m_dgv.CurrentCell Is DataGridViewComboBoxCell Then
                m_dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End Sub

        Private Sub m_dgv_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles m_dgv.CellValueChanged
            If m_blnFilling Then Return
            Dim row As UltraGridRow = RowAt(e.RowIndex)
            If row Is Nothing Then Return
            Dim column As UltraGridColumn = ColumnAt(row, e.ColumnIndex)
            If column Is Nothing Then Return
            Dim objValue As Object = m_dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            SetCellValueByUser(row.Cells(column), If(objValue, DBNull.Value))
        End Sub

        Private Sub m_dgv_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles m_dgv.DataError
            e.ThrowException = False
            If m_dgv.IsCurrentCellInEditMode AndAlso (e.Context And (DataGridViewDataErrorContexts.Parsing Or DataGridViewDataErrorContexts.Commit)) <> 0 Then
                MessageBox.Show("Unable to update the data value: " & e.Exception.Message, "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
            End If
        End Sub

        ''' <summary>The Delete key: the selected rows go, if AllowDelete lets them.</summary>
        Private Sub DeleteSelectedRows()
            If DisplayLayout.Override.AllowDelete = DefaultableBoolean.False Then Return
            Dim lstRows As New List(Of UltraGridRow)
            For Each dgvRow As DataGridViewRow In m_dgv.SelectedRows
                Dim row As UltraGridRow = RowAt(dgvRow.Index)
                If row IsNot Nothing AndAlso Not row.IsAddRow Then lstRows.Add(row)
            Next
            lstRows.Sort(Function(a, b) m_dictViewRows(a).Index.CompareTo(m_dictViewRows(b).Index))
            DeleteRows(lstRows, True)
        End Sub

        Private Sub m_dgv_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles m_dgv.ColumnHeaderMouseClick
            If DisplayLayout.Override.HeaderClickAction <> HeaderClickAction.SortMulti OrElse DisplayLayout.Bands.Count = 0 Then Return
            Dim lstColumns As List(Of UltraGridColumn) = VisibleColumnsOf(DisplayLayout.Bands(0))
            If e.ColumnIndex < 1 OrElse e.ColumnIndex > lstColumns.Count Then Return
            Dim column As UltraGridColumn = lstColumns(e.ColumnIndex - 1)
            ' In Infragistics, Ctrl-clicking another header under SortMulti adds that column to
            ' the sort. Here each click sorts band 0 by the clicked column alone and ignores
            ' modifier keys. A second click on the same column flips the direction between
            ' ascending and descending.
            m_blnSortDescending = column Is m_SortColumn AndAlso Not m_blnSortDescending
            m_SortColumn = column
            DisplayLayout.Rows.Sort(column, m_blnSortDescending)
            RequestRefresh()
        End Sub

        Private Sub m_dgv_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles m_dgv.Leave
            If m_DirtyRow IsNot Nothing AndAlso m_OpenTemplate Is Nothing Then
                Dim row As UltraGridRow = m_DirtyRow
                m_DirtyRow = Nothing
                RaiseEvent AfterRowUpdate(Me, New RowEventArgs(row))
            End If
        End Sub

#End Region

    End Class

    ''' <summary>One entry of a value list, as a DataGridView combo box cell lists it.</summary>
    Friend Class ValueListEntry
        Private ReadOnly m_objDataValue As Object
        Private ReadOnly m_strDisplayText As String

        Public Sub New(ByVal objDataValue As Object, ByVal strDisplayText As String)
            m_objDataValue = objDataValue
            m_strDisplayText = strDisplayText
        End Sub

        Public ReadOnly Property DataValue() As Object
            Get
                Return m_objDataValue
            End Get
        End Property

        Public ReadOnly Property DisplayText() As String
            Get
                Return m_strDisplayText
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return m_strDisplayText
        End Function

        Public Shared Function ListOf(ByVal valueList As Infragistics.Win.IValueList) As List(Of ValueListEntry)
            Dim lst As New List(Of ValueListEntry)
            For intIndex As Integer = 0 To valueList.ItemCount - 1
                lst.Add(New ValueListEntry(valueList.GetValue(intIndex), valueList.GetText(intIndex)))
            Next
            Return lst
        End Function
    End Class

End Namespace
