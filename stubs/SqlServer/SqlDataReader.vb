' Stands in for SQL Server (System.Data.SqlClient.SqlDataReader): reads the rows of a SqlCommand
' from the Mono.Data.Sqlite reader behind it. SQLite gives the .NET type of each column from its
' declared type, so UNIQUEIDENTIFIER reads as Guid, BIT as Boolean, DATETIME as Date, FLOAT as
' Double, INT as Integer, IMAGE as Byte() and NVARCHAR as String, as from SQL Server.
Namespace Global.System.Data.SqlClient

    ''' <summary>
    ''' Forwards each member to the wrapped Mono.Data.Sqlite reader and also owns the SQLite command
    ''' that produced it. Close disposes that command, and Dispose reaches Close, so the command
    ''' lives as long as the reader is open.
    ''' </summary>
    Public NotInheritable Class SqlDataReader
        Inherits Common.DbDataReader

        Private ReadOnly m_sldrReader As Global.Mono.Data.Sqlite.SqliteDataReader
        Private ReadOnly m_slcCommand As Global.Mono.Data.Sqlite.SqliteCommand

        Friend Sub New(ByVal sldrReader As Global.Mono.Data.Sqlite.SqliteDataReader, ByVal slcCommand As Global.Mono.Data.Sqlite.SqliteCommand)
            m_sldrReader = sldrReader
            m_slcCommand = slcCommand
        End Sub

        ''' <summary>
        ''' Closes the reader and frees the SQLite command that it reads from.
        ''' </summary>
        Public Overrides Sub Close()
            m_sldrReader.Close()
            m_slcCommand.Dispose()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Function Read() As Boolean
            Return m_sldrReader.Read()
        End Function

        Public Overrides Function NextResult() As Boolean
            Return m_sldrReader.NextResult()
        End Function

        Public Overrides ReadOnly Property Depth() As Integer
            Get
                Return m_sldrReader.Depth
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount() As Integer
            Get
                Return m_sldrReader.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows() As Boolean
            Get
                Return m_sldrReader.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed() As Boolean
            Get
                Return m_sldrReader.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected() As Integer
            Get
                Return m_sldrReader.RecordsAffected
            End Get
        End Property

        Default Public Overloads Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return m_sldrReader.GetValue(ordinal)
            End Get
        End Property

        Default Public Overloads Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return m_sldrReader.GetValue(m_sldrReader.GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return m_sldrReader.GetBoolean(ordinal)
        End Function

        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return m_sldrReader.GetByte(ordinal)
        End Function

        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return m_sldrReader.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return m_sldrReader.GetChar(ordinal)
        End Function

        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return m_sldrReader.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return m_sldrReader.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As Date
            Return m_sldrReader.GetDateTime(ordinal)
        End Function

        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return m_sldrReader.GetDecimal(ordinal)
        End Function

        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return m_sldrReader.GetDouble(ordinal)
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New Common.DbEnumerator(Me)
        End Function

        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return m_sldrReader.GetFieldType(ordinal)
        End Function

        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return m_sldrReader.GetFloat(ordinal)
        End Function

        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return m_sldrReader.GetGuid(ordinal)
        End Function

        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return m_sldrReader.GetInt16(ordinal)
        End Function

        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return m_sldrReader.GetInt32(ordinal)
        End Function

        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return m_sldrReader.GetInt64(ordinal)
        End Function

        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return m_sldrReader.GetName(ordinal)
        End Function

        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Return m_sldrReader.GetOrdinal(name)
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Return m_sldrReader.GetSchemaTable()
        End Function

        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return m_sldrReader.GetString(ordinal)
        End Function

        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            Return m_sldrReader.GetValue(ordinal)
        End Function

        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Return m_sldrReader.GetValues(values)
        End Function

        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return m_sldrReader.IsDBNull(ordinal)
        End Function

    End Class

End Namespace
