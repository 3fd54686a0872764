' Stand-in for Microsoft Sync Framework 2.1's database sync (namespace Microsoft.Synchronization.Data):
' the scope description and its provisioning on a SQLite file, with only the members SyncLibrary calls.
Imports System.Collections.ObjectModel
Imports Mono.Data.Sqlite

Namespace Microsoft.Synchronization.Data

    Public Class DbSyncScopeDescription

        Public Sub New(ByVal scopeName As String)
            Me.ScopeName = scopeName
        End Sub

        Public Property ScopeName As String
        Public ReadOnly Property Tables As New Collection(Of DbSyncTableDescription)

    End Class

    ''' <summary>
    ''' A table's name and its columns as SqliteFiles.ReadColumns gives them.
    ''' </summary>
    Public Class DbSyncTableDescription
        Friend TableName As String
        Friend Columns As List(Of Object())
    End Class

    ''' <summary>
    ''' What SqlSyncScopeProvisioning and SqlCeSyncScopeProvisioning share.
    ''' </summary>
    Public MustInherit Class SqliteScopeProvisioning

        Private ReadOnly mConnection As SqliteConnection
        Private ReadOnly mScope As DbSyncScopeDescription

        Friend Sub New(ByVal connection As SqliteConnection, ByVal scopeDescription As DbSyncScopeDescription)
            mConnection = connection
            mScope = scopeDescription
        End Sub

        Public Function ScopeExists(ByVal scopeName As String) As Boolean
            Return ScopeTables(mConnection, scopeName).Count > 0
        End Function

        ''' <summary>
        ''' Creates the scope's tables where they are missing and records the scope.
        ''' </summary>
        Public Sub Apply()
            For Each table As DbSyncTableDescription In mScope.Tables
                Dim columns As IEnumerable(Of String) = table.Columns.Select(Function(c) "[" & CStr(c(0)) & "] " & CStr(c(1)))
                Dim keys As IEnumerable(Of String) = table.Columns.Where(Function(c) CLng(c(2)) > 0).OrderBy(Function(c) CLng(c(2))).Select(Function(c) "[" & CStr(c(0)) & "]")
                Execute(mConnection, "CREATE TABLE IF NOT EXISTS [" & table.TableName & "] (" & String.Join(", ", columns) & ", PRIMARY KEY (" & String.Join(", ", keys) & "))")
                Execute(mConnection, "INSERT INTO scope_info (sync_scope_name, table_name) VALUES (@p0, @p1)", mScope.ScopeName, table.TableName)
            Next
        End Sub

    End Class

End Namespace
