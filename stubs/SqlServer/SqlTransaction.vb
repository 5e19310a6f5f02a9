' Stands in for SQL Server (System.Data.SqlClient.SqlTransaction): a transaction of the SQLite
' connection behind a SqlConnection, handed to Mono.Data.Sqlite.
Namespace Global.System.Data.SqlClient

    Public NotInheritable Class SqlTransaction
        Inherits Common.DbTransaction

        Private ReadOnly m_scConnection As SqlConnection
        Private ReadOnly m_sltTransaction As Global.Mono.Data.Sqlite.SqliteTransaction

        Friend Sub New(ByVal scConnection As SqlConnection, ByVal sltTransaction As Global.Mono.Data.Sqlite.SqliteTransaction)
            m_scConnection = scConnection
            m_sltTransaction = sltTransaction
        End Sub

        Friend ReadOnly Property SqliteTransaction() As Global.Mono.Data.Sqlite.SqliteTransaction
            Get
                Return m_sltTransaction
            End Get
        End Property

        ''' <summary>
        ''' Gives the connection even after Commit or Rollback, whereas SqlClient's Connection is
        ''' Nothing once the transaction has completed.
        ''' </summary>
        Public Shadows ReadOnly Property Connection() As SqlConnection
            Get
                Return m_scConnection
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection() As Common.DbConnection
            Get
                Return m_scConnection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel() As IsolationLevel
            Get
                Return m_sltTransaction.IsolationLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            m_sltTransaction.Commit()
        End Sub

        Public Overrides Sub Rollback()
            m_sltTransaction.Rollback()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then m_sltTransaction.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
