Module mdlDisplayVariables

    Public g_intSummaryViewSplitterSize As Integer
    Public g_intSummaryViewSplitterSize2 As Integer
    Public g_intUsersViewSplitterSize As Integer

End Module
