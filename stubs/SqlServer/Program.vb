' Stand-in for SQL Server: entry point. Reads the settings, creates missing catalogs (SQLite files)
' from the schema and seed scripts, and serves each TDS client on its own thread.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program
    Public DataDir As String = "data", SchemaFile As String, SeedFile As String
    Public DefaultCatalog As String = "GALNEVIK"
    Private ReadOnly CreateLock As New Object

    Function Main(args As String()) As Integer
        Dim port = 14330
        For i = 0 To args.Length - 2
            Dim v = args(i + 1)
            Select Case args(i).ToLowerInvariant()
                Case "--port" : port = Integer.Parse(v)
                Case "--data" : DataDir = v
                Case "--schema" : SchemaFile = v
                Case "--seed" : SeedFile = v
                Case "--catalog" : DefaultCatalog = v
                Case "--culture" : CultureInfo.DefaultThreadCurrentCulture = New CultureInfo(v)
            End Select
        Next
        Dim repo = FindRepo()
        If SchemaFile Is Nothing Then SchemaFile = Path.Combine(If(repo, "."), "src", "Sql", "Schema.sql")
        If SeedFile Is Nothing Then SeedFile = Path.Combine(If(repo, "."), "stubs", "SqlServer", "Seed.sql")
        DataDir = Path.GetFullPath(DataDir)
        Directory.CreateDirectory(DataDir)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine($"listening on 127.0.0.1:{port}")
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(AddressOf New TdsSession(client).Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Function

    ' The repository root: the first folder above the current one or the program that holds src/Sql.
    Private Function FindRepo() As String
        For Each start In {Directory.GetCurrentDirectory(), AppContext.BaseDirectory}
            Dim d = New DirectoryInfo(start)
            While d IsNot Nothing
                If Directory.Exists(Path.Combine(d.FullName, "src", "Sql")) Then Return d.FullName
                d = d.Parent
            End While
        Next
        Return Nothing
    End Function

    Public Function CatalogPath(name As String) As String
        If String.IsNullOrEmpty(name) OrElse Not name.All(Function(c) Char.IsLetterOrDigit(c) OrElse c = "_"c) Then
            Throw New SqlError(911, $"Database '{name}' does not exist. Make sure that the name is entered correctly.")
        End If
        Return Path.Combine(DataDir, name.ToUpperInvariant() & ".db")
    End Function

    ' Makes the catalog's file from the schema, then the seed, the first time the catalog is named.
    Public Sub EnsureCatalog(name As String)
        Dim file = CatalogPath(name)
        SyncLock CreateLock
            If IO.File.Exists(file) Then Return
            Dim tmp = file & ".new"
            If IO.File.Exists(tmp) Then IO.File.Delete(tmp)
            Using eng As New Engine(name, tmp)
                eng.RunScript(IO.File.ReadAllText(SchemaFile))
                If IO.File.Exists(SeedFile) Then eng.RunScript(IO.File.ReadAllText(SeedFile))
            End Using
            IO.File.Move(tmp, file)
            Console.WriteLine($"created catalog {name} in {file}")
        End SyncLock
    End Sub
End Module
