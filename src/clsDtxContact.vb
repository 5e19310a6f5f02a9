Partial Friend NotInheritable Class clsxContact

    ''' <summary>
    ''' The rest of the typed table of xContact (clsxContact.Designer.vb has its columns and
    ''' rows): the constructor that makes the columns, and the columns that clsDrxContact reads.
    ''' </summary>
    Partial Friend Class clsDtxContact

        ''' <summary>
        ''' The name is set first so it is in place before InitClass adds the columns. The fields
        ''' returned by the properties below give Nothing if they are read before they are set.
        ''' </summary>
        Public Sub New()
            Me.TableName = "xContact"
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Returning the stored field costs no lookup by name, and the result stays bound to the
        ''' same column object even if that column is renamed later.
        ''' </summary>
        Public ReadOnly Property ContactIDColumn() As DataColumn
            Get
                Return Me.m_dcContactID
            End Get
        End Property

        Public ReadOnly Property CompanyIDColumn() As DataColumn
            Get
                Return Me.m_dcCompanyID
            End Get
        End Property

        Public ReadOnly Property DepartmentIDColumn() As DataColumn
            Get
                Return Me.m_dcDepartmentID
            End Get
        End Property

        Public ReadOnly Property PositionIDColumn() As DataColumn
            Get
                Return Me.m_dcPositionID
            End Get
        End Property

        ''' <summary>
        ''' Passing a DataColumn to a row, as in row(table.ContactCodeColumn), reaches the value
        ''' directly and skips the search by name that row("ContactCode") does.
        ''' </summary>
        Public ReadOnly Property ContactCodeColumn() As DataColumn
            Get
                Return Me.m_dcContactCode
            End Get
        End Property

        Public ReadOnly Property SalutationIDColumn() As DataColumn
            Get
                Return Me.m_dcSalutationID
            End Get
        End Property

        Public ReadOnly Property ContactFirstNameColumn() As DataColumn
            Get
                Return Me.m_dcContactFirstName
            End Get
        End Property

        Public ReadOnly Property ContactInitialsColumn() As DataColumn
            Get
                Return Me.m_dcContactInitials
            End Get
        End Property

        Public ReadOnly Property ContactLastNameColumn() As DataColumn
            Get
                Return Me.m_dcContactLastName
            End Get
        End Property

        Public ReadOnly Property ContactPhoneColumn() As DataColumn
            Get
                Return Me.m_dcContactPhone
            End Get
        End Property

        Public ReadOnly Property ContactMobileColumn() As DataColumn
            Get
                Return Me.m_dcContactMobile
            End Get
        End Property

        Public ReadOnly Property ContactFaxColumn() As DataColumn
            Get
                Return Me.m_dcContactFax
            End Get
        End Property

        Public ReadOnly Property ContactEmailColumn() As DataColumn
            Get
                Return Me.m_dcContactEmail
            End Get
        End Property

        Public ReadOnly Property ContactNoteColumn() As DataColumn
            Get
                Return Me.m_dcContactNote
            End Get
        End Property

        Public ReadOnly Property ContactPictureColumn() As DataColumn
            Get
                Return Me.m_dcContactPicture
            End Get
        End Property

        Public ReadOnly Property AddressIDColumn() As DataColumn
            Get
                Return Me.m_dcAddressID
            End Get
        End Property

        ''' <summary>
        ''' Like every property here it is read-only, so callers get the column object itself. They
        ''' may change its settings, such as DefaultValue, which then apply to rows added later, but
        ''' cannot swap in another column.
        ''' </summary>
        Public ReadOnly Property ContactIsActiveColumn() As DataColumn
            Get
                Return Me.m_dcContactIsActive
            End Get
        End Property

    End Class

End Class
