' Part of the stand-in for Microsoft Sync Framework 2.1, SQL Server and SQL Server Compact 3.5:
' every database is a SQLite file, in the program's folder. This module finds and reads them.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Friend Module SqliteFiles

    ''' <summary>
    ''' The file that stands for a SQL Server database, named from its Data Source and Initial Catalog:
    ''' "Data Source=(local)\SQLExpress;Initial Catalog=Shop" is local_SQLExpress_Shop.sqlite.
    ''' </summary>
    Friend Function OpenSqlServer(ByVal connection As SqlConnection) As SqliteConnection
        Dim builder As New SqlConnectionStringBuilder(connection.ConnectionString)
        Dim name As String = Regex.Replace(builder.DataSource & "_" & builder.InitialCatalog, "[^A-Za-z0-9]+", "_").Trim("_"c)
        Return OpenFile(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name & ".sqlite"))
    End Function

    ''' <summary>
    ''' The file at that path, made with its folder when missing, with the table that records scopes.
    ''' </summary>
    Friend Function OpenFile(ByVal fileName As String) As SqliteConnection
        Directory.CreateDirectory(Path.GetDirectoryName(fileName))
        Dim connection As New SqliteConnection("Data Source=" & fileName)
        Execute(connection, "CREATE TABLE IF NOT EXISTS scope_info (sync_scope_name TEXT, table_name TEXT)")
        Return connection
    End Function

    ''' <summary>
    ''' Each column of the table as name, declared type and place in the primary key (0: none).
    ''' </summary>
    Friend Function ReadColumns(ByVal connection As SqliteConnection, ByVal tableName As String) As List(Of Object())
        Return Query(connection, "SELECT name, type, pk FROM pragma_table_info(@p0) ORDER BY cid", tableName)
    End Function

    Friend Function ScopeTables(ByVal connection As SqliteConnection, ByVal scopeName As String) As List(Of String)
        Return Query(connection, "SELECT table_name FROM scope_info WHERE sync_scope_name = @p0", scopeName).Select(Function(row) CStr(row(0))).ToList()
    End Function

    Friend Function Query(ByVal connection As SqliteConnection, ByVal sql As String, ByVal ParamArray values() As Object) As List(Of Object())
        Dim rows As New List(Of Object())
        connection.Open()
        Try
            Using reader As SqliteDataReader = Command(connection, sql, values).ExecuteReader()
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    rows.Add(row)
                End While
            End Using
        Finally
            connection.Close()
        End Try
        Return rows
    End Function

    Friend Sub Execute(ByVal connection As SqliteConnection, ByVal sql As String, ByVal ParamArray values() As Object)
        connection.Open()
        Try
            Command(connection, sql, values).ExecuteNonQuery()
        Finally
            connection.Close()
        End Try
    End Sub

    Private Function Command(ByVal connection As SqliteConnection, ByVal sql As String, ByVal values() As Object) As SqliteCommand
        Dim cmd As New SqliteCommand(sql, connection)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Return cmd
    End Function

End Module
