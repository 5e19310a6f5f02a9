Imports System.Xml
Imports System.IO
Imports System.Configuration
Imports System.Xml.XPath

''' <summary>
''' Shared helpers for the settings file beside the executable; the private constructor below keeps
''' the class from being instantiated.
''' </summary>
Public Class clsAppConfigSettings

#Region "Function Declarations"
    Private Sub New()

    End Sub
    ''' <summary>
    ''' Method to read a value from the config file through
    ''' the ConfigurationManager.
    ''' </summary>
    '''
    Public Shared Function ReadSetting(ByVal key As String) As String
        ' Values come from the configuration the process has loaded, which WriteSetting refreshes
        ' after each save.
        Return ConfigurationManager.AppSettings(key)
    End Function

    ''' <summary>
    ''' Method to write a value to the config file.
    ''' Note: If the key does not exist, it is added
    ''' to the config file under AppSettings.
    ''' </summary>
    Public Shared Sub WriteSetting(ByVal key As String, ByVal value As String)

        ' load config document for current assembly
        Dim doc As XmlDocument = loadConfigDocument()

        ' retrieve appSettings node
        Dim node As XmlNode = doc.SelectSingleNode("//appSettings")

        Dim e As XmlElement

        ' This check sits outside the Try, so a missing section throws before any backup copy is
        ' made.
        If node Is Nothing Then
            Throw New InvalidOperationException("appSettings section not found in config file.")
        End If

        Try

            ' select the 'add' element that contains the key
            e = node.SelectSingleNode(String.Format("//add[@key='{0}']", key))
            ' The expression starts with //, so it matches an add element with this key anywhere
            ' in the document, not only under appSettings.
            If Not (e Is Nothing) Then
                ' element exists - modify it
                e.SetAttribute("value", value)
            Else
                ' element doesn't exist - create a new one 
                e = doc.CreateElement("add")
                ' A new entry is appended after the existing ones in appSettings.
                e.SetAttribute("key", key)
                e.SetAttribute("value", value)
                node.AppendChild(e)
            End If

            ' save the document
            doc.Save(getConfigFilePath)
            ConfigurationManager.RefreshSection("appSettings")
        Catch
            Throw
        Finally
            ' Runs whether or not the save succeeded, so the backup always mirrors whatever file
            ' is on disk at that moment.
            BackUpConfig(g_strApplicationFolderName)
        End Try
        
    End Sub

    ''' <summary>
    ''' Method to remove a setting from the config file,
    ''' i.e. the specified key within the AppSettings collection.
    ''' </summary>
    Public Shared Sub RemoveSetting(ByVal key As String)

        ' load config document for current assembly
        Dim doc As XmlDocument = loadConfigDocument()

        ' retrieve appSettings node
        Dim node As XmlNode = doc.SelectSingleNode("//appSettings")

        Try
            ' The InvalidOperationException is not caught by the NullReferenceException handler
            ' and reaches the caller unchanged; no backup copy is made here, unlike WriteSetting.
            If node Is Nothing Then
                Throw New InvalidOperationException("appSettings section not found in config file.")
            Else
                ' remove 'add' element with coresponding key
                node.RemoveChild(node.SelectSingleNode(String.Format("//add[@key='{0}']", key)))
                doc.Save(getConfigFilePath)
            End If
        Catch e As NullReferenceException
            ' A missing key reaches RemoveChild as Nothing; the resulting NullReferenceException
            ' is reported as a missing key.
            Throw New Exception(String.Format("The key {0} does not exist.", key), e)
        End Try
    End Sub

    ''' <summary>
    ''' Helper method to load the Configuration File.
    ''' </summary>
    Private Shared Function loadConfigDocument() As XmlDocument
        Dim doc As XmlDocument = Nothing
        Try
            doc = New XmlDocument()
            ' With no resolver, external references in the file are not fetched while loading.
            doc.XmlResolver = Nothing
            doc.Load(getConfigFilePath)
            Return doc
        Catch e As FileNotFoundException
            ' Only a missing file is wrapped; malformed XML and other load errors propagate
            ' unchanged.
            Throw New Exception("No configuration file found.", e)
        End Try
    End Function

    ''' <summary>
    ''' Returns the file path for the config file.
    ''' 
    ''' Note: In a console/win-application, the answer it pretty
    '''  simple: simply add the  ".config" to the executing 
    '''  assembly (that is the exe) location.
    ''' However in a Remoting Server application like a windows-service
    '''  or ASP.NET application like ConfigurationManager
    '''  the concepts of Application are web/app domain based 
    '''  and the config file would be the one in the ApplicationBase 
    '''  directory (generally) so the location of the executing assembly 
    '''  would be the system directory (for a win-service) or the bin
    '''  directory for a webapplication; where the applicable config file
    '''  betting upon could be machine.config, web.config (and its 
    '''  machine.config supertypes) and app.config respectively.
    ''' </summary>
    Public Shared Function getConfigFilePath() As String
        ' For example, App.exe in C:\Tools gives C:\Tools\App.exe.config.
        Return System.Reflection.Assembly.GetExecutingAssembly.Location & ".config"
    End Function

    ''' <summary>
    ''' One table with string columns Key and Value, one row per appSettings entry from the loaded
    ''' configuration; no entries gives an empty table.
    ''' </summary>
    Public Shared Function ReadConfigFile() As DataSet
        Dim DS As New DataSet
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim Col1 As New DataColumn("Key", Type.GetType("System.String"))
        Dim Col2 As New DataColumn("Value", Type.GetType("System.String"))
        dt.Columns.Add(Col1)
        dt.Columns.Add(Col2)

        For Each key As Object In System.Configuration.ConfigurationManager.AppSettings
            dr = dt.NewRow()
            dr("Key") = key
            dr("Value") = ConfigurationManager.AppSettings(key)
            dt.Rows.Add(dr)
        Next

        DS.Tables.Add(dt)
        Return DS
    End Function

    ''' <summary>
    ''' Returns False when there is no backup, no ConnectionString entry, or the connection fails;
    ''' errors are logged, never thrown.
    ''' </summary>
    Public Shared Function RestoreConfig(ByVal strApplicationFolderName As String) As Boolean
        Dim blnSuccess As Boolean = True
        Dim strPath As String = ""
        Dim strConnectionString As String = ""
        Try

            ' Same folder and file name that BackUpConfig writes, so a backup made there restores
            ' here.
            strPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & strApplicationFolderName & "\" & Path.GetFileName(System.Reflection.Assembly.GetExecutingAssembly.Location & ".config")
            If File.Exists(strPath) = True Then
                ' Overwrites the config beside the executable with the backup before the
                ' connection is tested.
                File.Copy(strPath, System.Windows.Forms.Application.StartupPath & "\" & Path.GetFileName(strPath), True)
                strConnectionString = GetNodeValueFromXML("configuration/appSettings", strPath)
            End If

            ' Or evaluates both sides, so ConnectToDatabase is called even with an empty string.
            If ConnectToDatabase(strConnectionString) = False Or strConnectionString.Length = 0 Then
                blnSuccess = False
            Else
                ' The global is changed only when the restored connection string works.
                g_strConnectionString = strConnectionString
            End If

        Catch ex As Exception
            blnSuccess = False
            WriteToLogFile("RestoreConfig", ex.Message)
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Creates the backup folder if needed and overwrites any earlier copy; errors are only logged,
    ''' so callers never fail on a backup.
    ''' </summary>
    Public Shared Sub BackUpConfig(ByVal strFolderName As String)
        Dim strPath As String
        Dim strPerDir As String = ""
        strPath = System.Reflection.Assembly.GetExecutingAssembly.Location & ".config"
        strPerDir = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & strFolderName

        Try
            If Directory.Exists(strPerDir) = False Then
                Directory.CreateDirectory(strPerDir)
            End If
            If File.Exists(strPath) Then
                File.Copy(strPath, strPerDir & "\" & Path.GetFileName(strPath), True)
            End If
        Catch ex As Exception
            WriteToLogFile("BackUpConfig", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the value attribute of the element keyed ConnectionString under the selected nodes,
    ''' or an empty string when none matches.
    ''' </summary>
    Public Shared Function GetNodeValueFromXML(ByVal strNode As String, ByVal strXMLPath As String)
        Dim strReturn As String = ""
        Dim doc As XPath.XPathDocument
        Dim nav As XPath.XPathNavigator
        Dim iterator As XPath.XPathNodeIterator
        Dim readerSettings As New XmlReaderSettings()
        ' A file containing a DTD throws instead of being parsed.
        readerSettings.DtdProcessing = DtdProcessing.Prohibit
        readerSettings.XmlResolver = Nothing
        Using reader As XmlReader = XmlReader.Create(strXMLPath, readerSettings)
            doc = New XPath.XPathDocument(reader)
        End Using
        nav = doc.CreateNavigator
        iterator = nav.Select(strNode)

        While iterator.MoveNext
            Dim movelistiterator As XPath.XPathNodeIterator
            Dim node As XPath.XPathNavigator
            node = iterator.Current
            movelistiterator = node.SelectDescendants(XPath.XPathNodeType.Element, False)

            While movelistiterator.MoveNext
                ' GetAttribute gives an empty string when key is absent, and the comparison is
                ' case-sensitive.
                If movelistiterator.Current.GetAttribute("key", "").Equals("ConnectionString") Then
                    strReturn = movelistiterator.Current.GetAttribute("value", "")
                    ' Leaves only the inner loop; a match under a later selected node replaces
                    ' this value.
                    Exit While
                End If
            End While

        End While

        Return strReturn

    End Function

    ''' <summary>
    ''' One log per day in Documents\ProductName, named ProductName_dd-MM-yy.log; a new file starts
    ''' with the header line.
    ''' </summary>
    Public Shared Sub WriteToLogFile(ByVal strFunctionName As String, ByVal strError As String)
        Dim fs As FileStream = Nothing
        Dim fi As FileStream = Nothing
        Dim strPerDir As String
        Dim strFile As String
        Dim strAppName As String
        Dim ws As StreamWriter = Nothing
        Dim wi As StreamWriter = Nothing

        strAppName = Application.ProductName
        Try
            If Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & strAppName) = False Then
                Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & strAppName)
            End If
            strFile = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & strAppName & "\" & strAppName & "_" & Format(Today, "dd-MM-yy").ToString & ".log"
            If File.Exists(strFile) = False Then
                fs = New FileStream(strFile, System.IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
                ws = New StreamWriter(fs)
                ws.WriteLine("Date,Function,Error")
                ws.WriteLine(Now & " - ," & strFunctionName & ": ," & strError)
            Else
                fs = New FileStream(strFile, System.IO.FileMode.Append, IO.FileAccess.Write)
                ws = New StreamWriter(fs)
                ws.WriteLine(Now & " - ," & strFunctionName & ": ," & strError)
            End If
            ws.Close()
            fs.Close()

        Catch ex As Exception
            If fs IsNot Nothing Then
                Try
                    fs.Dispose()
                Catch
                End Try
            End If
            ' Failures are shown instead of rethrown, so callers' own catch blocks never fail
            ' here.
            MessageBox.Show("WriteToLogFile - " & ex.Message)
        End Try
    End Sub
#End Region

End Class
