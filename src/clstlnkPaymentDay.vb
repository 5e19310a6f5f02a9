Partial Friend NotInheritable Class clstlnkPaymentDay

    Partial Friend Class clsDttlnkPaymentDay
        Inherits System.Data.TypedTableBase(Of clsDrtlnkPaymentDay)

#Region "Member Fields"

        ''' <summary>
        ''' Each column field is set when InitClass builds the columns and is set again by InitVars,
        ''' which looks the columns up by name. The fields always point at the column objects of
        ''' this table instance, never at those of a clone.
        ''' </summary>
        Private m_dclnkPaymentDayID As DataColumn
        Private m_dcPaymentTypeID As DataColumn
        Private m_dcDayID As DataColumn
        Private m_dclnkPaymentDayMYOB As DataColumn
        Private m_dclnkPaymentDayOthers As DataColumn
        Private m_dclnkPaymentDayNormal As DataColumn
        Private m_dclnkPaymentDayOneHalf As DataColumn
        Private m_dclnkPaymentDayTwo As DataColumn
        Private m_dclnkPaymentDayTwoHalf As DataColumn
        Private m_dclnkPaymentDayBreakDefault As DataColumn
        Private m_dclnkPaymentDayIsActive As DataColumn
        Private m_dclnkPaymentDayCreateDate As DataColumn
        Private m_dclnkPaymentDayModifiedDate As DataColumn

#End Region


#Region "Events"

        Public Delegate Sub tlnkPaymentDayRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttlnkPaymentDayRowChangeEventArgs)

        ''' <summary>
        ''' Raised from OnRowDeleted after the base handler has run. Handlers get the typed row and
        ''' the DataRowAction, wrapped in clsDttlnkPaymentDayRowChangeEventArgs.
        ''' </summary>
        Public Event tlnkPaymentDayRowDeleted As tlnkPaymentDayRowChangeEventHandler

#End Region


#Region "Row Management"

        ''' <summary>
        ''' Adds a row that was built elsewhere, normally by NewtlnkPaymentDayRow with all thirteen
        ''' columns set. Rows.Add throws if the row already belongs to this table or to another one.
        ''' </summary>
        Public Overloads Sub AddtlnkPaymentDayRow(ByVal row As clsDrtlnkPaymentDay)

            ' InitClass sets no primary key or unique constraint. Rows with a repeated
            ' lnkPaymentDayID are therefore accepted here.
            Me.Rows.Add(row)

        End Sub

        ''' <summary>
        ''' Builds the row and adds it to the table in one call, so every column gets a value before
        ''' the not-null rules are checked.
        ''' </summary>
        Public Overloads Function AddtlnkPaymentDayRow(ByVal lnkPaymentDayID As Guid, _
                                                        ByVal PaymentTypeID As Guid, _
                                                        ByVal DayID As Guid, _
                                                        ByVal lnkPaymentDayMYOB As String, _
                                                        ByVal lnkPaymentDayOthers As Decimal, _
                                                        ByVal lnkPaymentDayNormal As Decimal, _
                                                        ByVal lnkPaymentDayOneHalf As Decimal, _
                                                        ByVal lnkPaymentDayTwo As Decimal, _
                                                        ByVal lnkPaymentDayTwoHalf As Decimal, _
                                                        ByVal lnkPaymentDayBreakDefault As Decimal, _
                                                        ByVal lnkPaymentDayIsActive As Boolean, _
                                                        ByVal lnkPaymentDayCreateDate As Date, _
                                                        ByVal lnkPaymentDayModifiedDate As Date) As clsDrtlnkPaymentDay

            Dim row As clsDrtlnkPaymentDay = (CType(Me.NewRow, clsDrtlnkPaymentDay))
            ' Positions must follow the column order set up in InitClass, because ItemArray fills
            ' columns by index. Moving a column there without moving its value here puts values in
            ' the wrong columns, or throws when a value cannot convert to that column's type.
            Dim rowItemArray As Object() = {lnkPaymentDayID, _
                                            PaymentTypeID, _
                                            DayID, _
                                            lnkPaymentDayMYOB, _
                                            lnkPaymentDayOthers, _
                                            lnkPaymentDayNormal, _
                                            lnkPaymentDayOneHalf, _
                                            lnkPaymentDayTwo, _
                                            lnkPaymentDayTwoHalf, _
                                            lnkPaymentDayBreakDefault, _
                                            lnkPaymentDayIsActive, _
                                            lnkPaymentDayCreateDate, _
                                            lnkPaymentDayModifiedDate}
            ' Assigning ItemArray to the detached row converts each value to its column's type.
            ' The not-null rules are checked only when the row is added on the next line.
            row.ItemArray = rowItemArray
            ' Adding the row raises RowChanging and RowChanged through the overrides below, with
            ' the action Add. After this line the row is attached and its RowState is Added.
            Me.Rows.Add(row)

            ' The returned row is the same object now held in Rows, so later property sets on it
            ' change the table's data directly.
            Return row

        End Function

        ''' <summary>
        ''' DataTable.Clone copies the structure only, so the returned table has the same thirteen
        ''' columns and no rows.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable

            Dim cln As clsDttlnkPaymentDay = (CType(MyBase.Clone, clsDttlnkPaymentDay))
            ' MyBase.Clone copies the schema into a new table built by CreateInstance, so the
            ' cloned columns are different objects. InitVars rebinds this clone's fields to them
            ' by name; without it the clone's column fields stay Nothing.
            cln.InitVars()
            Return cln

        End Function

        Protected Overrides Function CreateInstance() As System.Data.DataTable

            ' Clone and Copy use this to get a typed table rather than a plain DataTable.
            Return New clsDttlnkPaymentDay

        End Function

        ''' <summary>
        ''' Clone calls this on the new instance after the base class has copied the columns. It
        ''' needs no more than the columns to exist already, whoever added them.
        ''' </summary>
        Friend Sub InitVars()

            ' Columns are looked up by name, so these names must match the ones used in InitClass
            ' exactly. A name with no match leaves its field set to Nothing.
            m_dclnkPaymentDayID = MyBase.Columns("lnkPaymentDayID")
            m_dcPaymentTypeID = MyBase.Columns("PaymentTypeID")
            m_dcDayID = MyBase.Columns("DayID")
            m_dclnkPaymentDayMYOB = MyBase.Columns("lnkPaymentDayMYOB")
            m_dclnkPaymentDayOthers = MyBase.Columns("lnkPaymentDayOthers")
            m_dclnkPaymentDayNormal = MyBase.Columns("lnkPaymentDayNormal")
            m_dclnkPaymentDayOneHalf = MyBase.Columns("lnkPaymentDayOneHalf")
            m_dclnkPaymentDayTwo = MyBase.Columns("lnkPaymentDayTwo")
            m_dclnkPaymentDayTwoHalf = MyBase.Columns("lnkPaymentDayTwoHalf")
            m_dclnkPaymentDayBreakDefault = MyBase.Columns("lnkPaymentDayBreakDefault")
            m_dclnkPaymentDayIsActive = MyBase.Columns("lnkPaymentDayIsActive")
            m_dclnkPaymentDayCreateDate = MyBase.Columns("lnkPaymentDayCreateDate")
            m_dclnkPaymentDayModifiedDate = MyBase.Columns("lnkPaymentDayModifiedDate")

        End Sub

        ''' <summary>
        ''' Columns are added in a fixed order, so lnkPaymentDayID gets index 0 and PaymentTypeID
        ''' index 1, and so on up to lnkPaymentDayModifiedDate at index 12. The ItemArray in
        ''' AddtlnkPaymentDayRow relies on these indexes.
        ''' </summary>
        Private Sub InitClass()

            ' Every column sets AllowDBNull to False and none has a default value. A row added
            ' while any column is still unset is rejected.
            m_dclnkPaymentDayID = New DataColumn("lnkPaymentDayID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            m_dclnkPaymentDayID.AllowDBNull = False
            MyBase.Columns.Add(m_dclnkPaymentDayID)

            ' The second and third columns are Guid keys like the first. Their values come from
            ' the caller, and this table sets no relation or uniqueness rule on them.
            m_dcPaymentTypeID = New DataColumn("PaymentTypeID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            m_dcPaymentTypeID.AllowDBNull = False
            MyBase.Columns.Add(m_dcPaymentTypeID)

            m_dcDayID = New DataColumn("DayID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            m_dcDayID.AllowDBNull = False
            MyBase.Columns.Add(m_dcDayID)

            ' The only String column. With no MaxLength set, the DataTable does not limit its
            ' length.
            m_dclnkPaymentDayMYOB = New DataColumn("lnkPaymentDayMYOB", GetType(System.String), Nothing, System.Data.MappingType.Element)
            m_dclnkPaymentDayMYOB.AllowDBNull = False
            MyBase.Columns.Add(m_dclnkPaymentDayMYOB)

            ' The six Decimal columns from here to lnkPaymentDayBreakDefault set no scale or
            ' range, so the table stores any Decimal value exactly as it is given.
            m_dclnkPaymentDayOthers = New DataColumn("lnkPaymentDayOthers", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            m_dclnkPaymentDayOthers.AllowDBNull = False
            MyBase.Columns.Add(m_dclnkPaymentDayOthers)

            m_dclnkPaymentDayNormal = New DataColumn("lnkPaymentDayNormal", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            m_dclnkPaymentDayNormal.AllowDBNull = False
            MyBase.Columns.Add(m_dclnkPaymentDayNormal)

            m_dclnkPaymentDayOneHalf = New DataColumn("lnkPaymentDayOneHalf", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            m_dclnkPaymentDayOneHalf.AllowDBNull = False
            MyBase.Columns.Add(m_dclnkPaymentDayOneHalf)

            m_dclnkPaymentDayTwo = New DataColumn("lnkPaymentDayTwo", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            m_dclnkPaymentDayTwo.AllowDBNull = False
            MyBase.Columns.Add(m_dclnkPaymentDayTwo)

            m_dclnkPaymentDayTwoHalf = New DataColumn("lnkPaymentDayTwoHalf", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            m_dclnkPaymentDayTwoHalf.AllowDBNull = False
            MyBase.Columns.Add(m_dclnkPaymentDayTwoHalf)

            m_dclnkPaymentDayBreakDefault = New DataColumn("lnkPaymentDayBreakDefault", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            m_dclnkPaymentDayBreakDefault.AllowDBNull = False
            MyBase.Columns.Add(m_dclnkPaymentDayBreakDefault)

            ' A Boolean column with AllowDBNull False must hold True or False. Because no default
            ' is set, a new row does not start as False.
            m_dclnkPaymentDayIsActive = New DataColumn("lnkPaymentDayIsActive", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            m_dclnkPaymentDayIsActive.AllowDBNull = False
            MyBase.Columns.Add(m_dclnkPaymentDayIsActive)

            ' The two DateTime columns keep the DataColumn default DateTimeMode. Their values are
            ' stored as given, with no conversion between time zones.
            m_dclnkPaymentDayCreateDate = New DataColumn("lnkPaymentDayCreateDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            m_dclnkPaymentDayCreateDate.AllowDBNull = False
            MyBase.Columns.Add(m_dclnkPaymentDayCreateDate)

            m_dclnkPaymentDayModifiedDate = New DataColumn("lnkPaymentDayModifiedDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            m_dclnkPaymentDayModifiedDate.AllowDBNull = False
            MyBase.Columns.Add(m_dclnkPaymentDayModifiedDate)

        End Sub

        Public Function NewtlnkPaymentDayRow() As clsDrtlnkPaymentDay

             ' The new row is detached, with its columns unset. Set all thirteen before adding it,
             ' or the Add fails the not-null rule.
             Return (CType(Me.NewRow, clsDrtlnkPaymentDay))

        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow

            ' Every row this table creates is a clsDrtlnkPaymentDay. That is why the CType casts
            ' on NewRow and on e.Row in the event overrides hold.
            Return New clsDrtlnkPaymentDay(builder)

        End Function

        ''' <summary>
        ''' Reports the typed row class, so arrays of rows created by the base table use the typed
        ''' class.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type

            Return GetType(clsDrtlnkPaymentDay)

        End Function

        ''' <summary>
        ''' The same event fires for adds, changes, commits and rollbacks. Handlers should read
        ''' e.Action to tell these apart rather than assume an edit.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)

            MyBase.OnRowChanged(e)
            ' The base handler runs first, then the typed event gets the same row and action
            ' wrapped in the typed argument class.
            RaiseEvent tlnkPaymentDayRowChanged(Me, New clsDttlnkPaymentDayRowChangeEventArgs(CType(e.Row, clsDrtlnkPaymentDay), e.Action))

        End Sub

        ''' <summary>
        ''' Raised before the change is applied. A handler that throws here stops the add or edit,
        ''' and the row keeps its earlier values.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)

            MyBase.OnRowChanging(e)
            RaiseEvent tlnkPaymentDayRowChanging(Me, New clsDttlnkPaymentDayRowChangeEventArgs(CType(e.Row, clsDrtlnkPaymentDay), e.Action))

        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)

            MyBase.OnRowDeleted(e)
            ' By the time this event is raised, the row is deleted. Reading its current values
            ' through the Row properties throws.
            RaiseEvent tlnkPaymentDayRowDeleted(Me, New clsDttlnkPaymentDayRowChangeEventArgs(CType(e.Row, clsDrtlnkPaymentDay), e.Action))

        End Sub

        ''' <summary>
        ''' Raised before the row is marked Deleted. Unlike in the Deleted event, its current values
        ''' can still be read here.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)

            MyBase.OnRowDeleting(e)
            RaiseEvent tlnkPaymentDayRowDeleting(Me, New clsDttlnkPaymentDayRowChangeEventArgs(CType(e.Row, clsDrtlnkPaymentDay), e.Action))

        End Sub

        ''' <summary>
        ''' Because nothing is left in the Deleted state, a data adapter update run later on this
        ''' table sends no DELETE for the removed row.
        ''' </summary>
        Public Sub RemovetlnkPaymentDayRow(ByVal row As clsDrtlnkPaymentDay)

            ' Rows.Remove takes the row out of the collection instead of marking it Deleted. Its
            ' removal therefore leaves no Deleted row state behind.
            Me.Rows.Remove(row)

        End Sub

#End Region

    End Class

    ''' <summary>
    ''' A typed row. Each property converts between the boxed value in the base Item and a typed
    ''' value, and finds its column through the owning table.
    ''' </summary>
    Friend Class clsDrtlnkPaymentDay
        Inherits System.Data.DataRow


#Region "Constructor"

        ''' <summary>
        ''' NewRowFromBuilder builds this row with the builder that the base table supplies. That
        ''' builder ties the row to its table before the cached reference below is taken.
        ''' </summary>
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)

            MyBase.New(rb)
            ' The owning table is cached once, when the row is built. The property accessors read
            ' their columns through this reference.
            m_dttlnkPaymentDay = CType(Me.Table, clsDttlnkPaymentDay)

        End Sub

#End Region


#Region "Member Fields"

        ''' <summary>
        ''' Holds the owning table, so the properties can get at its column objects. A row never
        ''' moves to another table, so the reference stays valid for the row's whole life.
        ''' </summary>
        Private m_dttlnkPaymentDay As clsDttlnkPaymentDay

#End Region


#Region "Public Properties"

        Public Property lnkPaymentDayID() As System.Guid

            Get
                ' If this column still holds DBNull, the cast throws. That happens on a new row
                ' whose value has not been set yet.
                Return CType(MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayIDColumn), System.Guid)
            End Get

            Set(ByVal value As System.Guid)

                ' On an attached row, this assignment raises RowChanging and then RowChanged with
                ' the action Change, unless BeginEdit has deferred them. The typed handlers run
                ' before the setter returns.
                MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayIDColumn) = value
            End Set

        End Property

        Public Property PaymentTypeID() As System.Guid

            Get
                ' Like the other getters, this unboxes the stored Object with CType. The value is
                ' already of the column's type, so only DBNull in an unset column can make it
                ' fail.
                Return CType(MyBase.Item(m_dttlnkPaymentDay.PaymentTypeIDColumn), System.Guid)
            End Get

            Set(ByVal value As System.Guid)

                MyBase.Item(m_dttlnkPaymentDay.PaymentTypeIDColumn) = value
            End Set

        End Property

        Public Property DayID() As System.Guid

            Get
                Return CType(MyBase.Item(m_dttlnkPaymentDay.DayIDColumn), System.Guid)
            End Get

            Set(ByVal value As System.Guid)

                MyBase.Item(m_dttlnkPaymentDay.DayIDColumn) = value
            End Set

        End Property

        Public Property lnkPaymentDayMYOB() As String

            Get
                Return CType(MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayMYOBColumn), String)
            End Get

            Set(ByVal value As String)

                ' The value set here has to meet the column's not-null rule once the row is
                ' attached. On a detached row, the rule is checked when the row is added.
                MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayMYOBColumn) = value
            End Set

        End Property

        Public Property lnkPaymentDayOthers() As Decimal

            Get
                ' Decimal columns come back exactly as stored. The getter does no rounding or
                ' scaling.
                Return CType(MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayOthersColumn), Decimal)
            End Get

            Set(ByVal value As Decimal)

                MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayOthersColumn) = value
            End Set

        End Property

        Public Property lnkPaymentDayNormal() As Decimal

            Get
                Return CType(MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayNormalColumn), Decimal)
            End Get

            Set(ByVal value As Decimal)

                MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayNormalColumn) = value
            End Set

        End Property

        Public Property lnkPaymentDayOneHalf() As Decimal

            Get
                Return CType(MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayOneHalfColumn), Decimal)
            End Get

            Set(ByVal value As Decimal)

                MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayOneHalfColumn) = value
            End Set

        End Property

        Public Property lnkPaymentDayTwo() As Decimal

            Get
                Return CType(MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayTwoColumn), Decimal)
            End Get

            Set(ByVal value As Decimal)

                MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayTwoColumn) = value
            End Set

        End Property

        Public Property lnkPaymentDayTwoHalf() As Decimal

            Get
                Return CType(MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayTwoHalfColumn), Decimal)
            End Get

            Set(ByVal value As Decimal)

                MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayTwoHalfColumn) = value
            End Set

        End Property

        Public Property lnkPaymentDayBreakDefault() As Decimal

            Get
                Return CType(MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayBreakDefaultColumn), Decimal)
            End Get

            Set(ByVal value As Decimal)

                MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayBreakDefaultColumn) = value
            End Set

        End Property

        Public Property lnkPaymentDayIsActive() As Boolean

            Get
                ' The column allows only True or False, so on a row whose value is set, the getter
                ' returns exactly what was stored.
                Return CType(MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayIsActiveColumn), Boolean)
            End Get

            Set(ByVal value As Boolean)

                MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayIsActiveColumn) = value
            End Set

        End Property

        Public Property lnkPaymentDayCreateDate() As Date

            Get
                ' DateTime values come back with the Kind they were stored with. The table does
                ' not turn them into UTC or local time.
                Return CType(MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayCreateDateColumn), Date)
            End Get

            Set(ByVal value As Date)

                MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayCreateDateColumn) = value
            End Set

        End Property

        Public Property lnkPaymentDayModifiedDate() As Date

            Get
                Return CType(MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayModifiedDateColumn), Date)
            End Get

            Set(ByVal value As Date)

                MyBase.Item(m_dttlnkPaymentDay.lnkPaymentDayModifiedDateColumn) = value
            End Set

        End Property

#End Region

    End Class

#Region "Event Argument Class"

    ''' <summary>
    ''' Carries one row and one DataRowAction to the typed event handlers. The table builds a new
    ''' instance for each event it raises.
    ''' </summary>
    Friend Class clsDttlnkPaymentDayRowChangeEventArgs
        Inherits System.EventArgs


#Region "Constructor"

        ''' <summary>
        ''' The table passes e.Row, cast to the typed row, and e.Action from the base event args
        ''' without changing them.
        ''' </summary>
        Public Sub New(ByVal row As clsDrtlnkPaymentDay, _
                        ByVal action As System.Data.DataRowAction)

            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action

        End Sub

#End Region


#Region "Member Fields"

        ''' <summary>
        ''' The row reference is the live row in the table, not a snapshot. Later edits to the row
        ''' show through this property.
        ''' </summary>
        Private eventRow As clsDrtlnkPaymentDay

        ''' <summary>
        ''' Tells which DataRowAction caused the event, such as Add, Change or Delete. The same args
        ''' class serves every row event of the table.
        ''' </summary>
        Private eventAction As System.Data.DataRowAction

#End Region


#Region "Public properties"

        ''' <summary>
        ''' The table overrides pass the row they cast from e.Row. In those events it is never
        ''' Nothing.
        ''' </summary>
        Public ReadOnly Property Row() As clsDrtlnkPaymentDay

            Get
                Return Me.eventRow
            End Get

        End Property

        ''' <summary>
        ''' Handlers tell the events apart by this value, because all of them share one delegate
        ''' type.
        ''' </summary>
        Public ReadOnly Property Action() As System.Data.DataRowAction

            Get
                Return Me.eventAction
            End Get

        End Property

#End Region

    End Class

#End Region

#Region "Methods"

    ''' <summary>
    ''' Inserts one payment day link on its own connection and returns the new lnkPaymentDayID.
    ''' The hours are in hours, e.g. 7.5.
    ''' </summary>
    Friend Shared Function Insert(ByVal guidPaymentTypeID As Guid, _
                                  ByVal guidDayID As Guid, _
                                  ByVal strlnkPaymentDayMYOB As String, _
                                  ByVal declnkPaymentDayOthers As Decimal, _
                                  ByVal declnkPaymentDayNormal As Decimal, _
                                  ByVal declnkPaymentDayOneHalf As Decimal, _
                                  ByVal declnkPaymentDayTwo As Decimal, _
                                  ByVal declnkPaymentDayTwoHalf As Decimal, _
                                  ByVal declnkPaymentDayBreakDefault As Decimal, _
                                  ByVal blnlnkPaymentDayIsActive As Boolean, _
                                  ByVal dtlnkPaymentDayCreateDate As Date, _
                                  ByVal dtlnkPaymentDayModifiedDate As Date) As Guid

        ' The key is made here in the client, not by the database. The caller gets it back without
        ' a second query, but only when the insert succeeds, since an exception skips the Return.
        Dim guidlnkPaymentDayID As Guid = Guid.NewGuid()

        Try

            ' The column list and the VALUES list pair up by position. SqlClient binds each @name
            ' to the parameter of the same name, so the order of the Parameters.Add calls below
            ' does not matter.
            Dim strSQL As String = "INSERT INTO [tlnkPaymentDay] ([lnkPaymentDayID], [PaymentTypeID], [DayID], [lnkPaymentDayMYOB], [lnkPaymentDayOthers]" & _
                                   ", [lnkPaymentDayNormal], [lnkPaymentDayOneHalf], [lnkPaymentDayTwo], [lnkPaymentDayTwoHalf], [lnkPaymentDayBreakDefault]" & _
                                   ", [lnkPaymentDayIsActive], [lnkPaymentDayCreateDate], [lnkPaymentDayModifiedDate])" & _
                                   " VALUES (@lnkPaymentDayID, @PaymentTypeID, @DayID, @lnkPaymentDayMYOB, @lnkPaymentDayOthers" & _
                                   ", @lnkPaymentDayNormal, @lnkPaymentDayOneHalf, @lnkPaymentDayTwo, @lnkPaymentDayTwoHalf, @lnkPaymentDayBreakDefault" & _
                                   ", @lnkPaymentDayIsActive, @lnkPaymentDayCreateDate, @lnkPaymentDayModifiedDate)"

            ' Each call opens and disposes its own connection with no transaction. Two Inserts
            ' made one after the other are committed separately, and a failure in the second
            ' leaves the first in place.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.Add("@lnkPaymentDayID", SqlDbType.UniqueIdentifier).Value = guidlnkPaymentDayID
                    scCommand.Parameters.Add("@PaymentTypeID", SqlDbType.UniqueIdentifier).Value = guidPaymentTypeID
                    scCommand.Parameters.Add("@DayID", SqlDbType.UniqueIdentifier).Value = guidDayID
                    ' With no size given, SqlClient takes the NVarChar size from the string's
                    ' length. A Nothing value leaves the parameter without a value, so the command
                    ' fails and the catch below wraps the error.
                    scCommand.Parameters.Add("@lnkPaymentDayMYOB", SqlDbType.NVarChar).Value = strlnkPaymentDayMYOB
                    ' With no Precision or Scale set, SqlClient takes them from each value. For
                    ' example, 7.5 is sent with scale 1 and 7.25 with scale 2.
                    scCommand.Parameters.Add("@lnkPaymentDayOthers", SqlDbType.Decimal).Value = declnkPaymentDayOthers
                    scCommand.Parameters.Add("@lnkPaymentDayNormal", SqlDbType.Decimal).Value = declnkPaymentDayNormal
                    scCommand.Parameters.Add("@lnkPaymentDayOneHalf", SqlDbType.Decimal).Value = declnkPaymentDayOneHalf
                    scCommand.Parameters.Add("@lnkPaymentDayTwo", SqlDbType.Decimal).Value = declnkPaymentDayTwo
                    scCommand.Parameters.Add("@lnkPaymentDayTwoHalf", SqlDbType.Decimal).Value = declnkPaymentDayTwoHalf
                    scCommand.Parameters.Add("@lnkPaymentDayBreakDefault", SqlDbType.Decimal).Value = declnkPaymentDayBreakDefault
                    scCommand.Parameters.Add("@lnkPaymentDayIsActive", SqlDbType.Bit).Value = blnlnkPaymentDayIsActive
                    ' SQL Server's datetime type starts in the year 1753. An unset Date, which is
                    ' 1 January of year 1, is out of range and makes the command throw, and the
                    ' catch below wraps that error.
                    scCommand.Parameters.Add("@lnkPaymentDayCreateDate", SqlDbType.DateTime).Value = dtlnkPaymentDayCreateDate
                    scCommand.Parameters.Add("@lnkPaymentDayModifiedDate", SqlDbType.DateTime).Value = dtlnkPaymentDayModifiedDate

                    ' The number of affected rows is not checked. Success here means only that the
                    ' statement ran without an error.
                    scCommand.ExecuteNonQuery()

                End Using

                ' Dispose at End Using would also close the connection. This call only closes it
                ' before disposal.
                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' ThreadAbortException is caught first and rethrown as it is, so an abort reaches the
            ' caller unwrapped instead of as an ApplicationException.
            Throw
        Catch exError As Exception
            ' Every other failure, from opening the connection, binding a parameter or running the
            ' statement, comes back as ApplicationException. The message includes the method and
            ' table names, and the original exception is kept as InnerException.
            Throw New ApplicationException("clstlnkPaymentDay.Insert: Error inserting record to table ""tlnkPaymentDay"": " & exError.Message, exError)
        End Try

        ' Reached only when ExecuteNonQuery did not throw. The returned Guid is the one sent as
        ' @lnkPaymentDayID.
        Return guidlnkPaymentDayID

    End Function

    ''' <summary>
    ''' Overwrites every column of the link guidlnkPaymentDayID, the create date included.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidlnkPaymentDayID As Guid, _
                             ByVal guidPaymentTypeID As Guid, _
                             ByVal guidDayID As Guid, _
                             ByVal strlnkPaymentDayMYOB As String, _
                             ByVal declnkPaymentDayOthers As Decimal, _
                             ByVal declnkPaymentDayNormal As Decimal, _
                             ByVal declnkPaymentDayOneHalf As Decimal, _
                             ByVal declnkPaymentDayTwo As Decimal, _
                             ByVal declnkPaymentDayTwoHalf As Decimal, _
                             ByVal declnkPaymentDayBreakDefault As Decimal, _
                             ByVal blnlnkPaymentDayIsActive As Boolean, _
                             ByVal dtlnkPaymentDayCreateDate As Date, _
                             ByVal dtlnkPaymentDayModifiedDate As Date)

        Try

            ' The key appears only in the WHERE clause and is never changed. Every other column,
            ' the create date included, is replaced by the value the caller passes.
            Dim strSQL As String = "UPDATE [tlnkPaymentDay] SET [PaymentTypeID] = @PaymentTypeID, [DayID] = @DayID, [lnkPaymentDayMYOB] = @lnkPaymentDayMYOB" & _
                                   ", [lnkPaymentDayOthers] = @lnkPaymentDayOthers, [lnkPaymentDayNormal] = @lnkPaymentDayNormal, [lnkPaymentDayOneHalf] = @lnkPaymentDayOneHalf" & _
                                   ", [lnkPaymentDayTwo] = @lnkPaymentDayTwo, [lnkPaymentDayTwoHalf] = @lnkPaymentDayTwoHalf, [lnkPaymentDayBreakDefault] = @lnkPaymentDayBreakDefault" & _
                                   ", [lnkPaymentDayIsActive] = @lnkPaymentDayIsActive, [lnkPaymentDayCreateDate] = @lnkPaymentDayCreateDate" & _
                                   ", [lnkPaymentDayModifiedDate] = @lnkPaymentDayModifiedDate WHERE [lnkPaymentDayID] = @lnkPaymentDayID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' This parameter feeds only the WHERE clause. Passing a Guid that matches no
                    ' row updates nothing.
                    scCommand.Parameters.Add("@lnkPaymentDayID", SqlDbType.UniqueIdentifier).Value = guidlnkPaymentDayID
                    scCommand.Parameters.Add("@PaymentTypeID", SqlDbType.UniqueIdentifier).Value = guidPaymentTypeID
                    scCommand.Parameters.Add("@DayID", SqlDbType.UniqueIdentifier).Value = guidDayID
                    scCommand.Parameters.Add("@lnkPaymentDayMYOB", SqlDbType.NVarChar).Value = strlnkPaymentDayMYOB
                    scCommand.Parameters.Add("@lnkPaymentDayOthers", SqlDbType.Decimal).Value = declnkPaymentDayOthers
                    scCommand.Parameters.Add("@lnkPaymentDayNormal", SqlDbType.Decimal).Value = declnkPaymentDayNormal
                    scCommand.Parameters.Add("@lnkPaymentDayOneHalf", SqlDbType.Decimal).Value = declnkPaymentDayOneHalf
                    scCommand.Parameters.Add("@lnkPaymentDayTwo", SqlDbType.Decimal).Value = declnkPaymentDayTwo
                    scCommand.Parameters.Add("@lnkPaymentDayTwoHalf", SqlDbType.Decimal).Value = declnkPaymentDayTwoHalf
                    scCommand.Parameters.Add("@lnkPaymentDayBreakDefault", SqlDbType.Decimal).Value = declnkPaymentDayBreakDefault
                    scCommand.Parameters.Add("@lnkPaymentDayIsActive", SqlDbType.Bit).Value = blnlnkPaymentDayIsActive
                    scCommand.Parameters.Add("@lnkPaymentDayCreateDate", SqlDbType.DateTime).Value = dtlnkPaymentDayCreateDate
                    scCommand.Parameters.Add("@lnkPaymentDayModifiedDate", SqlDbType.DateTime).Value = dtlnkPaymentDayModifiedDate

                    ' The affected-row count is discarded. An ID that matches no row therefore
                    ' returns normally, with no exception and no sign that nothing changed.
                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            ' Failures are wrapped the same way as in Insert, with this method's name in the
            ' message, so callers can tell from the text which operation failed.
            Throw New ApplicationException("clstlnkPaymentDay.Update: Error updating record in table ""tlnkPaymentDay"": " & exError.Message, exError)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the links of the payment type guidPaymentTypeID, one per day, with every column of
    ''' tlnkPaymentDay.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal guidPaymentTypeID As Guid) As DataSet

        ' The DataSet is created before the Try. On a failure the caller gets the wrapped
        ' exception and never a partly filled DataSet.
        Dim dsRetVal As New DataSet

        Try

            ' There is no ORDER BY, so SQL Server returns the matching rows in no guaranteed
            ' order. Callers that need an order must sort the result themselves.
            Dim strSQL As String = "SELECT [lnkPaymentDayID], [PaymentTypeID], [DayID], [lnkPaymentDayMYOB], [lnkPaymentDayOthers]" & _
                                   ", [lnkPaymentDayNormal], [lnkPaymentDayOneHalf], [lnkPaymentDayTwo], [lnkPaymentDayTwoHalf], [lnkPaymentDayBreakDefault]" & _
                                   ", [lnkPaymentDayIsActive], [lnkPaymentDayCreateDate], [lnkPaymentDayModifiedDate]" & _
                                   " FROM [tlnkPaymentDay] WHERE [PaymentTypeID] = @PaymentTypeID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.Add("@PaymentTypeID", SqlDbType.UniqueIdentifier).Value = guidPaymentTypeID

                    ' The adapter uses scCommand as its SelectCommand. Because the connection is
                    ' already open, Fill uses it as it is and leaves it open for the Close below.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' Fill adds a plain DataTable named tlnkPaymentDay, not a
                        ' clsDttlnkPaymentDay. Its column types come from the query result, and it
                        ' sets no primary key or not-null rules.
                        sdaAdapter.Fill(dsRetVal, "tlnkPaymentDay")
                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clstlnkPaymentDay.GetDataSet: Error retrieving data from table ""tlnkPaymentDay"": " & exError.Message, exError)
        End Try

        ' The DataSet holds one table. Its rows are detached from the database, so edits to them
        ' are not saved unless they are passed to Update or Insert.
        Return dsRetVal

    End Function

#End Region

End Class
