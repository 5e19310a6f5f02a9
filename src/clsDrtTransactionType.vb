Partial Friend NotInheritable Class clstTransactionType

    ''' <summary>
    ''' Typed table of tTransactionType. A Fill into it makes clsDrtTransactionType rows, so that
    ''' GetDataRow can cast its first row to clsDrtTransactionType.
    ''' </summary>
    Friend Class clsDttTransactionType
        Inherits TypedTableBase(Of clsDrtTransactionType)

        Public Sub New()
            Me.TableName = "tTransactionType"
            Me.Columns.Add("TransactionTypeID", GetType(Guid))
            Me.Columns.Add("TransactionTypeDescription", GetType(String))
            Me.Columns.Add("TransactionTypeIsActive", GetType(Boolean))
            Me.Columns.Add("TransactionTypeOrder", GetType(Integer))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrtTransactionType(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(clsDrtTransactionType)
        End Function

    End Class

    ''' <summary>
    ''' One row of tTransactionType, as made by clsDttTransactionType.
    ''' </summary>
    Friend Class clsDrtTransactionType
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

End Class
