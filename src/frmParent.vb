' Builds and runs the main window of a time-and-attendance application: a SplitContainer with an
' explorer-bar menu on the left and one embedded child form in the right panel. At load it fills
' the status labels from the host and connection string, builds the menu from the database,
' reconciles timesheets and shows the summary view. Menu item keys from the database are matched
' in MainMenu_ItemClick to pick the child form, which always replaces the current one through the
' shared frm field and m_ChildFormNumber. The splitter width is saved on closing and restored on
' every resize.
Imports System.Data.SqlClient
Imports System.Drawing
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win

Public Class frmParent
    'The number of child forms opended.
    Private m_ChildFormNumber As Long
    'The form object, which is used as the child window of the the MDI form.
    Private frm As Form
    ''' <summary>
    ''' Shows a 300 by 300 modal form centred on screen; Opacity 0.75 draws it at 75 percent
    ''' opacity.
    ''' </summary>
    Private Sub CreateMyOpaqueForm()
        ' Create a new instance of the form.
        Dim formNew As New Form()
        ' Set the property values.
        formNew.Text = "My Form"
        formNew.Opacity = 0.75
        formNew.Size = New Size(300, 300)
        formNew.StartPosition = FormStartPosition.CenterScreen
        ' Display the form.
        formNew.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads the saved splitter width, or falls back to 15 percent of the window width, then
    ''' applies it to SplitContainer1.
    ''' </summary>
    Private Sub ResizeSplitContainer()
        Dim iHeight As Integer
        Dim iWidth As Integer
        Dim SizeF1 As SizeF

        iHeight = Me.Size.Height
        iWidth = Me.Size.Width

        SizeF1 = New SizeF(iWidth, iHeight)

        If clsAppConfigSettings.ReadSetting("MenuSize") = Nothing Then
            ' For example, a window 1000 pixels wide gives a default menu width of 150.
            g_intMainSplitterSize = iWidth * 0.15
        Else
            g_intMainSplitterSize = clsAppConfigSettings.ReadSetting("MenuSize")
        End If
        ' This runs on every resize except minimizing, so the splitter goes back to the stored or
        ' default width each time the window changes size.
        SetSplitterDistance(Me.SplitContainer1, g_intMainSplitterSize)
    End Sub

    Private Sub frmParent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saving the live distance here is what lets ResizeSplitContainer restore the user's menu
        ' width on the next run.
        g_intMainSplitterSize = SplitContainer1.SplitterDistance
        clsAppConfigSettings.WriteSetting("MenuSize", g_intMainSplitterSize)
    End Sub

    Private Sub frmParent_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Skipping the minimized state keeps the splitter from being recalculated against the tiny
        ' minimized size.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ResizeSplitContainer()
    End Sub

    ''' <summary>
    ''' Rebuilds the menu in two levels: each level-1 row becomes a group, and level-2 rows with the
    ''' same MainMenuGroup become its buttons. Any error is shown in a message box and the groups
    ''' added so far stay in place.
    ''' </summary>
    Private Function PopulateMenu() As GUID
        Dim oNewBtn As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim oNewGroup As UltraExplorerBarGroup
        Dim dtsAllMenu As DataSet
        Dim dtsMenu As DataSet
        Dim iRow1 As Integer
        Dim iRow2 As Integer
        Dim arrCriteria() As SqlParameter
        Dim Image As Bitmap
        Dim bEmptyMenu As Boolean
        Dim blnOnce As Boolean

        oNewBtn = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        bEmptyMenu = False
        Try
            ' Clearing first makes the method safe to call again without duplicating groups.
            Me.MainMenu.Groups.Clear()

            'Retrieve all level 1 menu that is active
            blnOnce = True
            ' ReDim with an upper bound of 4 gives five parameters, indexes 0 to 4.
            ReDim arrCriteria(4)
            arrCriteria(0) = New SqlParameter("@MainMenuLevel", 1)
            arrCriteria(1) = New SqlParameter("@MainMenuIsActive", True)
            arrCriteria(2) = New SqlParameter("@PrivilegeID", g_guidLoggedOnPrivilegeID)
            arrCriteria(3) = New SqlParameter("@lnkPrivilegeMenuIsActive", True)
            arrCriteria(4) = New SqlParameter("@MainMenuIsTime", True)
            dtsAllMenu = clsappMainMenu.GetDataSetMenu(blnOnce, arrCriteria)

            If dtsAllMenu.Tables(0).Rows.Count <= 0 Then
                'Retrive default values for Group 1 if logon user's privilege have not select groups
                blnOnce = True
                ReDim arrCriteria(2)
                arrCriteria(0) = New SqlParameter("@MainMenuLevel", 1)
                arrCriteria(1) = New SqlParameter("@MainMenuIsActive", True)
                arrCriteria(2) = New SqlParameter("@MainMenuIsTime", True)
                dtsAllMenu = clsappMainMenu.GetDataSet(blnOnce, arrCriteria)
                ' The flag makes the level-2 queries below also skip the privilege filter, so the
                ' fallback menu is unfiltered at both levels.
                bEmptyMenu = True
            End If

            'Add Level 1 Rows
            For iRow1 = 0 To dtsAllMenu.Tables(0).Rows.Count - 1
                'Add new group
                oNewGroup = New UltraExplorerBarGroup
                oNewGroup.Text = dtsAllMenu.Tables(0).Rows(iRow1).Item("MainMenuDescription")
                oNewGroup.Key = dtsAllMenu.Tables(0).Rows(iRow1).Item("MainMenuKey")
                Me.MainMenu.Groups.Add(oNewGroup)
                ' Only the first group stays expanded; every later group is collapsed after it is
                ' added.
                If iRow1 > 0 Then
                    MainMenu.Groups(oNewGroup.Key).Expanded = False
                End If

                'Retrieve all level 2 menu.
                If bEmptyMenu Then
                    blnOnce = True
                    ReDim arrCriteria(3)
                    arrCriteria(0) = New SqlParameter("@MainMenuLevel", 2)
                    arrCriteria(1) = New SqlParameter("@MainMenuGroup", dtsAllMenu.Tables(0).Rows(iRow1).Item("MainMenuGroup"))
                    arrCriteria(2) = New SqlParameter("@MainMenuIsActive", True)
                    arrCriteria(3) = New SqlParameter("@MainMenuIsTime", True)
                    dtsMenu = clsappMainMenu.GetDataSet(blnOnce, arrCriteria)
                Else
                    blnOnce = True
                    ReDim arrCriteria(5)
                    arrCriteria(0) = New SqlParameter("@MainMenuLevel", 2)
                    arrCriteria(1) = New SqlParameter("@MainMenuGroup", dtsAllMenu.Tables(0).Rows(iRow1).Item("MainMenuGroup"))
                    arrCriteria(2) = New SqlParameter("@MainMenuIsActive", True)
                    arrCriteria(3) = New SqlParameter("@PrivilegeID", g_guidLoggedOnPrivilegeID)
                    arrCriteria(4) = New SqlParameter("@lnkPrivilegeMenuIsActive", True)
                    arrCriteria(5) = New SqlParameter("@MainMenuIsTime", True)
                    dtsMenu = clsappMainMenu.GetDataSetMenu(blnOnce, arrCriteria)
                End If

                For iRow2 = 0 To dtsMenu.Tables(0).Rows.Count - 1
                    'Add new button to group
                    oNewBtn = New UltraExplorerBarItem
                    oNewBtn.Text = dtsMenu.Tables(0).Rows(iRow2).Item("MainMenuDescription")
                    ' These keys are the strings matched in MainMenu_ItemClick, so a database key
                    ' must equal one of those cases to open a form.
                    oNewBtn.Key = dtsMenu.Tables(0).Rows(iRow2).Item("MainMenuKey")

                    If Not dtsMenu.Tables(0).Rows(iRow2).Item("MainMenuPicture") Is DBNull.Value Then
                        Using imgSource As System.Drawing.Image = clsImages.GetImageFromByteArray(dtsMenu.Tables(0).Rows(iRow2).Item("MainMenuPicture"))
                            ' Copying into a new Bitmap lets the source image be disposed at End
                            ' Using while the button keeps its own image.
                            Image = New Bitmap(imgSource)
                        End Using
                        oNewBtn.Settings.AppearancesSmall.Appearance.Image = Image
                        oNewBtn.Settings.AppearancesLarge.Appearance.Image = Image
                    End If

                    ' The button is added to the group just created, looked up again by the
                    ' level-1 row's key.
                    Me.MainMenu.Groups.Item(dtsAllMenu.Tables(0).Rows(iRow1).Item("MainMenuKey")).Items.Add(oNewBtn)
                Next
            Next
            Me.MainMenu.Refresh()
        Catch ex As Exception
            MessageBox.Show("PopulateMenuList - " & ex.Message)
        End Try
    End Function

    Private Sub frmParent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set the program's title
        Me.Text = Application.ProductName & " (Ver : " & Application.ProductVersion & ")"
        ' Shows the first address returned for this machine's host name.
        lblMachineName.Text = "   IP : " & System.Net.Dns.GetHostByName(System.Net.Dns.GetHostName()).AddressList(0).ToString & "   "

        Dim strConn As String = ""
        Dim arr() As String
        ' Takes the server name from the first connection-string segment containing "Data Source".
        ' For example, "Data Source = SRV;Initial Catalog=X" gives " = SRV", then "  SRV" after
        ' removing "=", then "SRV" after Trim. If no segment matches, the label shows an empty
        ' name.
        arr = Split(g_strConnectionString, ";")
        For i As Integer = 0 To arr.Length - 1
            If InStr(arr(i), "Data Source") > 0 Then
                strConn = Replace(arr(i), "Data Source", "")
                Exit For
            End If
        Next
        strConn = Replace(strConn, "=", "")
        lblSqlserver.Text = "   SQL Server : " & Trim(strConn) & "   "
        lblLogon.Text = "Logged On : " & clsxUsers.GetName(g_guidLoggedOnID)

        ' The menu is built before reconciliation and before the first child form is shown.
        PopulateMenu()

        'This makes sure all time and attendance info are accurate
        TimeSheetReconcile()

        frm = New frmSummaryView(Me)
        ' TopLevel must be cleared before Parent is set, because a top-level form cannot be placed
        ' inside another control.
        frm.TopLevel = False
        frm.Parent = Me.SplitContainer1.Panel2
        ' The counter only ever holds 0 or 1, since each close loop resets it to 0 before at most
        ' one new child adds 1.
        m_ChildFormNumber += 1
        frm.Show()
    End Sub

    Private Sub MainMenu_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles MainMenu.ItemClick
        'Close all form
        For intI As Integer = 0 To m_ChildFormNumber - 1
            frm.Close()
            m_ChildFormNumber = 0
        Next

        ' A key that matches no case leaves the panel empty and the counter at 0.
        Select Case e.Item.Key
            Case "Summary"
                frm = New frmSummaryView(Me)
                frm.TopLevel = False
                frm.Parent = Me.SplitContainer1.Panel2
                m_ChildFormNumber += 1
                frm.Show()
            Case "Daily"
                frm = New frmTimeSheetDaily(Me)
                frm.TopLevel = False
                frm.Parent = Me.SplitContainer1.Panel2
                m_ChildFormNumber += 1
                frm.Show()
            Case "Weekly"
                frm = New frmTimeSheetWeekly(Me)
                frm.TopLevel = False
                frm.Parent = Me.SplitContainer1.Panel2
                m_ChildFormNumber += 1
                frm.Show()
            Case "Payment"
                frm = New frmPaymentType(Me)
                frm.TopLevel = False
                frm.Parent = Me.SplitContainer1.Panel2
                m_ChildFormNumber += 1
                frm.Show()
            Case "Company"
                frm = New frmCompanyParent(Me)
                frm.TopLevel = False
                frm.Parent = Me.SplitContainer1.Panel2
                m_ChildFormNumber += 1
                frm.Show()

            Case "Users"
                frm = New frmUsersView(Me)
                frm.TopLevel = False
                frm.Parent = Me.SplitContainer1.Panel2
                m_ChildFormNumber += 1
                frm.Show()
            Case "Holiday"
                frm = New frmHolidayView(Me)
                frm.TopLevel = False
                frm.Parent = Me.SplitContainer1.Panel2
                m_ChildFormNumber += 1
                frm.Show()
            Case "Message"
                frm = New frmMessagesView(Me)
                frm.TopLevel = False
                frm.Parent = Me.SplitContainer1.Panel2
                m_ChildFormNumber += 1
                frm.Show()
            Case "MainMenuSetup"
                frm = New frmConfigurationMenu(Me)
                frm.TopLevel = False
                frm.Parent = Me.SplitContainer1.Panel2
                m_ChildFormNumber += 1
                frm.Show()
            Case "PermissionSetup"
                frm = New frmPermissionSetup(Me)
                frm.TopLevel = False
                frm.Parent = Me.SplitContainer1.Panel2
                m_ChildFormNumber += 1
                frm.Show()
        End Select

    End Sub

    Private Sub ConvertToUserScreenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ConvertToUserScreenToolStripMenuItem.Click
        ' The mode setting is written before the restart screen so that the new mode is stored
        ' when the application exits.
        clsAppConfigSettings.WriteSetting("Mode", "User Time")
        System.Threading.Thread.Sleep(500)
        ' Pumps pending window messages after the short pause so the UI updates before the modal
        ' restart screen opens.
        Application.DoEvents()

        Dim frmRestart As New frmRestartScreen
        frmRestart.ShowDialog()

        Application.Exit()
    End Sub

    Private Sub ReconcileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReconcileToolStripMenuItem.Click
        TimeSheetReconcile()

        ' The current child is replaced by the error view only when CheckReconcileError reports
        ' errors; otherwise the current view stays.
        If CheckReconcileError(True) Then
            'Close all form
            For i As Long = 0 To m_ChildFormNumber - 1
                frm.Close()
                m_ChildFormNumber = 0
            Next

            frm = New frmReconcileError(Me)
            frm.TopLevel = False
            frm.Parent = Me.SplitContainer1.Panel2
            m_ChildFormNumber += 1
            frm.Show()
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Closing raises FormClosing, which saves the splitter width.
        Me.Close()
    End Sub

    Private Sub LogOffToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LogOffToolStripMenuItem.Click
        ' Starts a new instance of the application and shuts this one down, so the user goes
        ' through startup again.
        Application.Restart()
    End Sub

    Private Sub AboutToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        ' This local frm hides the field of the same name, so the embedded child is left untouched
        ' by the About dialog.
        Dim frm As New frmAbout
        frm.ShowDialog()
    End Sub

    Private Sub DatabaseConnectionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DatabaseConnectionToolStripMenuItem.Click
        Try
            ' Any exception from CheckFirstTimeRun is caught and ignored, so the main form keeps
            ' running.
            CheckFirstTimeRun(True)
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub ImportFromOldSystemToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImportFromOldSystemToolStripMenuItem.Click
        ' The local frm again hides the field, and the import dialog runs modally over the main
        ' window.
        Dim frm As New frmImportFromOldSystem
        frm.ShowDialog()
    End Sub
End Class
