' Stand-in for Infragistics.Win.UltraWinGrid (not available here): the rows and cells of a grid.
' Each row stands for one DataRow of its band's table and holds, per child band, the child rows
' that the relation gives it; a cell reads and writes the DataRow's column, so a value set on a
' cell (hidden or not) is the value of the bound row.
Imports System.Globalization

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>
    ''' Keeps the rows of each band in plain lists that the grid fills through the Friend members
    ''' (LoadChildRows, AddInternal, RemoveInternal). Sort reorders a collection stably, putting
    ''' empty values before the rest and comparing by the shown text when a column has a value list
    ''' or the two values differ in type. A cell is made the first time its column is asked for and
    ''' cached, so each column of a row keeps one cell and one appearance. An add row from
    ''' CreateAddRow is a new DataRow that is not yet in the table: its Index stays -1 until
    ''' AttachAdded joins it to its parent's collection. IsLive turns false once the row or any
    ''' ancestor is deleted, or once the layout's generation no longer matches the one read when the
    ''' row was built.
    ''' </summary>
    Public Class RowsCollection
        Implements IEnumerable

        Private ReadOnly m_Band As UltraGridBand
        Private ReadOnly m_ParentRow As UltraGridRow
        Private m_lstRows As New List(Of UltraGridRow)

        Friend Sub New(ByVal band As UltraGridBand, ByVal rowParent As UltraGridRow)
            m_Band = band
            m_ParentRow = rowParent
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return m_lstRows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridRow
            Get
                Return m_lstRows(index)
            End Get
        End Property

        ''' <summary>Expands the rows so that their child rows show (and theirs too when recursive).</summary>
        Public Sub ExpandAll(ByVal recursive As Boolean)
            SetExpanded(recursive)
            If m_Band IsNot Nothing AndAlso m_Band.m_Layout IsNot Nothing Then m_Band.m_Layout.Changed()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_lstRows.GetEnumerator()
        End Function

        Friend Sub SetExpanded(ByVal blnRecursive As Boolean)
            For Each row As UltraGridRow In m_lstRows
                row.SetExpanded(True)
                If blnRecursive Then
                    For Each childBand As UltraGridChildBand In row.ChildBands
                        childBand.Rows.SetExpanded(True)
                    Next
                End If
            Next
        End Sub

        Friend ReadOnly Property Band() As UltraGridBand
            Get
                Return m_Band
            End Get
        End Property

        Friend Function ToList() As List(Of UltraGridRow)
            Return New List(Of UltraGridRow)(m_lstRows)
        End Function

        Friend Function IndexOf(ByVal row As UltraGridRow) As Integer
            Return m_lstRows.IndexOf(row)
        End Function

        Friend Sub AddInternal(ByVal row As UltraGridRow)
            m_lstRows.Add(row)
        End Sub

        Friend Sub RemoveInternal(ByVal row As UltraGridRow)
            m_lstRows.Remove(row)
        End Sub

        ''' <summary>Orders the rows by the column (its text for a value list column), keeping equal rows in order.</summary>
        Friend Sub Sort(ByVal column As UltraGridColumn, ByVal blnDescending As Boolean)
            Dim lstOrder As New List(Of UltraGridRow)(m_lstRows)
            lstOrder.Sort(Function(a, b)
                              Dim intCompare As Integer = CompareCells(a.Cells(column), b.Cells(column))
                              If blnDescending Then intCompare = -intCompare
                              If intCompare = 0 Then intCompare = m_lstRows.IndexOf(a).CompareTo(m_lstRows.IndexOf(b))
                              Return intCompare
                          End Function)
            m_lstRows = lstOrder
        End Sub

        Private Shared Function CompareCells(ByVal cellA As UltraGridCell, ByVal cellB As UltraGridCell) As Integer
            Dim objA As Object = cellA.Value
            Dim objB As Object = cellB.Value
            Dim blnNullA As Boolean = objA Is Nothing OrElse objA Is DBNull.Value
            Dim blnNullB As Boolean = objB Is Nothing OrElse objB Is DBNull.Value
            If blnNullA OrElse blnNullB Then Return blnNullB.CompareTo(blnNullA)
            If cellA.Column.ValueList Is Nothing AndAlso objA.GetType() Is objB.GetType() AndAlso TypeOf objA Is IComparable Then
                Return DirectCast(objA, IComparable).CompareTo(objB)
            End If
            Return String.Compare(cellA.Text, cellB.Text, StringComparison.CurrentCulture)
        End Function
    End Class

    Public Class UltraGridRow
        Private ReadOnly m_Band As UltraGridBand
        Private ReadOnly m_DataRow As DataRow
        Private ReadOnly m_ParentRow As UltraGridRow
        Private ReadOnly m_ChildBands As New ChildBandsCollection
        Private ReadOnly m_Cells As CellsCollection
        Private ReadOnly m_intGeneration As Integer
        Private WithEvents m_Appearance As Infragistics.Win.Appearance
        Private m_ParentCollection As RowsCollection
        Private m_blnExpanded As Boolean
        Private m_blnIsAddRow As Boolean
        Private m_blnRemoved As Boolean

        Friend Sub New(ByVal band As UltraGridBand, ByVal dr As DataRow, ByVal rowParent As UltraGridRow, ByVal blnIsAddRow As Boolean)
            m_Band = band
            m_DataRow = dr
            m_ParentRow = rowParent
            m_blnIsAddRow = blnIsAddRow
            m_intGeneration = band.m_Layout.m_intGeneration
            m_Cells = New CellsCollection(Me)
            For Each bandChild As UltraGridBand In band.ChildBands
                m_ChildBands.Add(New UltraGridChildBand(bandChild, New RowsCollection(bandChild, Me)))
            Next
            If rowParent Is Nothing Then
                m_ParentCollection = band.m_Layout.Rows
            Else
                m_ParentCollection = rowParent.ChildBands.RowsOf(band)
            End If
        End Sub

        Public ReadOnly Property Band() As UltraGridBand
            Get
                Return m_Band
            End Get
        End Property

        ''' <summary>The position among the rows of the same parent (-1 for a row being added).</summary>
        Public ReadOnly Property Index() As Integer
            Get
                If m_blnIsAddRow OrElse m_ParentCollection Is Nothing Then Return -1
                Return m_ParentCollection.IndexOf(Me)
            End Get
        End Property

        Public ReadOnly Property Cells() As CellsCollection
            Get
                Return m_Cells
            End Get
        End Property

        Public ReadOnly Property ParentRow() As UltraGridRow
            Get
                Return m_ParentRow
            End Get
        End Property

        ''' <summary>One entry per child band, with this row's rows of that band.</summary>
        Public ReadOnly Property ChildBands() As ChildBandsCollection
            Get
                Return m_ChildBands
            End Get
        End Property

        Public Property Expanded() As Boolean
            Get
                Return m_blnExpanded
            End Get
            Set(ByVal value As Boolean)
                m_blnExpanded = value
                m_Band.m_Layout.Changed()
            End Set
        End Property

        Public ReadOnly Property Appearance() As Infragistics.Win.Appearance
            Get
                If m_Appearance Is Nothing Then m_Appearance = New Infragistics.Win.Appearance
                Return m_Appearance
            End Get
        End Property

        Friend ReadOnly Property DataRow() As DataRow
            Get
                Return m_DataRow
            End Get
        End Property

        Friend ReadOnly Property IsAddRow() As Boolean
            Get
                Return m_blnIsAddRow
            End Get
        End Property

        Friend ReadOnly Property HasAppearance() As Boolean
            Get
                Return m_Appearance IsNot Nothing
            End Get
        End Property

        Friend ReadOnly Property HasChildRows() As Boolean
            Get
                For Each childBand As UltraGridChildBand In m_ChildBands
                    If childBand.Rows.Count > 0 Then Return True
                Next
                Return False
            End Get
        End Property

        ''' <summary>False once the row was deleted or the grid was bound to other data.</summary>
        Friend ReadOnly Property IsLive() As Boolean
            Get
                If m_blnRemoved OrElse m_intGeneration <> m_Band.m_Layout.m_intGeneration Then Return False
                If m_ParentRow IsNot Nothing Then Return m_ParentRow.IsLive
                Return True
            End Get
        End Property

        ''' <summary>Drops the edits made since the row's template opened; a row being added is dropped by its template.</summary>
        Public Sub CancelUpdate()
            If Not m_blnIsAddRow Then m_DataRow.CancelEdit()
        End Sub

        Friend Sub SetExpanded(ByVal blnExpanded As Boolean)
            m_blnExpanded = blnExpanded
        End Sub

        Friend Function GetValue(ByVal column As UltraGridColumn) As Object
            Return m_DataRow(column.DataColumn)
        End Function

        Friend Sub SetValue(ByVal column As UltraGridColumn, ByVal objValue As Object)
            m_DataRow(column.DataColumn) = If(objValue, DBNull.Value)
            m_Band.m_Layout.Grid.OnCellValueChanged(m_Cells(column))
        End Sub

        ''' <summary>Makes the child rows from the DataRow's relations, all the way down.</summary>
        Friend Sub LoadChildRows()
            For Each childBand As UltraGridChildBand In m_ChildBands
                For Each drChild As DataRow In m_DataRow.GetChildRows(childBand.Band.Relation)
                    Dim rowChild As New UltraGridRow(childBand.Band, drChild, Me, False)
                    childBand.Rows.AddInternal(rowChild)
                    rowChild.LoadChildRows()
                Next
            Next
        End Sub

        ''' <summary>Deletes the DataRow (its relation deletes the child rows) and takes the row out.</summary>
        Friend Sub DeleteData()
            m_DataRow.Delete()
            If m_ParentCollection IsNot Nothing Then m_ParentCollection.RemoveInternal(Me)
            m_blnRemoved = True
        End Sub

        ''' <summary>A new row of the band, not yet in its table; under a parent its relation keys are filled.</summary>
        Friend Shared Function CreateAddRow(ByVal band As UltraGridBand, ByVal rowParent As UltraGridRow) As UltraGridRow
            Dim dr As DataRow = band.Table.NewRow()
            If rowParent IsNot Nothing AndAlso band.Relation IsNot Nothing Then
                For intIndex As Integer = 0 To band.Relation.ChildColumns.Length - 1
                    dr(band.Relation.ChildColumns(intIndex)) = rowParent.DataRow(band.Relation.ParentColumns(intIndex))
                Next
            End If
            Return New UltraGridRow(band, dr, rowParent, True)
        End Function

        ''' <summary>The add row's DataRow went into the table: the row joins its collection.</summary>
        Friend Sub AttachAdded()
            m_blnIsAddRow = False
            m_ParentCollection.AddInternal(Me)
        End Sub

        Private Sub m_Appearance_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles m_Appearance.Changed
            m_Band.m_Layout.Changed()
        End Sub
    End Class

    Public Class ChildBandsCollection
        Implements IEnumerable

        Private ReadOnly m_lstChildBands As New List(Of UltraGridChildBand)

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridChildBand
            Get
                Return m_lstChildBands(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return m_lstChildBands.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_lstChildBands.GetEnumerator()
        End Function

        Friend Sub Add(ByVal childBand As UltraGridChildBand)
            m_lstChildBands.Add(childBand)
        End Sub

        Friend Function RowsOf(ByVal band As UltraGridBand) As RowsCollection
            For Each childBand As UltraGridChildBand In m_lstChildBands
                If childBand.Band Is band Then Return childBand.Rows
            Next
            Return Nothing
        End Function
    End Class

    Public Class UltraGridChildBand
        Private ReadOnly m_Band As UltraGridBand
        Private ReadOnly m_Rows As RowsCollection

        Friend Sub New(ByVal band As UltraGridBand, ByVal rows As RowsCollection)
            m_Band = band
            m_Rows = rows
        End Sub

        Public ReadOnly Property Band() As UltraGridBand
            Get
                Return m_Band
            End Get
        End Property

        Public ReadOnly Property Rows() As RowsCollection
            Get
                Return m_Rows
            End Get
        End Property
    End Class

    Public Class CellsCollection
        Private ReadOnly m_Row As UltraGridRow
        Private ReadOnly m_dictCells As New Dictionary(Of UltraGridColumn, UltraGridCell)

        Friend Sub New(ByVal row As UltraGridRow)
            m_Row = row
        End Sub

        ''' <summary>The cell of the column with this key; a key the band does not have throws.</summary>
        Default Public ReadOnly Property Item(ByVal key As String) As UltraGridCell
            Get
                Return Item(m_Row.Band.Columns(key))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridCell
            Get
                Return Item(m_Row.Band.Columns(index))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal column As UltraGridColumn) As UltraGridCell
            Get
                Dim cell As UltraGridCell = Nothing
                If Not m_dictCells.TryGetValue(column, cell) Then
                    cell = New UltraGridCell(m_Row, column)
                    m_dictCells(column) = cell
                End If
                Return cell
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return m_Row.Band.Columns.Count
            End Get
        End Property
    End Class

    Public Class UltraGridCell
        Private ReadOnly m_Row As UltraGridRow
        Private ReadOnly m_Column As UltraGridColumn
        Private WithEvents m_Appearance As Infragistics.Win.Appearance

        Friend Sub New(ByVal row As UltraGridRow, ByVal column As UltraGridColumn)
            m_Row = row
            m_Column = column
        End Sub

        Public ReadOnly Property Row() As UltraGridRow
            Get
                Return m_Row
            End Get
        End Property

        Public ReadOnly Property Column() As UltraGridColumn
            Get
                Return m_Column
            End Get
        End Property

        ''' <summary>The value of the bound DataRow's column (DBNull when empty); setting it writes the row.</summary>
        Public Property Value() As Object
            Get
                Return m_Row.GetValue(m_Column)
            End Get
            Set(ByVal value As Object)
                m_Row.SetValue(m_Column, value)
            End Set
        End Property

        ''' <summary>The text shown: the value list's text for the value, else the value in the column's Format.</summary>
        Public ReadOnly Property Text() As String
            Get
                Dim objValue As Object = Value
                If objValue Is Nothing OrElse objValue Is DBNull.Value Then Return ""
                Dim valueList As Infragistics.Win.IValueList = m_Column.ValueList
                If valueList IsNot Nothing Then
                    For intIndex As Integer = 0 To valueList.ItemCount - 1
                        If Object.Equals(valueList.GetValue(intIndex), objValue) Then Return valueList.GetText(intIndex)
                    Next
                End If
                If TypeOf objValue Is Byte() Then Return ""
                If Not String.IsNullOrEmpty(m_Column.Format) AndAlso TypeOf objValue Is IFormattable Then
                    Return DirectCast(objValue, IFormattable).ToString(m_Column.Format, CultureInfo.CurrentCulture)
                End If
                Return Convert.ToString(objValue, CultureInfo.CurrentCulture)
            End Get
        End Property

        Public ReadOnly Property Appearance() As Infragistics.Win.Appearance
            Get
                If m_Appearance Is Nothing Then m_Appearance = New Infragistics.Win.Appearance
                Return m_Appearance
            End Get
        End Property

        Friend ReadOnly Property HasAppearance() As Boolean
            Get
                Return m_Appearance IsNot Nothing
            End Get
        End Property

        Private Sub m_Appearance_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles m_Appearance.Changed
            m_Row.Band.m_Layout.Changed()
        End Sub
    End Class

End Namespace
