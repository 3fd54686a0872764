Imports SyncLibrary
Imports Xunit

''' <summary>
''' The rules of SyncLibrary that the arrangements rest on.
''' </summary>
Public Class SyncLibraryRuleTests

    <Fact>
    Public Sub FillSyncTablesTakesAListOrASingleTable()
        Dim info As New DatabaseSyncInfo
        ' FillSyncTables clears the list first, so the second call leaves only Street instead of
        ' five names.
        info.FillSyncTables("Neighbor,Question,Response,Street")
        Assert.Equal({"Neighbor", "Question", "Response", "Street"}, info.SyncTables)
        info.FillSyncTables("Street")
        Assert.Equal({"Street"}, info.SyncTables)
    End Sub

    <Fact>
    Public Sub CheckIfConnectionsAreTheSameComparesServerAndDatabase()
        Dim helper As New SynchronizationHelper(New DatabaseSyncInfo)
        ' Keywords and values compare without regard to case, and Integrated Security is ignored
        ' because only server and database are compared.
        Assert.True(helper.CheckIfConnectionsAreTheSame("Data Source=(local);Initial Catalog=Shop;Integrated Security=True", "data source=(LOCAL);initial catalog=shop"))
        ' Another instance on the same machine counts as a different server even when the database
        ' name matches.
        Assert.False(helper.CheckIfConnectionsAreTheSame("Data Source=(local);Initial Catalog=Shop", "Data Source=(local)\SQLExpress;Initial Catalog=Shop"))
        Assert.False(helper.CheckIfConnectionsAreTheSame("Data Source=(local);Initial Catalog=Shop", "Data Source=(local);Initial Catalog=Shop2"))
    End Sub

End Class
