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
            ' Rows.Remove drops the row outright instead of marking it Deleted. A later adapter
            ' update will therefore not delete it from the database.
            Me.Rows.Remove(row)
        End Sub

        '##OnEvent Methods
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            ' The base call runs first, so plain RowDeleted handlers fire before the typed event.
            ' The handler check only skips building the event args when nobody listens.
            If Not (Me.tPaymentTypeRowDeletedEvent Is Nothing) Then
                RaiseEvent tPaymentTypeRowDeleted(Me, New clsDttPaymentTypeRowChangeEventArgs(CType(e.Row, clsDrtPaymentType), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            ' Raised before the row is removed, so handlers still see it in the table.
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
        Private m_dttPaymentType As clsDttPaymentType

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The table is cast once and cached for every property. A row built by any other table
            ' type fails this cast.
            Me.m_dttPaymentType = CType(Me.Table, clsDttPaymentType)
        End Sub

        '##PropertiesRegion
        Public Property PaymentTypeID() As Guid
            Get
                ' There is no DBNull guard here, so an empty ID surfaces as a plain
                ' InvalidCastException.
                Return CType(Me(Me.m_dttPaymentType.PaymentTypeIDColumn), Guid)
            End Get
            Set(ByVal value As Guid)
                Me(Me.m_dttPaymentType.PaymentTypeIDColumn) = value
            End Set
        End Property

        Public Property PaymentTypeDescription() As String
            Get
                ' The description has no null check either, so DBNull fails the String cast.
                Return CType(Me(Me.m_dttPaymentType.PaymentTypeDescriptionColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttPaymentType.PaymentTypeDescriptionColumn) = value
            End Set
        End Property

        Public Property PaymentTypeRDOIsActive() As Boolean
            Get
                ' Reading the column when it holds DBNull fails the Boolean cast. That
                ' InvalidCastException is rethrown as StrongTypingException, so callers should
                ' test IsPaymentTypeRDOIsActiveNull first.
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

        Public Function IsPaymentTypeRDOIsActiveNull() As Boolean
            Return Me.IsNull(Me.m_dttPaymentType.PaymentTypeRDOIsActiveColumn)
        End Function

        ''' <summary>
        ''' Storing DBNull is what makes IsPaymentTypeRDOIsActiveNull return True.
        ''' </summary>
        Public Sub SetPaymentTypeRDOIsActiveNull()
            Me(Me.m_dttPaymentType.PaymentTypeRDOIsActiveColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property PaymentTypeSatExceptionIsActive() As Boolean
            Get
                ' Same rule as the RDO flag: check IsPaymentTypeSatExceptionIsActiveNull before
                ' reading.
                Try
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
            Me(Me.m_dttPaymentType.PaymentTypeSatExceptionIsActiveColumn) = Global.System.Convert.DBNull
        End Sub

    End Class

    '=============================================================================
    Friend Class clsDttPaymentTypeRowChangeEventArgs
        Inherits Global.System.EventArgs
        Private eventRow As clsDrtPaymentType
        Private eventAction As Global.System.Data.DataRowAction

        ''' <summary>
        ''' Carries the typed row plus the action reported by the base DataTable event.
        ''' </summary>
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

End Class
