Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.SqlServer
Imports Microsoft.Synchronization.Data.SqlServerCe

''' <summary>
''' Runs the syncs of one arrangement. It keeps the DatabaseSyncInfo it is given, so changes made
''' to that object reach the next sync.
''' </summary>
Public Class SynchronizationHelper

    Private mSyncInfo As DatabaseSyncInfo

    Public Sub New(ByVal SyncInfo As DatabaseSyncInfo)
        mSyncInfo = SyncInfo
    End Sub

    ''' <summary>
    ''' True when both connection strings name the same server and database.
    ''' </summary>
    Public Function CheckIfConnectionsAreTheSame(ByVal FirstConnectionString As String, ByVal SecondConnectionString As String) As Boolean
        Dim first As New SqlConnectionStringBuilder(FirstConnectionString)
        Dim second As New SqlConnectionStringBuilder(SecondConnectionString)
        Return String.Equals(first.DataSource, second.DataSource, StringComparison.OrdinalIgnoreCase) AndAlso
            String.Equals(first.InitialCatalog, second.InitialCatalog, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Uploads the scope's tables from the local (master) database to the remote (mirror) one,
    ''' provisioning either side where the scope does not exist yet.
    ''' </summary>
    Public Function DoSync(ByVal lstMessages As ListBox) As SyncOperationStatistics
        lstMessages.Items.Add("Synchronizing scope " & mSyncInfo.ScopeName & ": " & String.Join(", ", mSyncInfo.SyncTables))
        lstMessages.Items.Add("From: " & mSyncInfo.LocalConnectionString)
        lstMessages.Items.Add("To: " & mSyncInfo.RemoteConnectionString)

        Dim scopeDesc As New DbSyncScopeDescription(mSyncInfo.ScopeName)
        Dim localConnection As New SqlConnection(mSyncInfo.LocalConnectionString)
        For Each table As String In mSyncInfo.SyncTables
            scopeDesc.Tables.Add(SqlSyncDescriptionBuilder.GetDescriptionForTable(table, localConnection))
        Next

        Dim orchestrator As New SyncOrchestrator
        orchestrator.LocalProvider = CreateProvider(mSyncInfo.LocalConnectionString, mSyncInfo.LocalDriverType, scopeDesc)
        orchestrator.RemoteProvider = CreateProvider(mSyncInfo.RemoteConnectionString, mSyncInfo.RemoteDriverType, scopeDesc)
        orchestrator.Direction = SyncDirectionOrder.Upload

        Dim stats As SyncOperationStatistics = orchestrator.Synchronize()
        lstMessages.Items.Add("Changes uploaded: " & stats.UploadChangesTotal)
        lstMessages.Items.Add("Changes applied: " & stats.UploadChangesApplied)
        lstMessages.Items.Add("Changes failed: " & stats.UploadChangesFailed)
        Return stats
    End Function

    ''' <summary>
    ''' The provider for one side, by its driver type, with the scope provisioned there.
    ''' </summary>
    Private Function CreateProvider(ByVal ConnectionString As String, ByVal DriverType As eSyncDriverType, ByVal scopeDesc As DbSyncScopeDescription) As SyncProvider
        If DriverType = eSyncDriverType.SQLServerCe Then
            Dim ceConnection As New SqlCeConnection(ConnectionString)
            Dim ceProvisioning As New SqlCeSyncScopeProvisioning(ceConnection, scopeDesc)
            If Not ceProvisioning.ScopeExists(scopeDesc.ScopeName) Then
                ceProvisioning.Apply()
            End If
            Return New SqlCeSyncProvider(scopeDesc.ScopeName, ceConnection)
        End If

        Dim connection As New SqlConnection(ConnectionString)
        Dim provisioning As New SqlSyncScopeProvisioning(connection, scopeDesc)
        If Not provisioning.ScopeExists(scopeDesc.ScopeName) Then
            provisioning.Apply()
        End If
        Return New SqlSyncProvider(scopeDesc.ScopeName, connection)
    End Function

End Class
