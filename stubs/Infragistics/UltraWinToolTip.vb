' Stand-in for Infragistics.Win.UltraWinToolTip (not available here): a tool tip manager that
' gives each control a tool tip with a title and text, built on the standard ToolTip.
Namespace Infragistics.Win.UltraWinToolTip

    Public Class UltraToolTipManager
        Inherits Component

        Private ReadOnly m_Infos As New Dictionary(Of Control, UltraToolTipInfo)

        ''' <summary>The tool tip of the control, made on first use.</summary>
        Public Function GetUltraToolTip(ByVal ctl As Control) As UltraToolTipInfo
            If Not m_Infos.ContainsKey(ctl) Then m_Infos.Add(ctl, New UltraToolTipInfo(ctl))
            Return m_Infos(ctl)
        End Function
    End Class

    ''' <summary>The tool tip shown while the mouse rests on one control.</summary>
    Public Class UltraToolTipInfo
        Private ReadOnly m_ctl As Control
        Private ReadOnly m_ToolTip As New ToolTip
        Private m_strText As String = ""

        Friend Sub New(ByVal ctl As Control)
            m_ctl = ctl
        End Sub

        Public Property ToolTipTextStyle As ToolTipTextStyle

        Public Property ToolTipText() As String
            Get
                Return m_strText
            End Get
            Set(ByVal value As String)
                m_strText = value
                m_ToolTip.SetToolTip(m_ctl, value)
            End Set
        End Property

        Public Property ToolTipTitle() As String
            Get
                Return m_ToolTip.ToolTipTitle
            End Get
            Set(ByVal value As String)
                m_ToolTip.ToolTipTitle = value
            End Set
        End Property
    End Class

End Namespace
