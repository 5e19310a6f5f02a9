' Stand-in for Infragistics.Win.UltraWinGrid (not available here): the row edit template, a panel
' of the form that the grid opens, in a small window of its own, for the row being edited or added
' (on a left double-click of the row), and the cell proxies on it. Each proxy shows and edits the
' cell of its ColumnKey in the template's row (a check box for a Boolean column, a list for a
' column with a value list, else a text box). Close(True) keeps the edit, Close(False) drops it.
Imports System.Globalization

Namespace Infragistics.Win.UltraWinGrid

    Public Class RowEditTemplateDialogSettings
        ''' <summary>The button that Enter presses while the template is open.</summary>
        Public Property AcceptButton As IButtonControl
        ''' <summary>The button that Escape presses while the template is open.</summary>
        Public Property CancelButton As IButtonControl
    End Class

    Public Class UltraGridRowEditTemplate
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly m_lstColumnData As New List(Of ColumnDescriptorData)
        Private ReadOnly m_DialogSettings As New RowEditTemplateDialogSettings
        Private WithEvents m_Appearance As Infragistics.Win.Appearance
        Private m_Grid As UltraGrid
        Private m_Row As UltraGridRow
        Private m_frmPopup As TemplatePopup

        ''' <summary>The designer's record of a column the template was made for.</summary>
        Public Class ColumnDescriptorData
            Private ReadOnly m_strColumnKey As String
            Private ReadOnly m_DataType As Type
            Private ReadOnly m_strBandKey As String
            Private ReadOnly m_intBandHierarchyLevel As Integer

            Public Sub New(ByVal columnKey As String, ByVal dataType As Type, ByVal bandKey As String, ByVal bandHierarchyLevel As Integer)
                m_strColumnKey = columnKey
                m_DataType = dataType
                m_strBandKey = bandKey
                m_intBandHierarchyLevel = bandHierarchyLevel
            End Sub

            Public ReadOnly Property ColumnKey() As String
                Get
                    Return m_strColumnKey
                End Get
            End Property

            Public ReadOnly Property DataType() As Type
                Get
                    Return m_DataType
                End Get
            End Property

            Public ReadOnly Property BandKey() As String
                Get
                    Return m_strBandKey
                End Get
            End Property

            Public ReadOnly Property BandHierarchyLevel() As Integer
                Get
                    Return m_intBandHierarchyLevel
                End Get
            End Property
        End Class

        ''' <summary>The window the template is shown in; closing it by its box drops the edit.</summary>
        Private Class TemplatePopup
            Inherits Form

            Private ReadOnly m_Template As UltraGridRowEditTemplate

            Public Sub New(ByVal template As UltraGridRowEditTemplate)
                m_Template = template
                FormBorderStyle = FormBorderStyle.FixedToolWindow
                ShowInTaskbar = False
                StartPosition = FormStartPosition.Manual
                MaximizeBox = False
                MinimizeBox = False
            End Sub

            Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
                MyBase.OnFormClosing(e)
                If m_Template.m_Row Is Nothing Then Return
                If e.CloseReason = CloseReason.UserClosing Then
                    e.Cancel = True
                    m_Template.Close(False)
                Else
                    m_Template.CloseCore(False, False)
                End If
            End Sub
        End Class

        Public ReadOnly Property ColumnData() As List(Of ColumnDescriptorData)
            Get
                Return m_lstColumnData
            End Get
        End Property

        Public ReadOnly Property DialogSettings() As RowEditTemplateDialogSettings
            Get
                Return m_DialogSettings
            End Get
        End Property

        Public Property BandKey As String
        Public Property BandHierarchyLevel As Integer

        Public Property Appearance() As Infragistics.Win.Appearance
            Get
                If m_Appearance Is Nothing Then m_Appearance = New Infragistics.Win.Appearance
                Return m_Appearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                m_Appearance = value
                If value IsNot Nothing Then value.ApplyTo(Me)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' The template lays out, and raises Layout, only while it is open for a row: the forms
        ''' read the row's values from the proxies in their Layout handlers.
        ''' </summary>
        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            If m_Row IsNot Nothing Then MyBase.OnLayout(levent)
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Closes the template: True keeps what was edited in the row, False puts the row back as it was.</summary>
        Public Sub Close(ByVal saveChanges As Boolean)
            CloseCore(saveChanges, True)
        End Sub

        Private Sub CloseCore(ByVal blnSaveChanges As Boolean, ByVal blnHide As Boolean)
            If m_Row Is Nothing Then Return
            Dim row As UltraGridRow = m_Row
            Dim grid As UltraGrid = m_Grid
            Dim lstProxies As List(Of UltraGridCellProxy) = Proxies()
            If blnSaveChanges Then
                For Each proxy As UltraGridCellProxy In lstProxies
                    proxy.Commit()
                Next
            End If
            For Each proxy As UltraGridCellProxy In lstProxies
                proxy.Detach()
            Next
            m_Row = Nothing
            m_Grid = Nothing
            If blnHide AndAlso m_frmPopup IsNot Nothing AndAlso Not m_frmPopup.IsDisposed Then
                m_frmPopup.Hide()
                If m_frmPopup.Owner IsNot Nothing Then m_frmPopup.Owner.Activate()
            End If
            grid.OnTemplateClosed(row, blnSaveChanges)
        End Sub

        ''' <summary>Shows the template, with its proxies on the cells of the row, beside the grid.</summary>
        Friend Sub OpenFor(ByVal grid As UltraGrid, ByVal row As UltraGridRow)
            m_Grid = grid
            m_Row = row
            For Each proxy As UltraGridCellProxy In Proxies()
                proxy.Attach(grid, row)
            Next
            Dim frmOwner As Form = grid.FindForm()
            If m_frmPopup Is Nothing OrElse m_frmPopup.IsDisposed Then
                m_frmPopup = New TemplatePopup(Me)
                If frmOwner IsNot Nothing Then AddHandler frmOwner.FormClosed, AddressOf Owner_FormClosed
            End If
            If Parent IsNot m_frmPopup Then
                If Parent IsNot Nothing Then Parent.Controls.Remove(Me)
                Location = Point.Empty
                m_frmPopup.ClientSize = Size
                m_frmPopup.Controls.Add(Me)
            End If
            Visible = True
            m_frmPopup.Text = If(frmOwner Is Nothing, "", frmOwner.Text)
            m_frmPopup.AcceptButton = m_DialogSettings.AcceptButton
            m_frmPopup.CancelButton = m_DialogSettings.CancelButton
            Dim rectGrid As Rectangle = grid.RectangleToScreen(grid.ClientRectangle)
            m_frmPopup.Location = New Point(rectGrid.Left + Math.Max(0, (rectGrid.Width - m_frmPopup.Width) \ 2),
                                            rectGrid.Top + Math.Max(0, (rectGrid.Height - m_frmPopup.Height) \ 2))
            m_frmPopup.Show(frmOwner)
            m_frmPopup.Activate()
            SelectNextControl(Nothing, True, True, True, True)
            ' The forms read the row's values from the proxies in their Layout handlers.
            PerformLayout()
        End Sub

        ''' <summary>A cell changed while the template is open: its proxy shows the new value.</summary>
        Friend Sub OnCellValueChanged(ByVal cell As UltraGridCell)
            For Each proxy As UltraGridCellProxy In Proxies()
                If proxy.Cell Is cell Then proxy.LoadFromCell()
            Next
        End Sub

        Private Function Proxies() As List(Of UltraGridCellProxy)
            Dim lstProxies As New List(Of UltraGridCellProxy)
            CollectProxies(Me, lstProxies)
            Return lstProxies
        End Function

        Private Shared Sub CollectProxies(ByVal ctlParent As Control, ByVal lstProxies As List(Of UltraGridCellProxy))
            For Each ctl As Control In ctlParent.Controls
                If TypeOf ctl Is UltraGridCellProxy Then
                    lstProxies.Add(DirectCast(ctl, UltraGridCellProxy))
                Else
                    CollectProxies(ctl, lstProxies)
                End If
            Next
        End Sub

        Private Sub m_Appearance_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles m_Appearance.Changed
            m_Appearance.ApplyTo(Me)
        End Sub

        Private Sub Owner_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
            RemoveHandler DirectCast(sender, Form).FormClosed, AddressOf Owner_FormClosed
            If m_frmPopup IsNot Nothing AndAlso Not m_frmPopup.IsDisposed Then m_frmPopup.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Shows and edits, on a row edit template, the cell of ColumnKey in the template's row. Text is
    ''' the cell's value as text ("" while no row is open, "True"/"False" for a Boolean, the value
    ''' and not the shown text for a value list). A change goes to the cell when the proxy is left
    ''' (at once for a check box or a list); a cell set by code is shown at once.
    ''' </summary>
    Public Class UltraGridCellProxy
        Inherits Control

        Private m_strColumnKey As String = ""
        Private m_Grid As UltraGrid
        Private m_Cell As UltraGridCell
        Private m_Editor As Control
        Private m_blnLoading As Boolean
        Private m_blnDirty As Boolean

        Public Sub New()
            ' The editor inside takes the focus, not the proxy itself.
            SetStyle(ControlStyles.Selectable, False)
        End Sub

        Public Property ColumnKey() As String
            Get
                Return m_strColumnKey
            End Get
            Set(ByVal value As String)
                m_strColumnKey = If(value, "")
            End Set
        End Property

        Public Overrides Property Text() As String
            Get
                If m_Cell Is Nothing Then Return ""
                Return EditorText()
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
                If m_Cell IsNot Nothing AndAlso TypeOf m_Editor Is TextBox Then m_Editor.Text = value
            End Set
        End Property

        Friend ReadOnly Property Cell() As UltraGridCell
            Get
                Return m_Cell
            End Get
        End Property

        Friend Sub Attach(ByVal grid As UltraGrid, ByVal row As UltraGridRow)
            Detach()
            If m_Editor IsNot Nothing Then
                Controls.Remove(m_Editor)
                m_Editor.Dispose()
                m_Editor = Nothing
            End If
            Dim column As UltraGridColumn = row.Band.Columns.Find(m_strColumnKey)
            If column Is Nothing Then Return
            m_Grid = grid
            m_Cell = row.Cells(column)
            m_Editor = CreateEditor(column)
            m_Editor.Dock = DockStyle.Fill
            m_Editor.Enabled = column.CellActivation <> Activation.Disabled
            AddHandler m_Editor.Leave, AddressOf Editor_Leave
            Controls.Add(m_Editor)
            LoadFromCell()
        End Sub

        ''' <summary>Lets go of the cell; the editor stays (it may be handling the key that closed the template) until the next Attach.</summary>
        Friend Sub Detach()
            m_Cell = Nothing
            m_Grid = Nothing
            m_blnDirty = False
        End Sub

        Private Function CreateEditor(ByVal column As UltraGridColumn) As Control
            If column.ValueList IsNot Nothing Then
                Dim cbo As New ComboBox
                cbo.DropDownStyle = ComboBoxStyle.DropDownList
                AddHandler cbo.SelectedIndexChanged, AddressOf Editor_ChangedAndCommit
                Return cbo
            End If
            If column.DataType Is GetType(Boolean) Then
                Dim chk As New CheckBox
                AddHandler chk.CheckedChanged, AddressOf Editor_ChangedAndCommit
                Return chk
            End If
            Dim txt As New TextBox
            txt.Multiline = Height >= Font.Height * 3
            txt.ReadOnly = column.CellActivation = Activation.NoEdit OrElse column.CellActivation = Activation.ActivateOnly _
                OrElse column.DataType Is GetType(Byte())
            AddHandler txt.TextChanged, AddressOf Editor_Changed
            Return txt
        End Function

        ''' <summary>Shows the cell's value (and, for a value list, its current items).</summary>
        Friend Sub LoadFromCell()
            If m_Cell Is Nothing Then Return
            m_blnLoading = True
            Try
                Dim objValue As Object = m_Cell.Value
                If TypeOf m_Editor Is ComboBox Then
                    Dim cbo As ComboBox = DirectCast(m_Editor, ComboBox)
                    cbo.Items.Clear()
                    Dim intSelected As Integer = -1
                    For Each entry As ValueListEntry In ValueListEntry.ListOf(m_Cell.Column.ValueList)
                        If Object.Equals(entry.DataValue, objValue) Then intSelected = cbo.Items.Count
                        cbo.Items.Add(entry)
                    Next
                    cbo.SelectedIndex = intSelected
                ElseIf TypeOf m_Editor Is CheckBox Then
                    DirectCast(m_Editor, CheckBox).Checked = TypeOf objValue Is Boolean AndAlso CBool(objValue)
                Else
                    m_Editor.Text = ValueText(objValue)
                End If
                m_blnDirty = False
            Finally
                m_blnLoading = False
            End Try
        End Sub

        Private Shared Function ValueText(ByVal objValue As Object) As String
            If objValue Is Nothing OrElse objValue Is DBNull.Value OrElse TypeOf objValue Is Byte() Then Return ""
            Return Convert.ToString(objValue, CultureInfo.CurrentCulture)
        End Function

        Private Function EditorText() As String
            If TypeOf m_Editor Is ComboBox Then
                Dim entry As ValueListEntry = TryCast(DirectCast(m_Editor, ComboBox).SelectedItem, ValueListEntry)
                If entry IsNot Nothing Then Return ValueText(entry.DataValue)
                Return If(m_blnDirty, "", ValueText(m_Cell.Value))
            End If
            If TypeOf m_Editor Is CheckBox Then Return DirectCast(m_Editor, CheckBox).Checked.ToString()
            Return m_Editor.Text
        End Function

        ''' <summary>Writes a changed editor value to the cell (a text that does not convert is kept back).</summary>
        Friend Sub Commit()
            If m_Cell Is Nothing OrElse Not m_blnDirty Then Return
            Dim objValue As Object = Nothing
            If Not TryEditorValue(objValue) Then Return
            m_blnDirty = False
            m_Grid.SetCellValueByUser(m_Cell, objValue)
        End Sub

        Private Function TryEditorValue(ByRef objValue As Object) As Boolean
            If TypeOf m_Editor Is CheckBox Then
                objValue = DirectCast(m_Editor, CheckBox).Checked
                Return True
            End If
            If TypeOf m_Editor Is ComboBox Then
                Dim entry As ValueListEntry = TryCast(DirectCast(m_Editor, ComboBox).SelectedItem, ValueListEntry)
                objValue = If(entry Is Nothing, DBNull.Value, entry.DataValue)
                Return True
            End If
            Dim strText As String = m_Editor.Text
            Dim typeData As Type = m_Cell.Column.DataType
            If typeData Is GetType(String) Then
                objValue = strText
                Return True
            End If
            If strText = "" Then
                objValue = DBNull.Value
                Return True
            End If
            Try
                If typeData Is GetType(Guid) Then
                    objValue = New Guid(strText)
                Else
                    objValue = Convert.ChangeType(strText, typeData, CultureInfo.CurrentCulture)
                End If
                Return True
            Catch ex As FormatException
                Return False
            Catch ex As InvalidCastException
                Return False
            Catch ex As OverflowException
                Return False
            End Try
        End Function

        Private Sub Editor_Changed(ByVal sender As Object, ByVal e As EventArgs)
            If Not m_blnLoading Then m_blnDirty = True
        End Sub

        Private Sub Editor_ChangedAndCommit(ByVal sender As Object, ByVal e As EventArgs)
            If m_blnLoading Then Return
            m_blnDirty = True
            Commit()
        End Sub

        Private Sub Editor_Leave(ByVal sender As Object, ByVal e As EventArgs)
            Commit()
        End Sub
    End Class

End Namespace
