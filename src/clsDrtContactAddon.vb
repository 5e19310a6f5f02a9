Partial Friend NotInheritable Class clstContactAddon

    ''' <summary>
    ''' Typed table of tContactAddon. A Fill into it makes clsDrtContactAddon rows, so that
    ''' GetDataRow can cast its first row to clsDrtContactAddon.
    ''' </summary>
    Friend Class clsDttContactAddon
        Inherits TypedTableBase(Of clsDrtContactAddon)

        Public Sub New()
            Me.TableName = "tContactAddon"
            Me.Columns.Add("ContactAddonID", GetType(Guid))
            Me.Columns.Add("ContactID", GetType(Guid))
            Me.Columns.Add("PaymentTypeID", GetType(Guid))
            Me.Columns.Add("ContactAddonEmployeeNumber", GetType(String))
            Me.Columns.Add("ContactAddonEmployeeCode", GetType(String))
            Me.Columns.Add("ContactAddonIsActive", GetType(Boolean))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrtContactAddon(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(clsDrtContactAddon)
        End Function

    End Class

    ''' <summary>
    ''' One row of tContactAddon, as made by clsDttContactAddon.
    ''' </summary>
    Friend Class clsDrtContactAddon
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

End Class
