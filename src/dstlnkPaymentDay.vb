''' <summary>
''' The days of a payment type (grid dg of frmPaymentType): one table tlnkPaymentDay,
''' the typed table of clstlnkPaymentDay.
''' </summary>
Public Class dstlnkPaymentDay
    Inherits DataSet

    Public Sub New()
        Me.DataSetName = "dstlnkPaymentDay"
        Me.Tables.Add(New clstlnkPaymentDay.clsDttlnkPaymentDay)
    End Sub

End Class
