' Stand-in for Infragistics (not available here): the one part of Infragistics.Win that the grid
' classes add, the value list through which a grid column shows the text of a lookup (an
' UltraCombo) for the value stored in its cells.
Namespace Infragistics.Win

    ''' <summary>A list of data values, each with the text that is shown for it.</summary>
    Public Interface IValueList
        ReadOnly Property ItemCount() As Integer
        Function GetValue(ByVal index As Integer) As Object
        Function GetText(ByVal index As Integer) As String
    End Interface

End Namespace
