Imports System.IO
Imports System.Windows.Forms
Imports DBSync_SQL2008_ServerToExpress
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>
''' Each job through frmMain as the program joins it, on the stand-in's SQLite files in the test's
''' folder, with the master seeded from stubs/Neighborhood.sql.
''' </summary>
Public Class SyncJobTests
    Implements IDisposable

    ''' <summary>
    ''' OpenSqlServer turns "Data Source=(local);Initial Catalog=Neighborhood_TrackingTables" into
    ''' this name: "(" and ")_" each become "_", which gives "_local_Neighborhood_TrackingTables",
    ''' and the leading "_" is then trimmed.
    ''' </summary>
    Private Const Master As String = "local_Neighborhood_TrackingTables.sqlite"
    ''' <summary>
    ''' The Express database gets its name the same way. The run "(local)\SQLExpress_" becomes
    ''' "_local_SQLExpress_", so the file is local_SQLExpress_Neighborhood_TrackingTables.sqlite.
    ''' </summary>
    Private Const Express As String = "local_SQLExpress_Neighborhood_TrackingTables.sqlite"
    Private Const ExpressConnectionString As String = "Data Source=(local)\SQLExpress;Initial Catalog=Neighborhood_TrackingTables;Integrated Security=True"
    Private ReadOnly Tables As String() = {"Neighbor", "Question", "Response", "Street"}
    Private ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly Main As frmMain

    ''' <summary>
    ''' xUnit builds a new instance for each Fact. Deleting every .sqlite file and the app folder
    ''' therefore starts each test with empty scope_info tables, so every side is provisioned again.
    ''' The master is then seeded fresh.
    ''' </summary>
    Public Sub New()
        For Each fileName As String In Directory.GetFiles(Folder, "*.sqlite")
            File.Delete(fileName)
        Next
        If Directory.Exists(Path.Combine(Folder, "app")) Then
            Directory.Delete(Path.Combine(Folder, "app"), True)
        End If
        Execute(Master, File.ReadAllText(Path.Combine(Folder, "Neighborhood.sql")))
        Main = New frmMain()
        ' Show raises the form's Load event before any button is clicked.
        Main.Show()
    End Sub

    ''' <summary>
    ''' Closing the form after each test means the next test's frmMain starts on its own state.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Close()
    End Sub

    <Fact>
    Public Sub ServerToExpressCarriesRowsThenChangesAndDeletes()
        ' PerformClick runs the sync on this thread, so the asserts below see the finished result.
        Main.rbSS8_SX8_TrackingTables.Checked = True
        Main.btnSync.PerformClick()
        For Each table As String In Tables
            Assert.Equal(Rows(Master, table), Rows(Express, table))
        Next

        ' On the next sync, StreetID 2 exists on both sides with different values, so it takes the
        ' UPDATE path. NeighborID 3 is left only among the remote rows, so it takes the DELETE
        ' path.
        Execute(Master, "UPDATE Street SET StreetName = 'Birch Lane' WHERE StreetID = 2; DELETE FROM Neighbor WHERE NeighborID = 3")
        Main.btnSync.PerformClick()
        ' Rows returns one string, so Contains checks for a substring: the line for StreetID 2
        ' whose second column is now Birch Lane.
        Assert.Contains("2|Birch Lane", Rows(Express, "Street"))
        Assert.Equal(Rows(Master, "Neighbor"), Rows(Express, "Neighbor"))
        ' Only the prefix is checked because the time that follows it varies.
        Assert.Contains(Main.lstMessages.Items.Cast(Of String)(), Function(line) line.StartsWith("Batching: Disabled - Total Time To Synchronize = "))
    End Sub

    <Fact>
    Public Sub ExpressToCompactCarriesTheRowsOn()
        Main.rbSS8_SX8_TrackingTables.Checked = True
        Main.btnSync.PerformClick()
        Main.rbSX8_SC35_TrackingTables.Checked = True
        ' The Express file written by the first sync is the source for this one. Comparing the
        ' Compact file with the master therefore checks both hops.
        Main.btnSync.PerformClick()
        For Each table As String In Tables
            Assert.Equal(Rows(Master, table), Rows(Path.Combine("app", "Neighborhood_CE.sdf"), table))
        Next
    End Sub

    <Fact>
    Public Sub ConnectionStringsDialogShowsTheArrangementAndOnlyUpdateChangesIt()
        ' Per OpenSqlServer's naming, this database becomes local_SQLExpress_Other.sqlite, which
        ' is the file read at the end.
        Dim other As String = "Data Source=(local)\SQLExpress;Initial Catalog=Other;Integrated Security=True"
        Dim shown As String() = Nothing
        Dim shownAgain As String = Nothing
        Main.rbSS8_SX8_TrackingTables.Checked = True

        ' The first dialog edits the remote string but closes without Update. The second dialog
        ' must then still show the original string, which shownAgain checks.
        WithDialog(Sub(dialog)
                       shown = {dialog.txtLocalServerConnectionString.Text, dialog.txtRemoteConnectionString.Text, dialog.txtScopeName.Text, dialog.txtTrackingMethod.Text}
                       dialog.txtRemoteConnectionString.Text = other
                   End Sub)
        ' Here Update is clicked, so the sync that follows should write to the Other file rather
        ' than to Express.
        WithDialog(Sub(dialog)
                       shownAgain = dialog.txtRemoteConnectionString.Text
                       dialog.txtRemoteConnectionString.Text = other
                       dialog.btnUpdate.PerformClick()
                   End Sub)
        Main.btnSync.PerformClick()

        ' The dialog shows the arrangement's server, remote, scope and tracking method as they
        ' were before any edit.
        Assert.Equal({"Data Source=(local);Initial Catalog=Neighborhood_TrackingTables;Integrated Security=True", ExpressConnectionString, "Neighborhood", "Tracking Tables"}, shown)
        Assert.Equal(ExpressConnectionString, shownAgain)
        Assert.Equal(Rows(Master, "Street"), Rows("local_SQLExpress_Other.sqlite", "Street"))
    End Sub

    ''' <summary>
    ''' Clicks Show Connection Strings, runs the action on the dialog once it is open, then closes it.
    ''' </summary>
    Private Sub WithDialog(ByVal action As Action(Of frmConnectionStrings))
        ' A Windows Forms timer ticks on this thread's message loop. The handler polls every 100
        ' ms until a frmConnectionStrings is open, and stops the timer first so the action runs
        ' only once.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       Dim dialog As frmConnectionStrings = Application.OpenForms.OfType(Of frmConnectionStrings)().FirstOrDefault()
                                       If dialog IsNot Nothing Then
                                           timer.Stop()
                                           action(dialog)
                                           dialog.Close()
                                       End If
                                   End Sub
            timer.Start()
            ' The timer is started before the click so it is already polling when the dialog
            ' appears.
            Main.btnShowConnectionStrings.PerformClick()
        End Using
    End Sub

    Private Sub Execute(ByVal fileName As String, ByVal sql As String)
        Using connection As New SqliteConnection("Data Source=" & Path.Combine(Folder, fileName))
            connection.Open()
            Using command As New SqliteCommand(sql, connection)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The table's rows as "value|value" lines, in key order.
    ''' </summary>
    Private Function Rows(ByVal fileName As String, ByVal table As String) As String
        Dim lines As New List(Of String)
        Using connection As New SqliteConnection("Data Source=" & Path.Combine(Folder, fileName))
            connection.Open()
            ' ORDER BY 1 sorts by the first column, so two files compare equal only when their
            ' rows match in that order.
            Using reader As SqliteDataReader = New SqliteCommand("SELECT * FROM [" & table & "] ORDER BY 1", connection).ExecuteReader()
                While reader.Read()
                    lines.Add(String.Join("|", Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader(i))))
                End While
            End Using
        End Using
        ' An empty table gives an empty string, so two empty tables also compare equal.
        Return String.Join(vbLf, lines)
    End Function

End Class
