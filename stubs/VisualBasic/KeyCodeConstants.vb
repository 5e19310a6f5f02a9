' Stand-in for the key code constant of the Visual Basic 6 compatibility library (not available
' here) that the program names as Microsoft.VisualBasic.vbKeyF3.
Namespace Global.Microsoft.VisualBasic

    Friend Module KeyCodeConstants
        Public Const vbKeyF3 As Integer = System.Windows.Forms.Keys.F3
    End Module

End Namespace
