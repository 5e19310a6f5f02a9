''' <summary>
''' A dialog that adds one lookup value, with the kind of value chosen by the caller through the
''' constructor. On load it sets the title and label for that kind. On OK it reuses the existing ID
''' for the typed text or inserts a new entry. It then leaves the resulting Guid in the shared
''' g_guidID and closes, so the caller reads g_guidID after the dialog returns. Empty text keeps the
''' dialog open, and so does a kind that matches no case.
''' </summary>
Public Class frmAddLookUp
    ''' <summary>
    ''' Compared against the Case strings in both handlers. Any other value leaves the default
    ''' caption and makes OK do nothing.
    ''' </summary>
    Private strType As String
    Public Sub New(ByVal strAddType As String)
        InitializeComponent()
        strType = strAddType
    End Sub

    Private Sub frmAddLookUp_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Resets the shared result each time the dialog opens. A dialog closed without OK then
        ' leaves the reset value, not an ID from an earlier use.
        g_guidID = New Guid
        Select Case strType
            Case "Suburb"
                Me.Text = "Add Suburb"
                lblName.Text = "Suburb Name :"
            Case "State"
                Me.Text = "Add State"
                lblName.Text = "State Name :"
            Case "Postcode"
                Me.Text = "Add Postcode"
                lblName.Text = "Postcode Number :"
            Case "Country"
                Me.Text = "Add Country"
                lblName.Text = "Country Name :"
            Case "Salutation"
                Me.Text = "Add Salutation"
                lblName.Text = "Salutation :"
            Case "Position"
                Me.Text = "Add Position"
                lblName.Text = "Position :"
            Case "Department"
                Me.Text = "Add Department"
                lblName.Text = "Department :"
        End Select
    End Sub

    ''' <summary>
    ''' Get-or-create: typing a name that already exists returns its ID instead of adding a
    ''' duplicate. Text of only spaces passes the IsNullOrEmpty check and is looked up or inserted
    ''' as typed.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Select Case strType
            Case "Suburb"
                If Not String.IsNullOrEmpty(txtName.Text) Then
                    g_guidID = clsxSuburb.GetID(txtName.Text)
                    ' GetID reporting Guid.Empty means no match, so only then is Insert called and
                    ' its returned ID kept.
                    If g_guidID = Guid.Empty Then
                        g_guidID = clsxSuburb.Insert(txtName.Text)
                    End If
                    ' Closing comes after g_guidID is set, so the caller always finds the final ID
                    ' once the dialog closes.
                    Me.Close()
                End If
            Case "State"
                If Not String.IsNullOrEmpty(txtName.Text) Then
                    g_guidID = clsxState.GetID(txtName.Text)
                    If g_guidID = Guid.Empty Then
                        g_guidID = clsxState.Insert(txtName.Text)
                    End If
                    Me.Close()
                End If
            Case "Postcode"
                If Not String.IsNullOrEmpty(txtName.Text) Then
                    g_guidID = clsxPostcode.GetID(txtName.Text)
                    If g_guidID = Guid.Empty Then
                        g_guidID = clsxPostcode.Insert(txtName.Text)
                    End If
                    Me.Close()
                End If
            Case "Country"
                If Not String.IsNullOrEmpty(txtName.Text) Then
                    g_guidID = clsxCountry.GetID(txtName.Text)
                    If g_guidID = Guid.Empty Then
                        g_guidID = clsxCountry.Insert(txtName.Text)
                    End If
                    Me.Close()
                End If
            Case "Salutation"
                If Not String.IsNullOrEmpty(txtName.Text) Then
                    g_guidID = clsxSalutation.GetID(txtName.Text)
                    If g_guidID = Guid.Empty Then
                        g_guidID = clsxSalutation.Insert(txtName.Text)
                    End If
                    Me.Close()
                End If
            Case "Position"
                If Not String.IsNullOrEmpty(txtName.Text) Then
                    g_guidID = clsxPosition.GetID(txtName.Text)
                    If g_guidID = Guid.Empty Then
                        g_guidID = clsxPosition.Insert(txtName.Text)
                    End If
                    Me.Close()
                End If
            ' Same lookup-then-insert steps as the cases above, using the department lookup.
            Case "Department"
                If Not String.IsNullOrEmpty(txtName.Text) Then
                    g_guidID = clsxDepartment.GetID(txtName.Text)
                    If g_guidID = Guid.Empty Then
                        g_guidID = clsxDepartment.Insert(txtName.Text)
                    End If
                    Me.Close()
                End If
        End Select
    End Sub


End Class
