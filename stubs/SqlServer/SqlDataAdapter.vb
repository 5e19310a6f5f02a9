' Stands in for SQL Server (System.Data.SqlClient.SqlDataAdapter): the framework's DbDataAdapter
' fills DataSets and writes their changes back through the SqlCommands given to it, which run on
' SQLite through Mono.Data.Sqlite.
Namespace Global.System.Data.SqlClient

    ''' <summary>
    ''' Each typed property keeps its SqlCommand in the matching base DbDataAdapter property, so the
    ''' base class's Fill and Update run these same commands.
    ''' </summary>
    Public NotInheritable Class SqlDataAdapter
        Inherits Common.DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As SqlCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Shadows Property SelectCommand() As SqlCommand
            Get
                Return CType(MyBase.SelectCommand, SqlCommand)
            End Get
            Set(ByVal value As SqlCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand() As SqlCommand
            Get
                Return CType(MyBase.InsertCommand, SqlCommand)
            End Get
            Set(ByVal value As SqlCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand() As SqlCommand
            Get
                Return CType(MyBase.UpdateCommand, SqlCommand)
            End Get
            Set(ByVal value As SqlCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand() As SqlCommand
            Get
                Return CType(MyBase.DeleteCommand, SqlCommand)
            End Get
            Set(ByVal value As SqlCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property

    End Class

End Namespace
