''' <summary>
''' Asks for a user name and password and checks them against the active users. On success the
''' user and the privilege are kept in g_guidLoggedOnID and g_guidLoggedOnPrivilegeID and the
''' form closes with OK; a wrong pair is refused and the user may try again or cancel.
''' </summary>
Public Class frmLogOn

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim dsUser As DataSet

        dsUser = clsxUsers.GetDataSet(False, New SqlClient.SqlParameter("@UserName", txtUserName.Text), _
                                             New SqlClient.SqlParameter("@UserPassword", txtPassword.Text), _
                                             New SqlClient.SqlParameter("@UserIsActive", True))

        If dsUser.Tables(0).Rows.Count = 0 Then
            MessageBox.Show("The user name or password is not correct.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPassword.Text = ""
            txtPassword.Focus()
        Else
            g_guidLoggedOnID = dsUser.Tables(0).Rows(0).Item("UserID")
            g_guidLoggedOnPrivilegeID = dsUser.Tables(0).Rows(0).Item("PrivilegeID")
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

End Class
