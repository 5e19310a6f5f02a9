' Strongly typed row and row-change event data for a timesheet table, exposing sick, annual, other
' and RDO time, a comment and send-to-MYOB status as typed properties. Each property reads and
' writes the row's cell through the column object held by the owning table reference, so that
' reference must be set before any property is used. The event argument class pairs one such row
' with the DataRowAction that was applied to it.
Friend NotInheritable Partial Class clstTimeSheet
    '''<summary>Represents strongly named DataRow class.</summary>
    Friend Partial Class clsDrtTimeSheet
        Inherits DataRow
        
        ''' <summary>
        ''' Owning table whose column objects index every property below; if it is Nothing, each
        ''' accessor throws NullReferenceException.
        ''' </summary>
        Private m_dttTimeSheet As clsDttTimeSheet
        
        Public Property TimeSheetSickTime() As String
            Get
                ' CType on a DBNull cell throws InvalidCastException rather than returning
                ' Nothing, so callers must check for null before reading.
                Return CType(Me(Me.m_dttTimeSheet.TimeSheetSickTimeColumn),String)
            End Get
            Set
                ' Assigning through the DataRow indexer lets the table convert the value to the
                ' column's DataType and raise its column-change events.
                Me(Me.m_dttTimeSheet.TimeSheetSickTimeColumn) = value
            End Set
        End Property
        
        Public Property TimeSheetAnnualTime() As String
            Get
                Return CType(Me(Me.m_dttTimeSheet.TimeSheetAnnualTimeColumn),String)
            End Get
            Set
                Me(Me.m_dttTimeSheet.TimeSheetAnnualTimeColumn) = value
            End Set
        End Property
        
        Public Property TimeSheetOtherTime() As String
            Get
                Return CType(Me(Me.m_dttTimeSheet.TimeSheetOtherTimeColumn),String)
            End Get
            Set
                Me(Me.m_dttTimeSheet.TimeSheetOtherTimeColumn) = value
            End Set
        End Property
        
        Public Property TimeSheetRDO() As String
            Get
                Return CType(Me(Me.m_dttTimeSheet.TimeSheetRDOColumn),String)
            End Get
            Set
                Me(Me.m_dttTimeSheet.TimeSheetRDOColumn) = value
            End Set
        End Property
        
        Public Property TimeSheetIsSentToMYOB() As Boolean
            Get
                ' A DBNull flag throws here instead of reading as False.
                Return CType(Me(Me.m_dttTimeSheet.TimeSheetIsSentToMYOBColumn),Boolean)
            End Get
            Set
                Me(Me.m_dttTimeSheet.TimeSheetIsSentToMYOBColumn) = value
            End Set
        End Property
        
        Public Property TimeSheetSentToMYOBDate() As Date
            Get
                ' An unset send date is DBNull and throws on read.
                Return CType(Me(Me.m_dttTimeSheet.TimeSheetSentToMYOBDateColumn),Date)
            End Get
            Set
                Me(Me.m_dttTimeSheet.TimeSheetSentToMYOBDateColumn) = value
            End Set
        End Property
        
        Public Property TimeSheetComment() As String
            Get
                Return CType(Me(Me.m_dttTimeSheet.TimeSheetCommentColumn),String)
            End Get
            Set
                Me(Me.m_dttTimeSheet.TimeSheetCommentColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>Row event argument class</summary>
    Friend Class clsDttTimeSheetRowChangeEventArgs
        Inherits EventArgs
        
        Private eventRow As clsDrtTimeSheet
        
        Private eventAction As DataRowAction
        
        ''' <summary>
        ''' Row and action are captured once; the read-only properties return them unchanged.
        ''' </summary>
        Public Sub New(ByVal row As clsDrtTimeSheet, ByVal action As DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As clsDrtTimeSheet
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
End Class
