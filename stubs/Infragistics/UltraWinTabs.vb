' Stand-in for Infragistics.Win.UltraWinTabs (not available here): the tab enumerations that the
' program's forms set.
Namespace Infragistics.Win.UltraWinTabs

    Public Enum TabOrientation
        [Default]
        TopLeft
        TopRight
        BottomLeft
        BottomRight
        LeftTop
        LeftBottom
        RightTop
        RightBottom
    End Enum

    Public Enum TextOrientation
        [Default]
        Horizontal
        Vertical
        VerticalFlow
    End Enum

End Namespace
