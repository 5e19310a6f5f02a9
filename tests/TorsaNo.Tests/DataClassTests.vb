''' <summary>
''' Checks two data classes against the test database. An error log row written by
''' clstErrorLog.Insert must come back field for field from GetDataRow. clstConfiguration.GetValue
''' must find a value by key and give Nothing for an unknown key.
''' </summary>
Public Class DataClassTests
    Inherits TestDatabase

    <Fact>
    Public Sub ErrorLogInsertIsReadBack()
        Dim dtWhen As New Date(2024, 3, 5, 14, 30, 15)
        Dim guidTransactionID As Guid = Guid.NewGuid()

        Dim guidErrorLogID As Guid = clstErrorLog.Insert(dtWhen, guidTransactionID, "No end shift found for period", True)
        Dim drtErrorLog As DataRow = clstErrorLog.GetDataRow()

        Assert.Equal(guidErrorLogID, drtErrorLog("ErrorLogID"))
        Assert.Equal(dtWhen, drtErrorLog("ErrorLogDateTime"))
        Assert.Equal(guidTransactionID, drtErrorLog("TransactionID"))
        Assert.Equal("No end shift found for period", drtErrorLog("ErrorLogDescription"))
        Assert.Equal(True, drtErrorLog("ErrorLogIsActive"))
    End Sub

    <Fact>
    Public Sub ConfigurationValueIsFoundByKey()
        clstConfiguration.Insert("Report Title", "Weekly hours", "")

        Assert.Equal("Weekly hours", clstConfiguration.GetValue("Report Title"))
        ' "Start Of Week Day" is not inserted by this test, so "Monday" must come from the test
        ' database's starting data.
        Assert.Equal("Monday", clstConfiguration.GetValue("Start Of Week Day"))
        Assert.Null(clstConfiguration.GetValue("No Such Key"))
    End Sub

End Class
