' Stand-in for Microsoft Sync Framework 2.1's core (namespace Microsoft.Synchronization), which no
' registry serves here: only the members that SyncLibrary calls. Each side is a SQLite file.
Imports Mono.Data.Sqlite

Namespace Microsoft.Synchronization

    ''' <summary>
    ''' In this stub only Upload exists, while the Sync Framework's SyncDirectionOrder also has
    ''' Download, UploadAndDownload and DownloadAndUpload.
    ''' </summary>
    Public Enum SyncDirectionOrder
        Upload
    End Enum

    ''' <summary>
    ''' One side of a sync: the file that stands for its database, and the scope it syncs.
    ''' </summary>
    Public MustInherit Class SyncProvider
        Friend Connection As SqliteConnection
        Friend ScopeName As String
    End Class

    Public Class SyncOperationStatistics
        Public Property SyncStartTime As DateTime
        Public Property SyncEndTime As DateTime
        Public Property UploadChangesTotal As Integer
        Public Property UploadChangesApplied As Integer
        Public Property UploadChangesFailed As Integer
    End Class

    Public Class SyncOrchestrator

        Public Property LocalProvider As SyncProvider
        Public Property RemoteProvider As SyncProvider
        Public Property Direction As SyncDirectionOrder

        ''' <summary>
        ''' Upload: makes each table of the local scope at the remote match the local one, by primary key.
        ''' </summary>
        Public Function Synchronize() As SyncOperationStatistics
            ' This stub never reads Direction and always pushes local to remote by comparing whole
            ' tables row by row, whereas the Sync Framework enumerates changes from its tracking
            ' metadata and can also download.
            Dim stats As New SyncOperationStatistics With {.SyncStartTime = DateTime.Now}
            Dim local As SqliteConnection = LocalProvider.Connection
            For Each table As String In ScopeTables(local, LocalProvider.ScopeName)
                Dim columns As List(Of Object()) = ReadColumns(local, table)
                Dim names As List(Of String) = columns.Select(Function(c) "[" & CStr(c(0)) & "]").ToList()
                Dim keys As List(Of Integer) = Enumerable.Range(0, columns.Count).Where(Function(i) CLng(columns(i)(2)) > 0).ToList()
                Dim selectAll As String = "SELECT " & String.Join(", ", names) & " FROM [" & table & "]"
                Dim remoteRows As Dictionary(Of String, Object()) = Query(RemoteProvider.Connection, selectAll).ToDictionary(Function(row) RowKey(row, keys))

                For Each row As Object() In Query(local, selectAll)
                    Dim remoteRow As Object() = Nothing
                    If Not remoteRows.TryGetValue(RowKey(row, keys), remoteRow) Then
                        Upload(stats, "INSERT INTO [" & table & "] (" & String.Join(", ", names) & ") VALUES (" &
                               String.Join(", ", names.Select(Function(n, i) "@p" & i)) & ")", row)
                    ElseIf Not row.SequenceEqual(remoteRow) Then
                        Upload(stats, "UPDATE [" & table & "] SET " & String.Join(", ", names.Select(Function(n, i) n & " = @p" & i)) &
                               " WHERE " & KeyFilter(names, keys, names.Count), row.Concat(keys.Select(Function(k) row(k))).ToArray())
                    End If
                    remoteRows.Remove(RowKey(row, keys))
                Next
                For Each row As Object() In remoteRows.Values
                    Upload(stats, "DELETE FROM [" & table & "] WHERE " & KeyFilter(names, keys, 0), keys.Select(Function(k) row(k)).ToArray())
                Next
            Next
            stats.SyncEndTime = DateTime.Now
            Return stats
        End Function

        Private Shared Function RowKey(ByVal row As Object(), ByVal keys As List(Of Integer)) As String
            Return String.Join(vbTab, keys.Select(Function(k) Convert.ToString(row(k), Globalization.CultureInfo.InvariantCulture)))
        End Function

        ''' <summary>
        ''' "[key] = @pN AND ...", numbering the parameters from the one given.
        ''' </summary>
        Private Shared Function KeyFilter(ByVal names As List(Of String), ByVal keys As List(Of Integer), ByVal firstParameter As Integer) As String
            Return String.Join(" AND ", keys.Select(Function(k, i) names(k) & " = @p" & (firstParameter + i)))
        End Function

        Private Sub Upload(ByVal stats As SyncOperationStatistics, ByVal sql As String, ByVal values As Object())
            stats.UploadChangesTotal += 1
            Try
                Execute(RemoteProvider.Connection, sql, values)
                stats.UploadChangesApplied += 1
            Catch ex As SqliteException
                stats.UploadChangesFailed += 1
            End Try
        End Sub

    End Class

End Namespace
