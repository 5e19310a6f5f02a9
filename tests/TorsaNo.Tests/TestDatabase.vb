''' <summary>
''' Base class of the tests that use the database. xunit makes a new instance for each test, so
''' each test gets a fresh database made from the shipped script src/Database/TorsaNo.sql in a
''' folder of its own, and g_strConnectionString points the program at it (through the SQL Server
''' stand-in, "Data Source=folder;Initial Catalog=TorsaNo" opens folder/TorsaNo.db). The folder is
''' deleted after the test.
''' </summary>
Public MustInherit Class TestDatabase
    Implements IDisposable

    Protected ReadOnly DatabaseFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "TorsaNo.Tests", Guid.NewGuid().ToString("N"))

    Protected Sub New()
        IO.Directory.CreateDirectory(DatabaseFolder)
        g_strConnectionString = MakeDatabase("TorsaNo")
    End Sub

    ''' <summary>
    ''' Makes DatabaseFolder/strName.db from the script Database/strName.sql copied next to the
    ''' test assembly (the test folder, not xunit's shadow copy), and returns the connection string that opens it.
    ''' </summary>
    Protected Function MakeDatabase(ByVal strName As String) As String
        Dim strScript As String = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", strName & ".sql"))

        Using slcConnection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(DatabaseFolder, strName & ".db"))
            slcConnection.Open()
            Using slcCommand As New Mono.Data.Sqlite.SqliteCommand(strScript, slcConnection)
                slcCommand.ExecuteNonQuery()
            End Using
        End Using

        Return "Data Source=" & DatabaseFolder & ";Initial Catalog=" & strName
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        g_strConnectionString = ""
        IO.Directory.Delete(DatabaseFolder, True)
    End Sub

End Class
