' Stand-in for Infragistics.Win.UltraWinEditors (not available here): the text editor, check
' editor and picture box that the program's forms use, built on the standard TextBox, CheckBox
' and PictureBox.
Namespace Infragistics.Win.UltraWinEditors

    Public Class UltraTextEditor
        Inherits TextBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A check box (Checked, CheckState, CheckedChanged) drawn with the colours and font of its Appearance.</summary>
    Public Class UltraCheckEditor
        Inherits CheckBox
        Implements ISupportInitialize

        Private WithEvents m_Appearance As New Infragistics.Win.Appearance

        Public Shadows Property Appearance() As Infragistics.Win.Appearance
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

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A picture box that scales its Image to fit.</summary>
    Public Class UltraPictureBox
        Inherits PictureBox

        Private m_BorderStyle As UIElementBorderStyle

        Public Sub New()
            Me.SizeMode = PictureBoxSizeMode.Zoom
        End Sub

        Public Property BorderShadowColor As Color

        Public Shadows Property BorderStyle() As UIElementBorderStyle
            Get
                Return m_BorderStyle
            End Get
            Set(ByVal value As UIElementBorderStyle)
                m_BorderStyle = value
                MyBase.BorderStyle = If(value = UIElementBorderStyle.None OrElse value = UIElementBorderStyle.Default,
                                        System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property
    End Class

End Namespace
