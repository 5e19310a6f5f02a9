' Stand-in for Infragistics.Win.UltraWinStatusBar (not available here): a status bar docked at
' the bottom of its form that shows its Text, built on the standard StatusStrip.
Namespace Infragistics.Win.UltraWinStatusBar

    Public Class UltraStatusBar
        Inherits StatusStrip
        Implements ISupportInitialize

        Private ReadOnly m_lblText As New ToolStripStatusLabel
        Private WithEvents m_Appearance As New Infragistics.Win.Appearance

        Public Sub New()
            m_lblText.Spring = True
            m_lblText.TextAlign = ContentAlignment.MiddleLeft
            Me.Items.Add(m_lblText)
        End Sub

        Public Overrides Property Text() As String
            Get
                Return m_lblText.Text
            End Get
            Set(ByVal value As String)
                m_lblText.Text = value
            End Set
        End Property

        Public Property Appearance() As Infragistics.Win.Appearance
            Get
                Return m_Appearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                m_Appearance = value
                ' Only the back colour, fore colour and font of the appearance reach the bar in
                ' this stub, not its gradient, border or image as in Infragistics.
                If m_Appearance IsNot Nothing Then m_Appearance.ApplyTo(Me)
            End Set
        End Property

        Private Sub m_Appearance_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles m_Appearance.Changed
            m_Appearance.ApplyTo(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
