' Defines a strongly typed DataTable, its row type and its row-event arguments for the xPostcode
' table, alongside three shared methods that read from and insert into that table on SQL Server
' through g_strConnectionString. NewRow reaches NewRowFromBuilder, which builds a clsDrxPostcode
' that caches its owning table so that its two properties can read the cached column fields. Those
' column fields must point at the table's real columns, which is why Clone reruns InitVars. Each
' shared method opens and disposes its own connection. Each one wraps failures in
' ApplicationException but rethrows ThreadAbortException unchanged.
Partial Friend NotInheritable Class clsxPostcode


    Partial Friend Class clsDtxPostcode
        Inherits TypedTableBase(Of clsDrxPostcode)

        ''' <summary>
        ''' Cached reference that the row accessors use; it has to be the "PostcodeID" column
        ''' actually held in Columns, not merely one with the same name.
        ''' </summary>
        Private m_dcPostcodeID As DataColumn

        Private m_dcPostcodeNumber As DataColumn

        ''' <summary>
        ''' Raised from OnRowDeleted only when at least one handler is attached, with the typed row
        ''' and its action.
        ''' </summary>
        Public Event xPostcodeRowDeleted As xPostcodeRowChangeEventHandler

        Public Overloads Sub AddxPostcodeRow(ByVal row As clsDrxPostcode)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The values array follows the column order set up in InitClass, ID first and number
        ''' second. For example, AddxPostcodeRow(id, "3000") gives a row whose PostcodeNumber is
        ''' "3000". Both columns reject DBNull, so a missing value makes the add fail.
        ''' </summary>
        Public Overloads Function AddxPostcodeRow(ByVal PostcodeID As System.Guid, ByVal PostcodeNumber As String) As clsDrxPostcode
            Dim rowxPostcodeRow As clsDrxPostcode = DirectCast(Me.NewRow, clsDrxPostcode)
            Dim columnValuesArray() As Object = New Object() {PostcodeID, PostcodeNumber}
            rowxPostcodeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowxPostcodeRow)
            Return rowxPostcodeRow
        End Function

        ''' <summary>
        ''' The base Clone copies the schema into a new instance from CreateInstance, but not these
        ''' cached fields. InitVars rebinds them so the clone's rows read the clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDtxPostcode = CType(MyBase.Clone, clsDtxPostcode)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Clone and Copy on the base class use this to get a clsDtxPostcode instead of a plain
        ''' DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDtxPostcode()
        End Function

        ''' <summary>
        ''' Looks columns up by name. The DataColumnCollection string indexer gives Nothing for an
        ''' unknown name, so a renamed column leaves a field unset.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcPostcodeID = Me.Columns("PostcodeID")
            Me.m_dcPostcodeNumber = Me.Columns("PostcodeNumber")
        End Sub

        ''' <summary>
        ''' Both columns are created as non-null. The order they are added in fixes the ItemArray
        ''' order that AddxPostcodeRow depends on.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcPostcodeID = New DataColumn("PostcodeID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            Me.m_dcPostcodeID.AllowDBNull = False
            Me.Columns.Add(Me.m_dcPostcodeID)
            Me.m_dcPostcodeNumber = New DataColumn("PostcodeNumber", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPostcodeNumber.AllowDBNull = False
            Me.Columns.Add(Me.m_dcPostcodeNumber)
        End Sub

        ''' <summary>
        ''' The returned row is detached; set both properties, then attach it with
        ''' AddxPostcodeRow(row).
        ''' </summary>
        Public Function NewxPostcodeRow() As clsDrxPostcode
            Return DirectCast(Me.NewRow, clsDrxPostcode)
        End Function

        ''' <summary>
        ''' NewRow calls this, which is why the DirectCast to clsDrxPostcode in NewxPostcodeRow and
        ''' AddxPostcodeRow succeeds.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrxPostcode(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrxPostcode)
        End Function

        ''' <summary>
        ''' The base call runs first, so the untyped RowChanged handlers see the change before the
        ''' typed event fires.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.xPostcodeRowChangedEvent) Is Nothing) Then
                RaiseEvent xPostcodeRowChanged(Me, New clsDtxPostcodeRowChangeEventArgs(CType(e.Row, clsDrxPostcode), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.xPostcodeRowChangingEvent) Is Nothing) Then
                RaiseEvent xPostcodeRowChanging(Me, New clsDtxPostcodeRowChangeEventArgs(CType(e.Row, clsDrxPostcode), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' By now the row's state is Deleted, so a handler reading its current values gets
        ''' DeletedRowInaccessibleException; read them in xPostcodeRowDeleting instead.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.xPostcodeRowDeletedEvent) Is Nothing) Then
                RaiseEvent xPostcodeRowDeleted(Me, New clsDtxPostcodeRowChangeEventArgs(CType(e.Row, clsDrxPostcode), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.xPostcodeRowDeletingEvent) Is Nothing) Then
                RaiseEvent xPostcodeRowDeleting(Me, New clsDtxPostcodeRowChangeEventArgs(CType(e.Row, clsDrxPostcode), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection at once, instead of leaving it marked
        ''' Deleted as DataRow.Delete would.
        ''' </summary>
        Public Sub RemovexPostcodeRow(ByVal row As clsDrxPostcode)
            Me.Rows.Remove(row)
        End Sub

        Public Delegate Sub xPostcodeRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtxPostcodeRowChangeEventArgs)
    End Class

    Friend Class clsDrxPostcode
        Inherits DataRow
        ''' <summary>
        ''' Owning table, taken once at construction, through which both properties reach their
        ''' columns.
        ''' </summary>
        Private m_dtxPostcode As clsDtxPostcode

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.m_dtxPostcode = CType(Me.Table, clsDtxPostcode)
        End Sub

        Public Property PostcodeID() As System.Guid
            Get
                ' The column forbids DBNull, so the cast to Guid does not meet a null stored
                ' value.
                Return CType(Me(Me.m_dtxPostcode.PostcodeIDColumn), System.Guid)
            End Get

            Set(Value As System.Guid)
                Me(Me.m_dtxPostcode.PostcodeIDColumn) = value
            End Set
        End Property

        Public Property PostcodeNumber() As String
            Get
                Return CType(Me(Me.m_dtxPostcode.PostcodeNumberColumn), String)
            End Get

            Set(Value As String)
                Me(Me.m_dtxPostcode.PostcodeNumberColumn) = value
            End Set
        End Property
    End Class

    Friend Class clsDtxPostcodeRowChangeEventArgs
        Inherits EventArgs
        Private eventRow As clsDrxPostcode
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As clsDrxPostcode, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrxPostcode
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Returns every row of xPostcode (PostcodeID, PostcodeNumber) in order of PostcodeNumber.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        Dim dsRetVal As New DataSet
        Try
            Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] FROM [xPostcode] ORDER BY [PostcodeNumber]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' The rows land in a DataSet table named "xPostcode", already sorted by
                        ' the ORDER BY in the query.
                        sdaAdapter.Fill(dsRetVal, "xPostcode")
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' Rethrown bare so it is not wrapped as an ApplicationException.
            Throw

        Catch exError As Exception

            ' The original exception is kept as InnerException, and its message is also copied
            ' into the new message.
            Throw New ApplicationException("clsxPostcode.GetDataSet: Error retrieving data from table ""xPostcode"": " & exError.Message, exError)

        End Try

        Return dsRetVal
    End Function

    ''' <summary>
    ''' Returns the PostcodeID of the row whose PostcodeNumber equals strPostcodeNumber, or Guid.Empty when there is none.
    ''' </summary>
    Friend Shared Function GetID(ByVal strPostcodeNumber As String) As Guid
        ' Kept when the query finds no match, so callers test the result against Guid.Empty.
        Dim guidRetVal As Guid = Guid.Empty
        Try
            ' No ORDER BY is given, so if several rows share the number, which ID is returned is
            ' not fixed.
            Dim strSQL As String = "SELECT TOP (1) [PostcodeID] FROM [xPostcode] WHERE [PostcodeNumber] = @PostcodeNumber"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@PostcodeNumber", SqlDbType.NVarChar).Value = strPostcodeNumber

                    Dim objValue As Object = scCommand.ExecuteScalar()
                    ' ExecuteScalar gives Nothing when no row matches and DBNull.Value when the
                    ' selected value is null; both leave Guid.Empty.
                    If objValue IsNot Nothing AndAlso objValue IsNot DBNull.Value Then
                        guidRetVal = CType(objValue, Guid)
                    End If
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxPostcode.GetID: Error retrieving data from table ""xPostcode"": " & exError.Message, exError)

        End Try

        Return guidRetVal
    End Function

    ''' <summary>
    ''' Inserts one row with PostcodeNumber = strPostcodeNumber on its own connection and returns the new PostcodeID.
    ''' </summary>
    Friend Shared Function Insert(ByVal strPostcodeNumber As String) As Guid
        ' The key is made on the client before the insert, so it can be returned without reading
        ' the new row back.
        Dim guidPostcodeID As Guid = Guid.NewGuid()
        Try
            Dim strSQL As String = "INSERT INTO [xPostcode] ([PostcodeID], [PostcodeNumber]) VALUES (@PostcodeID, @PostcodeNumber)"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@PostcodeID", SqlDbType.UniqueIdentifier).Value = guidPostcodeID
                    scCommand.Parameters.Add("@PostcodeNumber", SqlDbType.NVarChar).Value = strPostcodeNumber

                    ' Makes no check for an existing row with the same PostcodeNumber, so calling
                    ' Insert twice with "3000" tries two inserts.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch exError As Exception

            Throw New ApplicationException("clsxPostcode.Insert: Error inserting record to table ""xPostcode"": " & exError.Message, exError)

        End Try

        ' Reached only when the insert succeeded; any failure has already raised an
        ' ApplicationException.
        Return guidPostcodeID
    End Function
End Class
