Partial Friend NotInheritable Class clstTimeSheet

    ''' <summary>
    ''' Typed table of tTimeSheet, whose rows are clsDrtTimeSheet. The column properties are the
    ''' ones that the typed properties of clsDrtTimeSheet read and write.
    ''' </summary>
    Friend Class clsDttTimeSheet
        Inherits TypedTableBase(Of clsDrtTimeSheet)

        ''' <summary>
        ''' TimeSheetShiftTotal through TimeSheetRDO are String columns, so any sum or comparison of
        ''' those amounts needs a conversion first. The two start and end times, the send date and
        ''' the send flag keep their .NET types. Fill places each result column into the column of
        ''' the same name added here.
        ''' </summary>
        Public Sub New()
            Me.TableName = "tTimeSheet"
            Me.Columns.Add("TimeSheetID", GetType(Guid))
            Me.Columns.Add("ContactID", GetType(Guid))
            Me.Columns.Add("TimeSheetStartTime", GetType(Date))
            Me.Columns.Add("TimeSheetEndTime", GetType(Date))
            Me.Columns.Add("TimeSheetShiftTotal", GetType(String))
            Me.Columns.Add("TimeSheetBreakTotal", GetType(String))
            Me.Columns.Add("TimeSheetNormalTime", GetType(String))
            Me.Columns.Add("TimeSheetOneHalfTimes", GetType(String))
            Me.Columns.Add("TimeSheetTwoTimes", GetType(String))
            Me.Columns.Add("TimeSheetTwoHalfTimes", GetType(String))
            Me.Columns.Add("TimeSheetSickTime", GetType(String))
            Me.Columns.Add("TimeSheetAnnualTime", GetType(String))
            Me.Columns.Add("TimeSheetOtherTime", GetType(String))
            Me.Columns.Add("TimeSheetRDO", GetType(String))
            Me.Columns.Add("TimeSheetIsSentToMYOB", GetType(Boolean))
            Me.Columns.Add("TimeSheetSentToMYOBDate", GetType(Date))
            Me.Columns.Add("TimeSheetComment", GetType(String))
        End Sub

        ''' <summary>
        ''' Each of these properties looks its column up by name on every call. The indexer returns
        ''' Nothing when the name is absent, so these strings must match the names added in the
        ''' constructor exactly.
        ''' </summary>
        Public ReadOnly Property TimeSheetSickTimeColumn() As DataColumn
            Get
                Return Me.Columns("TimeSheetSickTime")
            End Get
        End Property

        Public ReadOnly Property TimeSheetAnnualTimeColumn() As DataColumn
            Get
                Return Me.Columns("TimeSheetAnnualTime")
            End Get
        End Property

        Public ReadOnly Property TimeSheetOtherTimeColumn() As DataColumn
            Get
                Return Me.Columns("TimeSheetOtherTime")
            End Get
        End Property

        Public ReadOnly Property TimeSheetRDOColumn() As DataColumn
            Get
                Return Me.Columns("TimeSheetRDO")
            End Get
        End Property

        Public ReadOnly Property TimeSheetIsSentToMYOBColumn() As DataColumn
            Get
                Return Me.Columns("TimeSheetIsSentToMYOB")
            End Get
        End Property

        Public ReadOnly Property TimeSheetSentToMYOBDateColumn() As DataColumn
            Get
                Return Me.Columns("TimeSheetSentToMYOBDate")
            End Get
        End Property

        Public ReadOnly Property TimeSheetCommentColumn() As DataColumn
            Get
                Return Me.Columns("TimeSheetComment")
            End Get
        End Property

        ''' <summary>
        ''' Any row this table makes, by NewRow or by Fill, goes through here, which is what lets
        ''' the clsDrtTimeSheet constructor cast its Table.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrtTimeSheet(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(clsDrtTimeSheet)
        End Function

    End Class

    Partial Friend Class clsDrtTimeSheet

        ''' <summary>
        ''' Keeps the row's table, through which the typed properties reach their columns.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            ' The base constructor must run first, since it attaches the row to the table that
            ' Me.Table returns on the next line.
            MyBase.New(rb)
            ' CType throws InvalidCastException when the table is not a clsDttTimeSheet. Rows made
            ' through NewRowFromBuilder above always pass this cast.
            Me.m_dttTimeSheet = CType(Me.Table, clsDttTimeSheet)
        End Sub

    End Class

End Class
