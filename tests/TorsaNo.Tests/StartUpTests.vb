Public Class StartUpTests
    Inherits TestDatabase

    <Fact>
    Public Sub ConnectToDatabaseFailsForAMissingDatabase()
        Assert.True(ConnectToDatabase(g_strConnectionString))
        Assert.False(ConnectToDatabase("Data Source=" & DatabaseFolder & ";Initial Catalog=Missing"))
    End Sub

End Class
