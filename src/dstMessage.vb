''' <summary>
''' The messages (grid dgMessages of frmMessagesView): one table tMessage, the typed table
''' of clstMessage.
''' </summary>
Public Class dstMessage
    Inherits DataSet

    Public Sub New()
        Me.DataSetName = "dstMessage"
        Me.Tables.Add(New clstMessage.clsDttMessage)
    End Sub

End Class
