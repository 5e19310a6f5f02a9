' Stand-in for Infragistics.Win.UltraWinTabControl (not available here): a tab control whose tabs
' each show one UltraTabPageControl, built on the standard TabControl. Selecting a tab raises
' SelectedTabChanged.
Namespace Infragistics.Win.UltraWinTabControl

    ''' <summary>Holds the page controls (added to its Controls by the designer) and shows each one on the TabPage of its UltraTab.</summary>
    Public Class UltraTabControl
        Inherits Panel
        Implements ISupportInitialize

        Private WithEvents m_tabControl As New TabControl
        Private ReadOnly m_Tabs As UltraTabsCollection

        Public Event SelectedTabChanged(ByVal sender As Object, ByVal e As SelectedTabChangedEventArgs)

        Public Sub New()
            m_Tabs = New UltraTabsCollection(Me)
            m_tabControl.Dock = DockStyle.Fill
            Me.Controls.Add(m_tabControl)
        End Sub

        Public Property SharedControlsPage As UltraTabSharedControlsPage
        Public Property TabOrientation As Infragistics.Win.UltraWinTabs.TabOrientation
        Public Property TextOrientation As Infragistics.Win.UltraWinTabs.TextOrientation

        Public ReadOnly Property Tabs() As UltraTabsCollection
            Get
                Return m_Tabs
            End Get
        End Property

        ''' <summary>The tab whose page is shown, or Nothing when there are no tabs.</summary>
        Public ReadOnly Property SelectedTab() As UltraTab
            Get
                If m_tabControl.SelectedIndex < 0 Then Return Nothing
                Return m_Tabs(m_tabControl.SelectedIndex)
            End Get
        End Property

        Friend Sub AddTabPage(ByVal tab As UltraTab)
            m_tabControl.TabPages.Add(tab.Page)
        End Sub

        Private Sub m_tabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_tabControl.SelectedIndexChanged
            RaiseEvent SelectedTabChanged(Me, New SelectedTabChangedEventArgs(SelectedTab))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraTabsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraTab)

        Private ReadOnly m_Owner As UltraTabControl

        Friend Sub New(ByVal owner As UltraTabControl)
            m_Owner = owner
        End Sub

        Public Sub AddRange(ByVal tabs() As UltraTab)
            For Each tab As UltraTab In tabs
                Me.Add(tab)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As UltraTab)
            MyBase.InsertItem(index, item)
            m_Owner.AddTabPage(item)
        End Sub
    End Class

    ''' <summary>One tab: its caption and the page control shown when it is selected.</summary>
    Public Class UltraTab
        Private ReadOnly m_Page As New TabPage
        Private m_TabPage As UltraTabPageControl

        Public Property Text() As String
            Get
                Return m_Page.Text
            End Get
            Set(ByVal value As String)
                m_Page.Text = value
            End Set
        End Property

        Public Property TabPage() As UltraTabPageControl
            Get
                Return m_TabPage
            End Get
            Set(ByVal value As UltraTabPageControl)
                If m_TabPage IsNot Nothing Then m_Page.Controls.Remove(m_TabPage)
                m_TabPage = value
                If m_TabPage IsNot Nothing Then
                    m_TabPage.Dock = DockStyle.Fill
                    m_Page.Controls.Add(m_TabPage)
                End If
            End Set
        End Property

        Friend ReadOnly Property Page() As TabPage
            Get
                Return m_Page
            End Get
        End Property
    End Class

    Public Class UltraTabPageControl
        Inherits Panel
    End Class

    ''' <summary>The page for controls shown on every tab; the program's forms put none on it.</summary>
    Public Class UltraTabSharedControlsPage
        Inherits Panel
    End Class

    Public Class SelectedTabChangedEventArgs
        Inherits EventArgs

        Private ReadOnly m_Tab As UltraTab

        Public Sub New(ByVal tab As UltraTab)
            m_Tab = tab
        End Sub

        Public ReadOnly Property Tab() As UltraTab
            Get
                Return m_Tab
            End Get
        End Property
    End Class

End Namespace
