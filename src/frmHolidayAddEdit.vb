''' <summary>
''' Holiday range editor for frmHolidayView: OK hands the range and description back through
''' g_dtPublicHolidayStart, g_dtPublicHolidayEnd and g_strPublicHolidayDescription, Delete hands
''' the range back with the description "delete", and Cancel leaves all three empty.
''' </summary>
Public Class frmHolidayAddEdit

    Sub New(ByVal guidID As Guid, ByVal dtmDate As Date)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Dim dsHoliday As DataSet = clstPublicHoliday.GetDataSet

        dtpStartDate.Value = dtmDate.Date
        dtpEndDate.Value = dtmDate.Date
        For Each drHoliday As DataRow In dsHoliday.Tables(0).Rows
            If drHoliday.Item("PublicHolidayID") = guidID Then
                txtDescription.Text = drHoliday.Item("PublicHolidayDescription") & ""
            End If
        Next

        g_dtPublicHolidayStart = Nothing
        g_dtPublicHolidayEnd = Nothing
        g_strPublicHolidayDescription = ""
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        g_dtPublicHolidayStart = dtpStartDate.Value.Date
        g_dtPublicHolidayEnd = dtpEndDate.Value.Date
        g_strPublicHolidayDescription = txtDescription.Text
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        g_dtPublicHolidayStart = dtpStartDate.Value.Date
        g_dtPublicHolidayEnd = dtpEndDate.Value.Date
        g_strPublicHolidayDescription = "delete"
        Me.Close()
    End Sub

End Class
