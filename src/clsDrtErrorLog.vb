Partial Friend NotInheritable Class clstErrorLog

    ''' <summary>
    ''' Typed table of tErrorLog. A Fill into it makes clsDrtErrorLog rows, so that
    ''' GetDataRow can cast its first row to clsDrtErrorLog.
    ''' </summary>
    Friend Class clsDttErrorLog
        Inherits TypedTableBase(Of clsDrtErrorLog)

        Public Sub New()
            Me.TableName = "tErrorLog"
            Me.Columns.Add("ErrorLogID", GetType(Guid))
            Me.Columns.Add("ErrorLogDateTime", GetType(Date))
            Me.Columns.Add("TransactionID", GetType(Guid))
            Me.Columns.Add("ErrorLogDescription", GetType(String))
            Me.Columns.Add("ErrorLogIsActive", GetType(Boolean))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrtErrorLog(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(clsDrtErrorLog)
        End Function

    End Class

    ''' <summary>
    ''' One row of tErrorLog, as made by clsDttErrorLog.
    ''' </summary>
    Friend Class clsDrtErrorLog
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

End Class
