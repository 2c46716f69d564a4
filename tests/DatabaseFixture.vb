Imports Npgsql
Imports TORTERIO.XMLStructure

''' <summary>
''' A new database per test class, loaded from the schema files in the order stubs/db.sh loads them;
''' it becomes the active project's data source, as the host sets it.
''' </summary>
Public Class DatabaseFixture
    Implements IDisposable

    ''' <summary>
    ''' Server settings come from the GARLAREN_DB environment variable when it is set, and otherwise
    ''' from the data source's default connection string; only the database name is replaced below.
    ''' </summary>
    Private Shared ReadOnly Server As String = If(Environment.GetEnvironmentVariable("GARLAREN_DB"), TORTERIODataSource.DefaultConnectionString)
    ''' <summary>
    ''' A GUID in "N" form is lowercase hex without hyphens, so 'gt_' plus 12 of its characters
    ''' gives a per-fixture name that can be spliced unquoted into CREATE and DROP DATABASE.
    ''' </summary>
    Public ReadOnly Name As String = "gt_" & Guid.NewGuid().ToString("N").Substring(0, 12)
    Public ReadOnly ConnectionString As String
    Public ReadOnly DataSource As TORTERIODataSource

    Public Sub New()
        Admin("CREATE DATABASE " & Name)
        ConnectionString = New NpgsqlConnectionStringBuilder(Server) With {.Database = Name}.ConnectionString
        DataSource = New TORTERIODataSource(ConnectionString)
        Dim root = RepoRoot()
        ' All stubs/sql scripts run before all src/schema scripts, and each folder runs in ordinal
        ' file-name order, so culture cannot change the sequence.
        Dim files = Directory.GetFiles(Path.Combine(root, "stubs", "sql"), "*.sql").OrderBy(Function(f) f, StringComparer.Ordinal).
            Concat(Directory.GetFiles(Path.Combine(root, "src", "schema"), "*.sql").OrderBy(Function(f) f, StringComparer.Ordinal))
        Using con As New NpgsqlConnection(ConnectionString)
            con.Open()
            For Each f In files
                ' Each file runs as one command, so a single file may hold several statements.
                Using cmd As New NpgsqlCommand(File.ReadAllText(f), con)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        ' Set only after the schema exists.
        XMLProject.ActiveProject = New XMLProject(DataSource)
    End Sub

    Public Function Scalar(sql As String) As Object
        ' Throws when the query returns no rows.
        Return DataSource.RunQuery(sql).Rows(0)(0)
    End Function

    Public Shared Function RepoRoot() As String
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Walks up from the test binaries' folder; if no ancestor holds stubs/db.sh, d becomes
        ' Nothing and the loop throws.
        While Not File.Exists(Path.Combine(d.FullName, "stubs", "db.sh"))
            d = d.Parent
        End While
        Return d.FullName
    End Function

    Private Shared Sub Admin(sql As String)
        ' Runs against the postgres database, because a database cannot be created or dropped
        ' while connected to it; pooling is off so the session ends when the connection is
        ' disposed.
        Using con As New NpgsqlConnection(New NpgsqlConnectionStringBuilder(Server) With {.Database = "postgres", .Pooling = False}.ConnectionString)
            con.Open()
            Using cmd As New NpgsqlCommand(sql, con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Pooled connections to the test database are closed first, and WITH (FORCE) ends any
        ' sessions still open, since DROP DATABASE would otherwise fail.
        NpgsqlConnection.ClearAllPools()
        Admin("DROP DATABASE IF EXISTS " & Name & " WITH (FORCE)")
    End Sub

End Class
