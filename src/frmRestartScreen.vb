''' <summary>
''' Tells the user that the program starts again in the mode just stored; OK starts the new
''' instance, and the caller then exits this one.
''' </summary>
Public Class frmRestartScreen

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
        Application.Restart()
    End Sub

End Class
