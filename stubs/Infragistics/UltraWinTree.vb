' Stand-in for Infragistics.Win.UltraWinTree (not available here): a tree of nodes with an
' active node that raises AfterSelect when a node is selected, built on the standard TreeView.
Namespace Infragistics.Win.UltraWinTree

    Public Class UltraTree
        Inherits TreeView
        Implements ISupportInitialize

        Private m_blnFocusing As Boolean

        Public Shadows Event AfterSelect(ByVal sender As Object, ByVal e As SelectEventArgs)

        Public Property DrawsFocusRect As DefaultableBoolean
        Public Property ImageTransparentColor As Color

        Public Property NodeConnectorColor() As Color
            Get
                Return Me.LineColor
            End Get
            Set(ByVal value As Color)
                Me.LineColor = value
            End Set
        End Property

        ''' <summary>The selected node, or Nothing before one is selected.</summary>
        Public ReadOnly Property ActiveNode() As UltraTreeNode
            Get
                Return TryCast(Me.SelectedNode, UltraTreeNode)
            End Get
        End Property

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            If m_blnFocusing Then Return
            RaiseEvent AfterSelect(Me, New SelectEventArgs(TryCast(e.Node, UltraTreeNode)))
        End Sub

        ''' <summary>
        ''' Mono's TreeView selects the first node when it gets the focus with no node selected; an
        ''' UltraTree has no active node until one is chosen, so that selection is undone without
        ''' raising AfterSelect.
        ''' </summary>
        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            Dim blnNoneSelected As Boolean = (Me.SelectedNode Is Nothing)
            m_blnFocusing = True
            Try
                MyBase.OnGotFocus(e)
                If blnNoneSelected Then Me.SelectedNode = Nothing
            Finally
                m_blnFocusing = False
            End Try
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraTreeNode
        Inherits TreeNode
    End Class

    Public Class SelectEventArgs
        Inherits EventArgs

        Private ReadOnly m_NewSelections() As UltraTreeNode

        Public Sub New(ByVal node As UltraTreeNode)
            m_NewSelections = If(node Is Nothing, New UltraTreeNode() {}, New UltraTreeNode() {node})
        End Sub

        ''' <summary>The nodes selected by this selection.</summary>
        Public ReadOnly Property NewSelections() As UltraTreeNode()
            Get
                Return m_NewSelections
            End Get
        End Property
    End Class

End Namespace
