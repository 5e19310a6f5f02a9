' Stand-in for Infragistics.Win.UltraWinGrid (not available here): the layout of a grid or combo,
' that is its bands (one per bound table: the first table, then each relation's child table),
' their columns with the settings the forms give them (Hidden, Width, caption, position,
' activation, format, value list, button style), the override settings and the bands the designer
' code describes (BandsSerializer), whose settings are taken over by the bound band of the same key.
Namespace Infragistics.Win.UltraWinGrid

    Public Class UltraGridLayout
        Private ReadOnly m_Grid As UltraGridBase
        Private ReadOnly m_Bands As New BandsCollection
        Private ReadOnly m_BandsSerializer As New BandsSerializer
        Private ReadOnly m_Override As UltraGridOverride
        Private ReadOnly m_GroupByBox As New GroupByBox
        Private WithEvents m_Appearance As New Infragistics.Win.Appearance
        Private m_Rows As RowsCollection
        Friend m_intGeneration As Integer

        Friend Sub New(ByVal grid As UltraGridBase)
            m_Grid = grid
            m_Override = New UltraGridOverride(Me)
            m_Rows = New RowsCollection(Nothing, Nothing)
        End Sub

        Public Property Appearance() As Infragistics.Win.Appearance
            Get
                Return m_Appearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                m_Appearance = If(value, New Infragistics.Win.Appearance)
                Changed()
            End Set
        End Property

        Public Property BorderStyle As UIElementBorderStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property ViewStyleBand As ViewStyleBand

        Public ReadOnly Property Bands() As BandsCollection
            Get
                Return m_Bands
            End Get
        End Property

        ''' <summary>The bands of the designer code; a bound band takes the settings of the one with its key.</summary>
        Public ReadOnly Property BandsSerializer() As BandsSerializer
            Get
                Return m_BandsSerializer
            End Get
        End Property

        Public ReadOnly Property Override() As UltraGridOverride
            Get
                Return m_Override
            End Get
        End Property

        Public ReadOnly Property GroupByBox() As GroupByBox
            Get
                Return m_GroupByBox
            End Get
        End Property

        ''' <summary>The rows of band 0.</summary>
        Public ReadOnly Property Rows() As RowsCollection
            Get
                Return m_Rows
            End Get
        End Property

        Public Property ActiveRow() As UltraGridRow
            Get
                Return m_Grid.ActiveRow
            End Get
            Set(ByVal value As UltraGridRow)
                m_Grid.ActiveRow = value
            End Set
        End Property

        Friend ReadOnly Property Grid() As UltraGridBase
            Get
                Return m_Grid
            End Get
        End Property

        Friend Sub Changed()
            m_Grid.OnLayoutChanged()
        End Sub

        Private Sub m_Appearance_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles m_Appearance.Changed
            Changed()
        End Sub

        ''' <summary>Makes band 0 from the table and a child band for each relation below it.</summary>
        Friend Sub Build(ByVal dtRoot As DataTable)
            m_intGeneration += 1
            m_Bands.Clear()
            If dtRoot Is Nothing Then
                m_Rows = New RowsCollection(Nothing, Nothing)
                Return
            End If
            AddBand(dtRoot, Nothing, Nothing, dtRoot.TableName, 0)
            m_Rows = New RowsCollection(m_Bands(0), Nothing)
        End Sub

        Private Sub AddBand(ByVal dt As DataTable, ByVal rel As DataRelation, ByVal bandParent As UltraGridBand, ByVal strKey As String, ByVal intDepth As Integer)
            Dim band As New UltraGridBand(strKey, If(bandParent Is Nothing, -1, bandParent.Index))
            band.Attach(Me, m_Bands.Count, dt, rel, bandParent, m_BandsSerializer.Find(strKey))
            m_Bands.Add(band)
            If bandParent IsNot Nothing Then bandParent.ChildBands.Add(band)
            ' A relation of a table to itself would go on for ever; the depth stops it.
            If intDepth >= 10 Then Return
            For Each relChild As DataRelation In dt.ChildRelations
                AddBand(relChild.ChildTable, relChild, band, relChild.RelationName, intDepth + 1)
            Next
        End Sub

        ''' <summary>Makes the rows of the view and their child rows, then raises InitializeRow for each.</summary>
        Friend Sub LoadRows(ByVal dvRoot As DataView)
            For Each drv As DataRowView In dvRoot
                Dim row As New UltraGridRow(m_Bands(0), drv.Row, Nothing, False)
                m_Rows.AddInternal(row)
                row.LoadChildRows()
            Next
            For Each row As UltraGridRow In m_Rows.ToList()
                InitializeRowTree(row)
            Next
        End Sub

        Private Sub InitializeRowTree(ByVal row As UltraGridRow)
            m_Grid.RaiseInitializeRow(row)
            For Each childBand As UltraGridChildBand In row.ChildBands
                For Each rowChild As UltraGridRow In childBand.Rows.ToList()
                    InitializeRowTree(rowChild)
                Next
            Next
        End Sub
    End Class

    Public Class UltraGridOverride
        Private ReadOnly m_Layout As UltraGridLayout
        Private m_AllowAddNew As AllowAddNew
        Private m_AllowUpdate As DefaultableBoolean
        Private m_RowSelectors As DefaultableBoolean
        Private m_SelectTypeRow As SelectType

        Friend Sub New(ByVal layout As UltraGridLayout)
            m_Layout = layout
        End Sub

        Public Property ActiveCellAppearance As New Infragistics.Win.Appearance
        Public Property ActiveRowAppearance As New Infragistics.Win.Appearance
        Public Property CardAreaAppearance As New Infragistics.Win.Appearance
        Public Property CellAppearance As New Infragistics.Win.Appearance
        Public Property GroupByRowAppearance As New Infragistics.Win.Appearance
        Public Property HeaderAppearance As New Infragistics.Win.Appearance
        Public Property RowAppearance As New Infragistics.Win.Appearance
        Public Property TemplateAddRowAppearance As New Infragistics.Win.Appearance
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property CellPadding As Integer
        Public Property HeaderStyle As Infragistics.Win.HeaderStyle
        Public Property RowSelectorHeaderStyle As RowSelectorHeaderStyle

        ''' <summary>The template add rows (on top or at the bottom) give the user a line to add a row with.</summary>
        Public Property AllowAddNew() As AllowAddNew
            Get
                Return m_AllowAddNew
            End Get
            Set(ByVal value As AllowAddNew)
                m_AllowAddNew = value
                m_Layout.Changed()
            End Set
        End Property

        ''' <summary>Default and True let the Delete key delete the selected rows.</summary>
        Public Property AllowDelete As DefaultableBoolean

        ''' <summary>False makes every cell read-only.</summary>
        Public Property AllowUpdate() As DefaultableBoolean
            Get
                Return m_AllowUpdate
            End Get
            Set(ByVal value As DefaultableBoolean)
                m_AllowUpdate = value
                m_Layout.Changed()
            End Set
        End Property

        ''' <summary>Edit and EditAndSelectText (and Default) start editing a cell when it is clicked.</summary>
        Public Property CellClickAction As CellClickAction

        ''' <summary>SortMulti sorts the rows of band 0 by the column whose header is clicked.</summary>
        Public Property HeaderClickAction As HeaderClickAction

        Public Property RowSelectors() As DefaultableBoolean
            Get
                Return m_RowSelectors
            End Get
            Set(ByVal value As DefaultableBoolean)
                m_RowSelectors = value
                m_Layout.Changed()
            End Set
        End Property

        Public Property SelectTypeRow() As SelectType
            Get
                Return m_SelectTypeRow
            End Get
            Set(ByVal value As SelectType)
                m_SelectTypeRow = value
                m_Layout.Changed()
            End Set
        End Property
    End Class

    Public Class GroupByBox
        Public Property Appearance As New Infragistics.Win.Appearance
        Public Property BandLabelAppearance As New Infragistics.Win.Appearance
        Public Property PromptAppearance As New Infragistics.Win.Appearance
        Public Property BorderStyle As UIElementBorderStyle
    End Class

    Public Class BandsCollection
        Implements IEnumerable

        Private ReadOnly m_lstBands As New List(Of UltraGridBand)

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridBand
            Get
                Return m_lstBands(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return m_lstBands.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_lstBands.GetEnumerator()
        End Function

        Friend Sub Add(ByVal band As UltraGridBand)
            m_lstBands.Add(band)
        End Sub

        Friend Sub Clear()
            m_lstBands.Clear()
        End Sub
    End Class

    Public Class BandsSerializer
        Private ReadOnly m_lstBands As New List(Of UltraGridBand)

        Public Sub Add(ByVal band As UltraGridBand)
            m_lstBands.Add(band)
        End Sub

        Friend Function Find(ByVal strKey As String) As UltraGridBand
            For Each band As UltraGridBand In m_lstBands
                If String.Equals(band.Key, strKey, StringComparison.OrdinalIgnoreCase) Then Return band
            Next
            Return Nothing
        End Function
    End Class

    Public Class UltraGridBand
        Private ReadOnly m_strKey As String
        Private ReadOnly m_Columns As ColumnsCollection
        Private ReadOnly m_lstChildBands As New List(Of UltraGridBand)
        Private ReadOnly m_Header As New BandHeader
        Private m_RowEditTemplate As UltraGridRowEditTemplate
        Private m_intIndex As Integer = -1
        Private m_Table As DataTable
        Private m_Relation As DataRelation
        Private m_ParentBand As UltraGridBand
        Friend m_Layout As UltraGridLayout

        Public Sub New(ByVal key As String, ByVal parentIndex As Integer)
            ' The parentIndex argument is ignored in this stub, unlike Infragistics, where this
            ' constructor records the parent band; here the parent band and the band's own Index
            ' are set only later, when Attach binds the band to its table.
            m_strKey = key
            m_Columns = New ColumnsCollection(Me)
        End Sub

        Public ReadOnly Property Key() As String
            Get
                Return m_strKey
            End Get
        End Property

        ''' <summary>0 for the first table, then 1, 2... for the relations' tables.</summary>
        Public ReadOnly Property Index() As Integer
            Get
                Return m_intIndex
            End Get
        End Property

        Public ReadOnly Property Columns() As ColumnsCollection
            Get
                Return m_Columns
            End Get
        End Property

        ''' <summary>The band's caption header (its look only).</summary>
        Public ReadOnly Property Header() As BandHeader
            Get
                Return m_Header
            End Get
        End Property

        ''' <summary>The template that a double-click on a row of this band (or its add row) opens.</summary>
        Public Property RowEditTemplate() As UltraGridRowEditTemplate
            Get
                Return m_RowEditTemplate
            End Get
            Set(ByVal value As UltraGridRowEditTemplate)
                m_RowEditTemplate = value
            End Set
        End Property

        ''' <summary>Every row of this band, under all the parent rows.</summary>
        Public Function GetRowEnumerator(ByVal rowType As GridRowType) As IEnumerable
            ' rowType is ignored in this stub, which always returns every row of the band under
            ' all parent rows. In Infragistics the argument chooses which kind of row is
            ' enumerated.
            Dim lstRows As New List(Of UltraGridRow)
            If m_Layout IsNot Nothing Then CollectRows(m_Layout.Rows, lstRows)
            Return lstRows
        End Function

        Private Sub CollectRows(ByVal rows As RowsCollection, ByVal lstRows As List(Of UltraGridRow))
            For Each row As UltraGridRow In rows
                If row.Band Is Me Then
                    lstRows.Add(row)
                Else
                    For Each childBand As UltraGridChildBand In row.ChildBands
                        CollectRows(childBand.Rows, lstRows)
                    Next
                End If
            Next
        End Sub

        Friend ReadOnly Property Table() As DataTable
            Get
                Return m_Table
            End Get
        End Property

        ''' <summary>The relation from the parent band's table, Nothing for band 0.</summary>
        Friend ReadOnly Property Relation() As DataRelation
            Get
                Return m_Relation
            End Get
        End Property

        Friend ReadOnly Property ParentBand() As UltraGridBand
            Get
                Return m_ParentBand
            End Get
        End Property

        Friend ReadOnly Property ChildBands() As List(Of UltraGridBand)
            Get
                Return m_lstChildBands
            End Get
        End Property

        ''' <summary>Binds the band to its table; the designer's band of the same key gives its settings.</summary>
        Friend Sub Attach(ByVal layout As UltraGridLayout, ByVal intIndex As Integer, ByVal dt As DataTable, ByVal rel As DataRelation,
                          ByVal bandParent As UltraGridBand, ByVal bandDesigned As UltraGridBand)
            m_Layout = layout
            m_intIndex = intIndex
            m_Table = dt
            m_Relation = rel
            m_ParentBand = bandParent
            If bandDesigned IsNot Nothing Then m_RowEditTemplate = bandDesigned.RowEditTemplate
            For Each dc As DataColumn In dt.Columns
                Dim column As New UltraGridColumn(dc.ColumnName)
                If bandDesigned IsNot Nothing Then
                    Dim columnDesigned As UltraGridColumn = bandDesigned.Columns.Find(dc.ColumnName)
                    If columnDesigned IsNot Nothing Then column.CopySettings(columnDesigned)
                End If
                column.Attach(dc)
                m_Columns.AddInternal(column)
            Next
        End Sub

        ''' <summary>The columns that are not hidden, in the order of their headers' VisiblePosition.</summary>
        Friend Function VisibleColumns() As List(Of UltraGridColumn)
            Dim lstColumns As New List(Of UltraGridColumn)
            For Each column As UltraGridColumn In m_Columns
                If Not column.Hidden Then lstColumns.Add(column)
            Next
            lstColumns.Sort(Function(a, b)
                                Dim intCompare As Integer = a.ShownPosition.CompareTo(b.ShownPosition)
                                If intCompare = 0 Then intCompare = a.Index.CompareTo(b.Index)
                                Return intCompare
                            End Function)
            Return lstColumns
        End Function

        ''' <summary>Gives the columns that asked for PerformAutoResize the width of their widest text.</summary>
        Friend Sub ApplyAutoResize(ByVal fnt As Font)
            For Each column As UltraGridColumn In m_Columns
                If column.AutoSizeRows <> 0 Then
                    Using fntBold As New Font(fnt, FontStyle.Bold)
                        Dim intWidth As Integer = TextRenderer.MeasureText(column.Header.Caption, fntBold).Width
                        Dim intCount As Integer = 0
                        For Each row As UltraGridRow In GetRowEnumerator(GridRowType.DataRow)
                            If column.AutoSizeRows > 0 AndAlso intCount >= column.AutoSizeRows Then Exit For
                            intWidth = Math.Max(intWidth, TextRenderer.MeasureText(row.Cells(column).Text, fnt).Width)
                            intCount += 1
                        Next
                        column.SetAutoWidth(intWidth + 12)
                    End Using
                End If
            Next
        End Sub
    End Class

    Public Class BandHeader
        Public Property Appearance As New Infragistics.Win.Appearance
    End Class

    Public Class ColumnsCollection
        Implements IEnumerable

        Private ReadOnly m_Band As UltraGridBand
        Private ReadOnly m_lstColumns As New List(Of UltraGridColumn)

        Friend Sub New(ByVal band As UltraGridBand)
            m_Band = band
        End Sub

        ''' <summary>The column with this key; a key the band does not have throws.</summary>
        Default Public ReadOnly Property Item(ByVal key As String) As UltraGridColumn
            Get
                Dim column As UltraGridColumn = Find(key)
                If column Is Nothing Then Throw New ArgumentException("Key not found: " & key, "key")
                Return column
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridColumn
            Get
                Return m_lstColumns(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return m_lstColumns.Count
            End Get
        End Property

        ''' <summary>Adds the columns of the designer code.</summary>
        Public Sub AddRange(ByVal columns As Object())
            For Each obj As Object In columns
                AddInternal(DirectCast(obj, UltraGridColumn))
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_lstColumns.GetEnumerator()
        End Function

        Friend Function Find(ByVal strKey As String) As UltraGridColumn
            For Each column As UltraGridColumn In m_lstColumns
                If String.Equals(column.Key, strKey, StringComparison.OrdinalIgnoreCase) Then Return column
            Next
            Return Nothing
        End Function

        Friend Sub AddInternal(ByVal column As UltraGridColumn)
            column.SetBand(m_Band, m_lstColumns.Count)
            m_lstColumns.Add(column)
        End Sub
    End Class

    Public Class UltraGridColumn
        Private ReadOnly m_strKey As String
        Private ReadOnly m_Header As ColumnHeader
        Private WithEvents m_CellAppearance As New Infragistics.Win.Appearance
        Private m_blnHidden As Boolean
        Private m_intWidth As Integer
        Private m_Activation As Activation = Activation.AllowEdit
        Private m_strFormat As String
        Private m_ValueList As Infragistics.Win.IValueList
        Private m_Style As ColumnStyle
        Private m_Band As UltraGridBand
        Private m_intIndex As Integer
        Private m_DataColumn As DataColumn
        Private m_intAutoSizeRows As Integer

        Public Sub New(ByVal key As String)
            m_strKey = key
            m_Header = New ColumnHeader(Me)
        End Sub

        Public ReadOnly Property Key() As String
            Get
                Return m_strKey
            End Get
        End Property

        Public ReadOnly Property Header() As ColumnHeader
            Get
                Return m_Header
            End Get
        End Property

        ''' <summary>A hidden column is not shown; its cells keep their values.</summary>
        Public Property Hidden() As Boolean
            Get
                Return m_blnHidden
            End Get
            Set(ByVal value As Boolean)
                m_blnHidden = value
                Changed()
            End Set
        End Property

        Public Property Width() As Integer
            Get
                Return m_intWidth
            End Get
            Set(ByVal value As Integer)
                m_intWidth = value
                Changed()
            End Set
        End Property

        ''' <summary>AllowEdit lets the user edit the cells; the others make them read-only (Disabled greys them).</summary>
        Public Property CellActivation() As Activation
            Get
                Return m_Activation
            End Get
            Set(ByVal value As Activation)
                m_Activation = value
                Changed()
            End Set
        End Property

        ''' <summary>A .NET format string for the cell text, such as "HH:mm".</summary>
        Public Property Format() As String
            Get
                Return m_strFormat
            End Get
            Set(ByVal value As String)
                m_strFormat = value
                Changed()
            End Set
        End Property

        ''' <summary>A lookup (an UltraCombo) whose text is shown, and offered, for the stored value.</summary>
        Public Property ValueList() As Infragistics.Win.IValueList
            Get
                Return m_ValueList
            End Get
            Set(ByVal value As Infragistics.Win.IValueList)
                m_ValueList = value
                Changed()
            End Set
        End Property

        ''' <summary>Button shows the cells as buttons that raise ClickCellButton.</summary>
        Public Property Style() As ColumnStyle
            Get
                Return m_Style
            End Get
            Set(ByVal value As ColumnStyle)
                m_Style = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property CellAppearance() As Infragistics.Win.Appearance
            Get
                Return m_CellAppearance
            End Get
        End Property

        ''' <summary>Widens or narrows the column to its widest text, over all rows of the band.</summary>
        Public Sub PerformAutoResize(ByVal autoSizeType As PerformAutoSizeType)
            ' autoSizeType is ignored in this stub, which always measures every row of the band,
            ' whereas Infragistics measures only the visible rows when VisibleRows is passed. The
            ' width also changes only when the grid next calls ApplyAutoResize, not at once as in
            ' Infragistics.
            m_intAutoSizeRows = -1
            Changed()
        End Sub

        ''' <summary>Widens or narrows the column to its widest text, over the first rows of the band.</summary>
        Public Sub PerformAutoResize(ByVal rowsToCheck As Integer)
            m_intAutoSizeRows = If(rowsToCheck > 0, rowsToCheck, -1)
            Changed()
        End Sub

        Friend ReadOnly Property Band() As UltraGridBand
            Get
                Return m_Band
            End Get
        End Property

        Friend ReadOnly Property Index() As Integer
            Get
                Return m_intIndex
            End Get
        End Property

        Friend ReadOnly Property DataColumn() As DataColumn
            Get
                Return m_DataColumn
            End Get
        End Property

        Friend ReadOnly Property DataType() As Type
            Get
                Return If(m_DataColumn Is Nothing, Nothing, m_DataColumn.DataType)
            End Get
        End Property

        ''' <summary>The width on screen and paper: Width, or 100 when it was never set.</summary>
        Friend ReadOnly Property ShownWidth() As Integer
            Get
                Return If(m_intWidth > 0, m_intWidth, 100)
            End Get
        End Property

        Friend ReadOnly Property ShownPosition() As Integer
            Get
                Return If(m_Header.VisiblePosition >= 0, m_Header.VisiblePosition, m_intIndex)
            End Get
        End Property

        ''' <summary>0, or the rows (-1 for all) that the next display measures for PerformAutoResize.</summary>
        Friend ReadOnly Property AutoSizeRows() As Integer
            Get
                Return m_intAutoSizeRows
            End Get
        End Property

        Friend Sub SetAutoWidth(ByVal intWidth As Integer)
            m_intAutoSizeRows = 0
            m_intWidth = intWidth
        End Sub

        Friend Sub SetBand(ByVal band As UltraGridBand, ByVal intIndex As Integer)
            m_Band = band
            m_intIndex = intIndex
        End Sub

        Friend Sub Attach(ByVal dc As DataColumn)
            m_DataColumn = dc
        End Sub

        ''' <summary>Takes over what the designer code set on its column of the same key.</summary>
        Friend Sub CopySettings(ByVal column As UltraGridColumn)
            m_blnHidden = column.m_blnHidden
            m_intWidth = column.m_intWidth
            m_Activation = column.m_Activation
            m_strFormat = column.m_strFormat
            m_ValueList = column.m_ValueList
            m_Style = column.m_Style
            m_Header.CopySettings(column.m_Header)
        End Sub

        Friend Sub Changed()
            If m_Band IsNot Nothing AndAlso m_Band.m_Layout IsNot Nothing Then m_Band.m_Layout.Changed()
        End Sub

        Private Sub m_CellAppearance_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles m_CellAppearance.Changed
            Changed()
        End Sub
    End Class

    Public Class ColumnHeader
        Private ReadOnly m_Column As UltraGridColumn
        Private m_strCaption As String
        Private m_intVisiblePosition As Integer = -1

        Friend Sub New(ByVal column As UltraGridColumn)
            m_Column = column
        End Sub

        ''' <summary>The header text; the column's key until set.</summary>
        Public Property Caption() As String
            Get
                Return If(m_strCaption, m_Column.Key)
            End Get
            Set(ByVal value As String)
                m_strCaption = value
                m_Column.Changed()
            End Set
        End Property

        Public Property VisiblePosition() As Integer
            Get
                Return m_intVisiblePosition
            End Get
            Set(ByVal value As Integer)
                m_intVisiblePosition = value
                m_Column.Changed()
            End Set
        End Property

        Public Property Appearance As New Infragistics.Win.Appearance

        Friend Sub CopySettings(ByVal header As ColumnHeader)
            m_strCaption = header.m_strCaption
            m_intVisiblePosition = header.m_intVisiblePosition
        End Sub
    End Class

End Namespace
