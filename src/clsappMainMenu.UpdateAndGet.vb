Option Explicit On
Option Strict On

Imports System
Imports System.Data
Imports System.Data.SqlClient


Partial Friend NotInheritable Class clsappMainMenu


#Region "Methods - Data"

#Region "Update"

    Friend Shared Sub Update(ByVal guidMainMenuID As Guid, ParamArray aspParams() As SqlParameter)

        '******************************************************
        'TableName: appMainMenu
        '******************************************************

        'Build list of parameter names for inclusion in the SQL statement 
        Dim alParamList As New System.Collections.Generic.List(Of String)

        Try

            ' Every name is checked before the connection is opened, so a bad name leaves the
            ' table untouched.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This exception is thrown inside the Try, so the caller receives it
                    ' wrapped in the ApplicationException built by the general Catch below.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Each parameter name, minus its leading '@', becomes the column name in the
                ' SET list, so names must match appMainMenu columns exactly. For example
                ' "@MainMenuOrder" yields "[MainMenuOrder] = @MainMenuOrder", and two
                ' parameters give "[MainMenuKey] = @MainMenuKey, [MainMenuOrder] =
                ' @MainMenuOrder".
                alParamList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            'Create the SQL statement using a parameterized query
            Dim strSQL As String = ("UPDATE [appMainMenu] SET " _
                    & (String.Join(", ", alParamList.ToArray) _
                        & " WHERE [MainMenuID] = @MainMenuID"))

            'Declare a new connection object using the connection string
            Using sqlConn As New SqlConnection(mdlStartUp.g_strConnectionString)

                'Open the connection
                sqlConn.Open()

                'Declare a new command object with the SQL statement and connection
                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    'Add the @MainMenuID parameter manually since it's not exposed in the parameter list
                    sqlComm.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID

                    'Add the parameter array to the sqlCommand object
                    sqlComm.Parameters.AddRange(aspParams)

                    'Execute the SQL statement against the connection object
                    sqlComm.ExecuteNonQuery()

                End Using

                'Close the connection
                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' The abort is rethrown unchanged so that it is not wrapped into an
            ' ApplicationException like other errors.
            Throw

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message adds the
            ' method and table name.
            Throw New System.ApplicationException("clsappMainMenu.Update: Error updating record in table ""appMainMenu"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Overwrites every column of the row with guidMainMenuID. scConnection must already be
    ''' open. It is used as given and is neither opened nor closed here.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidMainMenuID As Guid, ByVal strMainMenuKey As String, ByVal strMainMenuDescription As String, ByVal intMainMenuGroup As Integer, ByVal intMainMenuLevel As Integer, ByVal intMainMenuOrder As Integer, ByVal abytMainMenuPicture() As Byte, ByVal blnMainMenuIsActive As Boolean, ByVal blnMainMenuIsAssetInventory As Nullable(Of Boolean), ByVal blnMainMenuIsTime As Nullable(Of Boolean), ByVal blnMainMenuIsPOS As Nullable(Of Boolean))

        '******************************************************
        'TableName: appMainMenu
        '******************************************************

        Try

            'Create the SQL statement using a parameterized query
            Dim strSQL As String = "UPDATE [appMainMenu] SET [MainMenuKey] = @MainMenuKey, [MainMenuDescription] = @MainMenuDescription, [MainMenuGroup] = @MainMenuGroup, [MainMenuLevel] = @MainMenuLevel, [MainMenuOrder] = @MainMenuOrder, [MainMenuPicture] = @MainMenuPicture, [MainMenuIsActive] = @MainMenuIsActive, [MainMenuIsAssetInventory] = @MainMenuIsAssetInventory, [MainMenuIsTime] = @MainMenuIsTime, [MainMenuIsPOS] = @MainMenuIsPOS WHERE [MainMenuID] = @MainMenuID"

            'Declare a new command object with the SQL statement and connection
            Using sqlComm As New SqlCommand(strSQL, scConnection)

                'Add the @MainMenuID parameter manually since it's not exposed in the parameter list
                sqlComm.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID

                'Add the parameter array to the sqlCommand object
                sqlComm.Parameters.Add("@MainMenuKey", SqlDbType.NVarChar).Value = strMainMenuKey
                sqlComm.Parameters.Add("@MainMenuDescription", SqlDbType.NVarChar).Value = strMainMenuDescription
                sqlComm.Parameters.Add("@MainMenuGroup", SqlDbType.Int).Value = intMainMenuGroup
                sqlComm.Parameters.Add("@MainMenuLevel", SqlDbType.Int).Value = intMainMenuLevel
                sqlComm.Parameters.Add("@MainMenuOrder", SqlDbType.Int).Value = intMainMenuOrder
                ' SqlClient treats a parameter whose Value is Nothing as not supplied, so a
                ' missing picture is sent as DBNull.Value to store NULL.
                If abytMainMenuPicture Is Nothing Then
                    sqlComm.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = DBNull.Value
                Else
                    sqlComm.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = abytMainMenuPicture
                End If
                sqlComm.Parameters.Add("@MainMenuIsActive", SqlDbType.Bit).Value = blnMainMenuIsActive
                ' An empty Nullable(Of Boolean) is sent as DBNull.Value, so the column becomes
                ' NULL rather than False.
                If Not blnMainMenuIsAssetInventory.HasValue Then
                    sqlComm.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = DBNull.Value
                Else
                    sqlComm.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = blnMainMenuIsAssetInventory
                End If
                If Not blnMainMenuIsTime.HasValue Then
                    sqlComm.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = DBNull.Value
                Else
                    sqlComm.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = blnMainMenuIsTime
                End If
                If Not blnMainMenuIsPOS.HasValue Then
                    sqlComm.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = DBNull.Value
                Else
                    sqlComm.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = blnMainMenuIsPOS
                End If

                'Execute the SQL statement against the connection object
                sqlComm.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsappMainMenu.Update: Error updating record in table ""appMainMenu"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Performs the same partial update as the first Update, but on the caller's connection,
    ''' which must already be open and is left open. The rules for aspParams are the same.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidMainMenuID As Guid, ParamArray aspParams() As SqlParameter)

        '******************************************************
        'TableName: appMainMenu
        '******************************************************

        'Build list of parameter names for inclusion in the SQL statement 
        Dim alParamList As New System.Collections.Generic.List(Of String)

        Try

            ' A bad name throws before any command runs, so nothing is written on the caller's
            ' connection.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alParamList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            'Create the SQL statement using a parameterized query
            Dim strSQL As String = ("UPDATE [appMainMenu] SET " _
                    & (String.Join(", ", alParamList.ToArray) _
                        & " WHERE [MainMenuID] = @MainMenuID"))

            'Declare a new command object with the SQL statement and connection
            Using sqlComm As New SqlCommand(strSQL, scConnection)

                'Add the @MainMenuID parameter manually since it's not exposed in the parameter list
                sqlComm.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID

                'Add the parameter array to the sqlCommand object
                sqlComm.Parameters.AddRange(aspParams)

                'Execute the SQL statement against the connection object
                sqlComm.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsappMainMenu.Update: Error updating record in table ""appMainMenu"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Performs a full-row update enlisted in stTransaction. Committing or rolling back is left
    ''' to the caller. SqlClient requires the command to carry the transaction when its
    ''' connection has one pending.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMainMenuID As Guid, ByVal strMainMenuKey As String, ByVal strMainMenuDescription As String, ByVal intMainMenuGroup As Integer, ByVal intMainMenuLevel As Integer, ByVal intMainMenuOrder As Integer, ByVal abytMainMenuPicture() As Byte, ByVal blnMainMenuIsActive As Boolean, ByVal blnMainMenuIsAssetInventory As Nullable(Of Boolean), ByVal blnMainMenuIsTime As Nullable(Of Boolean), ByVal blnMainMenuIsPOS As Nullable(Of Boolean))

        '******************************************************
        'TableName: appMainMenu
        '******************************************************

        Try

            'Create the SQL statement using a parameterized query
            Dim strSQL As String = "UPDATE [appMainMenu] SET [MainMenuKey] = @MainMenuKey, [MainMenuDescription] = @MainMenuDescription, [MainMenuGroup] = @MainMenuGroup, [MainMenuLevel] = @MainMenuLevel, [MainMenuOrder] = @MainMenuOrder, [MainMenuPicture] = @MainMenuPicture, [MainMenuIsActive] = @MainMenuIsActive, [MainMenuIsAssetInventory] = @MainMenuIsAssetInventory, [MainMenuIsTime] = @MainMenuIsTime, [MainMenuIsPOS] = @MainMenuIsPOS WHERE [MainMenuID] = @MainMenuID"

            'Declare a new command object with the SQL statement and connection
            Using sqlComm As New SqlCommand(strSQL, scConnection, stTransaction)

                'Add the @MainMenuID parameter manually since it's not exposed in the parameter list
                sqlComm.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID

                'Add the parameter array to the sqlCommand object
                sqlComm.Parameters.Add("@MainMenuKey", SqlDbType.NVarChar).Value = strMainMenuKey
                sqlComm.Parameters.Add("@MainMenuDescription", SqlDbType.NVarChar).Value = strMainMenuDescription
                sqlComm.Parameters.Add("@MainMenuGroup", SqlDbType.Int).Value = intMainMenuGroup
                sqlComm.Parameters.Add("@MainMenuLevel", SqlDbType.Int).Value = intMainMenuLevel
                sqlComm.Parameters.Add("@MainMenuOrder", SqlDbType.Int).Value = intMainMenuOrder
                If abytMainMenuPicture Is Nothing Then
                    sqlComm.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = DBNull.Value
                Else
                    sqlComm.Parameters.Add("@MainMenuPicture", SqlDbType.Image).Value = abytMainMenuPicture
                End If
                sqlComm.Parameters.Add("@MainMenuIsActive", SqlDbType.Bit).Value = blnMainMenuIsActive
                If Not blnMainMenuIsAssetInventory.HasValue Then
                    sqlComm.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = DBNull.Value
                Else
                    sqlComm.Parameters.Add("@MainMenuIsAssetInventory", SqlDbType.Bit).Value = blnMainMenuIsAssetInventory
                End If
                If Not blnMainMenuIsTime.HasValue Then
                    sqlComm.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = DBNull.Value
                Else
                    sqlComm.Parameters.Add("@MainMenuIsTime", SqlDbType.Bit).Value = blnMainMenuIsTime
                End If
                If Not blnMainMenuIsPOS.HasValue Then
                    sqlComm.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = DBNull.Value
                Else
                    sqlComm.Parameters.Add("@MainMenuIsPOS", SqlDbType.Bit).Value = blnMainMenuIsPOS
                End If

                'Execute the SQL statement against the connection object
                sqlComm.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsappMainMenu.Update: Error updating record in table ""appMainMenu"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Performs a partial update on the caller's open connection inside stTransaction, and the
    ''' caller commits or rolls back. The rules for aspParams are those of the first Update, and
    ''' a bad name throws before the transaction sees any statement from this call.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMainMenuID As Guid, ParamArray aspParams() As SqlParameter)

        '******************************************************
        'TableName: appMainMenu
        '******************************************************

        'Build list of parameter names for inclusion in the SQL statement 
        Dim alParamList As New System.Collections.Generic.List(Of String)

        Try

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alParamList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            'Create the SQL statement using a parameterized query
            Dim strSQL As String = ("UPDATE [appMainMenu] SET " _
                    & (String.Join(", ", alParamList.ToArray) _
                        & " WHERE [MainMenuID] = @MainMenuID"))

            'Declare a new command object with the SQL statement and connection
            Using sqlComm As New SqlCommand(strSQL, scConnection, stTransaction)

                'Add the @MainMenuID parameter manually since it's not exposed in the parameter list
                sqlComm.Parameters.Add("@MainMenuID", SqlDbType.UniqueIdentifier).Value = guidMainMenuID

                'Add the parameter array to the sqlCommand object
                sqlComm.Parameters.AddRange(aspParams)

                'Execute the SQL statement against the connection object
                sqlComm.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsappMainMenu.Update: Error updating record in table ""appMainMenu"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region "GetDataRow"

    ''' <summary>
    ''' Returns the first row of the whole table, or Nothing when the table is empty. Without an
    ''' ORDER BY, SQL Server does not promise which row comes first.
    ''' </summary>
    Friend Shared Function GetDataRow() As clsDrappMainMenu

        '******************************************************
        'TableName: appMainMenu
        '******************************************************

        Dim drReturn As clsDrappMainMenu = Nothing

        Try

            'Create the SQL query
            Dim strSQL As String = "SELECT [MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS] FROM [appMainMenu]"

            'Use the app-defined connection string 
            Using sqlConn As New SqlConnection(mdlStartUp.g_strConnectionString)

                'Open the connection
                sqlConn.Open()

                'Create the SqlCommand object
                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    'Create the SqlDataAdapter object
                    Using sqlDA As New SqlDataAdapter(sqlComm)

                        'Create a new Dataset
                        Using dtReturn As New clsDtappMainMenu

                            'Fill the DataTable
                            sqlDA.Fill(dtReturn)

                            'Identify if the query returned a row
                            If dtReturn.Rows.Count > 0 Then

                                'Return the first row from the dataset
                                drReturn = DirectCast(dtReturn.Rows(0), clsDrappMainMenu)

                            End If

                        End Using

                    End Using

                End Using

                'Close connection
                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsappMainMenu.GetDataRow: Error retrieving data from table ""appMainMenu"": " & ex.Message, ex)

        End Try

        Return drReturn

    End Function


    ''' <summary>
    ''' Returns the first row where every parameter equals its column, with the conditions
    ''' joined by AND. Parameter names, minus '@', must be column names. With no parameters the
    ''' WHERE clause is left out and this acts like the parameterless GetDataRow. When several
    ''' rows match, which one comes first is not fixed. Parameters must be new objects for each
    ''' call, for the same reason as in Update.
    ''' </summary>
    Friend Shared Function GetDataRow(ParamArray aspParams() As SqlParameter) As clsDrappMainMenu

        '******************************************************
        'TableName: appMainMenu
        '******************************************************

        Dim drReturn As clsDrappMainMenu = Nothing

        Try

            'Build list of parameter names for inclusion in the SQL statement 
            Dim alParamList As New System.Collections.Generic.List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, unlike the TrimStart used in
                ' Update.
                alParamList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            'Create the SQL query
            Dim strSQL As String = "SELECT [MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS] FROM [appMainMenu]"

            ' Without this check an empty list would leave a bare WHERE with no condition.
            If alParamList.Count > 0 Then
                strSQL += (" WHERE " _
                            & (Join(alParamList.ToArray, " AND ")))
            End If

            'Use the app-defined connection string 
            Using sqlConn As New SqlConnection(mdlStartUp.g_strConnectionString)

                'Open the connection
                sqlConn.Open()

                'Create the SqlCommand object
                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    'Add the parameter array to the sqlCommand object
                    sqlComm.Parameters.AddRange(aspParams)

                    'Create the SqlDataAdapter object
                    Using sqlDA As New SqlDataAdapter(sqlComm)

                        'Create a new Dataset
                        Using dtReturn As New clsDtappMainMenu

                            'Fill the DataTable
                            sqlDA.Fill(dtReturn)

                            'Identify if the query returned a row
                            If dtReturn.Rows.Count > 0 Then

                                'Return the first row from the dataset
                                drReturn = DirectCast(dtReturn.Rows(0), clsDrappMainMenu)

                            End If

                        End Using

                    End Using

                End Using

                'Close connection
                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsappMainMenu.GetDataRow: Error retrieving data from table ""appMainMenu"": " & ex.Message, ex)

        End Try

        Return drReturn

    End Function


    ''' <summary>
    ''' Works like GetDataRow with parameters, except that string values are compared with LIKE.
    ''' The caller therefore places any % or _ wildcards in the value, and a string without
    ''' wildcards still matches as LIKE does. Non-string values, including DBNull, use "=".
    ''' </summary>
    Friend Shared Function GetDataRowLike(ParamArray aspParams() As SqlParameter) As clsDrappMainMenu

        '******************************************************
        'TableName: appMainMenu
        '******************************************************

        Dim drReturn As clsDrappMainMenu = Nothing

        Try

            'Build list of parameter names for inclusion in the SQL statement 
            Dim alParamList As New System.Collections.Generic.List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The test is on the .NET type of Value, not on SqlDbType. For example,
                ' "@MainMenuKey" with value "ADM%" gives "[MainMenuKey] LIKE @MainMenuKey",
                ' matching keys that begin with ADM. "@MainMenuLevel" with value 1 gives
                ' "[MainMenuLevel] = @MainMenuLevel".
                If TypeOf (spParam.Value) Is String Then
                    alParamList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alParamList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            'Create the SQL query
            Dim strSQL As String = "SELECT [MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS] FROM [appMainMenu]"

            If alParamList.Count > 0 Then
                strSQL += (" WHERE " _
                            & (Join(alParamList.ToArray, " AND ")))
            End If

            'Use the app-defined connection string 
            Using sqlConn As New SqlConnection(mdlStartUp.g_strConnectionString)

                'Open the connection
                sqlConn.Open()

                'Create the SqlCommand object
                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    'Add the parameter array to the sqlCommand object
                    sqlComm.Parameters.AddRange(aspParams)

                    'Create the SqlDataAdapter object
                    Using sqlDA As New SqlDataAdapter(sqlComm)

                        'Create a new Dataset
                        Using dtReturn As New clsDtappMainMenu

                            'Fill the DataTable
                            sqlDA.Fill(dtReturn)

                            'Identify if the query returned a row
                            If dtReturn.Rows.Count > 0 Then

                                'Return the first row from the dataset
                                drReturn = DirectCast(dtReturn.Rows(0), clsDrappMainMenu)

                            End If

                        End Using

                    End Using

                End Using

                'Close connection
                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsappMainMenu.GetDataRow: Error retrieving data from table ""appMainMenu"": " & ex.Message, ex)

        End Try

        Return drReturn

    End Function


    ''' <summary>
    ''' Returns the row with guidMainMenuID, or Nothing when no row has that id. AddWithValue
    ''' takes the UniqueIdentifier type from the Guid value.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal guidMainMenuID As Guid) As clsDrappMainMenu

        '******************************************************
        'TableName: appMainMenu
        '******************************************************

        Dim drReturn As clsDrappMainMenu = Nothing

        Try

            'Create the SQL query
            Dim strSQL As String = "SELECT [MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS] FROM [appMainMenu] WHERE [MainMenuID] = @MainMenuID"

            'Use the app-defined connection string 
            Using sqlConn As New SqlConnection(mdlStartUp.g_strConnectionString)

                'Open the connection
                sqlConn.Open()

                'Create the SqlCommand object
                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    'Add the @MainMenuID parameter manually since it's not exposed in the parameter list
                    sqlComm.Parameters.AddWithValue("@MainMenuID", guidMainMenuID)

                    'Create the SqlDataAdapter object
                    Using sqlDA As New SqlDataAdapter(sqlComm)

                        'Create a new Dataset
                        Using dtReturn As New clsDtappMainMenu

                            'Fill the DataTable
                            sqlDA.Fill(dtReturn)

                            'Identify if the query returned a row
                            If dtReturn.Rows.Count > 0 Then

                                'Return the first row from the dataset
                                drReturn = DirectCast(dtReturn.Rows(0), clsDrappMainMenu)

                            End If

                        End Using

                    End Using

                End Using

                'Close connection
                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsappMainMenu.GetDataRow: Error retrieving data from table ""appMainMenu"": " & ex.Message, ex)

        End Try

        Return drReturn

    End Function

#End Region

#Region "GetDataTable"

    ''' <summary>
    ''' Returns all rows in no fixed order. When appMainMenu has no rows the result is an empty
    ''' table, not Nothing. The returned table is not disposed here, so the caller owns it.
    ''' </summary>
    Friend Shared Function GetDataTable() As clsDtappMainMenu

        '******************************************************
        'TableName: appMainMenu
        '******************************************************

        Dim dtReturn As clsDtappMainMenu

        Try

            'Create the SQL query
            Dim strSQL As String = "SELECT [MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS] FROM [appMainMenu]"

            'Use the app-defined connection string 
            Using sqlConn As New SqlConnection(mdlStartUp.g_strConnectionString)

                'Open the connection
                sqlConn.Open()

                'Create the SqlCommand object
                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    'Create the SqlDataAdapter object
                    Using sqlDA As New SqlDataAdapter(sqlComm)

                        'Create a new Dataset
                        dtReturn = New clsDtappMainMenu

                        'Fill the DataTable
                        sqlDA.Fill(dtReturn)

                    End Using

                End Using

                'Close connection
                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsappMainMenu.GetDataTable: Error retrieving data from table ""appMainMenu"": " & ex.Message, ex)

        End Try

        Return dtReturn

    End Function


    ''' <summary>
    ''' Returns every row of appMainMenu sorted by strOrderBy. The sort order is checked against
    ''' the column list before any connection is opened, so a rejected sort order throws and no
    ''' query runs.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtappMainMenu

        '******************************************************
        'TableName: appMainMenu
        '******************************************************

        Dim dtReturn As clsDtappMainMenu

        Try

            'Allow only known column names, each with an optional sort direction
            Dim astrAllowedColumns() As String = {"MainMenuID", "MainMenuKey", "MainMenuDescription", "MainMenuGroup", "MainMenuLevel", "MainMenuOrder", "MainMenuPicture", "MainMenuIsActive", "MainMenuIsAssetInventory", "MainMenuIsTime", "MainMenuIsPOS"}
            ' An empty string splits into one empty part and is rejected. Nothing fails on
            ' Split. In both cases the caller receives an ApplicationException from the outer
            ' Catch.
            For Each strOrderPart As String In strOrderBy.Split(","c)
                Dim astrTokens() As String = strOrderPart.Trim.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                ' Column names cannot be passed as parameters, so strOrderBy goes into the SQL
                ' text as written. Each comma-separated part must therefore be exactly one
                ' allowed column name, optionally in square brackets, followed by an optional
                ' ASC or DESC in any letter case. For example "MainMenuGroup, [MainMenuOrder]
                ' desc" passes, while "1" or "MainMenuOrder DESC NULLS" is rejected.
                If astrTokens.Length = 0 OrElse astrTokens.Length > 2 _
                        OrElse Not astrAllowedColumns.Contains(astrTokens(0).Trim("["c, "]"c), StringComparer.OrdinalIgnoreCase) _
                        OrElse (astrTokens.Length = 2 AndAlso Not {"ASC", "DESC"}.Contains(astrTokens(1).ToUpperInvariant)) Then
                    Throw New System.ApplicationException("Invalid sort order: " & strOrderBy)
                End If
            Next

            'Create the SQL query
            Dim strSQL As String = "SELECT [MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS] FROM [appMainMenu] ORDER BY " & strOrderBy

            'Use the app-defined connection string 
            Using sqlConn As New SqlConnection(mdlStartUp.g_strConnectionString)

                'Open the connection
                sqlConn.Open()

                'Create the SqlCommand object
                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    'Create the SqlDataAdapter object
                    Using sqlDA As New SqlDataAdapter(sqlComm)

                        'Create a new Dataset
                        dtReturn = New clsDtappMainMenu

                        'Fill the DataTable
                        sqlDA.Fill(dtReturn)

                    End Using

                End Using

                'Close connection
                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsappMainMenu.GetDataTable: Error retrieving data from table ""appMainMenu"": " & ex.Message, ex)

        End Try

        Return dtReturn

    End Function


#End Region

#Region "GetDataSet"

    ''' <summary>
    ''' Returns the rows where every parameter equals its column (the name minus '@'), in
    ''' MainMenuOrder. With no parameters every row is returned.
    ''' </summary>
    Friend Shared Function GetDataSet(ParamArray aspParams() As SqlParameter) As DataSet

        Return GetDataSet(False, aspParams)

    End Function


    ''' <summary>
    ''' Same as GetDataSet(aspParams), except that with blnWildcard True a String value is compared
    ''' with LIKE, as in GetDataRowLike.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal blnWildcard As Boolean, ParamArray aspParams() As SqlParameter) As DataSet

        Return FillDataSet("GetDataSet", "SELECT [MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS] FROM [appMainMenu]", blnWildcard, aspParams)

    End Function


    ''' <summary>
    ''' Returns the menu rows joined to their privilege links, so the parameters may also name the
    ''' lnkPrivilegeMenu columns, e.g. "@PrivilegeID" and "@lnkPrivilegeMenuIsActive". The columns
    ''' returned are those of appMainMenu, in MainMenuOrder.
    ''' </summary>
    Friend Shared Function GetDataSetMenu(ByVal blnWildcard As Boolean, ParamArray aspParams() As SqlParameter) As DataSet

        Return FillDataSet("GetDataSetMenu", "SELECT [appMainMenu].[MainMenuID], [appMainMenu].[MainMenuKey], [appMainMenu].[MainMenuDescription], [appMainMenu].[MainMenuGroup], [appMainMenu].[MainMenuLevel], [appMainMenu].[MainMenuOrder], [appMainMenu].[MainMenuPicture], [appMainMenu].[MainMenuIsActive], [appMainMenu].[MainMenuIsAssetInventory], [appMainMenu].[MainMenuIsTime], [appMainMenu].[MainMenuIsPOS] FROM [appMainMenu] INNER JOIN [lnkPrivilegeMenu] ON [appMainMenu].[MainMenuID] = [lnkPrivilegeMenu].[MainMenuID]", blnWildcard, aspParams)

    End Function


    ''' <summary>
    ''' Returns the row with guidMainMenuID as a DataSet, whose first table is empty when no row
    ''' has that id.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal guidMainMenuID As Guid) As DataSet

        Return GetDataSet(New SqlParameter("@MainMenuID", guidMainMenuID))

    End Function


    ''' <summary>
    ''' Runs strSelect with a WHERE built from the parameters (joined by AND) and ORDER BY
    ''' MainMenuOrder, and returns the rows in a new DataSet. strMethod names the caller in the
    ''' error message.
    ''' </summary>
    Private Shared Function FillDataSet(ByVal strMethod As String, ByVal strSelect As String, ByVal blnWildcard As Boolean, ByVal aspParams() As SqlParameter) As DataSet

        '******************************************************
        'TableName: appMainMenu
        '******************************************************

        Dim dsReturn As New DataSet

        Try

            'Build list of parameter names for inclusion in the SQL statement 
            Dim alParamList As New System.Collections.Generic.List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If blnWildcard AndAlso TypeOf (spParam.Value) Is String Then
                    alParamList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alParamList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            'Create the SQL query
            Dim strSQL As String = strSelect

            If alParamList.Count > 0 Then
                strSQL += (" WHERE " _
                            & (Join(alParamList.ToArray, " AND ")))
            End If

            strSQL += " ORDER BY [MainMenuOrder]"

            'Use the app-defined connection string 
            Using sqlConn As New SqlConnection(mdlStartUp.g_strConnectionString)

                'Open the connection
                sqlConn.Open()

                'Create the SqlCommand object
                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    'Add the parameter array to the sqlCommand object
                    sqlComm.Parameters.AddRange(aspParams)

                    'Create the SqlDataAdapter object
                    Using sqlDA As New SqlDataAdapter(sqlComm)

                        'Fill the DataSet
                        sqlDA.Fill(dsReturn, "appMainMenu")

                    End Using

                End Using

                'Close connection
                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsappMainMenu." & strMethod & ": Error retrieving data from table ""appMainMenu"": " & ex.Message, ex)

        End Try

        Return dsReturn

    End Function

#End Region


#End Region


End Class
