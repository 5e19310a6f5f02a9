''' <summary>
''' Lets the user start or end a job by storing that action text in the shared g_strKeyBoardResult
''' and closing, while Cancel stores an empty string.
''' </summary>
Public Class frmJobActionSelect

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        g_strKeyBoardResult = ""
        Me.Close()

    End Sub

    ''' <summary>
    ''' This handler is wired to btnStartJob, not to a break button.
    ''' </summary>
    Private Sub btnStartBreak_Click(sender As Object, e As EventArgs) Handles btnStartJob.Click

        g_strKeyBoardResult = "Start Job"
        Me.Close()

    End Sub

    Private Sub btnEndBreak_Click(sender As Object, e As EventArgs) Handles btnEndJob.Click

        g_strKeyBoardResult = "End Job"
        Me.Close()

    End Sub


    Private Sub frmJobActionSelect_Load(sender As Object, e As EventArgs) Handles Me.Load


    End Sub


End Class
