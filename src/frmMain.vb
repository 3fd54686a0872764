Option Explicit On
Option Strict On

Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data.SqlServer
Imports System.Data.SqlClient
Imports SyncLibrary

''' <summary>
''' Main form for two fixed arrangements: SQL Server to SQL Express, and SQL Express to SQL Compact.
''' Both use the same scope name and table list from settings.
''' </summary>
Public Class frmMain

    Dim dbSS8_SX8_TT_SyncInfo As New DatabaseSyncInfo
    Dim dbSS8_SX8_TT_Helper As SynchronizationHelper

    Dim dbSX8_SC35_TT_SyncInfo As New DatabaseSyncInfo
    Dim dbSX8_SC35_TT_Helper As SynchronizationHelper

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        With dbSS8_SX8_TT_SyncInfo
            .LocalConnectionString = My.Settings.SQLServerTrackingTablesConnectionString
            .LocalDriverType = eSyncDriverType.SQLServer
            .RemoteConnectionString = My.Settings.SQLExpressTrackingTablesConnectionString
            .RemoteDriverType = eSyncDriverType.SQLServer
            .ScopeName = My.Settings.ScopeName

            'fill the table list based on list in My.Settings
            'the FillSyncTables will process Table,Table,Table as well as just a single table Table and filling the table names
            .FillSyncTables(My.Settings.SyncTables)

        End With

        dbSS8_SX8_TT_Helper = New SynchronizationHelper(dbSS8_SX8_TT_SyncInfo)


        'set list of values
        With dbSX8_SC35_TT_SyncInfo

            ' The Express database is the remote target of the first arrangement and the local
            ' source of this one, so both read the same setting.
            .LocalConnectionString = My.Settings.SQLExpressTrackingTablesConnectionString
            .LocalDriverType = eSyncDriverType.SQLServer
            .RemoteConnectionString = My.Settings.SQLCE35TrackingTables_ConnectionString
            .RemoteDriverType = eSyncDriverType.SQLServerCe
            .ScopeName = My.Settings.ScopeName

            'fill the table list based on list in My.Settings
            'the FillSyncTables will process Table,Table,Table as well as just a single table Table and filling the table names
            .FillSyncTables(My.Settings.SyncTables)

        End With

        dbSX8_SC35_TT_Helper = New SynchronizationHelper(dbSX8_SC35_TT_SyncInfo)

        ' Compares the local sources of the two arrangements. If both settings name the same
        ' database, the constructor throws and the form never opens.
        If dbSS8_SX8_TT_Helper.CheckIfConnectionsAreTheSame(dbSS8_SX8_TT_SyncInfo.LocalConnectionString, dbSX8_SC35_TT_SyncInfo.LocalConnectionString) Then
            Throw New Exception("Source and Destination SQL Connection cannot be the same")
        End If


    End Sub

    Private Sub btnShowConnectionStrings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowConnectionStrings.Click

        Dim connectionStringsForm As frmConnectionStrings = Nothing

        If rbSS8_SX8_TrackingTables.Checked Then

            'show the tracking tables
            connectionStringsForm = New frmConnectionStrings(dbSS8_SX8_TT_SyncInfo, "Tracking Tables")
            connectionStringsForm.ShowDialog()

            ' When no updated info comes back, the current connection strings and scope name stay
            ' as they are.
            If Not connectionStringsForm.UpdatedDBInfo Is Nothing Then

                'reset the sync info properties
                dbSS8_SX8_TT_SyncInfo.ScopeName = connectionStringsForm.UpdatedDBInfo.ScopeName

                dbSS8_SX8_TT_SyncInfo.LocalConnectionString = connectionStringsForm.UpdatedDBInfo.LocalConnectionString
                dbSS8_SX8_TT_SyncInfo.RemoteConnectionString = connectionStringsForm.UpdatedDBInfo.RemoteConnectionString

            End If

        ElseIf rbSX8_SC35_TrackingTables.Checked Then

            'show the tracking tables
            connectionStringsForm = New frmConnectionStrings(dbSX8_SC35_TT_SyncInfo, "Tracking Tables")
            connectionStringsForm.ShowDialog()

            If Not connectionStringsForm.UpdatedDBInfo Is Nothing Then

                'reset the sync info properties
                dbSX8_SC35_TT_SyncInfo.ScopeName = connectionStringsForm.UpdatedDBInfo.ScopeName

                dbSX8_SC35_TT_SyncInfo.LocalConnectionString = connectionStringsForm.UpdatedDBInfo.LocalConnectionString
                dbSX8_SC35_TT_SyncInfo.RemoteConnectionString = connectionStringsForm.UpdatedDBInfo.RemoteConnectionString

            End If

        Else
            'throw an exception if somehow the option is not checked
            Throw New Exception("An sync arrangement must be selected")

        End If

    End Sub

    ''' <summary>
    ''' DoSync runs on the UI thread, so the form does not respond until the sync returns. Its
    ''' messages go to lstMessages.
    ''' </summary>
    Private Sub btnSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSync.Click

        Dim SyncStats As SyncOperationStatistics

        If rbSS8_SX8_TrackingTables.Checked Then

            'do a sync for tracking tables
            SyncStats = dbSS8_SX8_TT_Helper.DoSync(Me.lstMessages)

            ShowSyncStats(SyncStats)

        ElseIf rbSX8_SC35_TrackingTables.Checked Then

            'do a sync for tracking tables
            SyncStats = dbSX8_SC35_TT_Helper.DoSync(Me.lstMessages)

            ShowSyncStats(SyncStats)


        Else
            'throw an exception if somehow the option is not checked
            Throw New Exception("A sync arrangement must be selected")

        End If

    End Sub

    Private Sub ShowSyncStats(ByVal SyncStats As SyncOperationStatistics)

        ' This method never changes the value, so every line reports batching as disabled.
        Dim strBatchSpool As String = "Disabled"

        Dim timespent As TimeSpan = SyncStats.SyncEndTime.Subtract(SyncStats.SyncStartTime())
        ' Fields are not zero-padded, and days are dropped. For example, 1 min 5.25 s prints as
        ' 0:1:5:250.
        Dim str As String = String.Format("Batching: {4} - Total Time To Synchronize = {0}:{1}:{2}:{3}", timespent.Hours, timespent.Minutes, timespent.Seconds, timespent.Milliseconds, strBatchSpool)
        lstMessages.Items.Add(str)

    End Sub


End Class
