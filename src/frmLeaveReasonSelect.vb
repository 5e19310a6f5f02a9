''' <summary>
''' Reason for a short day; the chosen reason is handed back through g_strKeyBoardResult once the
''' form closes.
''' </summary>
Public Class frmLeaveReasonSelect

    Private Sub btnReason_Click(sender As Object, e As EventArgs) Handles btnAnnualLeave.Click, btnSickLeave.Click, btnOthers.Click

        g_strKeyBoardResult = CType(sender, Button).Text
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        ' An empty result tells the caller that nothing was chosen.
        g_strKeyBoardResult = ""
        Me.Close()

    End Sub

    Private Sub frmLeaveReasonSelect_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        g_intLeaveReasonSelect_X = Me.Location.X
        g_intLeaveReasonSelect_Y = Me.Location.Y

        clsAppConfigSettings.WriteSetting("frmLeaveReasonSelect_X", CStr(Me.Location.X))
        clsAppConfigSettings.WriteSetting("frmLeaveReasonSelect_Y", CStr(Me.Location.Y))

    End Sub

End Class
