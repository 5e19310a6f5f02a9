' Maintains payment types and, for each payment type, one row per day holding a MYOB code and hour
' bands. The upper grid lists payment types from clstPaymentType, and double-clicking one loads
' its day rows from clstlnkPaymentDay into the lower grid. Each grid edits through a row edit
' template, and that template's OK button writes back through the matching class. Saving a payment
' type also creates any missing day rows for it. The splitter position lives in
' g_intPaymentTypeSplitterSize, is reapplied whenever this form or its parent resizes, and is
' written to app settings on close.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolTip

Public Class frmPaymentType
    ''' <summary>
    ''' Declared WithEvents so the parent's Resize also resizes the splitter. The constructor
    ''' replaces the initial Form, and FormClosed sets it to Nothing, which also detaches that
    ''' handler.
    ''' </summary>
    Private WithEvents m_frmParent As New Form
    ''' <summary>
    ''' Holds the payment type last double-clicked in the upper grid. Both OK handlers declare a
    ''' local guidID that shadows it.
    ''' </summary>
    Private guidID As Guid
    Private toolTip1 As New UltraToolTipManager
    Private toolTip2 As New UltraToolTipManager
    Dim m_Module As String

    Public Sub New(ByVal frm As Form)

        ' Set first: the designer's ClientSize raises Resize, which sizes the splitter from this form.
        m_frmParent = frm

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "Window Behaviour"
    ''' <summary>
    ''' The splitter distance is computed only while the global equals Nothing, which is zero for a
    ''' numeric global. With no saved setting it is 15% of the parent height, for example 800 * 0.15
    ''' = 120. With a saved setting it is that value. Once it is set, later resizes reapply the same
    ''' distance instead of rescaling it.
    ''' </summary>
    Private Sub ResizeSplitContainer()
        Dim intParentHeight As Integer
        intParentHeight = m_frmParent.Size.Height
        ' A String compared to Nothing in VB is also True for an empty string, so an empty saved
        ' setting counts as missing.
        If clsAppConfigSettings.ReadSetting("frmPaymentType") = Nothing Then
            If g_intPaymentTypeSplitterSize = Nothing Then
                g_intPaymentTypeSplitterSize = intParentHeight * 0.15
            End If
        Else
            If g_intPaymentTypeSplitterSize = Nothing Then
                g_intPaymentTypeSplitterSize = clsAppConfigSettings.ReadSetting("frmPaymentType")
            End If
        End If
        SetSplitterDistance(SplitContainer1, g_intPaymentTypeSplitterSize)
    End Sub

    ''' <summary>
    ''' Clears the parent reference so this closed form no longer handles the parent's Resize.
    ''' </summary>
    Private Sub frmPaymentType_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        m_frmParent = Nothing
    End Sub


    ''' <summary>
    ''' Saves the current distance to the global and to app settings, so the next open of this form
    ''' takes the saved branch in ResizeSplitContainer.
    ''' </summary>
    Private Sub frmPaymentType_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        g_intPaymentTypeSplitterSize = SplitContainer1.SplitterDistance
        clsAppConfigSettings.WriteSetting("frmPaymentType", g_intPaymentTypeSplitterSize)
    End Sub

    Private Sub frmPaymentType_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ResizeSplitContainer()
    End Sub
    Private Sub m_frmParent_Resize(sender As Object, e As System.EventArgs) Handles m_frmParent.Resize
        ResizeSplitContainer()
    End Sub
#End Region


#Region "Private Subs - dgPaymentType"
    ''' <summary>
    ''' Returns True when some other payment type (one whose ID differs from the template's ID)
    ''' already has exactly this description. Any failure
    ''' returns False, which lets the save go ahead.
    ''' </summary>
    Private Function CheckDescription(ByVal strPaymentTypeDescription As String) As Boolean
        Dim Ret As Boolean = False
        Try

            Dim strSELECT As String = "SELECT PaymentTypeID FROM tPaymentType WHERE (PaymentTypeDescription = @PaymentTypeDescription)"
            Using cnDescription As SqlConnection = New SqlConnection(g_strConnectionString)
                Dim cmdDescription As SqlCommand = New SqlCommand(strSELECT, cnDescription)
                cnDescription.Open()
                With cmdDescription
                    .Parameters.AddWithValue("@PaymentTypeDescription", strPaymentTypeDescription).Value = strPaymentTypeDescription
                End With
                Dim drDescription As SqlDataReader = cmdDescription.ExecuteReader
                While drDescription.Read
                    ' An empty template ID means a new row, so any match is a duplicate.
                    ' Otherwise, a match carrying the template's own ID is the row being edited
                    ' and is not counted. If the ID text is malformed, New Guid throws, the
                    ' exception is swallowed, and the result is False.
                    If String.IsNullOrEmpty(ugcpPaymentTypeID.Text) OrElse Not drDescription.GetGuid(0).Equals(New Guid(ugcpPaymentTypeID.Text)) Then
                        Ret = True
                    End If
                End While
                drDescription.Close()
                cnDescription.Close()
            End Using
        Catch ex As Exception
        End Try
        Return Ret
    End Function

    ''' <summary>
    ''' Returns True as soon as one tlnkPaymentDay row exists for this payment type and day pair.
    ''' Any failure returns False, which makes SaveToLinkTable try an insert.
    ''' </summary>
    Private Function CheckLink(ByVal guidPaymentTypeID As Guid, ByVal guidDayID As Guid) As Boolean
        Dim Ret As Boolean = False
        Try

            Dim strSELECT As String = "SELECT lnkPaymentDayID FROM tlnkPaymentDay WHERE (PaymentTypeID = @PaymentTypeID) AND " &
                "(DayID = @DayID)"
            Using cnDescription As SqlConnection = New SqlConnection(g_strConnectionString)
                Dim cmdlnkPaymentDay As SqlCommand = New SqlCommand(strSELECT, cnDescription)
                cnDescription.Open()
                With cmdlnkPaymentDay
                    .Parameters.AddWithValue("@PaymentTypeID", guidPaymentTypeID).Value = guidPaymentTypeID
                    .Parameters.AddWithValue("@DayID", guidDayID).Value = guidDayID
                End With
                Dim drlnkPaymentDay As SqlDataReader = cmdlnkPaymentDay.ExecuteReader
                While drlnkPaymentDay.Read
                    Ret = True
                    Exit While
                End While
                drlnkPaymentDay.Close()
                cnDescription.Close()

            End Using
        Catch ex As Exception
        End Try
        Return Ret
    End Function

    ''' <summary>
    ''' For every row in the day DataSet, the first column is read as the DayID. A default link row
    ''' is inserted only where CheckLink finds none. Re-saving an existing payment type therefore
    ''' only fills gaps and never overwrites hours already edited. An error ends the loop silently,
    ''' and rows inserted before it remain.
    ''' </summary>
    Private Sub SaveToLinkTable(ByVal guidPaymentTypeID As Guid)
        Try
            Dim dsDay As DataSet = clstDay.GetDataSet
            Dim guidDayID As Guid
            For intDay = 0 To dsDay.Tables(0).Rows.Count - 1
                guidDayID = dsDay.Tables(0).Rows(intDay).Item(0)
                If CheckLink(guidPaymentTypeID, guidDayID) = False Then
                    ' The default arguments, in the order used by the Update call in
                    ' btnTemplateOk1_Click, are: empty MYOB code, zero for Others, Normal,
                    ' OneHalf, Two, TwoHalf and BreakDefault, active set to True, and create and
                    ' modified dates both set to now.
                    clstlnkPaymentDay.Insert(guidPaymentTypeID, guidDayID, "", 0D, 0D, 0D, 0D, 0D, 0D, True, Now, Now)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Close(False) shuts the template without copying its values into the grid row.
    ''' </summary>
    Private Sub btnTemplateCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnTemplateCancel.Click
        Me.dgEditPaymentType.Close(False)
    End Sub

    ''' <summary>
    ''' If the description is empty, nothing happens and the template stays open. If the description
    ''' is a duplicate, the template closes discarding edits. Otherwise a new row gets a fresh GUID
    ''' and is inserted, and an existing row is updated. Both branches then ensure day rows exist.
    ''' Both flags are written as False on every save, including updates.
    ''' </summary>
    Private Sub btnTemplateOk_Click(sender As System.Object, e As System.EventArgs) Handles btnTemplateOk.Click
        Try
            Dim guidID As Guid = New Guid
            Dim strDescription As String = ugcpPaymentTypeDescription.Text
            Dim bolRDOIsActive As Boolean = False
            Dim bolSatExceptionIsActive As Boolean = False
            If Not String.IsNullOrEmpty(strDescription) Then
                If Not CheckDescription(strDescription) Then
                    If String.IsNullOrEmpty(ugcpPaymentTypeID.Text) Then

                        ' The new ID and flag values are written into the active grid row before
                        ' the insert, so that the row matches what is stored.
                        guidID = Guid.NewGuid
                        ' **  PaymentTypeID
                        dgPaymentType.ActiveRow.Cells("PaymentTypeID").Value = guidID
                        ugcpPaymentTypeID.Update()
                        ' **  PaymentTypeRDOIsActive
                        dgPaymentType.ActiveRow.Cells("PaymentTypeRDOIsActive").Value = bolRDOIsActive
                        ugcpPaymentTypeRDOIsActive.Update()
                        ' **  PaymentTypeSatExceptionIsActive
                        dgPaymentType.ActiveRow.Cells("PaymentTypeSatExceptionIsActive").Value = bolSatExceptionIsActive
                        ugcpPaymentTypeSatExceptionIsActive.Update()

                        clstPaymentType.Insert(guidID, strDescription, bolRDOIsActive, bolSatExceptionIsActive)
                        SaveToLinkTable(guidID)
                    Else
                        guidID = New Guid(ugcpPaymentTypeID.Text)
                        clstPaymentType.Update(guidID, strDescription, bolRDOIsActive, bolSatExceptionIsActive)
                        SaveToLinkTable(guidID)
                    End If
                    ' Close(True) commits the template values into the active grid row.
                    Me.dgEditPaymentType.Close(True)
                Else
                    MessageBox.Show("Error - Description already exist...Canncelled")
                    Me.dgEditPaymentType.Close(False)
                End If
            End If
        Catch ex As Exception
            ' Any exception, including one from New Guid on bad ID text, discards the template and
            ' cancels the pending row edit.
            MessageBox.Show("Error - " & ex.Message, "Error - Save Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.dgEditPaymentType.Close(False)
            If dgPaymentType.ActiveRow IsNot Nothing Then dgPaymentType.ActiveRow.CancelUpdate()
        End Try

    End Sub

    ''' <summary>
    ''' Binds the day list with DayID as the value and DayDescription as the text. The lower grid's
    ''' DayID column uses cmbDay as its ValueList, so day rows show names instead of GUIDs.
    ''' </summary>
    Private Sub PopulatecmbDay()
        Dim ds As DataSet = clstDay.GetDataSet(True)
        cmbDay.DataSource = ds
        cmbDay.ValueMember = "DayID"
        ' Set the DisplayMember property of the dropdown to
        ' the displayed text.
        cmbDay.DisplayMember = "DayDescription"
        ' Set binding
        cmbDay.DataBind()
    End Sub

    Private Sub cmbDay_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbDay.InitializeLayout
        cmbDay.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded1Etched
        cmbDay.DisplayLayout.Bands(0).Columns("DayID").Hidden = True
        cmbDay.DisplayLayout.Bands(0).Columns("DayDescription").Header.Caption = "Day"
        cmbDay.DisplayLayout.Bands(0).Columns("DayDescription").Width = 300
    End Sub

    ''' <summary>
    ''' Binds the payment types and attaches dgEditPaymentType, so that editing a row opens that
    ''' template.
    ''' </summary>
    Private Sub PopulatedgPaymentType()
        Dim dsPaymentType As DataSet = clstPaymentType.GetDataSet
        dgPaymentType.DataSource = dsPaymentType
        ' *** at this stage must be last line
        dgPaymentType.DisplayLayout.Bands(0).RowEditTemplate = dgEditPaymentType
    End Sub

    ''' <summary>
    ''' A row whose PaymentTypeID cell cannot convert to a Guid throws here. The exception is
    ''' swallowed, and the status label and lower grid are left unchanged.
    ''' </summary>
    Private Sub dgPaymentType_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dgPaymentType.DoubleClickRow
        Try
            guidID = e.Row.Cells("PaymentTypeID").Value
            lblStatus.Text = "Payment Type : " & e.Row.Cells("PaymentTypeDescription").Value
            Populatedg(guidID)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only the description column is visible and editable. The ID and both flags stay hidden but
    ''' remain in the bound data.
    ''' </summary>
    Private Sub dgPaymentType_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgPaymentType.InitializeLayout
        dgPaymentType.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded1Etched
        dgPaymentType.DisplayLayout.Bands(0).Columns("PaymentTypeID").Hidden = True
        dgPaymentType.DisplayLayout.Bands(0).Columns("PaymentTypeDescription").CellActivation = Activation.AllowEdit
        dgPaymentType.DisplayLayout.Bands(0).Columns("PaymentTypeDescription").Header.Caption = "Description"
        dgPaymentType.DisplayLayout.Bands(0).Columns("PaymentTypeDescription").Width = 400
        dgPaymentType.DisplayLayout.Bands(0).Columns("PaymentTypeRDOIsActive").Hidden = True
        dgPaymentType.DisplayLayout.Bands(0).Columns("PaymentTypeSatExceptionIsActive").Hidden = True


    End Sub

#End Region

#Region "Private Subs - dg"

    ''' <summary>
    ''' Rebinds the lower grid to the link rows of the given payment type, replacing whatever was
    ''' shown before. Any failure is reported in a message box.
    ''' </summary>
    Private Sub Populatedg(ByVal guidPaymentTypeID As Guid)
        Try
            Dim ds As DataSet = clstlnkPaymentDay.GetDataSet(guidPaymentTypeID)
            dg.DataSource = ds
            dg.DataBind()
            ' *** at this stage must be last line
            dg.DisplayLayout.Bands(0).RowEditTemplate = dgEditDetails
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The Try means a missing column name stops the remaining settings silently. Day is visible
    ''' but disabled, so a row's day cannot be changed here.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded1Etched
        Try
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayID").Hidden = True
            dg.DisplayLayout.Bands(0).Columns("PaymentTypeID").Hidden = True
            dg.DisplayLayout.Bands(0).Columns("DayID").CellActivation = Activation.Disabled
            dg.DisplayLayout.Bands(0).Columns("DayID").Header.Caption = "Day"
            dg.DisplayLayout.Bands(0).Columns("DayID").Width = 150
            dg.DisplayLayout.Bands(0).Columns("DayID").ValueList = cmbDay
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayMYOB").CellActivation = Activation.AllowEdit
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayMYOB").Header.Caption = "MYOB Code"
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayMYOB").Width = 200
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayOthers").Hidden = True
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayNormal").CellActivation = Activation.AllowEdit
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayNormal").Header.Caption = "Normal (hrs)"
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayNormal").Width = 80
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayNormal").CellAppearance.TextHAlign = HAlign.Right
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayOneHalf").CellActivation = Activation.AllowEdit
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayOneHalf").Header.Caption = "1 1/2x (hrs)"
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayOneHalf").Width = 80
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayOneHalf").CellAppearance.TextHAlign = HAlign.Right
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayTwo").CellActivation = Activation.AllowEdit
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayTwo").Header.Caption = "2x (hrs)"
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayTwo").Width = 80
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayTwo").CellAppearance.TextHAlign = HAlign.Right
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayTwoHalf").CellActivation = Activation.AllowEdit
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayTwoHalf").Header.Caption = "2 1/2x (hrs)"
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayTwoHalf").Width = 80
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayTwoHalf").CellAppearance.TextHAlign = HAlign.Right
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayBreakDefault").CellActivation = Activation.AllowEdit
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayBreakDefault").Header.Caption = "Break Default (hrs)"
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayBreakDefault").Width = 115
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayBreakDefault").CellAppearance.TextHAlign = HAlign.Right
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayIsActive").Hidden = True
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayCreateDate").Hidden = True
            dg.DisplayLayout.Bands(0).Columns("lnkPaymentDayModifiedDate").Hidden = True
        Catch ex As Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Binds the day drop-down first and then the payment type grid. The lower grid stays empty
    ''' until a payment type is double-clicked.
    ''' </summary>
    Private Sub frmPaymentType_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        PopulatecmbDay()
        PopulatedgPaymentType()
    End Sub

    Private Sub btnTemplateCancel1_Click(sender As System.Object, e As System.EventArgs) Handles btnTemplateCancel1.Click
        ' Discards edits to the day row and closes the details template.
        Me.dgEditDetails.Close(False)
    End Sub

    Private Sub btnTemplateOk1_Click(sender As System.Object, e As System.EventArgs) Handles btnTemplateOk1.Click
        Try

            ' Every template value is parsed first. Empty or non-numeric hour text makes CDec
            ' throw, which reports Save Failed and leaves the template open.
            Dim guidID As Guid = New Guid(ugcplnkPaymentDayID.Text)
            Dim guidPaymentTypeID As Guid = New Guid(ugcpPaymentTypeID1.Text)
            Dim guidDayID As Guid = New Guid(ugcpDayID.Text)
            Dim strMYOB As String = ugcplnkPaymentDayMYOB.Text
            Dim dblOthers As Decimal = CDec(ugcplnkPaymentDayOthers.Text)
            Dim dblNormal As Decimal = CDec(ugcplnkPaymentDayNormal.Text)
            Dim intOneHalf As Decimal = CDec(ugcplnkPaymentDayOneHalf.Text)
            Dim intTwo As Decimal = CDec(ugcplnkPaymentDayTwo.Text)
            Dim intTwoHalf As Decimal = CDec(ugcplnkPaymentDayTwoHalf.Text)
            Dim intBreakDefault As Decimal = CDec(ugcplnkPaymentDayBreakDefault.Text)
            Dim bolisNormal As Boolean = CBool(ugcplnkPaymentDayIsActive.Text)
            Dim dtCreate As Date = CDate(ugcplnkPaymentDayCreateDate.Text)
            Dim dtEdit As Date = Now()
            ' The total excludes Others and BreakDefault. For example, 8 + 2 + 2 + 0 = 12 passes,
            ' while 20 + 5 = 25 is rejected. Exactly 24 or less is accepted.
            Dim dblTotalHours As Decimal = dblNormal + intOneHalf + intTwo + intTwoHalf
            ' The modified date is written into the grid row before validation, so a rejected save
            ' still changes that cell.
            dg.ActiveRow.Cells("lnkPaymentDayModifiedDate").Value = dtEdit
            ugcplnkPaymentDayModifiedDate.Update()

            If dblTotalHours > 24 Then
                MessageBox.Show("Error - Total hours must equal 24 (Normal + One Half +  Two +  Two Half) ...", "Error - Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

            Else
                ' Only a valid total is persisted and committed. A rejected total keeps the
                ' template open for correction.
                clstlnkPaymentDay.Update(guidID, guidPaymentTypeID, guidDayID, strMYOB, dblOthers, dblNormal, intOneHalf, intTwo, intTwoHalf, intBreakDefault, bolisNormal, dtCreate, dtEdit)
                Me.dgEditDetails.Close(True)
            End If


        Catch ex As Exception
            ' The template stays open after an error, so the user can correct the values and
            ' retry.
            MessageBox.Show("Error - " & ex.Message, "Error - Save Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
