' Stand-in for Microsoft Sync Framework 2.1's SQL Server Compact provider (namespace
' Microsoft.Synchronization.Data.SqlServerCe) and for SQL Server Compact 3.5's SqlCeConnection
' (namespace System.Data.SqlServerCe), which can't run here: the database is a SQLite file at the
' path its Data Source names. Only the members SyncLibrary calls.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlServerCe

    Public Class SqlCeConnection

        Friend ReadOnly File As SqliteConnection

        ''' <summary>
        ''' |DataDirectory| is the program's folder; backslashes become the system's separator.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)
            Dim builder As New DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Dim dataSource As String = CStr(builder("Data Source")).Replace("|DataDirectory|", AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar))
            File = OpenFile(dataSource.Replace("\"c, Path.DirectorySeparatorChar))
        End Sub

    End Class

End Namespace

Namespace Microsoft.Synchronization.Data.SqlServerCe

    Public Class SqlCeSyncProvider
        Inherits SyncProvider

        Public Sub New(ByVal scopeName As String, ByVal connection As Global.System.Data.SqlServerCe.SqlCeConnection)
            Me.ScopeName = scopeName
            Me.Connection = connection.File
        End Sub

    End Class

    Public Class SqlCeSyncScopeProvisioning
        Inherits SqliteScopeProvisioning

        Public Sub New(ByVal connection As Global.System.Data.SqlServerCe.SqlCeConnection, ByVal scopeDescription As DbSyncScopeDescription)
            MyBase.New(connection.File, scopeDescription)
        End Sub

    End Class

End Namespace
