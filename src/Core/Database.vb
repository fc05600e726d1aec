Imports System.Configuration
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' The SQLite database behind the business layer. Its file is the setting "Database", relative to the
    ''' application's folder; when the file does not exist yet, it is made from schema.sql beside it.
    ''' </summary>
    Friend Module Database

        ''' <summary>The database's file: the setting "Database", relative to the application's folder.</summary>
        Function FilePath() As String
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("Database"))
        End Function

        Function Open() As SqliteConnection
            Dim file As String = FilePath()
            Dim isNew As Boolean = Not IO.File.Exists(file)
            Dim cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            If isNew Then Execute(cn, IO.File.ReadAllText(Path.Combine(Path.GetDirectoryName(file), "schema.sql")))
            Return cn
        End Function

        ''' <summary>Dates are stored as yyyy-MM-dd text, so that they compare in order.</summary>
        Function DateText(value As Date) As String
            Return value.ToString("yyyy-MM-dd")
        End Function

        Private Function Command(cn As SqliteConnection, sql As String, nameValues() As Object) As SqliteCommand
            Dim cmd As New SqliteCommand(sql, cn)
            For i As Integer = 0 To nameValues.Length - 1 Step 2
                cmd.Parameters.AddWithValue(nameValues(i), nameValues(i + 1))
            Next
            Return cmd
        End Function

        ''' <summary>Runs the statement with its parameters given as name, value, name, value…; returns the rows it changed.</summary>
        Function Execute(cn As SqliteConnection, sql As String, ParamArray nameValues() As Object) As Integer
            Using cmd As SqliteCommand = Command(cn, sql, nameValues)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Function Table(cn As SqliteConnection, sql As String, ParamArray nameValues() As Object) As DataTable
            Dim dt As New DataTable
            Using cmd As SqliteCommand = Command(cn, sql, nameValues), adapter As New SqliteDataAdapter(cmd)
                adapter.Fill(dt)
            End Using
            Return dt
        End Function

        Function Table(sql As String, ParamArray nameValues() As Object) As DataTable
            Using cn As SqliteConnection = Open()
                Return Table(cn, sql, nameValues)
            End Using
        End Function

    End Module
End Namespace
