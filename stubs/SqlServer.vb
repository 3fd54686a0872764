' Stand-in for Microsoft Sync Framework 2.1's SQL Server provider (namespace
' Microsoft.Synchronization.Data.SqlServer): SQL Server can't run here, so each database is the
' SQLite file that SqliteFiles.OpenSqlServer names. Only the members SyncLibrary calls.
Imports System.Data.SqlClient

Namespace Microsoft.Synchronization.Data.SqlServer

    Public Class SqlSyncProvider
        Inherits SyncProvider

        Public Sub New(ByVal scopeName As String, ByVal connection As SqlConnection)
            Me.ScopeName = scopeName
            Me.Connection = OpenSqlServer(connection)
        End Sub

    End Class

    Public Class SqlSyncScopeProvisioning
        Inherits SqliteScopeProvisioning

        Public Sub New(ByVal connection As SqlConnection, ByVal scopeDescription As DbSyncScopeDescription)
            MyBase.New(OpenSqlServer(connection), scopeDescription)
        End Sub

    End Class

    Public Class SqlSyncDescriptionBuilder

        ''' <summary>
        ''' The table's columns and primary key, read from the database.
        ''' </summary>
        Public Shared Function GetDescriptionForTable(ByVal tableName As String, ByVal connection As SqlConnection) As DbSyncTableDescription
            Dim columns As List(Of Object()) = ReadColumns(OpenSqlServer(connection), tableName)
            If columns.Count = 0 Then
                Throw New ArgumentException("The table " & tableName & " is not in the database " & connection.ConnectionString, "tableName")
            End If
            Return New DbSyncTableDescription With {.TableName = tableName, .Columns = columns}
        End Function

    End Class

End Namespace
