' Stands in for SQL Server (System.Data.SqlClient.SqlParameter): a named value of a SqlCommand.
' As in SqlClient, a value is converted to the parameter's SqlDbType when it is sent (a Guid given
' as text becomes a Guid, a number for a Bit becomes a Boolean, ...), the type is taken from the
' value when none was set, and a parameter belongs to one parameter collection only. The converted
' value is handed to SQLite through Mono.Data.Sqlite.
Namespace Global.System.Data.SqlClient

    Public NotInheritable Class SqlParameter
        Inherits Common.DbParameter

        Private m_strParameterName As String = ""
        Private m_objValue As Object
        Private m_sdtSqlDbType As SqlDbType
        Private m_blnSqlDbTypeSet As Boolean
        Private m_intSize As Integer
        Private m_pdDirection As ParameterDirection = ParameterDirection.Input
        Private m_blnIsNullable As Boolean
        Private m_strSourceColumn As String = ""
        Private m_drvSourceVersion As DataRowVersion = DataRowVersion.Current
        Private m_blnSourceColumnNullMapping As Boolean

        ''' <summary>
        ''' The collection that holds this parameter, if any.
        ''' </summary>
        Friend m_spcParent As SqlParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal value As Object)
            m_strParameterName = parameterName
            m_objValue = value
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType)
            m_strParameterName = parameterName
            SqlDbType = dbType
        End Sub

        ''' <summary>
        ''' The precision, scale and three XML schema collection arguments are ignored in this stub,
        ''' whereas SqlClient keeps them on the parameter's Precision, Scale and XmlSchemaCollection
        ''' properties.
        ''' </summary>
        Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal precision As Byte, ByVal scale As Byte, ByVal sourceColumn As String, ByVal sourceVersion As DataRowVersion, ByVal sourceColumnNullMapping As Boolean, ByVal value As Object, ByVal xmlSchemaCollectionDatabase As String, ByVal xmlSchemaCollectionOwningSchema As String, ByVal xmlSchemaCollectionName As String)
            m_strParameterName = parameterName
            SqlDbType = dbType
            m_intSize = size
            m_pdDirection = direction
            m_strSourceColumn = sourceColumn
            m_drvSourceVersion = sourceVersion
            m_blnSourceColumnNullMapping = sourceColumnNullMapping
            m_objValue = value
        End Sub

        Public Overrides Property ParameterName() As String
            Get
                Return m_strParameterName
            End Get
            Set(ByVal value As String)
                m_strParameterName = value & ""
            End Set
        End Property

        Public Overrides Property Value() As Object
            Get
                Return m_objValue
            End Get
            Set(ByVal value As Object)
                m_objValue = value
            End Set
        End Property

        ''' <summary>
        ''' The type set on the parameter, else the one that its value maps to.
        ''' </summary>
        Public Property SqlDbType() As SqlDbType
            Get
                If m_blnSqlDbTypeSet Then Return m_sdtSqlDbType
                If m_objValue Is Nothing OrElse TypeOf m_objValue Is DBNull Then Return SqlDbType.NVarChar

                Select Case Type.GetTypeCode(m_objValue.GetType())
                    Case TypeCode.Boolean : Return SqlDbType.Bit
                    Case TypeCode.Byte : Return SqlDbType.TinyInt
                    Case TypeCode.Int16 : Return SqlDbType.SmallInt
                    Case TypeCode.Int32 : Return SqlDbType.Int
                    Case TypeCode.Int64 : Return SqlDbType.BigInt
                    Case TypeCode.Single : Return SqlDbType.Real
                    Case TypeCode.Double : Return SqlDbType.Float
                    Case TypeCode.Decimal : Return SqlDbType.Decimal
                    Case TypeCode.DateTime : Return SqlDbType.DateTime
                    Case TypeCode.String, TypeCode.Char : Return SqlDbType.NVarChar
                End Select

                If TypeOf m_objValue Is Guid Then Return SqlDbType.UniqueIdentifier
                If TypeOf m_objValue Is Byte() Then Return SqlDbType.VarBinary
                ' A TimeSpan or a DateTimeOffset value falls through to Variant in this stub,
                ' whereas SqlClient maps them to Time and DateTimeOffset.
                Return SqlDbType.Variant
            End Get
            Set(ByVal value As SqlDbType)
                m_sdtSqlDbType = value
                m_blnSqlDbTypeSet = True
            End Set
        End Property

        Public Overrides Property DbType() As DbType
            Get
                Select Case SqlDbType
                    Case SqlDbType.UniqueIdentifier : Return DbType.Guid
                    Case SqlDbType.Bit : Return DbType.Boolean
                    Case SqlDbType.TinyInt : Return DbType.Byte
                    Case SqlDbType.SmallInt : Return DbType.Int16
                    Case SqlDbType.Int : Return DbType.Int32
                    Case SqlDbType.BigInt : Return DbType.Int64
                    Case SqlDbType.Real : Return DbType.Single
                    Case SqlDbType.Float : Return DbType.Double
                    ' Money and SmallMoney give DbType.Decimal here, whereas SqlClient gives
                    ' DbType.Currency.
                    Case SqlDbType.Decimal, SqlDbType.Money, SqlDbType.SmallMoney : Return DbType.Decimal
                    ' Date and DateTime2 give DbType.DateTime here, whereas SqlClient gives
                    ' DbType.Date and DbType.DateTime2.
                    Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.Date, SqlDbType.DateTime2 : Return DbType.DateTime
                    Case SqlDbType.Binary, SqlDbType.VarBinary, SqlDbType.Image, SqlDbType.Timestamp : Return DbType.Binary
                    ' Char gives AnsiString here and NChar falls to String under Case Else,
                    ' whereas SqlClient gives AnsiStringFixedLength and StringFixedLength.
                    Case SqlDbType.VarChar, SqlDbType.Char, SqlDbType.Text : Return DbType.AnsiString
                    Case SqlDbType.Variant : Return DbType.Object
                    Case Else : Return DbType.String
                End Select
            End Get
            Set(ByVal value As DbType)
                Select Case value
                    Case DbType.Guid : SqlDbType = SqlDbType.UniqueIdentifier
                    Case DbType.Boolean : SqlDbType = SqlDbType.Bit
                    Case DbType.Byte : SqlDbType = SqlDbType.TinyInt
                    Case DbType.Int16 : SqlDbType = SqlDbType.SmallInt
                    Case DbType.Int32 : SqlDbType = SqlDbType.Int
                    Case DbType.Int64 : SqlDbType = SqlDbType.BigInt
                    Case DbType.Single : SqlDbType = SqlDbType.Real
                    Case DbType.Double : SqlDbType = SqlDbType.Float
                    ' DbType.Currency sets Decimal here, whereas SqlClient sets Money.
                    Case DbType.Decimal, DbType.Currency : SqlDbType = SqlDbType.Decimal
                    ' Date and DateTime2 set DateTime here, whereas SqlClient sets Date and
                    ' DateTime2.
                    Case DbType.Date, DbType.DateTime, DbType.DateTime2 : SqlDbType = SqlDbType.DateTime
                    Case DbType.Binary : SqlDbType = SqlDbType.VarBinary
                    Case DbType.AnsiString, DbType.AnsiStringFixedLength : SqlDbType = SqlDbType.VarChar
                    Case DbType.Object : SqlDbType = SqlDbType.Variant
                    ' Any other DbType, including StringFixedLength, Time and Xml, sets NVarChar
                    ' here, whereas SqlClient maps those three to NChar, Time and Xml.
                    Case Else : SqlDbType = SqlDbType.NVarChar
                End Select
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            m_blnSqlDbTypeSet = False
        End Sub

        Public Overrides Property Size() As Integer
            Get
                Return m_intSize
            End Get
            Set(ByVal value As Integer)
                m_intSize = value
            End Set
        End Property

        Public Overrides Property Direction() As ParameterDirection
            Get
                Return m_pdDirection
            End Get
            Set(ByVal value As ParameterDirection)
                m_pdDirection = value
            End Set
        End Property

        Public Overrides Property IsNullable() As Boolean
            Get
                Return m_blnIsNullable
            End Get
            Set(ByVal value As Boolean)
                m_blnIsNullable = value
            End Set
        End Property

        Public Overrides Property SourceColumn() As String
            Get
                Return m_strSourceColumn
            End Get
            Set(ByVal value As String)
                m_strSourceColumn = value & ""
            End Set
        End Property

        Public Overrides Property SourceVersion() As DataRowVersion
            Get
                Return m_drvSourceVersion
            End Get
            Set(ByVal value As DataRowVersion)
                m_drvSourceVersion = value
            End Set
        End Property

        Public Overrides Property SourceColumnNullMapping() As Boolean
            Get
                Return m_blnSourceColumnNullMapping
            End Get
            Set(ByVal value As Boolean)
                m_blnSourceColumnNullMapping = value
            End Set
        End Property

        ''' <summary>
        ''' The value converted to the parameter's SqlDbType, as SqlClient sends it: a Guid for
        ''' UniqueIdentifier (stored by SQLite as lower-case text), a Boolean for Bit, a Date for
        ''' the date types, text for the character types, and so on.
        ''' </summary>
        Friend Function GetValueToSend() As Object
            If m_objValue Is Nothing OrElse TypeOf m_objValue Is DBNull Then Return m_objValue
            If Not m_blnSqlDbTypeSet Then Return m_objValue

            Select Case m_sdtSqlDbType
                Case SqlDbType.UniqueIdentifier
                    If TypeOf m_objValue Is Guid Then Return m_objValue
                    If TypeOf m_objValue Is Byte() Then Return New Guid(CType(m_objValue, Byte()))
                    Return New Guid(CStr(m_objValue))
                Case SqlDbType.Bit
                    Return Convert.ToBoolean(m_objValue)
                Case SqlDbType.TinyInt
                    Return Convert.ToByte(m_objValue)
                Case SqlDbType.SmallInt
                    Return Convert.ToInt16(m_objValue)
                Case SqlDbType.Int
                    Return Convert.ToInt32(m_objValue)
                Case SqlDbType.BigInt
                    Return Convert.ToInt64(m_objValue)
                Case SqlDbType.Real
                    Return Convert.ToSingle(m_objValue)
                Case SqlDbType.Float
                    Return Convert.ToDouble(m_objValue)
                Case SqlDbType.Decimal, SqlDbType.Money, SqlDbType.SmallMoney
                    ' SQLite has no decimal type; the number is stored as a floating point value.
                    Return Convert.ToDouble(m_objValue)
                Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.Date, SqlDbType.DateTime2
                    Return Convert.ToDateTime(m_objValue)
                Case SqlDbType.NVarChar, SqlDbType.VarChar, SqlDbType.NChar, SqlDbType.Char, SqlDbType.NText, SqlDbType.Text
                    Return Convert.ToString(m_objValue)
                Case Else
                    Return m_objValue
            End Select
        End Function

    End Class

    Public NotInheritable Class SqlParameterCollection
        Inherits Common.DbParameterCollection

        Private ReadOnly m_lstParameters As New List(Of SqlParameter)

        Friend Sub New()
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As SqlParameter
            Get
                Return m_lstParameters(index)
            End Get
            Set(ByVal value As SqlParameter)
                SetParameter(index, value)
            End Set
        End Property

        Public Overloads Function Add(ByVal value As SqlParameter) As SqlParameter
            ' A Nothing argument fails here with a NullReferenceException, whereas SqlClient
            ' throws an ArgumentNullException.
            If value.m_spcParent IsNot Nothing Then Throw New ArgumentException("The SqlParameter is already contained by another SqlParameterCollection.")
            value.m_spcParent = Me
            m_lstParameters.Add(value)
            Return value
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal sqlDbType As SqlDbType) As SqlParameter
            Return Add(New SqlParameter(parameterName, sqlDbType))
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As SqlParameter
            Return Add(New SqlParameter(parameterName, value))
        End Function

        Public Overloads Sub AddRange(ByVal values() As SqlParameter)
            For Each spParameter As SqlParameter In values
                Add(spParameter)
            Next
        End Sub

        Public Overloads Overrides Function Add(ByVal value As Object) As Integer
            Add(CType(value, SqlParameter))
            Return m_lstParameters.Count - 1
        End Function

        Public Overloads Overrides Sub AddRange(ByVal values As Array)
            For Each objParameter As Object In values
                Add(CType(objParameter, SqlParameter))
            Next
        End Sub

        Public Overrides Sub Clear()
            For Each spParameter As SqlParameter In m_lstParameters
                spParameter.m_spcParent = Nothing
            Next
            m_lstParameters.Clear()
        End Sub

        Public Overloads Overrides Function Contains(ByVal value As Object) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overloads Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(m_lstParameters, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count() As Integer
            Get
                Return m_lstParameters.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return m_lstParameters.GetEnumerator()
        End Function

        Protected Overloads Overrides Function GetParameter(ByVal index As Integer) As Common.DbParameter
            Return m_lstParameters(index)
        End Function

        Protected Overloads Overrides Function GetParameter(ByVal parameterName As String) As Common.DbParameter
            Dim intIndex As Integer = IndexOf(parameterName)

            If intIndex < 0 Then Throw New IndexOutOfRangeException("An SqlParameter with ParameterName '" & parameterName & "' is not contained by this SqlParameterCollection.")
            Return m_lstParameters(intIndex)
        End Function

        Public Overloads Overrides Function IndexOf(ByVal value As Object) As Integer
            Return m_lstParameters.IndexOf(TryCast(value, SqlParameter))
        End Function

        ''' <summary>
        ''' Parameter names are matched without regard to case, as SQL Server does.
        ''' </summary>
        Public Overloads Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return m_lstParameters.FindIndex(Function(spParameter) String.Equals(spParameter.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            Dim spParameter As SqlParameter = CType(value, SqlParameter)

            If spParameter.m_spcParent IsNot Nothing Then Throw New ArgumentException("The SqlParameter is already contained by another SqlParameterCollection.")
            spParameter.m_spcParent = Me
            m_lstParameters.Insert(index, spParameter)
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            Dim intIndex As Integer = IndexOf(value)

            ' A parameter that this collection does not hold is silently ignored here, whereas
            ' SqlClient throws an ArgumentException.
            If intIndex >= 0 Then RemoveAt(intIndex)
        End Sub

        Public Overloads Overrides Sub RemoveAt(ByVal index As Integer)
            m_lstParameters(index).m_spcParent = Nothing
            m_lstParameters.RemoveAt(index)
        End Sub

        Public Overloads Overrides Sub RemoveAt(ByVal parameterName As String)
            ' For an unknown name, IndexOf gives -1, so List.RemoveAt throws an
            ' ArgumentOutOfRangeException, whereas SqlClient throws an IndexOutOfRangeException
            ' that names the parameter.
            RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overloads Overrides Sub SetParameter(ByVal index As Integer, ByVal value As Common.DbParameter)
            Dim spParameter As SqlParameter = CType(value, SqlParameter)

            If spParameter.m_spcParent IsNot Nothing AndAlso spParameter IsNot m_lstParameters(index) Then Throw New ArgumentException("The SqlParameter is already contained by another SqlParameterCollection.")
            m_lstParameters(index).m_spcParent = Nothing
            spParameter.m_spcParent = Me
            m_lstParameters(index) = spParameter
        End Sub

        Protected Overloads Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As Common.DbParameter)
            ' For an unknown name, the index of -1 makes the list lookup throw an
            ' ArgumentOutOfRangeException, not the IndexOutOfRangeException that SqlClient throws.
            SetParameter(IndexOf(parameterName), value)
        End Sub

        Public Overrides ReadOnly Property SyncRoot() As Object
            Get
                Return CType(m_lstParameters, ICollection).SyncRoot
            End Get
        End Property

    End Class

End Namespace
