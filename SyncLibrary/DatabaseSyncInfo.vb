''' <summary>
''' The two databases of one sync arrangement, the scope they share and the tables in it.
''' </summary>
Public Class DatabaseSyncInfo

    Public Property LocalConnectionString As String
    Public Property LocalDriverType As eSyncDriverType
    Public Property RemoteConnectionString As String
    Public Property RemoteDriverType As eSyncDriverType
    Public Property ScopeName As String
    Public Property SyncTables As New List(Of String)

    ''' <summary>
    ''' Fills the table list from "Table,Table,Table" or from a single "Table".
    ''' </summary>
    Public Sub FillSyncTables(ByVal Tables As String)
        SyncTables.Clear()
        For Each table As String In Tables.Split(","c)
            SyncTables.Add(table.Trim())
        Next
    End Sub

End Class
