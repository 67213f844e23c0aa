' Stand-in for the web hosts teldalin names, HTTP on 127.0.0.1 at the port of its command line:
' - the time page InternetTimer.GetBeijingTime reads (www.beijing-time.org/time.asp): /time.asp
'   answers the current Beijing time (UTC+8) between '#' marks;
' - the update server of 检查更新: any other path is a file of the folder given by --files (the
'   update list <version>/Tuzi.xml and the files it lists), names matched without regard to case
'   as on the Windows host (检查更新 asks for TUZI.xml).
' Start: dotnet WebHost.dll --port 18080 --files stubs/WebHost/updates
Module WebHost

    Sub Main(ByVal args As String())
        Dim port As String = "18080"
        Dim folder As String = "updates"
        For i As Integer = 0 To args.Length - 2
            If args(i) = "--port" Then port = args(i + 1)
            If args(i) = "--files" Then folder = args(i + 1)
        Next
        folder = IO.Path.GetFullPath(folder)
        Dim listener As New Net.HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("WebHost on http://127.0.0.1:" & port & "/, files from " & folder)
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Try
                Answer(context, folder)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
            context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(ByVal context As Net.HttpListenerContext, ByVal folder As String)
        Dim path As String = Uri.UnescapeDataString(context.Request.Url.AbsolutePath)
        Console.WriteLine(context.Request.HttpMethod & " " & path)
        Dim body As Byte()
        If String.Equals(path, "/time.asp", StringComparison.OrdinalIgnoreCase) Then
            body = Text.Encoding.UTF8.GetBytes("#" & DateTime.UtcNow.AddHours(8).ToString("yyyy-MM-dd HH:mm:ss") & "#")
            context.Response.ContentType = "text/html; charset=utf-8"
        Else
            Dim file As String = FindFile(folder, path)
            If file Is Nothing Then
                context.Response.StatusCode = 404
                Return
            End If
            body = IO.File.ReadAllBytes(file)
            context.Response.ContentType = "application/octet-stream"
        End If
        context.Response.ContentLength64 = body.Length
        context.Response.OutputStream.Write(body, 0, body.Length)
    End Sub

    ''' <summary>The file of folder at the URL path, each part matched without regard to case; Nothing if none.</summary>
    Private Function FindFile(ByVal folder As String, ByVal path As String) As String
        Dim current As String = folder
        Dim parts As String() = path.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
        For i As Integer = 0 To parts.Length - 1
            Dim found As String = Nothing
            Dim entries As String() = If(i = parts.Length - 1, IO.Directory.GetFiles(current), IO.Directory.GetDirectories(current))
            For Each entry As String In entries
                If String.Equals(IO.Path.GetFileName(entry), parts(i), StringComparison.OrdinalIgnoreCase) Then found = entry
            Next
            If found Is Nothing Then Return Nothing
            current = found
        Next
        Return If(parts.Length = 0, Nothing, current)
    End Function
End Module
