' Stand-in for the framework's data source (TORTERIO.XMLStructure.TORTERIODataSource) and its
' project (XMLProject). The host's SQL Server is replaced by PostgreSQL through Npgsql: the given
' T-SQL runs unchanged, except for the syntax PostgreSQL cannot define (square-bracket names,
' CROSS APPLY, convert(nvarchar(max), x)), which is rewritten here; the rest is defined by
' stubs/sql/compat.sql. The connection string comes from the setting GARLAREN_DB.
Imports System.Data.Common
Imports System.Text
Imports System.Text.RegularExpressions
Imports Npgsql

Namespace TORTERIO.XMLStructure

    Public Class TORTERIODataSource

        Public Const DefaultConnectionString As String = "Host=localhost;Port=5432;Username=garlaren;Password=garlaren;Database=garlaren"

        Private ReadOnly m_ConnectionString As String

        Public Sub New()
            Me.New(If(Environment.GetEnvironmentVariable("GARLAREN_DB"), DefaultConnectionString))
        End Sub

        Public Sub New(connectionString As String)
            m_ConnectionString = connectionString
        End Sub

        ''' <summary>A new, unopened connection to the database.</summary>
        Public ReadOnly Property Connection As DbConnection
            Get
                Return New NpgsqlConnection(m_ConnectionString)
            End Get
        End Property

        Public Function RunQuery(sql As String) As DataTable
            Return RunQuery(sql, Nothing)
        End Function

        ''' <summary>Runs a query; values in <paramref name="parameters"/> are bound to @name placeholders.</summary>
        Public Function RunQuery(sql As String, parameters As IDictionary(Of String, Object)) As DataTable
            Using con As New NpgsqlConnection(m_ConnectionString)
                con.Open()
                Using cmd = CreateCommand(con, sql, parameters)
                    Dim dt As New DataTable()
                    Using rd = cmd.ExecuteReader()
                        dt.Load(rd)
                    End Using
                    For Each col As DataColumn In dt.Columns
                        col.ReadOnly = False
                        col.AllowDBNull = True
                        col.Unique = False
                        col.AutoIncrement = False
                        If col.DataType Is GetType(String) Then col.MaxLength = -1
                    Next
                    Return dt
                End Using
            End Using
        End Function

        Public Function ExcecuteNonQuery(sql As String) As Integer
            Return ExcecuteNonQuery(sql, Nothing)
        End Function

        Public Function ExcecuteNonQuery(sql As String, parameters As IDictionary(Of String, Object)) As Integer
            Using con As New NpgsqlConnection(m_ConnectionString)
                con.Open()
                Using cmd = CreateCommand(con, sql, parameters)
                    Return cmd.ExecuteNonQuery()
                End Using
            End Using
        End Function

        Private Shared Function CreateCommand(con As NpgsqlConnection, sql As String, parameters As IDictionary(Of String, Object)) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(Translate(sql), con)
            If parameters IsNot Nothing Then
                For Each p In parameters
                    cmd.Parameters.AddWithValue(p.Key.TrimStart("@"c), If(p.Value, DBNull.Value))
                Next
            End If
            Return cmd
        End Function

        ''' <summary>
        ''' Rewrites the T-SQL syntax that PostgreSQL cannot define as a function or operator;
        ''' string literals and quoted names are left alone.
        ''' </summary>
        Public Shared Function Translate(sql As String) As String
            Dim sb As New StringBuilder()
            Dim i = 0
            While i < sql.Length
                Dim c = sql(i)
                If c = "'"c Then
                    Dim j = i + 1
                    While j < sql.Length
                        If sql(j) = "'"c Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = "'"c Then
                                j += 2
                                Continue While
                            End If
                            Exit While
                        End If
                        j += 1
                    End While
                    j = Math.Min(j, sql.Length - 1)
                    sb.Append(sql, i, j - i + 1)
                    i = j + 1
                ElseIf c = "["c Then
                    Dim j = sql.IndexOf("]"c, i)
                    If j < 0 Then j = sql.Length - 1
                    Dim name = sql.Substring(i + 1, j - i - 1)
                    If Regex.IsMatch(name, "^[A-Za-z_][A-Za-z0-9_]*$") Then
                        sb.Append(name)
                    Else
                        sb.Append(""""c).Append(name.Replace("""", """""")).Append(""""c)
                    End If
                    i = j + 1
                Else
                    Dim j = i
                    While j < sql.Length AndAlso sql(j) <> "'"c AndAlso sql(j) <> "["c
                        j += 1
                    End While
                    sb.Append(RewriteCode(sql.Substring(i, j - i)))
                    i = j
                End If
            End While
            Return sb.ToString()
        End Function

        Private Shared Function RewriteCode(code As String) As String
            code = Regex.Replace(code, "\bcross\s+apply\b", "CROSS JOIN LATERAL", RegexOptions.IgnoreCase)
            code = Regex.Replace(code, "\bconvert\s*\(\s*n?varchar\s*\(\s*max\s*\)\s*,", "convert_text(", RegexOptions.IgnoreCase)
            Return code
        End Function

    End Class

    ''' <summary>The host's open project: the plug-in reads its default data source.</summary>
    Public Class XMLProject

        Public Shared Property ActiveProject As XMLProject

        Public Property DefaultDataSource As TORTERIODataSource

        Public Sub New(dataSource As TORTERIODataSource)
            DefaultDataSource = dataSource
        End Sub

    End Class

End Namespace
