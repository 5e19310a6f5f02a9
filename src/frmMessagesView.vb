' Shows active messages in an Infragistics grid and edits them through a row edit template. On
' load, the contact dropdown is filled before the message grid, because the grid's ContactID
' column uses that dropdown as its value list. Resizing this form or the parent form passed to the
' constructor moves the splitter to a tenth of the parent's height. The template's OK button
' parses the edited fields, inserts a new message under a fresh Guid or updates an existing one,
' and closes the template only when saving succeeds.
Imports System.Data.SqlClient

Public Class frmMessagesView

    ''' <summary>
    ''' Declared WithEvents so the parent's Resize event reaches the handler below; the constructor
    ''' replaces this initial instance with the caller's form.
    ''' </summary>
    Private WithEvents m_frmParent As New Form

    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_frmParent = frm

    End Sub

    Private Sub ResizeSplitContainer()

        Dim intMonitorheight As Integer
        Dim intMonitorwidth As Integer
        Dim intFormHeight As Integer
        Dim intFormWidth As Integer

        'Get the maximum size for the form
        intMonitorheight = My.Computer.Screen.Bounds.Height
        intMonitorwidth = My.Computer.Screen.Bounds.Width

        intFormHeight = m_frmParent.Size.Height
        intFormWidth = m_frmParent.Size.Width

        ' The distance comes from the parent's height, not this form's, so a parent 800 pixels
        ' high gives a splitter at 80.
        Me.SplitContainer1.SplitterDistance = CInt(intFormHeight * 0.1)

    End Sub

    Private Sub frmMessagesView_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize

        Call ResizeSplitContainer()

    End Sub

    Private Sub frmMessagesView_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing a WithEvents field detaches its handlers, so later parent resizes no longer
        ' touch this closed form.
        m_frmParent = Nothing
    End Sub

    Private Sub m_frmParent_Resize(sender As Object, e As System.EventArgs) Handles m_frmParent.Resize

        Call ResizeSplitContainer()

    End Sub

    Private Sub PopulateContacts()

        Dim objDataSet As DataSet

        ' The returned data must carry ContactID and Name columns, because the layout handler and
        ' the binding below refer to them by name.
        objDataSet = clsxContact.GetDataSet(True)

        With cmbContact
            .DataSource = objDataSet
            .ValueMember = "ContactID"
            .DisplayMember = "Name"
            .DataBind()
        End With

    End Sub

    Private Sub cmbContact_InitializeLayout(sender As System.Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbContact.InitializeLayout

        With cmbContact
            ' Hides the Guid key so the dropdown shows only names, while the hidden key stays the
            ' value stored in the message grid.
            .DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
            .DisplayLayout.Bands(0).Columns("Name").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
            .DisplayLayout.Bands(0).Columns("Name").Header.Caption = "Name"
            .DisplayLayout.Bands(0).Columns("Name").Width = 250
        End With

    End Sub

    Private Sub PopulateMessages()

        Dim objDataSet As DataSet
        Dim objArrayParams(0) As SqlParameter

        ' Passes one parameter that asks for active messages only.
        objArrayParams(0) = New SqlParameter("@MessageIsActive", True)
        objDataSet = clstMessage.GetDataSet(objArrayParams)

        With Me.dgMessages
            .DataSource = objDataSet
            .DataBind()
            ' The template is attached after binding, so editing a row opens dgEdit, whose OK and
            ' Cancel buttons are handled below.
            .DisplayLayout.Bands(0).RowEditTemplate = dgEdit

        End With

    End Sub

    Private Sub dgMessages_InitializeLayout(sender As System.Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgMessages.InitializeLayout

        With dgMessages
            .DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
            .DisplayLayout.Appearance.FontData.SizeInPoints = g_intFontSize
            .DisplayLayout.Bands(0).Columns("MessageID").Hidden = True
            .DisplayLayout.Bands(0).Columns("MessageDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            .DisplayLayout.Bands(0).Columns("MessageDescription").Header.Caption = "Description"
            .DisplayLayout.Bands(0).Columns("MessageDescription").PerformAutoResize(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.AllRowsInBand)
            .DisplayLayout.Bands(0).Columns("ContactID").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            .DisplayLayout.Bands(0).Columns("ContactID").Header.Caption = "Contact"
            ' Using the contact dropdown as a value list lets the cell store a ContactID but show
            ' and pick it by contact name.
            .DisplayLayout.Bands(0).Columns("ContactID").ValueList = Me.cmbContact
            .DisplayLayout.Bands(0).Columns("ContactID").PerformAutoResize(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.AllRowsInBand)
            .DisplayLayout.Bands(0).Columns("MessageDateStart").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            .DisplayLayout.Bands(0).Columns("MessageDateStart").Header.Caption = "Start Date"
            .DisplayLayout.Bands(0).Columns("MessageDateStart").PerformAutoResize(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.AllRowsInBand)
            .DisplayLayout.Bands(0).Columns("MessageDateEnd").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            .DisplayLayout.Bands(0).Columns("MessageDateEnd").Header.Caption = "End Date"
            .DisplayLayout.Bands(0).Columns("MessageDateEnd").PerformAutoResize(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.AllRowsInBand)
            .DisplayLayout.Bands(0).Columns("MessageIsActive").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            .DisplayLayout.Bands(0).Columns("MessageIsActive").Header.Caption = "Is Active"
            .DisplayLayout.Bands(0).Columns("MessageIsActive").PerformAutoResize(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.AllRowsInBand)

        End With

    End Sub

    Private Sub frmMessagesView_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Call PopulateContacts()
        Call PopulateMessages()

    End Sub

    Private Sub btnTemplateCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnTemplateCancel.Click

        ' Closing with False discards the template's edits and leaves the row unchanged.
        dgEdit.Close(False)

    End Sub

    Private Sub btnTemplateOk_Click(sender As System.Object, e As System.EventArgs) Handles btnTemplateOk.Click

        Dim strMessageDescription As String
        Dim dtmMessageDateFrom As Date
        Dim dtmMessageDateTo As Date
        Dim blnMessageIsActive As Boolean
        Dim guidContactID As Guid
        Dim guidMessageID As Guid

        Try
            strMessageDescription = ugcpMessageDescription.Text
            ' CDate and CBool throw on unparsable text. The Catch then shows the error and exits
            ' before the template closes, so the user can correct the input.
            dtmMessageDateFrom = CDate(ugcpMessageDateStart.Text)
            dtmMessageDateTo = CDate(ugcpMessageDateEnd.Text)
            blnMessageIsActive = CBool(ugcpMessageIsActive.Text)

            ' An empty contact becomes Nothing, which for a Guid is Guid.Empty, and that value is
            ' what gets saved.
            If String.IsNullOrEmpty(ugcpContactID.Text) Then
                guidContactID = Nothing
            Else
                guidContactID = New Guid(ugcpContactID.Text)
            End If

            ' An empty MessageID marks a row that has not been saved yet, so it takes the insert
            ' branch.
            If String.IsNullOrEmpty(ugcpMessageID.Text) Then

                'Get and rehost the newly created message ID
                guidMessageID = Guid.NewGuid()
                'Perform the saving operation
                clstMessage.Insert(guidMessageID, strMessageDescription, guidContactID, dtmMessageDateFrom, dtmMessageDateTo, blnMessageIsActive)

                ' Writing the new ID back to the active row means that a later OK on the same row
                ' finds a MessageID and updates the row instead of inserting it again.
                Me.dgMessages.ActiveRow.Cells("MessageID").Value = guidMessageID
                Me.ugcpMessageID.Update()

            Else

                guidMessageID = New Guid(ugcpMessageID.Text)
                clstMessage.Update(guidMessageID, strMessageDescription, guidContactID, dtmMessageDateFrom, dtmMessageDateTo, blnMessageIsActive)

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        ' Reached only after a successful save; closing with True commits the template values to
        ' the grid row.
        dgEdit.Close(True)

    End Sub
End Class
