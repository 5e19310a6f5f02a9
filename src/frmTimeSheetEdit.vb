Imports Infragistics.Win.UltraWinGrid

Public Class frmTimeSheetEdit

    Private m_guidTransactionID As New Guid
    Private m_guidTimeSheetID As Guid
    Private m_guidContactID As Guid
    Private m_Onload As Boolean = False
    Private m_dtStartShift As DateTime
    Private m_dtEndShift As DateTime
    Private m_intRowHighlight As Integer = -1
    Private m_lstDeletedTransactionIDs As New List(Of Guid)

    Public Sub New(guidTimeSheetID As Guid, guidContactID As Guid, dtStartShift As DateTime, dtEndShift As DateTime)
        InitializeComponent()
        m_guidTimeSheetID = guidTimeSheetID
        m_guidContactID = guidContactID
        m_dtStartShift = dtStartShift
        m_dtEndShift = dtEndShift
    End Sub


#Region "1. cmbContact"

    ''' <summary>
    ''' Populate the contact combo with the current contacts
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulatecmbContact()
        Dim dsDataSet As DataSet = clsxContact.GetDataSet(True)
        cmbContact.DataSource = dsDataSet
        cmbContact.ValueMember = "ContactID"
        cmbContact.DisplayMember = "Name"
        cmbContact.DataBind()

    End Sub

    Private Sub cmbContact_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbContact.InitializeLayout
        cmbContact.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        cmbContact.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
        cmbContact.DisplayLayout.Bands(0).Columns("Name").Header.Caption = "Name"
        cmbContact.DisplayLayout.Bands(0).Columns("Name").Width = 300
    End Sub


    ''' <summary>
    ''' Depending on whether or not a contact is selected, the structure of the screen changes
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbContact_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cmbContact.ValueChanged
        If Not String.IsNullOrEmpty(cmbContact.Text) Then
            dg.Enabled = True
        Else
            dg.Enabled = False
        End If
    End Sub

#End Region

#Region "2. cmbTransactionType"

    ''' <summary>
    ''' Populate the combo with the current transaction types
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Populatecmb()
        Dim dsDataSet As DataSet = clstTransactionType.GetDataSet(True)
        cmbTransactionType.DataSource = dsDataSet
        cmbTransactionType.ValueMember = "TransactionTypeID"
        cmbTransactionType.DisplayMember = "TransactionTypeDescription"
        cmbTransactionType.DataBind()

    End Sub

    Private Sub cmbTransactionType_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbTransactionType.InitializeLayout
        cmbTransactionType.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        cmbTransactionType.DisplayLayout.Bands(0).Columns("TransactionTypeID").Hidden = True
        cmbTransactionType.DisplayLayout.Bands(0).Columns("TransactionTypeIsActive").Hidden = True
        cmbTransactionType.DisplayLayout.Bands(0).Columns("TransactionTypeDescription").Header.Caption = "Description"
        cmbTransactionType.DisplayLayout.Bands(0).Columns("TransactionTypeDescription").Width = 300
        cmbTransactionType.DisplayLayout.Bands(0).Columns("TransactionTypeOrder").Hidden = True
    End Sub

#End Region

#Region "4. Dg"

    ''' <summary>
    ''' Populate the grid with the transactions of the contact within the shift
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Populatedg(dtStartShift As DateTime, dtEndShift As DateTime)

        Dim dsDataSet As DataSet = clstTransactions.GetDataSet(m_guidContactID, dtStartShift, dtEndShift, False)
        dg.DataSource = dsDataSet
        dg.DataBind()
        ' The edit template is attached to band 0 again after every bind.
        dg.DisplayLayout.Bands(0).RowEditTemplate = dgEdit

    End Sub

    ''' <summary>
    ''' Delete the transactions of the removed rows
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub dg_AfterRowsDeleted(sender As Object, e As EventArgs) Handles dg.AfterRowsDeleted

        For Each guidDeletedID As Guid In m_lstDeletedTransactionIDs
            clstTransactions.Delete(guidDeletedID)
        Next
        m_lstDeletedTransactionIDs.Clear()
        m_guidTransactionID = Nothing

    End Sub

    ''' <summary>
    ''' Keeps the IDs of the rows being removed before the grid removes them. dg_AfterRowsDeleted deletes
    ''' those transactions from the database and then clears the highlighted ID, so no stale row is painted blue.
    ''' </summary>
    Private Sub dg_BeforeRowsDeleted(sender As Object, e As BeforeRowsDeletedEventArgs) Handles dg.BeforeRowsDeleted
        m_lstDeletedTransactionIDs.Clear()
        For Each deletedRow As UltraGridRow In e.Rows
            m_lstDeletedTransactionIDs.Add(deletedRow.Cells("TransactionID").Value)
        Next
    End Sub


    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched

        Try
            'hidden column
            dg.DisplayLayout.Bands(0).Columns("TransactionID").Hidden = True

            'transaction datetime column
            dg.DisplayLayout.Bands(0).Columns("TransactionDateTime").CellActivation = Activation.AllowEdit
            dg.DisplayLayout.Bands(0).Columns("TransactionDateTime").Header.Caption = "Time"
            dg.DisplayLayout.Bands(0).Columns("TransactionDateTime").Format = "HH:mm"
            dg.DisplayLayout.Bands(0).Columns("TransactionDateTime").Width = 200

            'transaction type column
            dg.DisplayLayout.Bands(0).Columns("TransactionTypeID").CellActivation = Activation.AllowEdit
            dg.DisplayLayout.Bands(0).Columns("TransactionTypeID").Header.Caption = "Transaction Type"
            dg.DisplayLayout.Bands(0).Columns("TransactionTypeID").ValueList = cmbTransactionType
            dg.DisplayLayout.Bands(0).Columns("TransactionTypeID").Width = 200

            'hidden columns
            dg.DisplayLayout.Bands(0).Columns("TransactionIsActive").Hidden = True
            dg.DisplayLayout.Bands(0).Columns("TransactionCreatedDate").Hidden = True
            dg.DisplayLayout.Bands(0).Columns("TransactionComment").Hidden = True
            dg.DisplayLayout.Bands(0).Columns("TransactionIsImported").Hidden = True
            dg.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
            dg.DisplayLayout.Bands(0).Columns("AbsentTypeID").Hidden = True
            dg.DisplayLayout.Bands(0).Columns("TransactionsIsSent").Hidden = True

        Catch ex As Exception

        End Try

    End Sub

    Private Sub dg_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles dg.InitializeRow
        ' m_intRowHighlight is a grid row index set by btnOk_Click, and -1 means none. The check
        ' runs again on every row whenever the grid is bound.
        If m_intRowHighlight <> -1 Then
            If e.Row.Index = m_intRowHighlight Then
                e.Row.Appearance.ForeColor = Color.Red
            End If
        End If

        'Determine if the row has the guid
        If m_guidTransactionID <> Nothing Then
            If e.Row.Cells("TransactionID").Value.ToString = m_guidTransactionID.ToString Then
                e.Row.Appearance.ForeColor = Color.Blue
            End If
        End If

    End Sub

#End Region

#Region "6. Populate the three elements simultaneously"

    Private Sub PopulateLabel()
        Dim dsDataSet As New DataSet
        ' Add mode shows the contact combo. The grid stays disabled until cmbContact_ValueChanged
        ' sees a selected contact.
        If m_guidContactID = Nothing Then
            lblName.Visible = False
            PopulatecmbContact()
            dg.Enabled = False
        Else
            lblName.Visible = True
            lblContactSelect.Visible = False
            cmbContact.Visible = False
            dg.Enabled = True
            dsDataSet = clsxContact.GetRecord(m_guidContactID)
            ' If the lookup does not return exactly one row, the title is left blank.
            If dsDataSet.Tables(0).Rows.Count = 1 Then
                lblName.Text = "Edit : " & dsDataSet.Tables(0).Rows(0).Item("ContactLastName") & ", " & dsDataSet.Tables(0).Rows(0).Item("ContactFirstName") & " record for the " & Format(m_dtStartShift, "dd/MM/yyyy")
            Else
                lblName.Text = ""
            End If
        End If

    End Sub

#End Region

#Region "7. form load "

    ''' <summary>
    ''' simultaneously populate data for both display elements
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmTimeSheetEdit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Populate the transaction type combo box
        Populatecmb()

        'Populate the Name label or manage which type of contact combo box needs to be displayed
        PopulateLabel()

        'If new record is clicked
        If m_guidContactID = Nothing Then
            Me.Text = "Time Sheet Add"
            Return
        Else
            Me.Text = "Time Sheet Edit"
        End If

        'Populate the transaction grid
        Populatedg(m_dtStartShift, m_dtEndShift)

    End Sub

#End Region

#Region "8. Template editing element"

    Private Sub dgEdit_Layout(sender As Object, e As System.Windows.Forms.LayoutEventArgs) Handles dgEdit.Layout
        ' Set before the pickers are assigned, so dtDate_ValueChanged shows no warning for these
        ' programmatic changes.
        m_Onload = True

        'Set the date and time pickers to the value of the selected row in the grid
        If String.IsNullOrEmpty(ugcpTransactionDateTime.Text) Then
            dtDate.Value = m_dtStartShift
            dtTime.Value = m_dtStartShift
        Else
            dtDate.Value = ugcpTransactionDateTime.Text
            dtTime.Value = ugcpTransactionDateTime.Text
        End If
        m_Onload = False

    End Sub

    Private Sub btnTemplateCancel_Click(sender As Object, e As EventArgs) Handles btnTemplateCancel.Click
        dgEdit.Close(False)
    End Sub

    ''' <summary>
    ''' Saves the template row straight to the database, then reloads the grid. If TransactionID is
    ''' empty, a new transaction is inserted. Otherwise only the date-time, type and comment are
    ''' updated. Any exception, such as an empty transaction type, which New Guid cannot parse,
    ''' shows a message, closes the template and discards the edit.
    ''' </summary>
    Private Sub btnTemplateOk_Click(sender As Object, e As EventArgs) Handles btnTemplateOk.Click
        Try
            m_intRowHighlight = -1
            If m_guidContactID = Nothing Then
                If cmbContact.Value = Nothing Then
                    MessageBox.Show("Select a contact. you have not select a contact to add", "Error - no contact selected", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Return
                End If
                ' From here on the form behaves as edit mode for this contact. PopulateLabel below
                ' hides the combo and shows the name.
                m_guidContactID = cmbContact.Value
            End If

            'Get the start and end shift values
            Dim guidStartShiftTransactionTypeID As Guid = clstTransactionType.GetID("Start Shift")
            Dim guidEndShiftTransactionTypeID As Guid = clstTransactionType.GetID("End Shift")


            'Declaration
            Dim guidTransactionID As Guid
            Dim dtTransactionDateTime As DateTime
            Dim guidTransactionTypeID As Guid
            Dim bisTransactionActive As Boolean
            Dim dtTransactionCreatedDate As DateTime
            Dim strTransactionComment As String
            Dim bisTransactionIsImported As Boolean
            Dim guidContactID As Guid
            Dim guidAbsentTypeID As Guid
            Dim bisTransactionsIsSent As Boolean

            If String.IsNullOrEmpty(ugcpTransactionID.Text) Then
                'Create new primary key for new record
                guidTransactionID = Guid.NewGuid
                dg.ActiveRow.Cells("TransactionID").Value = guidTransactionID
                ugcpTransactionID.Update()

                'Combine the selected date and time
                dtTransactionDateTime = CDate(dtDate.Value).Date.AddHours(CDate(dtTime.Value).Hour).AddMinutes(CDate(dtTime.Value).Minute)
                dg.ActiveRow.Cells("TransactionDateTime").Value = dtTransactionDateTime
                ugcpTransactionDateTime.Update()

                'Determine what needs to be done to the new transaction
                guidTransactionTypeID = New Guid(ugcpTransactionTypeID.Text)

                ' A new Start Shift only moves the window earlier, and a new End Shift only moves
                ' it later. This keeps the new row inside the range reloaded by Populatedg.
                ' Example: shift 08:00–16:00 plus a new End Shift at 16:30 gives 08:00–16:30.
                If guidTransactionTypeID.ToString = guidStartShiftTransactionTypeID.ToString Then
                    If DateDiff(DateInterval.Minute, m_dtStartShift, dtTransactionDateTime) <= 0 Then
                        m_dtStartShift = dtTransactionDateTime
                    End If
                ElseIf guidTransactionTypeID.ToString = guidEndShiftTransactionTypeID.ToString Then
                    If DateDiff(DateInterval.Minute, m_dtEndShift, dtTransactionDateTime) > 0 Then
                        m_dtEndShift = dtTransactionDateTime
                    End If
                End If

                'Set the active flag to false and the created date of the new record to the current date
                bisTransactionActive = False
                dg.ActiveRow.Cells("TransactionIsActive").Value = bisTransactionActive
                ugcpTransactionIsActive.Update()
                dtTransactionCreatedDate = Now
                dg.ActiveRow.Cells("TransactionCreatedDate").Value = dtTransactionCreatedDate
                ugcpTransactionCreatedDate.Update()
                strTransactionComment = "Added: " & Now & " By: " & clsxUsers.GetName(g_guidLoggedOnID)
                dg.ActiveRow.Cells("TransactionComment").Value = strTransactionComment
                ugcpTransactionComment.Update()
                bisTransactionIsImported = False
                dg.ActiveRow.Cells("TransactionIsImported").Value = bisTransactionIsImported
                ugcpTransactionIsImported.Update()
                guidContactID = m_guidContactID
                dg.ActiveRow.Cells("ContactID").Value = guidContactID
                ugcpContactID.Update()

                If String.IsNullOrEmpty(ugcpAbsentTypeID.Text) Then
                    guidAbsentTypeID = Nothing
                Else
                    guidAbsentTypeID = New Guid(ugcpAbsentTypeID.Text)
                End If

                bisTransactionsIsSent = False
                dg.ActiveRow.Cells("TransactionsIsSent").Value = bisTransactionsIsSent
                ugcpTransactionsIsSent.Update()

                clstTransactions.Insert(guidTransactionID, dtTransactionDateTime, guidTransactionTypeID, bisTransactionActive, dtTransactionCreatedDate, strTransactionComment, bisTransactionIsImported, guidContactID, guidAbsentTypeID, bisTransactionsIsSent)
            Else
                guidTransactionID = New Guid(ugcpTransactionID.Text)

                'If the date is changed get the new value of the date else retrieve the old date
                dtTransactionDateTime = CDate(dtDate.Value).Date.AddHours(CDate(dtTime.Value).Hour).AddMinutes(CDate(dtTime.Value).Minute)
                dg.ActiveRow.Cells("TransactionDateTime").Value = dtTransactionDateTime
                ugcpTransactionDateTime.Update()

                'Determine what needs to be done to the edited transaction
                guidTransactionTypeID = New Guid(ugcpTransactionTypeID.Text)

                ' When an entry is edited, the window follows its new time unconditionally, so it
                ' can also shrink.
                If guidTransactionTypeID.ToString = guidStartShiftTransactionTypeID.ToString Then
                    m_dtStartShift = dtTransactionDateTime
                ElseIf guidTransactionTypeID.ToString = guidEndShiftTransactionTypeID.ToString Then
                    m_dtEndShift = dtTransactionDateTime
                End If

                bisTransactionActive = ugcpTransactionIsActive.Text
                dtTransactionCreatedDate = ugcpTransactionCreatedDate.Text
                strTransactionComment = "Editted: " & Now & " By: " & clsxUsers.GetName(g_guidLoggedOnID)
                bisTransactionIsImported = ugcpTransactionIsImported.Text
                guidContactID = New Guid(ugcpContactID.Text)

                If String.IsNullOrEmpty(ugcpAbsentTypeID.Text) Then
                    guidAbsentTypeID = Nothing
                Else
                    guidAbsentTypeID = New Guid(ugcpAbsentTypeID.Text)
                End If

                bisTransactionsIsSent = ugcpTransactionsIsSent.Text

                clstTransactions.Update(guidTransactionID, New SqlClient.SqlParameter("@TransactionDateTime", dtTransactionDateTime), New SqlClient.SqlParameter("@TransactionTypeID", guidTransactionTypeID), New SqlClient.SqlParameter("@TransactionComment", strTransactionComment))
            End If

            ' The row with this ID is painted blue when Populatedg fires dg_InitializeRow.
            m_guidTransactionID = guidTransactionID
            dgEdit.Close(True)
            PopulateLabel()
            Populatedg(m_dtStartShift, m_dtEndShift)

        Catch ex As Exception
            MessageBox.Show("The transaction could not be saved. " & ex.Message, "Error - transaction not saved", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            dgEdit.Close(False)
            If dg.ActiveRow IsNot Nothing Then dg.ActiveRow.CancelUpdate()
        End Try

    End Sub

    Private Sub dtDate_ValueChanged(sender As Object, e As EventArgs) Handles dtDate.ValueChanged
        If m_Onload = False Then
            MessageBox.Show("You have change the date of the transaction.", "Warning changing date", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            lblDate.Appearance.ForeColor = Color.Red
            m_Onload = False
        End If
    End Sub


#End Region

#Region "9. Ok Button"

    ''' <summary>
    ''' Checks the shift's clock sequence, then in this order activates every entry in the shift
    ''' window, deletes the flagged time-sheet entry and recalculates attendance. Any sequence error
    ''' is thrown to the Catch below. That Catch reloads the grid so that the row in
    ''' m_intRowHighlight is painted red.
    ''' </summary>
    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        'Get the start and end shift values
        Dim guidStartShiftTransactionTypeID As Guid = clstTransactionType.GetID("Start Shift")
        Dim guidEndShiftTransactionTypeID As Guid = clstTransactionType.GetID("End Shift")
        Dim guidStartBreakTransactionTypeID As Guid = clstTransactionType.GetID("Start Break")
        Dim guidEndBreakTransactionTypeID As Guid = clstTransactionType.GetID("End Break")
        Dim bBreakActive As Boolean = False

        Try
            'Make sure that all the logic with start and end shift are correct
            If dg.DisplayLayout.Rows.Count <= 0 Then
                Me.Close()
                Exit Sub
            End If

            ' Clears the previous failure, so a stale red row is not repainted when the grid
            ' reloads.
            m_intRowHighlight = -1

            Dim guidTransactionType As Guid
            Dim dtStartShift As DateTime
            Dim dtEndShift As DateTime
            'start shift is the first and end shift the last transaction type
            guidTransactionType = clstTransactionType.GetID("Start Shift")
            ' The sequence rules depend on the order the rows are displayed in. Row 0 must be
            ' Start Shift and the last row must be End Shift.
            If guidTransactionType.ToString = dg.DisplayLayout.Rows(0).Cells("TransactionTypeID").Value.ToString Then
                dtStartShift = dg.DisplayLayout.Rows(0).Cells("TransactionDateTime").Value
            Else
                Throw New Exception ' sequence is not correct
            End If
            guidTransactionType = clstTransactionType.GetID("End Shift")
            If guidTransactionType.ToString = dg.DisplayLayout.Rows(dg.DisplayLayout.Rows.Count - 1).Cells("TransactionTypeID").Value.ToString Then
                dtEndShift = dg.DisplayLayout.Rows(dg.DisplayLayout.Rows.Count - 1).Cells("TransactionDateTime").Value
            Else
                Throw New Exception ' The sequence is not correct
            End If

            ' Start Shift and End Shift must alternate. A second Start before an End, or an End
            ' with no open Start, fails at that row.
            For x As Integer = 0 To dg.DisplayLayout.Rows.Count - 1
                'Declaration
                Dim strTransactionTypeID As String
                strTransactionTypeID = dg.DisplayLayout.Rows(x).Cells("TransactionTypeID").Value.ToString
                If strTransactionTypeID = guidStartShiftTransactionTypeID.ToString Then
                    If bBreakActive = False Then
                        bBreakActive = True
                    Else
                        'The sequence is not correct.
                        m_intRowHighlight = x
                        Throw New Exception
                    End If
                ElseIf strTransactionTypeID = guidEndShiftTransactionTypeID.ToString Then
                    If bBreakActive = True Then
                        bBreakActive = False
                    Else
                        'The sequence is not correct.
                        m_intRowHighlight = x
                        Throw New Exception
                    End If
                End If

            Next

            If bBreakActive = True Then
                m_intRowHighlight = dg.DisplayLayout.Rows.Count - 2
                Throw New Exception ' end of shift is missing
            End If

            'Make sure that break follow the sequence of start of break follow by end of break
            For x As Integer = 1 To dg.DisplayLayout.Rows.Count - 2
                Dim strTransactionTypeID As String
                strTransactionTypeID = dg.DisplayLayout.Rows(x).Cells("TransactionTypeID").Value.ToString
                If strTransactionTypeID = guidStartBreakTransactionTypeID.ToString Then
                    If bBreakActive = False Then
                        bBreakActive = True
                    Else
                        'The sequence is not correct.
                        m_intRowHighlight = x
                        Throw New Exception
                    End If
                ElseIf strTransactionTypeID = guidEndBreakTransactionTypeID.ToString Then
                    If bBreakActive = True Then
                        bBreakActive = False
                    Else
                        'The sequence is not correct.
                        m_intRowHighlight = x
                        Throw New Exception
                    End If
                Else
                    'The sequence is not correct.
                    m_intRowHighlight = x
                    Throw New Exception
                End If
            Next

            If bBreakActive = True Then
                ' Points at the last interior row. For rows Start Shift, Start Break, End Shift,
                ' Count is 3, so index 1 (the unclosed Start Break) is highlighted.
                m_intRowHighlight = dg.DisplayLayout.Rows.Count - 2
                Throw New Exception ' end of break is missing
            End If

            'Active Transaction
            Dim dsDataSet As DataSet = clstTransactions.GetDataSet(m_guidContactID, dtStartShift, dtEndShift, False)

            'cycle through all the transactions and set them to active
            Dim guidTransactionID As Guid
            For intCount As Integer = 0 To dsDataSet.Tables(0).Rows.Count - 1
                guidTransactionID = dsDataSet.Tables(0).Rows(intCount)("TransactionID")
                clstTransactions.Update(guidTransactionID, New SqlClient.SqlParameter("@TransactionIsActive", True))
            Next

            'delete the time sheet entry
            clstTimeSheet.Delete(m_guidTimeSheetID)

            'recalculate all transactions
            TimeSheetReconcile()

            Me.Close()

        Catch ex As Exception
            MessageBox.Show("Error - transaction sequence is not correct. Please check your data input.", "Error- sequence incorrect", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            ' btnOk's DialogResult would close the dialog as OK; it stays open on the highlighted row.
            Me.DialogResult = DialogResult.None
            Call Populatedg(m_dtStartShift, m_dtEndShift)
        End Try

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub



#End Region

End Class
