Partial Friend NotInheritable Class clsxPostcode

    ''' <summary>
    ''' The rest of the typed table of xPostcode (clsxPostcode.vb has its columns and rows): the
    ''' constructor that makes the columns, the columns that clsDrxPostcode reads and the events
    ''' that the table raises.
    ''' </summary>
    Partial Friend Class clsDtxPostcode

        Public Event xPostcodeRowChanged As xPostcodeRowChangeEventHandler

        Public Event xPostcodeRowChanging As xPostcodeRowChangeEventHandler

        Public Event xPostcodeRowDeleting As xPostcodeRowChangeEventHandler

        Public Sub New()
            Me.TableName = "xPostcode"
            Me.InitClass()
        End Sub

        Public ReadOnly Property PostcodeIDColumn() As DataColumn
            Get
                Return Me.m_dcPostcodeID
            End Get
        End Property

        Public ReadOnly Property PostcodeNumberColumn() As DataColumn
            Get
                Return Me.m_dcPostcodeNumber
            End Get
        End Property

    End Class

End Class
