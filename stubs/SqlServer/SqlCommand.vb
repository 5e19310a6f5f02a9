' Stands in for SQL Server (System.Data.SqlClient.SqlCommand): runs its T-SQL on the SQLite
' connection behind its SqlConnection through Mono.Data.Sqlite. The text is rewritten only where
' SQLite differs from SQL Server, for what the program's SQL uses (see TranslateSql); parameters
' stay parameters.
Namespace Global.System.Data.SqlClient

    ''' <summary>
    ''' Runs the command's text on the SQLite connection behind its SqlConnection. Each Execute call
    ''' builds a fresh Mono.Data.Sqlite command from the rewritten text, the timeout, the
    ''' transaction and the parameter values. It runs that command and disposes it, except for a
    ''' reader, which keeps its command until the reader closes.
    ''' </summary>
    Public NotInheritable Class SqlCommand
        Inherits Common.DbCommand

        Private m_strCommandText As String = ""
        Private m_intCommandTimeout As Integer = 30
        Private m_ctCommandType As CommandType = CommandType.Text
        Private m_blnDesignTimeVisible As Boolean = True
        Private m_urs As UpdateRowSource = UpdateRowSource.Both
        Private m_scConnection As SqlConnection
        Private m_stTransaction As SqlTransaction
        Private ReadOnly m_spcParameters As New SqlParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As SqlConnection)
            CommandText = cmdText
            m_scConnection = connection
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As SqlConnection, ByVal transaction As SqlTransaction)
            CommandText = cmdText
            m_scConnection = connection
            m_stTransaction = transaction
        End Sub

        Public Overrides Property CommandText() As String
            Get
                Return m_strCommandText
            End Get
            Set(ByVal value As String)
                m_strCommandText = value & ""
            End Set
        End Property

        Public Overrides Property CommandTimeout() As Integer
            Get
                Return m_intCommandTimeout
            End Get
            Set(ByVal value As Integer)
                ' Any value is kept, negative ones included, unlike SqlClient, which throws an
                ' ArgumentException for a negative timeout.
                m_intCommandTimeout = value
            End Set
        End Property

        ''' <summary>
        ''' Only Text is run; SQLite has no stored procedures.
        ''' </summary>
        Public Overrides Property CommandType() As CommandType
            Get
                Return m_ctCommandType
            End Get
            Set(ByVal value As CommandType)
                ' Every value is accepted, TableDirect included, which SqlClient rejects with an
                ' ArgumentOutOfRangeException; none of them changes how the text is run.
                m_ctCommandType = value
            End Set
        End Property

        Public Overrides Property DesignTimeVisible() As Boolean
            Get
                Return m_blnDesignTimeVisible
            End Get
            Set(ByVal value As Boolean)
                m_blnDesignTimeVisible = value
            End Set
        End Property

        Public Overrides Property UpdatedRowSource() As UpdateRowSource
            Get
                Return m_urs
            End Get
            Set(ByVal value As UpdateRowSource)
                m_urs = value
            End Set
        End Property

        Public Shadows Property Connection() As SqlConnection
            Get
                Return m_scConnection
            End Get
            Set(ByVal value As SqlConnection)
                m_scConnection = value
            End Set
        End Property

        Protected Overrides Property DbConnection() As Common.DbConnection
            Get
                Return m_scConnection
            End Get
            Set(ByVal value As Common.DbConnection)
                m_scConnection = CType(value, SqlConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters() As SqlParameterCollection
            Get
                Return m_spcParameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection() As Common.DbParameterCollection
            Get
                Return m_spcParameters
            End Get
        End Property

        Public Shadows Property Transaction() As SqlTransaction
            Get
                Return m_stTransaction
            End Get
            Set(ByVal value As SqlTransaction)
                m_stTransaction = value
            End Set
        End Property

        Protected Overrides Property DbTransaction() As Common.DbTransaction
            Get
                Return m_stTransaction
            End Get
            Set(ByVal value As Common.DbTransaction)
                m_stTransaction = CType(value, SqlTransaction)
            End Set
        End Property

        ''' <summary>
        ''' Commands run to the end before they return, so there is nothing to cancel.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' SQLite prepares each statement when it runs.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As Common.DbParameter
            Return New SqlParameter()
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using slcCommand As Global.Mono.Data.Sqlite.SqliteCommand = CreateSqliteCommand("ExecuteNonQuery")
                Return slcCommand.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using slcCommand As Global.Mono.Data.Sqlite.SqliteCommand = CreateSqliteCommand("ExecuteScalar")
                Return slcCommand.ExecuteScalar()
            End Using
        End Function

        Public Shadows Function ExecuteReader() As SqlDataReader
            Return CType(ExecuteDbDataReader(CommandBehavior.Default), SqlDataReader)
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As Common.DbDataReader
            Dim slcCommand As Global.Mono.Data.Sqlite.SqliteCommand = CreateSqliteCommand("ExecuteReader")

            Try
                Return New SqlDataReader(slcCommand.ExecuteReader(behavior), slcCommand)
            Catch
                slcCommand.Dispose()
                Throw
            End Try
        End Function

        ''' <summary>
        ''' A SQLite command with the translated text and the parameters' values. A parameter whose
        ''' Value is Nothing is not sent, as in SqlClient, so a statement that uses it fails.
        ''' </summary>
        Private Function CreateSqliteCommand(ByVal strMethod As String) As Global.Mono.Data.Sqlite.SqliteCommand
            If m_scConnection Is Nothing Then Throw New InvalidOperationException(strMethod & ": Connection property has not been initialized.")
            If m_scConnection.State <> ConnectionState.Open Then Throw New InvalidOperationException(strMethod & " requires an open and available Connection. The connection's current state is closed.")

            ' The text reaches SQLite rewritten by TranslateSql, whereas SqlClient sends the T-SQL
            ' to the server unchanged.
            Dim slcCommand As New Global.Mono.Data.Sqlite.SqliteCommand(TranslateSql(m_strCommandText), m_scConnection.SqliteConnection)

            slcCommand.CommandTimeout = m_intCommandTimeout
            ' Nothing here checks that the transaction belongs to this connection, and a command
            ' without a transaction still runs while the connection has one open; SqlClient throws
            ' an InvalidOperationException in both cases.
            If m_stTransaction IsNot Nothing Then slcCommand.Transaction = m_stTransaction.SqliteTransaction

            ' Every parameter is sent as an input value whatever its Direction, and nothing is
            ' copied back after the command runs, so Output and ReturnValue parameters keep their
            ' old values, unlike in SqlClient.
            For Each spParameter As SqlParameter In m_spcParameters
                If spParameter.Value IsNot Nothing Then
                    slcCommand.Parameters.Add(New Global.Mono.Data.Sqlite.SqliteParameter(spParameter.ParameterName, spParameter.GetValueToSend()))
                End If
            Next

            Return slcCommand
        End Function

#Region "T-SQL to SQLite"

        ''' <summary>
        ''' Rewrites the T-SQL constructs that the program uses and SQLite reads differently:
        ''' [dbo]. and dbo. prefixes are dropped; N'text' becomes 'text'; + next to a string literal
        ''' (string concatenation) becomes ||; SELECT TOP (n) becomes a LIMIT n at the end of the
        ''' statement; CONVERT(DATETIME, x, style) becomes datetime(x). Everything else, including
        ''' string literals, [names] and @parameters, is passed on as it is.
        ''' </summary>
        Friend Shared Function TranslateSql(ByVal strSQL As String) As String
            ' For example, SELECT TOP (5) [Name] FROM dbo.Customer WHERE [Code] = N'A' + @x
            ' becomes SELECT [Name] FROM Customer WHERE [Code] = 'A' || @x LIMIT 5.
            Dim lstTokens As List(Of String) = SplitTokens(strSQL)
            Dim sbResult As New Text.StringBuilder
            Dim strLimit As String = Nothing
            Dim intDepth As Integer = 0
            Dim intIndex As Integer = 0

            Do While intIndex < lstTokens.Count
                Dim strToken As String = lstTokens(intIndex)
                Dim strUpper As String = strToken.ToUpperInvariant()

                If (strUpper = "DBO" OrElse strUpper = "[DBO]") AndAlso NextToken(lstTokens, intIndex) = "." Then
                    ' Drop the schema name and its dot.
                    intIndex = NextIndex(lstTokens, intIndex) + 1
                    Continue Do
                End If

                If strUpper.StartsWith("N'") Then
                    strToken = strToken.Substring(1)
                ElseIf strToken = "+" AndAlso (IsStringLiteral(PreviousToken(lstTokens, intIndex)) OrElse IsStringLiteral(NextToken(lstTokens, intIndex))) Then
                    strToken = "||"
                ElseIf strUpper = "TOP" AndAlso PreviousToken(lstTokens, intIndex).ToUpperInvariant() = "SELECT" AndAlso intDepth = 0 Then
                    ' TOP (n) or TOP n: remember n for the end of the statement.
                    Dim intNext As Integer = NextIndex(lstTokens, intIndex)

                    If lstTokens(intNext) = "(" Then
                        strLimit = lstTokens(NextIndex(lstTokens, intNext))
                        intIndex = NextIndex(lstTokens, NextIndex(lstTokens, NextIndex(lstTokens, intNext)))
                    Else
                        strLimit = lstTokens(intNext)
                        intIndex = NextIndex(lstTokens, intNext)
                    End If
                    Continue Do
                ElseIf strUpper = "CONVERT" AndAlso NextToken(lstTokens, intIndex) = "(" AndAlso NextToken(lstTokens, NextIndex(lstTokens, intIndex)).ToUpperInvariant() = "DATETIME" Then
                    ' CONVERT(DATETIME, x[, style]) becomes datetime(x).
                    Dim sbValue As New Text.StringBuilder
                    Dim intLevel As Integer = 0

                    intIndex = NextIndex(lstTokens, NextIndex(lstTokens, NextIndex(lstTokens, intIndex))) + 1
                    Do While intIndex < lstTokens.Count AndAlso Not (intLevel = 0 AndAlso (lstTokens(intIndex) = "," OrElse lstTokens(intIndex) = ")"))
                        If lstTokens(intIndex) = "(" Then intLevel += 1
                        If lstTokens(intIndex) = ")" Then intLevel -= 1
                        sbValue.Append(lstTokens(intIndex))
                        intIndex += 1
                    Loop
                    ' Skip the style, if any, and the closing bracket.
                    Do While intIndex < lstTokens.Count AndAlso lstTokens(intIndex) <> ")"
                        intIndex += 1
                    Loop
                    sbResult.Append("datetime(" & TranslateSql(sbValue.ToString().Trim()) & ")")
                    intIndex += 1
                    Continue Do
                ElseIf strToken = "(" Then
                    intDepth += 1
                ElseIf strToken = ")" Then
                    intDepth -= 1
                ElseIf strToken = ";" AndAlso strLimit IsNot Nothing Then
                    sbResult.Append(" LIMIT " & strLimit)
                    strLimit = Nothing
                End If

                sbResult.Append(strToken)
                intIndex += 1
            Loop

            If strLimit IsNot Nothing Then sbResult.Append(" LIMIT " & strLimit)

            Return sbResult.ToString()
        End Function

        ''' <summary>
        ''' Splits SQL into tokens: whitespace runs, string literals ('..' and N'..', with '' inside),
        ''' [bracketed names], words (names, keywords, numbers, @parameters) and single characters.
        ''' Joined together the tokens give back the text unchanged.
        ''' </summary>
        Private Shared Function SplitTokens(ByVal strSQL As String) As List(Of String)
            Dim lstTokens As New List(Of String)
            Dim intPosition As Integer = 0

            Do While intPosition < strSQL.Length
                Dim chrCurrent As Char = strSQL(intPosition)
                Dim intEnd As Integer = intPosition + 1

                If Char.IsWhiteSpace(chrCurrent) Then
                    Do While intEnd < strSQL.Length AndAlso Char.IsWhiteSpace(strSQL(intEnd))
                        intEnd += 1
                    Loop
                ElseIf chrCurrent = "'"c OrElse ((chrCurrent = "N"c OrElse chrCurrent = "n"c) AndAlso intEnd < strSQL.Length AndAlso strSQL(intEnd) = "'"c) Then
                    If chrCurrent <> "'"c Then intEnd += 1
                    Do While intEnd < strSQL.Length
                        If strSQL(intEnd) = "'"c Then
                            If intEnd + 1 < strSQL.Length AndAlso strSQL(intEnd + 1) = "'"c Then
                                intEnd += 2
                                Continue Do
                            End If
                            intEnd += 1
                            Exit Do
                        End If
                        intEnd += 1
                    Loop
                ElseIf chrCurrent = "["c Then
                    Dim intClose As Integer = strSQL.IndexOf("]"c, intEnd)
                    intEnd = If(intClose < 0, strSQL.Length, intClose + 1)
                ElseIf Char.IsLetterOrDigit(chrCurrent) OrElse chrCurrent = "_"c OrElse chrCurrent = "@"c Then
                    Do While intEnd < strSQL.Length AndAlso (Char.IsLetterOrDigit(strSQL(intEnd)) OrElse strSQL(intEnd) = "_"c OrElse strSQL(intEnd) = "@"c)
                        intEnd += 1
                    Loop
                End If

                lstTokens.Add(strSQL.Substring(intPosition, intEnd - intPosition))
                intPosition = intEnd
            Loop

            Return lstTokens
        End Function

        Private Shared Function IsStringLiteral(ByVal strToken As String) As Boolean
            Return strToken.StartsWith("'") OrElse strToken.ToUpperInvariant().StartsWith("N'")
        End Function

        ''' <summary>
        ''' Index of the next token that is not whitespace (the count when there is none).
        ''' </summary>
        Private Shared Function NextIndex(ByVal lstTokens As List(Of String), ByVal intIndex As Integer) As Integer
            intIndex += 1
            Do While intIndex < lstTokens.Count AndAlso lstTokens(intIndex).Trim().Length = 0
                intIndex += 1
            Loop
            Return intIndex
        End Function

        Private Shared Function NextToken(ByVal lstTokens As List(Of String), ByVal intIndex As Integer) As String
            intIndex = NextIndex(lstTokens, intIndex)
            Return If(intIndex < lstTokens.Count, lstTokens(intIndex), "")
        End Function

        Private Shared Function PreviousToken(ByVal lstTokens As List(Of String), ByVal intIndex As Integer) As String
            intIndex -= 1
            Do While intIndex >= 0 AndAlso lstTokens(intIndex).Trim().Length = 0
                intIndex -= 1
            Loop
            Return If(intIndex >= 0, lstTokens(intIndex), "")
        End Function

#End Region

    End Class

End Namespace
