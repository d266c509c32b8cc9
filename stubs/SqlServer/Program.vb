' Stands in for Microsoft SQL Server: listens on 127.0.0.1, speaks TDS 7.4 to SqlClient and
' runs each T-SQL statement, rewritten for SQLite, against a SQLite database file.
' Usage: SqlServer [port=1433] [database file=jalraTix.db beside the program] [schema.sql]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Module Program
    Public DbPath As String

    Sub Main(args As String())
        Globalization.CultureInfo.DefaultThreadCurrentCulture = Globalization.CultureInfo.InvariantCulture
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Dim port = If(args.Length > 0, CInt(args(0)), 1433)
        DbPath = Path.GetFullPath(If(args.Length > 1, args(1), Path.Combine(AppContext.BaseDirectory, "jalraTix.db")))
        If Not File.Exists(DbPath) Then
            Try
                Dim schema = If(args.Length > 2, args(2), FindSchema())
                Console.WriteLine("Creating " & DbPath & " from " & schema)
                Using s As New Session()
                    s.RunBatch(File.ReadAllText(schema), New Dictionary(Of String, Object), New Dictionary(Of String, String), New List(Of Res))
                End Using
            Catch ex As Exception
                Microsoft.Data.Sqlite.SqliteConnection.ClearAllPools()
                File.Delete(DbPath)
                Console.Error.WriteLine("Schema failed: " & ex.Message)
                Environment.Exit(1)
            End Try
        End If
        Dim l As New TcpListener(IPAddress.Loopback, port)
        l.Start()
        Console.WriteLine("Listening on 127.0.0.1:" & port & ", database " & DbPath)
        Do
            Dim c = l.AcceptTcpClient()
            Dim t As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
            t.Start(c)
        Loop
    End Sub

    ' src/Database/schema.sql in the nearest folder above the program (or the current folder) that has one.
    Function FindSchema() As String
        For Each start In {AppContext.BaseDirectory, Directory.GetCurrentDirectory()}
            Dim d = New DirectoryInfo(start)
            While d IsNot Nothing
                Dim f = Path.Combine(d.FullName, "src", "Database", "schema.sql")
                If File.Exists(f) Then Return f
                d = d.Parent
            End While
        Next
        Throw New FileNotFoundException("src/Database/schema.sql not found; give it as the third argument")
    End Function
End Module
