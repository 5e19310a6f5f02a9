''' <summary>
''' Keypad for the kiosk; the typed code is handed back through g_strKeyBoardResult once the form
''' closes.
''' </summary>
Public Class frmNumericKeyBoard

    Private Sub btnDigit_Click(sender As Object, e As EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click

        txtCode.Text &= CType(sender, Button).Text

    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click

        txtCode.Text = ""

    End Sub

    Private Sub btnEnter_Click(sender As Object, e As EventArgs) Handles btnEnter.Click

        g_strKeyBoardResult = txtCode.Text
        Me.Close()

    End Sub

    ''' <summary>
    ''' Keeps the position in the globals and in the app settings for the next run, as
    ''' frmActionSelect does.
    ''' </summary>
    Private Sub frmNumericKeyBoard_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        g_intNumericKeyBoard_X = Me.Location.X
        g_intNumericKeyBoard_Y = Me.Location.Y

        clsAppConfigSettings.WriteSetting("frmNumericKeyBoard_X", CStr(Me.Location.X))
        clsAppConfigSettings.WriteSetting("frmNumericKeyBoard_Y", CStr(Me.Location.Y))

    End Sub

End Class
