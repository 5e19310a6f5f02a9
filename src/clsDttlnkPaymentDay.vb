Partial Friend NotInheritable Class clstlnkPaymentDay

    ''' <summary>
    ''' The rest of the typed table of tlnkPaymentDay (clstlnkPaymentDay.vb has its columns and
    ''' rows): the constructor that makes the columns, the columns that clsDrtlnkPaymentDay
    ''' reads and the events that the table raises.
    ''' </summary>
    Partial Friend Class clsDttlnkPaymentDay

        ''' <summary>
        ''' All three events share one delegate type, so a single handler method can be attached to
        ''' any of them, and VB's RaiseEvent does nothing when no handler is attached.
        ''' </summary>
        Public Event tlnkPaymentDayRowChanged As tlnkPaymentDayRowChangeEventHandler

        Public Event tlnkPaymentDayRowChanging As tlnkPaymentDayRowChangeEventHandler

        Public Event tlnkPaymentDayRowDeleting As tlnkPaymentDayRowChangeEventHandler

        ''' <summary>
        ''' TableName is set before InitClass runs, so the table already has its name while its
        ''' columns are made.
        ''' </summary>
        Public Sub New()
            Me.TableName = "tlnkPaymentDay"
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' These properties hand back stored column fields instead of looking columns up by name.
        ''' They do no search and keep returning the same column even if its ColumnName changes
        ''' later, and a field that was never set gives Nothing.
        ''' </summary>
        Public ReadOnly Property lnkPaymentDayIDColumn() As DataColumn
            Get
                Return Me.m_dclnkPaymentDayID
            End Get
        End Property

        Public ReadOnly Property PaymentTypeIDColumn() As DataColumn
            Get
                Return Me.m_dcPaymentTypeID
            End Get
        End Property

        Public ReadOnly Property DayIDColumn() As DataColumn
            Get
                Return Me.m_dcDayID
            End Get
        End Property

        Public ReadOnly Property lnkPaymentDayMYOBColumn() As DataColumn
            Get
                Return Me.m_dclnkPaymentDayMYOB
            End Get
        End Property

        Public ReadOnly Property lnkPaymentDayOthersColumn() As DataColumn
            Get
                Return Me.m_dclnkPaymentDayOthers
            End Get
        End Property

        Public ReadOnly Property lnkPaymentDayNormalColumn() As DataColumn
            Get
                Return Me.m_dclnkPaymentDayNormal
            End Get
        End Property

        Public ReadOnly Property lnkPaymentDayOneHalfColumn() As DataColumn
            Get
                Return Me.m_dclnkPaymentDayOneHalf
            End Get
        End Property

        Public ReadOnly Property lnkPaymentDayTwoColumn() As DataColumn
            Get
                Return Me.m_dclnkPaymentDayTwo
            End Get
        End Property

        Public ReadOnly Property lnkPaymentDayTwoHalfColumn() As DataColumn
            Get
                Return Me.m_dclnkPaymentDayTwoHalf
            End Get
        End Property

        ''' <summary>
        ''' The returned DataColumn is the table's live column, so changing a setting such as
        ''' DefaultValue on it affects every row added afterwards.
        ''' </summary>
        Public ReadOnly Property lnkPaymentDayBreakDefaultColumn() As DataColumn
            Get
                Return Me.m_dclnkPaymentDayBreakDefault
            End Get
        End Property

        Public ReadOnly Property lnkPaymentDayIsActiveColumn() As DataColumn
            Get
                Return Me.m_dclnkPaymentDayIsActive
            End Get
        End Property

        Public ReadOnly Property lnkPaymentDayCreateDateColumn() As DataColumn
            Get
                Return Me.m_dclnkPaymentDayCreateDate
            End Get
        End Property

        ''' <summary>
        ''' The property has no setter, so callers can read and configure the column but cannot
        ''' replace the field it returns.
        ''' </summary>
        Public ReadOnly Property lnkPaymentDayModifiedDateColumn() As DataColumn
            Get
                Return Me.m_dclnkPaymentDayModifiedDate
            End Get
        End Property

    End Class

End Class
