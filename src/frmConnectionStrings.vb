' Fills the form from a DatabaseSyncInfo and a tracking method, and on Update copies the edited
' fields into a new DatabaseSyncInfo in UpdatedDBInfo.
Imports SyncLibrary

Public Class frmConnectionStrings

    Private dbInfo As DatabaseSyncInfo = New DatabaseSyncInfo
    ''' <summary>
    ''' Holds Nothing until btnUpdate_Click assigns it.
    ''' </summary>
    Public UpdatedDBInfo As DatabaseSyncInfo
    Private mTrackingMethod As String = String.Empty

    Public Sub New(ByVal DbaseInfo As DatabaseSyncInfo, ByVal TrackingMethod As String)
        InitializeComponent()
        ' A Nothing argument keeps the empty default instance, so Load still has an object to
        ' read.
        If Not IsNothing(DbaseInfo) Then
            dbInfo = DbaseInfo
        End If
        mTrackingMethod = TrackingMethod
    End Sub

    Private Sub frmConnectionStrings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtLocalServerConnectionString.Text = dbInfo.LocalConnectionString
        txtRemoteConnectionString.Text = dbInfo.RemoteConnectionString
        txtScopeName.Text = dbInfo.ScopeName
        txtTrackingMethod.Text = mTrackingMethod
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Only scope name and connection strings are copied back; the tracking method text is not.
        UpdatedDBInfo = New DatabaseSyncInfo
        UpdatedDBInfo.ScopeName = txtScopeName.Text
        UpdatedDBInfo.RemoteConnectionString = txtRemoteConnectionString.Text
        UpdatedDBInfo.LocalConnectionString = txtLocalServerConnectionString.Text
    End Sub
End Class
