Partial Friend NotInheritable Class clstConfiguration

    ''' <summary>
    ''' Typed table of tConfiguration. A Fill into it makes clsDrtConfiguration rows, so that
    ''' GetDataRow can cast its first row to clsDrtConfiguration.
    ''' </summary>
    Friend Class clsDttConfiguration
        Inherits TypedTableBase(Of clsDrtConfiguration)

        Public Sub New()
            Me.TableName = "tConfiguration"
            Me.Columns.Add("ConfigurationID", GetType(Guid))
            Me.Columns.Add("ConfigurationKey", GetType(String))
            Me.Columns.Add("ConfigurationValue", GetType(String))
            Me.Columns.Add("ConfigurationDescription", GetType(String))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrtConfiguration(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(clsDrtConfiguration)
        End Function

    End Class

    ''' <summary>
    ''' One row of tConfiguration, as made by clsDttConfiguration.
    ''' </summary>
    Friend Class clsDrtConfiguration
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

End Class
