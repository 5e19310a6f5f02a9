''' <summary>
''' Settings for a test, used with Using. The program writes its settings with
''' clsAppConfigSettings.WriteSetting into TorsaNo.exe.config beside TorsaNo.exe, but ReadSetting
''' reads the configuration of the test process (TorsaNo.Tests.dll.config); Store and Load copy
''' what the program wrote into the test process's file, so ReadSetting sees it as the program
''' would after a start; from New on it sees the settings the program ships with (App.config).
''' The backup copies go to a folder of this test only (g_strApplicationFolderName), so no real
''' backup is picked up. Dispose puts the files and the folder name back and deletes the backup
''' folder.
''' </summary>
Public NotInheritable Class TestConfig
    Implements IDisposable

    Private ReadOnly m_strProgramFile As String = clsAppConfigSettings.getConfigFilePath()
    Private ReadOnly m_strTestFile As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
    Private ReadOnly m_strProgramText As String = IO.File.ReadAllText(m_strProgramFile)
    Private ReadOnly m_strTestText As String = IO.File.ReadAllText(m_strTestFile)
    Private ReadOnly m_strFolderName As String = g_strApplicationFolderName

    ''' <summary>The folder where BackUpConfig copies the program's config file for this test.</summary>
    Public ReadOnly BackupFolder As String

    Public Sub New()
        g_strApplicationFolderName = "TorsaNo.Tests." & Guid.NewGuid().ToString("N")
        BackupFolder = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), g_strApplicationFolderName)
        Load()
    End Sub

    ''' <summary>Stores the setting as the program does, then loads it.</summary>
    Public Sub Store(ByVal strKey As String, ByVal strValue As String)
        clsAppConfigSettings.WriteSetting(strKey, strValue)
        Load()
    End Sub

    ''' <summary>Makes ReadSetting see the appSettings of the program's config file.</summary>
    Public Sub Load()
        Dim xdTest As XDocument = XDocument.Load(m_strTestFile)
        xdTest.Root.Elements("appSettings").Remove()
        xdTest.Root.AddFirst(XDocument.Load(m_strProgramFile).Root.Element("appSettings"))
        xdTest.Save(m_strTestFile)
        Refresh()
    End Sub

    ''' <summary>
    ''' Makes ConfigurationManager read the test process's file again. Mono's RefreshSection does
    ''' nothing, so the configuration that Mono keeps (field cfg of its configuration system) is
    ''' dropped as well.
    ''' </summary>
    Private Shared Sub Refresh()
        System.Configuration.ConfigurationManager.RefreshSection("appSettings")
        Dim objSystem As Object = GetType(System.Configuration.ConfigurationManager).GetField("configSystem", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)?.GetValue(Nothing)
        objSystem?.GetType().GetField("cfg", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.SetValue(objSystem, Nothing)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.WriteAllText(m_strProgramFile, m_strProgramText)
        IO.File.WriteAllText(m_strTestFile, m_strTestText)
        Refresh()
        If IO.Directory.Exists(BackupFolder) Then IO.Directory.Delete(BackupFolder, True)
        g_strApplicationFolderName = m_strFolderName
    End Sub

End Class
