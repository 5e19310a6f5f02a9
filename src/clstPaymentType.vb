' Holds a typed table, row and event-args class for payment-type rows, plus shared methods that
' run parameterized SQL against tPaymentType and related tables. Each data method opens its own
' connection from g_strConnectionString, runs one statement and closes it. Any failure other than
' a thread abort is rethrown as an ApplicationException naming the method, with the original error
' kept inside. GetDataSet and GetRecord fill plain DataSets. The typed row resolves columns
' through its owning table, and that table wraps each delete notification in
' clsDttPaymentTypeRowChangeEventArgs.
Partial Friend NotInheritable Class clstPaymentType
    '####################################################################################
    '############################## Data Access Objects (DAO) ###########################
    '####################################################################################

    '=============================================================================
    Partial Friend Class clsDttPaymentType
        Inherits Global.System.Data.TypedTableBase(Of clsDrtPaymentType)
        '##Events
        Public Event tPaymentTypeRowDeleting As tPaymentTypeRowChangeEventHandler
        Public Event tPaymentTypeRowDeleted As tPaymentTypeRowChangeEventHandler

        '##DataRow Add-Remove Methods
        Public Sub RemovetPaymentTypeRow(ByVal row As clsDrtPaymentType)
            ' Rows.Remove takes the row out of the collection at once, so no deleted row is left
            ' for an adapter to send to the database; calling Delete on the row would keep it as
            ' deleted.
            Me.Rows.Remove(row)
        End Sub

        '##OnEvent Methods
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base call runs first, so the standard RowDeleted handlers fire before the typed
            ' event.
            MyBase.OnRowDeleted(e)
            ' The check on the event's backing field skips building the event args when nobody has
            ' subscribed.
            If Not (Me.tPaymentTypeRowDeletedEvent Is Nothing) Then
                ' The cast needs each row of this table to be a clsDrtPaymentType; any other row
                ' type would throw InvalidCastException here.
                RaiseEvent tPaymentTypeRowDeleted(Me, New clsDttPaymentTypeRowChangeEventArgs(CType(e.Row, clsDrtPaymentType), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' The deleting notice fires before the delete completes, so handlers can still read the
        ''' row's current values.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If Not (Me.tPaymentTypeRowDeletingEvent Is Nothing) Then
                RaiseEvent tPaymentTypeRowDeleting(Me, New clsDttPaymentTypeRowChangeEventArgs(CType(e.Row, clsDrtPaymentType), e.Action))
            End If
        End Sub

        '##Nested Delegates
        Public Delegate Sub tPaymentTypeRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttPaymentTypeRowChangeEventArgs)

    End Class

    '=============================================================================
    Friend Class clsDrtPaymentType
        Inherits Global.System.Data.DataRow
        ''' <summary>
        ''' The owning table, cached once at construction; every property uses its column objects to
        ''' index this row.
        ''' </summary>
        Private m_dttPaymentType As clsDttPaymentType

        ''' <summary>
        ''' Reached through the DataTable's row-building path with a DataRowBuilder, not called
        ''' directly by application code.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails if the row is built for a table that is not a clsDttPaymentType,
            ' because the columns are looked up on that type.
            Me.m_dttPaymentType = CType(Me.Table, clsDttPaymentType)
        End Sub

        '##PropertiesRegion
        Public Property PaymentTypeID() As Guid
            Get
                ' There is no Try here, so a DBNull in this column surfaces as a plain
                ' InvalidCastException rather than a StrongTypingException.
                Return CType(Me(Me.m_dttPaymentType.PaymentTypeIDColumn), Guid)
            End Get
            Set(ByVal value As Guid)
                Me(Me.m_dttPaymentType.PaymentTypeIDColumn) = value
            End Set
        End Property

        Public Property PaymentTypeDescription() As String
            Get
                Return CType(Me(Me.m_dttPaymentType.PaymentTypeDescriptionColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttPaymentType.PaymentTypeDescriptionColumn) = value
            End Set
        End Property

        Public Property PaymentTypeRDOIsActive() As Boolean
            Get
                ' A DBNull value cannot be cast to Boolean; the resulting InvalidCastException is
                ' rethrown as a StrongTypingException, with the original kept as the inner
                ' exception.
                Try
                    Return CType(Me(Me.m_dttPaymentType.PaymentTypeRDOIsActiveColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PaymentTypeRDOIsActive' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dttPaymentType.PaymentTypeRDOIsActiveColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Call this before reading PaymentTypeRDOIsActive to avoid the exception its getter throws
        ''' on DBNull.
        ''' </summary>
        Public Function IsPaymentTypeRDOIsActiveNull() As Boolean
            Return Me.IsNull(Me.m_dttPaymentType.PaymentTypeRDOIsActiveColumn)
        End Function

        Public Sub SetPaymentTypeRDOIsActiveNull()
            ' Convert.DBNull is DBNull.Value; after this, IsPaymentTypeRDOIsActiveNull returns
            ' True and the getter throws.
            Me(Me.m_dttPaymentType.PaymentTypeRDOIsActiveColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property PaymentTypeSatExceptionIsActive() As Boolean
            Get
                Try
                    ' Follows the same DBNull rule as PaymentTypeRDOIsActive, so test
                    ' IsPaymentTypeSatExceptionIsActiveNull first.
                    Return CType(Me(Me.m_dttPaymentType.PaymentTypeSatExceptionIsActiveColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PaymentTypeSatExceptionIsActive' in table 'dtDataTable' is" & _
                            " DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dttPaymentType.PaymentTypeSatExceptionIsActiveColumn) = value
            End Set
        End Property

        Public Function IsPaymentTypeSatExceptionIsActiveNull() As Boolean
            Return Me.IsNull(Me.m_dttPaymentType.PaymentTypeSatExceptionIsActiveColumn)
        End Function

        Public Sub SetPaymentTypeSatExceptionIsActiveNull()
            ' Stores DBNull.Value, so the matching Is...Null check returns True afterwards.
            Me(Me.m_dttPaymentType.PaymentTypeSatExceptionIsActiveColumn) = Global.System.Convert.DBNull
        End Sub

    End Class

    '=============================================================================
    Friend Class clsDttPaymentTypeRowChangeEventArgs
        Inherits Global.System.EventArgs
        ''' <summary>
        ''' Set once by the constructor and exposed read-only; it holds the row passed to
        ''' OnRowDeleted or OnRowDeleting.
        ''' </summary>
        Private eventRow As clsDrtPaymentType
        ''' <summary>
        ''' Holds the DataRowAction copied from the base event, which is Delete for both typed
        ''' events.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As clsDrtPaymentType, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrtPaymentType
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    '####################################################################################
    '################################## Data Methods ####################################
    '####################################################################################

    ''' <summary>
    ''' Inserts one payment type with the id chosen by the caller, on its own connection.
    ''' </summary>
    Friend Shared Sub Insert(ByVal guidPaymentTypeID As Guid, ByVal strPaymentTypeDescription As String, ByVal blnPaymentTypeRDOIsActive As Boolean, ByVal blnPaymentTypeSatExceptionIsActive As Boolean)
        Try
            Dim strSQL As String = "INSERT INTO [tPaymentType] ([PaymentTypeID], [PaymentTypeDescription], [PaymentTypeRDOIsActive], [PaymentTypeSatExceptionIsActive])" & _
                                   " VALUES (@PaymentTypeID, @PaymentTypeDescription, @PaymentTypeRDOIsActive, @PaymentTypeSatExceptionIsActive)"

            ' Each call gets its own connection, so nothing is shared between calls and no
            ' transaction spans several inserts.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@PaymentTypeID", SqlDbType.UniqueIdentifier).Value = guidPaymentTypeID
                    ' A Nothing description is passed as is and is not converted to DBNull here.
                    scCommand.Parameters.Add("@PaymentTypeDescription", SqlDbType.NVarChar).Value = strPaymentTypeDescription
                    scCommand.Parameters.Add("@PaymentTypeRDOIsActive", SqlDbType.Bit).Value = blnPaymentTypeRDOIsActive
                    scCommand.Parameters.Add("@PaymentTypeSatExceptionIsActive", SqlDbType.Bit).Value = blnPaymentTypeSatExceptionIsActive
                    ' Any SQL error, such as a constraint violation, leaves no row behind and is
                    ' caught below.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so it does not get wrapped as an
            ' ApplicationException.
            Throw
        Catch exError As Exception
            ' The message is prefixed with the method name, and the original exception stays as
            ' InnerException for callers to inspect.
            Throw New ApplicationException("clstPaymentType.Insert: Error inserting record to table ""tPaymentType"": " & exError.Message, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the description and both flags of the payment type guidPaymentTypeID.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidPaymentTypeID As Guid, ByVal strPaymentTypeDescription As String, ByVal blnPaymentTypeRDOIsActive As Boolean, ByVal blnPaymentTypeSatExceptionIsActive As Boolean)
        Try
            ' The statement matches on PaymentTypeID only, so every other column is overwritten
            ' with the values passed in.
            Dim strSQL As String = "UPDATE [tPaymentType] SET [PaymentTypeDescription] = @PaymentTypeDescription, [PaymentTypeRDOIsActive] = @PaymentTypeRDOIsActive" & _
                                   ", [PaymentTypeSatExceptionIsActive] = @PaymentTypeSatExceptionIsActive WHERE [PaymentTypeID] = @PaymentTypeID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@PaymentTypeID", SqlDbType.UniqueIdentifier).Value = guidPaymentTypeID
                    scCommand.Parameters.Add("@PaymentTypeDescription", SqlDbType.NVarChar).Value = strPaymentTypeDescription
                    scCommand.Parameters.Add("@PaymentTypeRDOIsActive", SqlDbType.Bit).Value = blnPaymentTypeRDOIsActive
                    scCommand.Parameters.Add("@PaymentTypeSatExceptionIsActive", SqlDbType.Bit).Value = blnPaymentTypeSatExceptionIsActive
                    ' The affected-row count is ignored; an id that matches no row updates nothing
                    ' and raises no error.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clstPaymentType.Update: Error updating record in table ""tPaymentType"": " & exError.Message, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Returns every payment type with all columns of tPaymentType, in order of description.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        ' The DataSet is created outside the Try. On failure the exception propagates, so a partly
        ' filled set is never returned.
        Dim dsRetVal As New DataSet
        Try
            Dim strSQL As String = "SELECT [PaymentTypeID], [PaymentTypeDescription], [PaymentTypeRDOIsActive], [PaymentTypeSatExceptionIsActive]" & _
                                   " FROM [tPaymentType] ORDER BY [PaymentTypeDescription]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' The connection is already open, so Fill leaves it open. The result lands
                        ' in a DataTable named "tPaymentType" whose columns follow the SELECT
                        ' list.
                        sdaAdapter.Fill(dsRetVal, "tPaymentType")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clstPaymentType.GetDataSet: Error retrieving data from table ""tPaymentType"": " & exError.Message, exError)
        End Try
        ' When the table has no rows, this returns a DataSet holding an empty "tPaymentType"
        ' table.
        Return dsRetVal
    End Function

    ''' <summary>
    ''' Returns the hours that the contact's payment type sets for the weekday of dtDate: the
    ''' tlnkPaymentDay row (every column) reached through the contact's active tContactAddon row and
    ''' the tDay row named like that weekday ("Monday" ... "Sunday"). The table is empty when the
    ''' contact has no active addon.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal guidContactID As Guid, ByVal dtDate As Date) As DataSet
        Dim dsRetVal As New DataSet
        Try
            ' The joins give one row for each matching tlnkPaymentDay row. A contact with several
            ' active addons can therefore return several rows, one through each addon's
            ' PaymentTypeID.
            Dim strSQL As String = "SELECT [tlnkPaymentDay].[lnkPaymentDayID], [tlnkPaymentDay].[PaymentTypeID], [tlnkPaymentDay].[DayID], [tlnkPaymentDay].[lnkPaymentDayMYOB]" & _
                                   ", [tlnkPaymentDay].[lnkPaymentDayOthers], [tlnkPaymentDay].[lnkPaymentDayNormal], [tlnkPaymentDay].[lnkPaymentDayOneHalf], [tlnkPaymentDay].[lnkPaymentDayTwo]" & _
                                   ", [tlnkPaymentDay].[lnkPaymentDayTwoHalf], [tlnkPaymentDay].[lnkPaymentDayBreakDefault], [tlnkPaymentDay].[lnkPaymentDayIsActive]" & _
                                   ", [tlnkPaymentDay].[lnkPaymentDayCreateDate], [tlnkPaymentDay].[lnkPaymentDayModifiedDate]" & _
                                   " FROM [tContactAddon] INNER JOIN [tlnkPaymentDay] ON [tContactAddon].[PaymentTypeID] = [tlnkPaymentDay].[PaymentTypeID]" & _
                                   " INNER JOIN [tDay] ON [tlnkPaymentDay].[DayID] = [tDay].[DayID]" & _
                                   " WHERE [tContactAddon].[ContactID] = @ContactID AND [tContactAddon].[ContactAddonIsActive] = 1" & _
                                   " AND [tDay].[DayDescription] = @DayDescription"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ContactID", SqlDbType.UniqueIdentifier).Value = guidContactID
                    ' DayOfWeek.ToString gives the English day name whatever the culture.
                    scCommand.Parameters.Add("@DayDescription", SqlDbType.NVarChar).Value = dtDate.DayOfWeek.ToString
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' The result table is named "tlnkPaymentDay" even though the query starts
                        ' from tContactAddon, so callers must read it by that name.
                        sdaAdapter.Fill(dsRetVal, "tlnkPaymentDay")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clstPaymentType.GetRecord: Error retrieving data from table ""tlnkPaymentDay"": " & exError.Message, exError)
        End Try
        ' When nothing matches, the DataSet holds an empty "tlnkPaymentDay" table rather than
        ' Nothing.
        Return dsRetVal
    End Function

End Class
