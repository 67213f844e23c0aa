' Stand-in for Microsoft SQL Server, used by teldalin's tests and local runs. It replaces the SQL Server
' that the program's System.Data.SqlClient connects to: it listens on 127.0.0.1, speaks TDS (Tds.vb),
' turns the program's T-SQL into SQLite's (Translator.vb) and stores each database in a SQLite file
' (Database.vb), created from the program's schema script on first use.
' Start: dotnet run --project stubs/SqlServer -- --port 14330 --user sa --password teldalin --data <folder> --schema <schema.sql>
Module Program
    Public Port As Integer = 14330
    Public User As String = "sa"
    Public Password As String = "teldalin"
    Public DataFolder As String = "data"
    Public SchemaPath As String = "schema.sql"

    Sub Main(args As String())
        For i = 0 To args.Length - 2 Step 2
            Dim v = args(i + 1)
            Select Case args(i).ToLowerInvariant()
                Case "--port" : Port = CInt(v)
                Case "--user" : User = v
                Case "--password" : Password = v
                Case "--data" : DataFolder = Path.GetFullPath(v)
                Case "--schema" : SchemaPath = Path.GetFullPath(v)
                Case Else : Console.Error.WriteLine("unknown option " & args(i))
            End Select
        Next
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Dim listener As New TcpListener(IPAddress.Loopback, Port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & Port & ", data in " & Path.GetFullPath(DataFolder))
        Do
            Dim client = listener.AcceptTcpClient()
            Dim session As New TdsSession(client)
            Dim t As New Thread(AddressOf session.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub
End Module
