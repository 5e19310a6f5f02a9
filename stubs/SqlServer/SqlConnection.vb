' Stands in for SQL Server (System.Data.SqlClient.SqlConnection, which needs a SQL Server that
' can't be had here). The work is handed to SQLite through Mono.Data.Sqlite: the connection string
' "Data Source=<folder>;Initial Catalog=<name>" opens the database file <folder>/<name>.db, and
' opening fails when that file does not exist, as SQL Server fails for a wrong server or catalog.
' Other keys (User ID, Password, Integrated Security, ...) are ignored.
Namespace Global.System.Data.SqlClient

    Public NotInheritable Class SqlConnection
        Inherits Common.DbConnection

        Private m_strConnectionString As String = ""
        Private m_strDataSource As String = ""
        Private m_strInitialCatalog As String = ""
        Private m_slcConnection As Global.Mono.Data.Sqlite.SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>
        ''' The SQLite connection behind this one while it is open.
        ''' </summary>
        Friend ReadOnly Property SqliteConnection() As Global.Mono.Data.Sqlite.SqliteConnection
            Get
                Return m_slcConnection
            End Get
        End Property

        Public Overrides Property ConnectionString() As String
            Get
                Return m_strConnectionString
            End Get
            Set(ByVal value As String)
                If State <> ConnectionState.Closed Then Throw New InvalidOperationException("Not allowed to change the 'ConnectionString' property. The connection's current state is open.")

                Dim dcsbBuilder As New Common.DbConnectionStringBuilder()
                Dim objValue As Object = Nothing

                dcsbBuilder.ConnectionString = value & ""
                m_strDataSource = If(dcsbBuilder.TryGetValue("Data Source", objValue), CStr(objValue), "")
                m_strInitialCatalog = If(dcsbBuilder.TryGetValue("Initial Catalog", objValue), CStr(objValue), "")
                m_strConnectionString = value & ""
            End Set
        End Property

        ''' <summary>
        ''' The catalog name, which is the file name of the database without ".db".
        ''' </summary>
        Public Overrides ReadOnly Property Database() As String
            Get
                Return m_strInitialCatalog
            End Get
        End Property

        ''' <summary>
        ''' The folder that holds the database files.
        ''' </summary>
        Public Overrides ReadOnly Property DataSource() As String
            Get
                Return m_strDataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion() As String
            Get
                Return m_slcConnection.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State() As ConnectionState
            Get
                If m_slcConnection Is Nothing Then Return ConnectionState.Closed
                Return m_slcConnection.State
            End Get
        End Property

        ''' <summary>
        ''' Opens [Data Source]/[Initial Catalog].db. Fails when either key is missing or the file
        ''' does not exist (it is never created here).
        ''' </summary>
        Public Overrides Sub Open()
            If State <> ConnectionState.Closed Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            If m_strDataSource.Length = 0 OrElse m_strInitialCatalog.Length = 0 Then Throw New InvalidOperationException("The connection string needs a Data Source (the folder) and an Initial Catalog (the database name).")

            Dim strFile As String = IO.Path.Combine(m_strDataSource, m_strInitialCatalog & ".db")
            Dim slcConnection As New Global.Mono.Data.Sqlite.SqliteConnection("Data Source=" & strFile & ";FailIfMissing=True;BinaryGUID=False")
            slcConnection.Open()
            m_slcConnection = slcConnection
        End Sub

        Public Overrides Sub Close()
            If m_slcConnection IsNot Nothing Then
                m_slcConnection.Dispose()
                m_slcConnection = Nothing
            End If
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Dim blnWasOpen As Boolean = (State = ConnectionState.Open)

            Close()
            m_strInitialCatalog = databaseName
            If blnWasOpen Then Open()
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As Common.DbTransaction
            Return New SqlTransaction(Me, m_slcConnection.BeginTransaction())
        End Function

        Protected Overrides Function CreateDbCommand() As Common.DbCommand
            Return New SqlCommand("", Me)
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
