''' <summary>
''' The transactions of a contact (grid dg of frmTimeSheetEdit): one table tTransactions.
''' </summary>
Public Class dstTransactions
    Inherits DataSet

    ''' <summary>
    ''' Builds an untyped table by name. Tables.Add returns the new table, and its Columns
    ''' collection is filled in the With block. No primary key is set, and every column accepts
    ''' DBNull.
    ''' </summary>
    Public Sub New()
        Me.DataSetName = "dstTransactions"
        With Me.Tables.Add("tTransactions").Columns
            .Add("TransactionID", GetType(Guid))
            .Add("TransactionDateTime", GetType(Date))
            .Add("TransactionTypeID", GetType(Guid))
            .Add("TransactionIsActive", GetType(Boolean))
            .Add("TransactionCreatedDate", GetType(Date))
            .Add("TransactionComment", GetType(String))
            .Add("TransactionIsImported", GetType(Boolean))
            .Add("ContactID", GetType(Guid))
            .Add("AbsentTypeID", GetType(Guid))
            .Add("TransactionsIsSent", GetType(Boolean))
        End With
    End Sub

End Class
