Imports System.Data.SqlClient

Module mdlStartUp

#Region "Variables"

    Public g_strApplicationFolderName As String = ""
    Public g_strConnectionString As String = ""
    Public g_strKeyBoardResult As String = ""
    Public g_strPublicHolidayDescription As String = ""

    Public g_guidContactID As Guid
    Public g_guidID As Guid
    Public g_guidLoggedOnID As Guid
    Public g_guidLoggedOnPrivilegeID As Guid

    Public g_dtPublicHolidayStart As Date
    Public g_dtPublicHolidayEnd As Date

    Public g_intFontSize As Integer
    Public g_intRoundingShift As Integer
    Public g_intRoundingBreak As Integer
    Public g_intActionSelect_X As Integer
    Public g_intActionSelect_Y As Integer
    Public g_intLeaveReasonSelect_X As Integer
    Public g_intLeaveReasonSelect_Y As Integer
    Public g_intNumericKeyBoard_X As Integer
    Public g_intNumericKeyBoard_Y As Integer
    Public g_intMainSplitterSize As Integer
    Public g_intCompanyAddEditSplitterSize As Integer
    Public g_intCompanyParentSplitterSize1 As Integer
    Public g_intCompanyParentSplitterSize2 As Integer
    Public g_intPaymentTypeSplitterSize As Integer
    Public g_intTimeSheetDailySplitterSize As Integer
    Public g_intTimeSheetWeeklySplitterSize As Integer
    Public g_intUserParentSplitterSize1 As Integer
    Public g_intUserParentSplitterSize2 As Integer

#End Region

#Region "Functions"

    ''' <summary>
    ''' Checks the connection, then opens the kiosk when the Mode setting is User Time, else the
    ''' main window after a log-on.
    ''' </summary>
    Public Sub Main()
        Application.EnableVisualStyles()
        g_strApplicationFolderName = Application.ProductName

        If Not CheckFirstTimeRun(False) Then Exit Sub

        If clsAppConfigSettings.ReadSetting("Mode") = "User Time" Then
            Application.Run(New frmUserParent)
        ElseIf New frmLogOn().ShowDialog() = DialogResult.OK Then
            Application.Run(New frmParent)
        End If
    End Sub

    ''' <summary>
    ''' True when a connection with the string opens.
    ''' </summary>
    Public Function ConnectToDatabase(ByVal strConnectionString As String) As Boolean
        Try
            Using sqlConnection1 As New SqlConnection(strConnectionString)
                sqlConnection1.Open()
                sqlConnection1.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets g_strConnectionString from the stored setting, else from the backup copy of the config
    ''' file; when both fail, or when forced, asks for one until it connects. False when the user
    ''' cancels.
    ''' </summary>
    Public Function CheckFirstTimeRun(ByVal blnForce As Boolean) As Boolean
        Dim strConnectionString As String = clsAppConfigSettings.ReadSetting("ConnectionString") & ""

        If Not blnForce Then
            If ConnectToDatabase(strConnectionString) Then
                g_strConnectionString = strConnectionString
                Return True
            End If
            If clsAppConfigSettings.RestoreConfig(g_strApplicationFolderName) Then Return True
        End If

        Do
            strConnectionString = InputBox("Database connection string:", Application.ProductName, strConnectionString)
            If strConnectionString.Length = 0 Then Return False
        Loop Until ConnectToDatabase(strConnectionString)

        clsAppConfigSettings.WriteSetting("ConnectionString", strConnectionString)
        g_strConnectionString = strConnectionString
        Return True
    End Function

#End Region

End Module
