' Stand-in for Infragistics.Win (not available here): the appearance object and the enumerations
' that the program's forms set. An Appearance raises Changed so that the control it is given to
' can redraw with its colours and font.
Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum HAlign
        [Default]
        Left
        Center
        Right
    End Enum

    Public Enum VAlign
        [Default]
        Top
        Middle
        Bottom
    End Enum

    Public Enum GradientStyle
        [Default]
        None
        Vertical
        Horizontal
        BackwardDiagonal
        ForwardDiagonal
        Elliptical
        Rectangular
        Circular
    End Enum

    Public Enum GradientAlignment
        [Default]
        Element
        Client
        Container
        Form
    End Enum

    Public Enum HeaderStyle
        [Default]
        Standard
        XPThemed
        WindowsXPCommand
    End Enum

    Public Enum TextTrimming
        [Default]
        None
        Character
        Word
        EllipsisCharacter
        EllipsisWord
        EllipsisPath
    End Enum

    Public Enum ToolTipTextStyle
        [Default]
        Raw
        Formatted
    End Enum

    Public Enum UIElementBorderStyle
        [Default]
        None
        Solid
        Dotted
        Dashed
        Etched
        Raised
        Inset
        Rounded1
        Rounded1Etched
        Rounded4
    End Enum

    Public Class FontData
        Private m_strName As String
        Private m_sngSizeInPoints As Single
        Private m_Underline As DefaultableBoolean
        Private m_Bold As DefaultableBoolean

        Public Event Changed As EventHandler

        Public Property Name() As String
            Get
                Return m_strName
            End Get
            Set(ByVal value As String)
                m_strName = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property SizeInPoints() As Single
            Get
                Return m_sngSizeInPoints
            End Get
            Set(ByVal value As Single)
                m_sngSizeInPoints = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Underline() As DefaultableBoolean
            Get
                Return m_Underline
            End Get
            Set(ByVal value As DefaultableBoolean)
                m_Underline = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Bold() As DefaultableBoolean
            Get
                Return m_Bold
            End Get
            Set(ByVal value As DefaultableBoolean)
                m_Bold = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The font these settings give on top of the base font; 0 and empty keep the base.</summary>
        Public Function Apply(ByVal fntBase As Font) As Font
            Dim strName As String = If(String.IsNullOrEmpty(m_strName), fntBase.FontFamily.Name, m_strName)
            Dim sngSize As Single = If(m_sngSizeInPoints > 0, m_sngSizeInPoints, fntBase.SizeInPoints)
            Dim style As FontStyle = fntBase.Style
            If m_Underline = DefaultableBoolean.True Then style = style Or FontStyle.Underline
            If m_Underline = DefaultableBoolean.False Then style = style And Not FontStyle.Underline
            If m_Bold = DefaultableBoolean.True Then style = style Or FontStyle.Bold
            If m_Bold = DefaultableBoolean.False Then style = style And Not FontStyle.Bold
            Return New Font(strName, sngSize, style, GraphicsUnit.Point)
        End Function
    End Class

    Public Class Appearance
        Private m_BackColor As Color = Color.Empty
        Private m_BackColor2 As Color = Color.Empty
        Private m_ForeColor As Color = Color.Empty
        Private m_BorderColor As Color = Color.Empty
        Private m_TextHAlign As HAlign
        Private m_TextVAlign As VAlign
        Private m_Image As Object
        Private WithEvents m_FontData As New FontData

        Public Event Changed As EventHandler

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The key is ignored in this stub, which has no Key property, unlike Infragistics, where
        ''' this constructor gives the appearance that key.
        ''' </summary>
        Public Sub New(ByVal strKey As String)
        End Sub

        ''' <summary>
        ''' Setting these three properties raises no Changed in this stub, unlike the other
        ''' appearance properties here and unlike Infragistics, where every property change notifies
        ''' the owner.
        ''' </summary>
        Public Property BackGradientStyle As GradientStyle
        Public Property BackGradientAlignment As GradientAlignment
        Public Property TextTrimming As TextTrimming

        Public Property BackColor() As Color
            Get
                Return m_BackColor
            End Get
            Set(ByVal value As Color)
                m_BackColor = value
                OnChanged()
            End Set
        End Property

        Public Property BackColor2() As Color
            Get
                Return m_BackColor2
            End Get
            Set(ByVal value As Color)
                m_BackColor2 = value
                OnChanged()
            End Set
        End Property

        Public Property ForeColor() As Color
            Get
                Return m_ForeColor
            End Get
            Set(ByVal value As Color)
                m_ForeColor = value
                OnChanged()
            End Set
        End Property

        Public Property BorderColor() As Color
            Get
                Return m_BorderColor
            End Get
            Set(ByVal value As Color)
                m_BorderColor = value
                OnChanged()
            End Set
        End Property

        Public Property TextHAlign() As HAlign
            Get
                Return m_TextHAlign
            End Get
            Set(ByVal value As HAlign)
                m_TextHAlign = value
                OnChanged()
            End Set
        End Property

        Public Property TextVAlign() As VAlign
            Get
                Return m_TextVAlign
            End Get
            Set(ByVal value As VAlign)
                m_TextVAlign = value
                OnChanged()
            End Set
        End Property

        Public Property TextHAlignAsString() As String
            Get
                Return m_TextHAlign.ToString()
            End Get
            Set(ByVal value As String)
                TextHAlign = [Enum].Parse(GetType(HAlign), value, True)
            End Set
        End Property

        Public Property TextVAlignAsString() As String
            Get
                Return m_TextVAlign.ToString()
            End Get
            Set(ByVal value As String)
                TextVAlign = [Enum].Parse(GetType(VAlign), value, True)
            End Set
        End Property

        ''' <summary>An Image, or an index or key into the owner's image list.</summary>
        Public Property Image() As Object
            Get
                Return m_Image
            End Get
            Set(ByVal value As Object)
                m_Image = value
                OnChanged()
            End Set
        End Property

        Public ReadOnly Property FontData() As FontData
            Get
                Return m_FontData
            End Get
        End Property

        ''' <summary>The System.Drawing alignment of TextHAlign, for controls that draw text.</summary>
        Public Function GetContentAlignment(ByVal alignDefault As ContentAlignment) As ContentAlignment
            Select Case m_TextHAlign
                Case HAlign.Left
                    Return ContentAlignment.MiddleLeft
                Case HAlign.Center
                    Return ContentAlignment.MiddleCenter
                Case HAlign.Right
                    Return ContentAlignment.MiddleRight
                Case Else
                    Return alignDefault
            End Select
        End Function

        ''' <summary>Gives the set colours and font to a standard control.</summary>
        Public Sub ApplyTo(ByVal ctl As Control)
            ' Only the back colour, fore colour and font are given to the control in this stub;
            ' BackColor2, the gradient, border colour and image are stored but never drawn, unlike
            ' Infragistics, where the control paints them. A colour set back to Empty also leaves
            ' the control's last colour in place.
            If Not m_BackColor.IsEmpty Then ctl.BackColor = m_BackColor
            If Not m_ForeColor.IsEmpty Then ctl.ForeColor = m_ForeColor
            If Not String.IsNullOrEmpty(m_FontData.Name) OrElse m_FontData.SizeInPoints > 0 _
                OrElse m_FontData.Underline <> DefaultableBoolean.Default OrElse m_FontData.Bold <> DefaultableBoolean.Default Then
                ctl.Font = m_FontData.Apply(ctl.Font)
            End If
        End Sub

        Private Sub m_FontData_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles m_FontData.Changed
            OnChanged()
        End Sub

        Private Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
