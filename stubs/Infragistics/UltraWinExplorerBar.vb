' Stand-in for Infragistics.Win.UltraWinExplorerBar (not available here): an explorer bar that
' shows each group as a header button with the buttons of its items under it while it is
' expanded, built on a standard Panel. Clicking an item raises ItemClick with that item.
Namespace Infragistics.Win.UltraWinExplorerBar

    Public Enum GroupStyle
        [Default]
        LargeImages
        SmallImages
        ControlContainer
        ListView
    End Enum

    Public Class UltraExplorerBar
        Inherits Panel
        Implements ISupportInitialize

        Private Const IMAGE_SIZE As Integer = 16

        Private ReadOnly m_Groups As UltraExplorerBarGroupsCollection
        Private ReadOnly m_GroupSettings As New UltraExplorerBarGroupSettings
        Private WithEvents m_Appearance As New Infragistics.Win.Appearance

        Public Event ItemClick(ByVal sender As Object, ByVal e As ItemEventArgs)

        Public Sub New()
            m_Groups = New UltraExplorerBarGroupsCollection(Me)
            Me.AutoScroll = True
        End Sub

        Public ReadOnly Property Groups() As UltraExplorerBarGroupsCollection
            Get
                Return m_Groups
            End Get
        End Property

        Public ReadOnly Property GroupSettings() As UltraExplorerBarGroupSettings
            Get
                Return m_GroupSettings
            End Get
        End Property

        Public Property Appearance() As Infragistics.Win.Appearance
            Get
                Return m_Appearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                m_Appearance = value
                If m_Appearance IsNot Nothing Then m_Appearance.ApplyTo(Me)
            End Set
        End Property

        Private Sub m_Appearance_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles m_Appearance.Changed
            m_Appearance.ApplyTo(Me)
        End Sub

        ''' <summary>Shows the groups and items again, taking up changes made to them since they were added.</summary>
        Public Overrides Sub Refresh()
            ShowGroups()
            MyBase.Refresh()
        End Sub

        ''' <summary>Makes a header button for each group and, under each expanded group, a button for each of its items.</summary>
        Friend Sub ShowGroups()
            Dim lstButtons As New List(Of Button)
            For Each grp As UltraExplorerBarGroup In m_Groups
                lstButtons.Add(MakeGroupButton(grp))
                If grp.Expanded Then
                    For Each item As UltraExplorerBarItem In grp.Items
                        lstButtons.Add(MakeItemButton(item))
                    Next
                End If
            Next

            Me.SuspendLayout()
            Dim lstOld As New List(Of Control)
            For Each ctl As Control In Me.Controls
                lstOld.Add(ctl)
            Next
            Me.Controls.Clear()
            For Each ctl As Control In lstOld
                ctl.Dispose()
            Next
            ' Controls docked to the top are stacked from the last one added, so they are added
            ' in reverse to put the first group at the top.
            For intI As Integer = lstButtons.Count - 1 To 0 Step -1
                lstButtons(intI).Dock = DockStyle.Top
                Me.Controls.Add(lstButtons(intI))
            Next
            Me.ResumeLayout()
        End Sub

        Private Function MakeGroupButton(ByVal grp As UltraExplorerBarGroup) As Button
            Dim btn As New Button
            btn.Text = grp.Text
            btn.Font = New Font(Me.Font, FontStyle.Bold)
            btn.TextAlign = ContentAlignment.MiddleLeft
            btn.Height = btn.Font.Height + 12
            btn.BackColor = SystemColors.ActiveCaption
            btn.ForeColor = SystemColors.ActiveCaptionText
            btn.FlatStyle = FlatStyle.Flat
            AddHandler btn.Click, Sub() grp.Expanded = Not grp.Expanded
            Return btn
        End Function

        Private Function MakeItemButton(ByVal item As UltraExplorerBarItem) As Button
            Dim btn As New Button
            btn.Text = item.Text
            btn.TextAlign = ContentAlignment.MiddleLeft
            btn.FlatStyle = FlatStyle.Flat
            btn.FlatAppearance.BorderSize = 0
            btn.Height = Math.Max(btn.Font.Height, IMAGE_SIZE) + 10
            ' Only the small appearance's image is drawn, scaled to 16 by 16, and AppearancesLarge
            ' and every other appearance setting of the item are ignored, unlike the Infragistics
            ' control, which uses the large images for groups in the large-images style.
            Dim img As Image = TryCast(item.Settings.AppearancesSmall.Appearance.Image, Image)
            If img IsNot Nothing Then
                btn.Image = New Bitmap(img, IMAGE_SIZE, IMAGE_SIZE)
                btn.ImageAlign = ContentAlignment.MiddleLeft
                btn.TextImageRelation = TextImageRelation.ImageBeforeText
            End If
            AddHandler btn.Click, Sub() RaiseEvent ItemClick(Me, New ItemEventArgs(item))
            Return btn
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraExplorerBarGroupSettings
        ''' <summary>
        ''' Style is only stored, because ShowGroups draws every group the same way whatever its
        ''' value: a header button with item buttons under it. The Infragistics explorer bar instead
        ''' lays out each group according to its style.
        ''' </summary>
        Public Property Style As GroupStyle
    End Class

    ''' <summary>The groups of an explorer bar, found by position or by Key.</summary>
    Public Class UltraExplorerBarGroupsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraExplorerBarGroup)

        Private ReadOnly m_Owner As UltraExplorerBar

        Friend Sub New(ByVal owner As UltraExplorerBar)
            m_Owner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As UltraExplorerBarGroup
            Get
                For Each grp As UltraExplorerBarGroup In Me
                    If grp.Key = key Then Return grp
                Next
                Throw New KeyNotFoundException(key)
            End Get
        End Property

        Public Overloads Function Add(ByVal grp As UltraExplorerBarGroup) As UltraExplorerBarGroup
            MyBase.Add(grp)
            Return grp
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As UltraExplorerBarGroup)
            item.Owner = m_Owner
            MyBase.InsertItem(index, item)
            m_Owner.ShowGroups()
        End Sub

        ''' <summary>
        ''' Only inserting and clearing redraw the bar here. Removing or replacing a single group
        ''' leaves its buttons shown until Refresh, whereas the Infragistics control updates its
        ''' display for such changes by itself.
        ''' </summary>
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            m_Owner.ShowGroups()
        End Sub
    End Class

    Public Class UltraExplorerBarGroup
        Private ReadOnly m_Items As UltraExplorerBarItemsCollection
        Private m_blnExpanded As Boolean = True

        Public Sub New()
            m_Items = New UltraExplorerBarItemsCollection(Me)
        End Sub

        Public Property Key As String
        Public Property Text As String

        Friend Property Owner As UltraExplorerBar

        Public ReadOnly Property Items() As UltraExplorerBarItemsCollection
            Get
                Return m_Items
            End Get
        End Property

        ''' <summary>Whether the group's items are shown under its header.</summary>
        Public Property Expanded() As Boolean
            Get
                Return m_blnExpanded
            End Get
            Set(ByVal value As Boolean)
                m_blnExpanded = value
                If Owner IsNot Nothing Then Owner.ShowGroups()
            End Set
        End Property
    End Class

    Public Class UltraExplorerBarItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraExplorerBarItem)

        Private ReadOnly m_Group As UltraExplorerBarGroup

        Friend Sub New(ByVal grp As UltraExplorerBarGroup)
            m_Group = grp
        End Sub

        Public Overloads Function Add(ByVal item As UltraExplorerBarItem) As UltraExplorerBarItem
            MyBase.Add(item)
            Return item
        End Function

        ''' <summary>
        ''' Only insertion redraws here. Removing or clearing items, or changing a group's or item's
        ''' Text, leaves the old buttons in place until Refresh, unlike the Infragistics control.
        ''' </summary>
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As UltraExplorerBarItem)
            MyBase.InsertItem(index, item)
            If m_Group.Owner IsNot Nothing Then m_Group.Owner.ShowGroups()
        End Sub
    End Class

    Public Class UltraExplorerBarItem
        Private ReadOnly m_Settings As New UltraExplorerBarItemSettings

        Public Property Key As String
        Public Property Text As String

        Public ReadOnly Property Settings() As UltraExplorerBarItemSettings
            Get
                Return m_Settings
            End Get
        End Property
    End Class

    Public Class UltraExplorerBarItemSettings
        Private ReadOnly m_AppearancesSmall As New ItemAppearances
        Private ReadOnly m_AppearancesLarge As New ItemAppearances

        Public ReadOnly Property AppearancesSmall() As ItemAppearances
            Get
                Return m_AppearancesSmall
            End Get
        End Property

        Public ReadOnly Property AppearancesLarge() As ItemAppearances
            Get
                Return m_AppearancesLarge
            End Get
        End Property
    End Class

    Public Class ItemAppearances
        Private ReadOnly m_Appearance As New Infragistics.Win.Appearance

        Public ReadOnly Property Appearance() As Infragistics.Win.Appearance
            Get
                Return m_Appearance
            End Get
        End Property
    End Class

    Public Class ItemEventArgs
        Inherits EventArgs

        Private ReadOnly m_Item As UltraExplorerBarItem

        Public Sub New(ByVal item As UltraExplorerBarItem)
            m_Item = item
        End Sub

        Public ReadOnly Property Item() As UltraExplorerBarItem
            Get
                Return m_Item
            End Get
        End Property
    End Class

End Namespace
