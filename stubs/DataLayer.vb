' Stand-in for the framework's data access layer: the SQL of a business object runs on SQLite
' through Mono's Mono.Data.Sqlite. The connection string is the one that the program's config
' file names after the object's Database; a database file that does not exist yet is created by
' the script <Database>.sql beside the program.
Imports System.Configuration
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace DataAccess

    Friend Module DataLayer

        Friend Sub FillDataTable(ByVal table As DataTable, ByVal database As String, ByVal sql As String)
            Using connection As SqliteConnection = OpenConnection(database), command As SqliteCommand = connection.CreateCommand()
                ' SQLite has no SELECT TOP n: that clause becomes LIMIT n, and nothing else changes.
                command.CommandText = Regex.Replace(sql, "^\s*SELECT\s+TOP\s+(\d+)\s+(.*)$", "SELECT $2 LIMIT $1", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                table.Clear()
                Using reader As SqliteDataReader = command.ExecuteReader()
                    While reader.Read()
                        Dim row As DataRow = table.NewRow()
                        For index As Integer = 0 To reader.FieldCount - 1
                            row(reader.GetName(index)) = reader.GetValue(index)
                        Next
                        table.Rows.Add(row)
                    End While
                End Using
                table.AcceptChanges()
            End Using
        End Sub

        Private Function OpenConnection(ByVal database As String) As SqliteConnection
            Dim builder As New SqliteConnectionStringBuilder(ConfigurationManager.ConnectionStrings(database).ConnectionString)
            builder.DataSource = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, builder.DataSource)
            Dim isNew As Boolean = Not File.Exists(builder.DataSource)
            Dim connection As New SqliteConnection(builder.ToString())
            connection.Open()
            If isNew Then
                Using command As SqliteCommand = connection.CreateCommand()
                    command.CommandText = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, database & ".sql"))
                    command.ExecuteNonQuery()
                End Using
            End If
            Return connection
        End Function

    End Module

End Namespace
