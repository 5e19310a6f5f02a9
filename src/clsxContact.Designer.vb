Friend NotInheritable Partial Class clsxContact
    Inherits Global.System.Object


    Friend Partial Class clsDtxContact
        Inherits Global.System.Data.TypedTableBase(Of clsDrxContact)

        Private m_dcContactID As Global.System.Data.DataColumn

        Private m_dcCompanyID As Global.System.Data.DataColumn

        Private m_dcDepartmentID As Global.System.Data.DataColumn

        Private m_dcPositionID As Global.System.Data.DataColumn

        Private m_dcContactCode As Global.System.Data.DataColumn

        Private m_dcSalutationID As Global.System.Data.DataColumn

        Private m_dcContactFirstName As Global.System.Data.DataColumn

        Private m_dcContactInitials As Global.System.Data.DataColumn

        Private m_dcContactLastName As Global.System.Data.DataColumn

        Private m_dcContactPhone As Global.System.Data.DataColumn

        Private m_dcContactMobile As Global.System.Data.DataColumn

        Private m_dcContactFax As Global.System.Data.DataColumn

        Private m_dcContactEmail As Global.System.Data.DataColumn

        Private m_dcContactNote As Global.System.Data.DataColumn

        Private m_dcContactPicture As Global.System.Data.DataColumn

        Private m_dcAddressID As Global.System.Data.DataColumn

        Private m_dcContactIsActive As Global.System.Data.DataColumn

        Public Event xContactRowChanging As xContactRowChangeEventHandler

        Public Event xContactRowChanged As xContactRowChangeEventHandler

        Public Event xContactRowDeleting As xContactRowChangeEventHandler

        Public Event xContactRowDeleted As xContactRowChangeEventHandler

        Public Overloads Function AddxContactRow(ByVal ContactID As Guid, ByVal CompanyID As Guid, ByVal DepartmentID As Guid, ByVal PositionID As Guid, ByVal ContactCode As String, ByVal SalutationID As Guid, ByVal ContactFirstName As String, ByVal ContactInitials As String, ByVal ContactLastName As String, ByVal ContactPhone As String, ByVal ContactMobile As String, ByVal ContactFax As String, ByVal ContactEmail As String, ByVal ContactNote As String, ByVal ContactPicture() As Byte, ByVal AddressID As Guid, ByVal ContactIsActive As Boolean) As clsDrxContact
            Dim rowclsDrxContact As clsDrxContact = CType(Me.NewRow, clsDrxContact)
            Dim columnValuesArray() As Object = New Object() {ContactID, CompanyID, DepartmentID, PositionID, ContactCode, SalutationID, ContactFirstName, ContactInitials, ContactLastName, ContactPhone, ContactMobile, ContactFax, ContactEmail, ContactNote, ContactPicture, AddressID, ContactIsActive}
            rowclsDrxContact.ItemArray = columnValuesArray
            Me.Rows.Add(rowclsDrxContact)
            Return rowclsDrxContact
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As clsDtxContact = CType(MyBase.Clone, clsDtxContact)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New clsDtxContact

        End Function

        Friend Sub InitVars()
            Me.m_dcContactID = MyBase.Columns("ContactID")
            Me.m_dcCompanyID = MyBase.Columns("CompanyID")
            Me.m_dcDepartmentID = MyBase.Columns("DepartmentID")
            Me.m_dcPositionID = MyBase.Columns("PositionID")
            Me.m_dcContactCode = MyBase.Columns("ContactCode")
            Me.m_dcSalutationID = MyBase.Columns("SalutationID")
            Me.m_dcContactFirstName = MyBase.Columns("ContactFirstName")
            Me.m_dcContactInitials = MyBase.Columns("ContactInitials")
            Me.m_dcContactLastName = MyBase.Columns("ContactLastName")
            Me.m_dcContactPhone = MyBase.Columns("ContactPhone")
            Me.m_dcContactMobile = MyBase.Columns("ContactMobile")
            Me.m_dcContactFax = MyBase.Columns("ContactFax")
            Me.m_dcContactEmail = MyBase.Columns("ContactEmail")
            Me.m_dcContactNote = MyBase.Columns("ContactNote")
            Me.m_dcContactPicture = MyBase.Columns("ContactPicture")
            Me.m_dcAddressID = MyBase.Columns("AddressID")
            Me.m_dcContactIsActive = MyBase.Columns("ContactIsActive")
        End Sub

        Private Sub InitClass()
            Me.m_dcContactID = New Global.System.Data.DataColumn("ContactID", GetType(Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcContactID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcContactID)
            Me.m_dcCompanyID = New Global.System.Data.DataColumn("CompanyID", GetType(Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcCompanyID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcCompanyID)
            Me.m_dcDepartmentID = New Global.System.Data.DataColumn("DepartmentID", GetType(Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcDepartmentID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcDepartmentID)
            Me.m_dcPositionID = New Global.System.Data.DataColumn("PositionID", GetType(Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPositionID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPositionID)
            Me.m_dcContactCode = New Global.System.Data.DataColumn("ContactCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcContactCode.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcContactCode)
            Me.m_dcSalutationID = New Global.System.Data.DataColumn("SalutationID", GetType(Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcSalutationID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcSalutationID)
            Me.m_dcContactFirstName = New Global.System.Data.DataColumn("ContactFirstName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcContactFirstName.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcContactFirstName)
            Me.m_dcContactInitials = New Global.System.Data.DataColumn("ContactInitials", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcContactInitials.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcContactInitials)
            Me.m_dcContactLastName = New Global.System.Data.DataColumn("ContactLastName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcContactLastName.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcContactLastName)
            Me.m_dcContactPhone = New Global.System.Data.DataColumn("ContactPhone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcContactPhone.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcContactPhone)
            Me.m_dcContactMobile = New Global.System.Data.DataColumn("ContactMobile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcContactMobile.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcContactMobile)
            Me.m_dcContactFax = New Global.System.Data.DataColumn("ContactFax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcContactFax.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcContactFax)
            Me.m_dcContactEmail = New Global.System.Data.DataColumn("ContactEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcContactEmail.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcContactEmail)
            Me.m_dcContactNote = New Global.System.Data.DataColumn("ContactNote", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcContactNote.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcContactNote)
            Me.m_dcContactPicture = New Global.System.Data.DataColumn("ContactPicture", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcContactPicture.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcContactPicture)
            Me.m_dcAddressID = New Global.System.Data.DataColumn("AddressID", GetType(Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcAddressID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcAddressID)
            Me.m_dcContactIsActive = New Global.System.Data.DataColumn("ContactIsActive", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcContactIsActive.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcContactIsActive)
        End Sub

        Public Function NewxContactRow() As clsDrxContact
            Return CType(Me.NewRow, clsDrxContact)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New clsDrxContact(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(clsDrxContact)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.xContactRowChangedEvent) Is Nothing) Then
                RaiseEvent xContactRowChanged(Me, New clsDtxContactRowChangeEventArgs(CType(e.Row, clsDrxContact), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.xContactRowChangingEvent) Is Nothing) Then
                RaiseEvent xContactRowChanging(Me, New clsDtxContactRowChangeEventArgs(CType(e.Row, clsDrxContact), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.xContactRowDeletedEvent) Is Nothing) Then
                RaiseEvent xContactRowDeleted(Me, New clsDtxContactRowChangeEventArgs(CType(e.Row, clsDrxContact), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.xContactRowDeletingEvent) Is Nothing) Then
                RaiseEvent xContactRowDeleting(Me, New clsDtxContactRowChangeEventArgs(CType(e.Row, clsDrxContact), e.Action))
            End If
        End Sub

        Public Sub RemovexContactRow(ByVal row As clsDrxContact)
            Me.Rows.Remove(row)
        End Sub

        Public Delegate Sub xContactRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtxContactRowChangeEventArgs)

    End Class

    Friend Class clsDrxContact
        Inherits Global.System.Data.DataRow

        Private m_dtxContact As clsDtxContact

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.m_dtxContact = CType(Me.Table, clsDtxContact)
        End Sub

        Public Property ContactID() As Guid
            Get
                Return CType(Me(Me.m_dtxContact.ContactIDColumn), Guid)
            End Get
            Set(ByVal value As Guid)
                Me(Me.m_dtxContact.ContactIDColumn) = value
            End Set
        End Property

        Public Property CompanyID() As Guid
            Get
                Return CType(Me(Me.m_dtxContact.CompanyIDColumn), Guid)
            End Get
            Set(ByVal value As Guid)
                Me(Me.m_dtxContact.CompanyIDColumn) = value
            End Set
        End Property

        Public Property DepartmentID() As Guid
            Get
                Try
                    Return CType(Me(Me.m_dtxContact.DepartmentIDColumn), Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DepartmentID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Guid)
                Me(Me.m_dtxContact.DepartmentIDColumn) = value
            End Set
        End Property

        Public Function IsDepartmentIDNull() As Boolean
            Return Me.IsNull(Me.m_dtxContact.DepartmentIDColumn)
        End Function

        Public Sub SetDepartmentIDNull()
            Me(Me.m_dtxContact.DepartmentIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property PositionID() As Guid
            Get
                Try
                    Return CType(Me(Me.m_dtxContact.PositionIDColumn), Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PositionID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Guid)
                Me(Me.m_dtxContact.PositionIDColumn) = value
            End Set
        End Property

        Public Function IsPositionIDNull() As Boolean
            Return Me.IsNull(Me.m_dtxContact.PositionIDColumn)
        End Function

        Public Sub SetPositionIDNull()
            Me(Me.m_dtxContact.PositionIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property ContactCode() As String
            Get
                Return CType(Me(Me.m_dtxContact.ContactCodeColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtxContact.ContactCodeColumn) = value
            End Set
        End Property

        Public Property SalutationID() As Guid
            Get
                Try
                    Return CType(Me(Me.m_dtxContact.SalutationIDColumn), Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalutationID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Guid)
                Me(Me.m_dtxContact.SalutationIDColumn) = value
            End Set
        End Property

        Public Function IsSalutationIDNull() As Boolean
            Return Me.IsNull(Me.m_dtxContact.SalutationIDColumn)
        End Function

        Public Sub SetSalutationIDNull()
            Me(Me.m_dtxContact.SalutationIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property ContactFirstName() As String
            Get
                Return CType(Me(Me.m_dtxContact.ContactFirstNameColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtxContact.ContactFirstNameColumn) = value
            End Set
        End Property

        Public Property ContactInitials() As String
            Get
                Return CType(Me(Me.m_dtxContact.ContactInitialsColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtxContact.ContactInitialsColumn) = value
            End Set
        End Property

        Public Property ContactLastName() As String
            Get
                Return CType(Me(Me.m_dtxContact.ContactLastNameColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtxContact.ContactLastNameColumn) = value
            End Set
        End Property

        Public Property ContactPhone() As String
            Get
                Return CType(Me(Me.m_dtxContact.ContactPhoneColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtxContact.ContactPhoneColumn) = value
            End Set
        End Property

        Public Property ContactMobile() As String
            Get
                Return CType(Me(Me.m_dtxContact.ContactMobileColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtxContact.ContactMobileColumn) = value
            End Set
        End Property

        Public Property ContactFax() As String
            Get
                Return CType(Me(Me.m_dtxContact.ContactFaxColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtxContact.ContactFaxColumn) = value
            End Set
        End Property

        Public Property ContactEmail() As String
            Get
                Return CType(Me(Me.m_dtxContact.ContactEmailColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtxContact.ContactEmailColumn) = value
            End Set
        End Property

        Public Property ContactNote() As String
            Get
                Return CType(Me(Me.m_dtxContact.ContactNoteColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtxContact.ContactNoteColumn) = value
            End Set
        End Property

        Public Property ContactPicture() As Byte()
            Get
                Try
                    Return CType(Me(Me.m_dtxContact.ContactPictureColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ContactPicture' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Byte())
                Me(Me.m_dtxContact.ContactPictureColumn) = value
            End Set
        End Property

        Public Function IsContactPictureNull() As Boolean
            Return Me.IsNull(Me.m_dtxContact.ContactPictureColumn)
        End Function

        Public Sub SetContactPictureNull()
            Me(Me.m_dtxContact.ContactPictureColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property AddressID() As Guid
            Get
                Try
                    Return CType(Me(Me.m_dtxContact.AddressIDColumn), Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddressID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Guid)
                Me(Me.m_dtxContact.AddressIDColumn) = value
            End Set
        End Property

        Public Function IsAddressIDNull() As Boolean
            Return Me.IsNull(Me.m_dtxContact.AddressIDColumn)
        End Function

        Public Sub SetAddressIDNull()
            Me(Me.m_dtxContact.AddressIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property ContactIsActive() As Boolean
            Get
                Return CType(Me(Me.m_dtxContact.ContactIsActiveColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtxContact.ContactIsActiveColumn) = value
            End Set
        End Property
    End Class

    Friend Class clsDtxContactRowChangeEventArgs
        Inherits Global.System.EventArgs

        Private eventRow As clsDrxContact

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As clsDrxContact, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrxContact
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
