Partial Friend NotInheritable Class clstMessage

    ''' <summary>
    ''' Typed table of tMessage. A Fill into it makes clsDrtMessage rows, so that
    ''' GetDataRow can cast its first row to clsDrtMessage.
    ''' </summary>
    Friend Class clsDttMessage
        Inherits TypedTableBase(Of clsDrtMessage)

        Public Sub New()
            Me.TableName = "tMessage"
            Me.Columns.Add("MessageID", GetType(Guid))
            Me.Columns.Add("MessageDescription", GetType(String))
            Me.Columns.Add("ContactID", GetType(Guid))
            Me.Columns.Add("MessageDateStart", GetType(Date))
            Me.Columns.Add("MessageDateEnd", GetType(Date))
            Me.Columns.Add("MessageIsActive", GetType(Boolean))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrtMessage(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(clsDrtMessage)
        End Function

    End Class

    ''' <summary>
    ''' One row of tMessage, as made by clsDttMessage.
    ''' </summary>
    Friend Class clsDrtMessage
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

End Class
