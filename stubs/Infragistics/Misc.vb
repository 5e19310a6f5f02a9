' Stand-in for Infragistics.Win.Misc (not available here): the label, button and expandable group
' box that the program's forms use, built on the standard Label, Button, GroupBox and Panel.
Namespace Infragistics.Win.Misc

    Public Enum GroupBoxBorderStyle
        [Default]
        None
        Rectangular
        RectangularInset
        RectangularSolid
        Rounded
    End Enum

    Public Enum GroupBoxCaptionAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum GroupBoxHeaderPosition
        [Default]
        TopInsideBorder
        TopOnBorder
        TopOutsideBorder
    End Enum

    ''' <summary>A label that shows its Text with the colours, font and alignment of its Appearance.</summary>
    Public Class UltraLabel
        Inherits Label

        Private WithEvents m_Appearance As New Infragistics.Win.Appearance

        Public Property Appearance() As Infragistics.Win.Appearance
            Get
                Return m_Appearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                m_Appearance = value
                ApplyAppearance()
            End Set
        End Property

        Private Sub m_Appearance_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles m_Appearance.Changed
            ApplyAppearance()
        End Sub

        Private Sub ApplyAppearance()
            If m_Appearance Is Nothing Then Return
            m_Appearance.ApplyTo(Me)
            Me.TextAlign = m_Appearance.GetContentAlignment(ContentAlignment.TopLeft)
        End Sub
    End Class

    Public Class UltraButton
        Inherits Button
    End Class

    ''' <summary>A group box with a caption; its contents sit in an UltraExpandableGroupBoxPanel.</summary>
    Public Class UltraExpandableGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Public Property BorderStyle As GroupBoxBorderStyle
        Public Property CaptionAlignment As GroupBoxCaptionAlignment
        Public Property HeaderPosition As GroupBoxHeaderPosition
        Public Property ExpandedSize As Size

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraExpandableGroupBoxPanel
        Inherits Panel
    End Class

End Namespace
