' Stand-in for Infragistics.Win.UltraWinGrid.UltraCombo (not available here): a drop-down list,
' built on a ComboBox, of the rows of its DataSource. It binds like the grid (DisplayLayout, bands,
' InitializeLayout), shows the DisplayMember of each row, gives the ValueMember of the chosen row
' as Value and raises ValueChanged. As a grid column's ValueList it turns stored values into text.
Namespace Infragistics.Win.UltraWinGrid

    Public Class UltraCombo
        Inherits UltraGridBase
        Implements Infragistics.Win.IValueList

        Private WithEvents m_cbo As New ComboBox
        Private m_strValueMember As String = ""
        Private m_strDisplayMember As String = ""
        Private m_blnFilling As Boolean
        Private m_objLastValue As Object

        Public Event ValueChanged As EventHandler

        ''' <summary>One line of the list: a band 0 row and its text.</summary>
        Private Class ComboItem
            Public ReadOnly Row As UltraGridRow
            Public ReadOnly Text As String

            Public Sub New(ByVal row As UltraGridRow, ByVal strText As String)
                Me.Row = row
                Me.Text = strText
            End Sub

            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

        Public Sub New()
            m_cbo.DropDownStyle = ComboBoxStyle.DropDownList
            m_cbo.Dock = DockStyle.Fill
            Controls.Add(m_cbo)
        End Sub

        ''' <summary>The column whose value of the chosen row is Value.</summary>
        Public Property ValueMember() As String
            Get
                Return m_strValueMember
            End Get
            Set(ByVal value As String)
                m_strValueMember = If(value, "")
                FillList()
            End Set
        End Property

        ''' <summary>The column whose text is listed and shown.</summary>
        Public Property DisplayMember() As String
            Get
                Return m_strDisplayMember
            End Get
            Set(ByVal value As String)
                m_strDisplayMember = If(value, "")
                FillList()
            End Set
        End Property

        ''' <summary>The ValueMember of the chosen row, Nothing when none is chosen; setting it chooses the row.</summary>
        Public Property Value() As Object
            Get
                Dim item As ComboItem = TryCast(m_cbo.SelectedItem, ComboItem)
                If item Is Nothing Then Return Nothing
                Dim column As UltraGridColumn = ValueColumn()
                If column Is Nothing Then Return Nothing
                Return item.Row.Cells(column).Value
            End Get
            Set(ByVal value As Object)
                m_cbo.SelectedIndex = IndexOfValue(value)
            End Set
        End Property

        ''' <summary>The text of the chosen row; setting it chooses the row with that text.</summary>
        Public Overrides Property Text() As String
            Get
                Return m_cbo.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
                For intIndex As Integer = 0 To m_cbo.Items.Count - 1
                    If String.Equals(m_cbo.Items(intIndex).ToString(), value) Then
                        m_cbo.SelectedIndex = intIndex
                        Exit For
                    End If
                Next
            End Set
        End Property

        Friend Overrides Sub OnBound()
            FillList()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            m_cbo.Font = Font
        End Sub

        Private Function ValueColumn() As UltraGridColumn
            Return MemberColumn(m_strValueMember, m_strDisplayMember)
        End Function

        Private Function DisplayColumn() As UltraGridColumn
            Return MemberColumn(m_strDisplayMember, m_strValueMember)
        End Function

        ''' <summary>The column of the member, else of the other member, else the first column.</summary>
        Private Function MemberColumn(ByVal strMember As String, ByVal strOther As String) As UltraGridColumn
            If DisplayLayout.Bands.Count = 0 Then Return Nothing
            Dim columns As ColumnsCollection = DisplayLayout.Bands(0).Columns
            Dim column As UltraGridColumn = columns.Find(strMember)
            If column Is Nothing Then column = columns.Find(strOther)
            If column Is Nothing AndAlso columns.Count > 0 Then column = columns(0)
            Return column
        End Function

        Private Function IndexOfValue(ByVal objValue As Object) As Integer
            Dim column As UltraGridColumn = ValueColumn()
            If objValue Is Nothing OrElse column Is Nothing Then Return -1
            For intIndex As Integer = 0 To m_cbo.Items.Count - 1
                If Object.Equals(DirectCast(m_cbo.Items(intIndex), ComboItem).Row.Cells(column).Value, objValue) Then Return intIndex
            Next
            Return -1
        End Function

        ''' <summary>Lists the rows of band 0 by their display text, keeping the chosen value if it is still there.</summary>
        Private Sub FillList()
            Dim objValue As Object = Value
            m_blnFilling = True
            Try
                m_cbo.Items.Clear()
                Dim column As UltraGridColumn = DisplayColumn()
                If column IsNot Nothing Then
                    For Each row As UltraGridRow In Rows
                        m_cbo.Items.Add(New ComboItem(row, row.Cells(column).Text))
                    Next
                End If
                m_cbo.SelectedIndex = IndexOfValue(objValue)
            Finally
                m_blnFilling = False
            End Try
            CheckValueChanged()
        End Sub

        Private Sub CheckValueChanged()
            Dim objValue As Object = Value
            If Object.Equals(objValue, m_objLastValue) Then Return
            m_objLastValue = objValue
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub m_cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_cbo.SelectedIndexChanged
            If Not m_blnFilling Then CheckValueChanged()
        End Sub

        Private ReadOnly Property ItemCount() As Integer Implements Infragistics.Win.IValueList.ItemCount
            Get
                Return m_cbo.Items.Count
            End Get
        End Property

        Private Function GetValue(ByVal index As Integer) As Object Implements Infragistics.Win.IValueList.GetValue
            Dim column As UltraGridColumn = ValueColumn()
            Return DirectCast(m_cbo.Items(index), ComboItem).Row.Cells(column).Value
        End Function

        Private Function GetText(ByVal index As Integer) As String Implements Infragistics.Win.IValueList.GetText
            Return DirectCast(m_cbo.Items(index), ComboItem).Text
        End Function
    End Class

End Namespace
