''' <summary>
''' The payment types (grid dgPaymentType of frmPaymentType): one table tPaymentType,
''' the typed table of clstPaymentType.
''' </summary>
Public Class dstPaymentType
    Inherits DataSet

    Public Sub New()
        Me.DataSetName = "dstPaymentType"
        Me.Tables.Add(New clstPaymentType.clsDttPaymentType)
    End Sub

End Class
