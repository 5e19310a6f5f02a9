Public Class StartUpTests

    <Fact>
    Public Sub ConnectToDatabaseFailsForAMissingDatabase()
        Assert.False(ConnectToDatabase("Data Source=/nonexistent;Initial Catalog=Missing"))
    End Sub

End Class
