Partial Friend NotInheritable Class clstPaymentType

    ''' <summary>
    ''' The rest of the typed table of tPaymentType (clstPaymentType.vb has its rows and delete
    ''' events): its columns, the column properties that clsDrtPaymentType reads, and the
    ''' making of clsDrtPaymentType rows.
    ''' </summary>
    Partial Friend Class clsDttPaymentType

        ''' <summary>
        ''' The names added here are the keys that the column properties below look up, and Fill
        ''' puts each result column into the column of the same name, so a name changed here must
        ''' also be changed in its property.
        ''' </summary>
        Public Sub New()
            Me.TableName = "tPaymentType"
            Me.Columns.Add("PaymentTypeID", GetType(Guid))
            Me.Columns.Add("PaymentTypeDescription", GetType(String))
            Me.Columns.Add("PaymentTypeRDOIsActive", GetType(Boolean))
            Me.Columns.Add("PaymentTypeSatExceptionIsActive", GetType(Boolean))
        End Sub

        ''' <summary>
        ''' Each call looks the column up by name in Columns, and the indexer returns Nothing rather
        ''' than throwing when that name is not in the table.
        ''' </summary>
        Public ReadOnly Property PaymentTypeIDColumn() As DataColumn
            Get
                Return Me.Columns("PaymentTypeID")
            End Get
        End Property

        Public ReadOnly Property PaymentTypeDescriptionColumn() As DataColumn
            Get
                Return Me.Columns("PaymentTypeDescription")
            End Get
        End Property

        Public ReadOnly Property PaymentTypeRDOIsActiveColumn() As DataColumn
            Get
                Return Me.Columns("PaymentTypeRDOIsActive")
            End Get
        End Property

        Public ReadOnly Property PaymentTypeSatExceptionIsActiveColumn() As DataColumn
            Get
                Return Me.Columns("PaymentTypeSatExceptionIsActive")
            End Get
        End Property

        ''' <summary>
        ''' DataTable calls this for every row it makes, from NewRow as well as from Fill, so every
        ''' row in this table is a clsDrtPaymentType and a cast to that type succeeds.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrtPaymentType(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(clsDrtPaymentType)
        End Function

    End Class

End Class
