Module mdlDisplayVariables

    Public g_intSummaryViewSplitterSize As Integer
    Public g_intSummaryViewSplitterSize2 As Integer
    Public g_intUsersViewSplitterSize As Integer

    ''' <summary>
    ''' Sets the stored distance; where the window is too small for it, the setter throws and the
    ''' current distance is kept.
    ''' </summary>
    Public Sub SetSplitterDistance(ByVal scSplitter As SplitContainer, ByVal intDistance As Integer)
        Try
            scSplitter.SplitterDistance = intDistance
        Catch ex As ArgumentException
        Catch ex As InvalidOperationException
        End Try
    End Sub

End Module
