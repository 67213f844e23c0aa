' Runs a two-stage updater: Button2 reads a local manifest from the Updates folder under the
' startup directory, builds the download base URL from its first item, and has BackgroundWorker2
' fetch Tuzi.xml into the temp folder. When that completes, the fetched manifest replaces xmlDoc's
' contents, fills ListView1 and gives the latest version. Button1, or any extra command-line
' argument, then starts BackgroundWorker1, which downloads every listed item into the temp folder
' and reports progress to the UI through Invoke. UpdateComplete copies those files into the
' startup directory, copies Tuzi.xml, then launches Tuzi.exe and ends the process.
Imports System.Xml
Imports System.IO
Imports System.Net
Imports System.ComponentModel
Public Class 检查更新
    Inherits CCWin.SkinMain
    ''' <summary>
    ''' Win32 calls used only by 移动窗体 to drag the form from Label6.
    ''' </summary>
    Public Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private workingdir As String
    Private strFilename As String
    Private xmlDoc As New XmlDocument
    ''' <summary>
    ''' Stays empty unless StartCheck parses the manifest; BackgroundWorker2 downloads nothing while
    ''' it is empty.
    ''' </summary>
    Private downloadUrl As String = ""
    ''' <summary>
    ''' Temp directory set by StartCheck; every download is written under it, and later copies read
    ''' from it.
    ''' </summary>
    Private updatePath As String = ""
    Private totalSize As Long
    Private newVersion As String
    ''' <summary>
    ''' Filled from the downloaded manifest's version node, which happens only when Tuzi.xml
    ''' arrives.
    ''' </summary>
    Private latestVersion As String
    Private Sub Label6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label6.MouseDown
        If e.Button = MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            移动窗体()
        End If
    End Sub
    Private Sub 移动窗体()
        ReleaseCapture() '释放焦点 
        ' &HA1 is WM_NCLBUTTONDOWN and 2 is HTCAPTION, so after capture is released Windows treats
        ' the press as a title-bar drag.
        SendMessage(Me.Handle, &HA1, 2, 0) '发送消息，移动窗体  
    End Sub
    Private Sub 检查更新_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Label2.Text = "更新现有版本到最新版本"
        workingdir = Application.StartupPath & "\"
        strFilename = workingdir & "Updates\久恒记账助手.xml"
        ' Becomes a URL path segment: if the first item's text is B, downloadUrl is B & "1.0.0/".
        newVersion = "1.0.0"
    End Sub
    Private Sub PngButton1_Click(ByVal im As System.Object, ByVal ex As System.EventArgs) Handles PngButton1.Click
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        StartCheck()
        Button2.Enabled = False
    End Sub
    Private Sub StartCheck()
        updatePath = Path.GetTempPath()
        ' Removing an old copy means the later FileTrue check in RunWorkerCompleted only sees a
        ' manifest fetched in this run.
        If FileTrue(updatePath + "Tuzi.xml") Then Kill(updatePath + "Tuzi.xml")
        If Not FileTrue(strFilename) Then
            Label1.Text = "找不到版本升级文件，请稍候再试"
            Exit Sub
        End If
        Try
            xmlDoc.Load(strFilename)
            ' Throws when the manifest has no item node, which the Catch reports as a failed
            ' start.
            downloadUrl = xmlDoc.SelectNodes("//item").Item(0).InnerText & newVersion + "/"
            BackgroundWorker2.WorkerSupportsCancellation = True
            ' RunWorkerAsync throws if the worker is still busy, and that exception also lands in
            ' the Catch below.
            BackgroundWorker2.CancelAsync()
            BackgroundWorker2.RunWorkerAsync()
            Label1.Text = "正在启动更新程序"
        Catch ex As Exception
            Label1.Text = "启动更新失败"
        End Try
    End Sub
    ''' <summary>
    ''' Reports a file as usable only when it exists and has at least one byte, so empty downloads
    ''' count as missing.
    ''' </summary>
    Public Function FileTrue(ByVal str As String) As Boolean
        Try
            If File.Exists(str) Then
                Dim f As New FileInfo(str)
                If f.Length <= 0 Then
                    FileTrue = False
                Else
                    FileTrue = True
                End If
                f = Nothing
            Else : FileTrue = False
            End If
        Catch ex As ApplicationException
            FileTrue = False
        End Try
        System.GC.Collect()
    End Function
    ''''''创建目录''''''
    Private Sub CreateMyDir(ByVal dir As String)
        If Not System.IO.File.Exists(dir) Then
            Dim sp() As String = dir.Split(New Char() {"\"c})
            Dim s As String = String.Empty
            For i As Integer = 0 To sp.Length - 2
                s += sp(i).Trim + "\"
                If Not IO.Directory.Exists(s) Then IO.Directory.CreateDirectory(s)
            Next
        End If
    End Sub
    Public Sub RunThread()
        ' Only sets the message; the download still starts.
        If xmlDoc.SelectNodes("//item").Count <= 0 Then Label1.Text = "版本文件错误，请稍候再升级"
        Try
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            BackgroundWorker1.CancelAsync()
            BackgroundWorker1.RunWorkerAsync()
            Button1.Enabled = False
        Catch ex As Exception
            BackgroundWorker1.CancelAsync()
        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        newVersion = "1.0.0"
        ' Compares component by component, so "1.2.0" is greater than "1.0.0" and an update
        ' starts.
        If New Version(latestVersion) > New Version(newVersion) Then
            RunThread()
        Else
            Dim f As New 提示("您已是最新版本,无需更新！", "https://download.example/latest")
            f.ShowDialog()
        End If

    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Item index i is also the ListView1 row index, because BackgroundWorker2 added rows in
        ' the same manifest order.
        For i As Integer = 0 To xmlDoc.SelectNodes("//item").Count - 1 Step 1
            DownloadFile(xmlDoc.SelectNodes("//item")(i).Attributes("fullname").Value, i)
        Next
        ' Runs the copy step on the UI thread; a rethrown WebException from DownloadFile leaves
        ' the loop first, so no files are copied.
        Me.Invoke(New EventHandler(AddressOf UpdateComplete), Me, EventArgs.Empty)
        System.GC.Collect()
        With Process.GetCurrentProcess()
            .MinWorkingSet = New IntPtr(5)
        End With
    End Sub
    Private Sub DownloadFile(ByVal url As String, ByVal nCount As Integer)
        Dim filesize As Long = 0
        ' Keeps the name as written in the manifest for building the local path after the URL is
        ' altered.
        Dim wenjianming As String = url
        Try
            url = url.Replace("\", "/")
            ' Uppercases the whole path and then lowercases the extension: "img\Logo.Png" becomes
            ' "IMG/LOGO.png".
            If Strings.Right(UCase(url), 4) = ".PNG" Then
                url = url.ToUpper().Replace(".PNG", ".png")
            End If
            If Strings.Right(UCase(url), 4) = ".XML" Then
                url = url.ToUpper().Replace(".XML", ".xml")
            End If
            Dim wreq As WebRequest = WebRequest.Create(downloadUrl + url)
            Dim wrsp As WebResponse = wreq.GetResponse
            filesize = wrsp.ContentLength
            If (filesize <= 0) Then
                ' Sends "index / -1" to ListViewRef; ContentLength is -1 when the server gives no
                ' length, and nothing is saved.
                Me.Invoke(New EventHandler(AddressOf ListViewRef), nCount & " / -1", EventArgs.Empty)
                Exit Sub
            End If
            Dim iTotalBytes As Double = 0D
            Me.Invoke(New EventHandler(AddressOf ProgressBarRef), 0, EventArgs.Empty)
            Me.Invoke(New EventHandler(AddressOf ProgressBarMax), CInt(filesize), EventArgs.Empty)
            Dim stream1 As Stream = wrsp.GetResponseStream
            Dim str4 As New StreamReader(stream1)
            ' Holds the whole file in memory, sized exactly to ContentLength.
            Dim utfBuffer(filesize - 1) As Byte
            Dim Length As Integer = utfBuffer.Length
            Dim startPos As Integer = 0
            Do While filesize > 0
                Application.DoEvents()
                ' Reads into the remaining space; the loop ends only when Read returns 0.
                Dim bytesRead As Integer = stream1.Read(utfBuffer, startPos, Length)
                If (bytesRead = 0) Then Exit Do
                startPos += bytesRead
                Length -= bytesRead
                iTotalBytes += (bytesRead)
                Me.Invoke(New EventHandler(AddressOf ProgressBarRef), iTotalBytes, EventArgs.Empty)
                Dim CurrentSize As Single = (startPos) / 1024.0F
                Dim nTotalSize As Single = (utfBuffer.Length) / 1024.0F
                Dim downint As Integer
                ' Percent of bytes received, e.g. 512 of 2048 bytes gives 0.5 / 2 * 100 = 25.
                downint = Convert.ToInt32(CurrentSize / nTotalSize * 100.0F)
                Me.Invoke(New EventHandler(AddressOf ListViewRef), nCount & " / " + downint.ToString() & "%", EventArgs.Empty)
            Loop

            url = wenjianming.Replace("/", "\")
            ' A manifest name that resolves outside the temp folder, such as "..\x", is skipped
            ' without writing.
            If PathInFolder(updatePath, updatePath + url) Then
                CreateMyDir(updatePath + url)
                Dim stream2 As New FileStream((updatePath + url), FileMode.Create, FileAccess.Write)
                stream2.Write(utfBuffer, 0, utfBuffer.Length)
                stream2.Close()
            End If

            stream1.Close()
            str4.Close()
        Catch We As System.Net.WebException
            Me.Invoke(New EventHandler(AddressOf ListViewRef), nCount & " / " & We.Message, EventArgs.Empty)
            ' Rethrowing ends the worker's DoWork, so later items are not fetched.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Both paths are normalized, and a trailing separator is added so "C:\Temp" does not match
    ''' "C:\TempX"; any path that cannot be resolved counts as outside.
    ''' </summary>
    Private Function PathInFolder(ByVal baseDir As String, ByVal fullPath As String) As Boolean
        Try
            Dim root As String = Path.GetFullPath(baseDir)
            If Not root.EndsWith(Path.DirectorySeparatorChar.ToString()) Then root &= Path.DirectorySeparatorChar
            Return Path.GetFullPath(fullPath).StartsWith(root, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Sub UpdateComplete(ByVal sender As Object, ByVal e As EventArgs)
        Me.Cursor = Cursors.Default
        Dim FilePath As String = ""
        For i As Integer = 0 To xmlDoc.SelectNodes("//item").Count - 1 Step 1
            FilePath = workingdir & xmlDoc.SelectNodes("//item").Item(i).Attributes("fullname").Value
            ' The destination must stay in the startup folder and the source in the temp folder
            ' before anything is copied.
            If PathInFolder(workingdir, FilePath) AndAlso PathInFolder(updatePath, updatePath + xmlDoc.SelectNodes("//item")(i).Attributes("fullname").Value) Then
                CopyFile(updatePath + xmlDoc.SelectNodes("//item")(i).Attributes("fullname").Value, FilePath)
            End If
        Next
        FilePath = workingdir + "Tuzi.xml"
        ' The manifest is copied only after all listed files.
        CopyFile(updatePath + "Tuzi.xml", FilePath)
        FinishUpdate()
    End Sub
    Private Sub FinishUpdate()
        Dim FilePath As String = workingdir
        If InStr(FilePath, "Updates", vbBinaryCompare) > 0 Then FilePath = Mid(FilePath, 1, InStr(FilePath, "Updates", vbBinaryCompare) - 1)
        Label1.Text = "更新已完成"
        StartProgram()
    End Sub
    Public Sub CopyFile(ByVal sourcePath As String, ByVal objPath As String)
        If Strings.Right(UCase(objPath), 3) = ".XML" Then
            objPath = objPath.Replace(".png", ".xml")
        End If
        If Strings.Right(UCase(objPath), 4) = ".PNG" Then
            objPath = objPath.Replace(".xml", ".png")
        End If
        ' A missing or empty source leaves the destination untouched.
        If Not FileTrue(sourcePath) Then Exit Sub
        CreateMyDir(objPath)
        ' Deletes first, then copies with overwrite, so the target is fully replaced.
        System.IO.File.Delete(objPath)
        System.IO.File.Copy(sourcePath, objPath, True)
    End Sub
    Public Sub UpdateStart(ByVal sender As Object, ByVal e As EventArgs)
        Me.Cursor = Cursors.WaitCursor
    End Sub
    Public Sub ProgressBarMax(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ProgressBar1.Maximum = CInt(sender.ToString())
        Catch ex As Exception
        End Try
    End Sub
    Public Sub ProgressBarRef(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Val takes the leading number of the text; values outside the bar's range throw and
            ' are ignored.
            ProgressBar1.Value = CInt(Val(sender.ToString()))
        Catch ex As Exception
        End Try
    End Sub
    Public Sub ListViewRef(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Expects "row / text"; the text goes into the row's third column.
            Dim listStr() As String = Split(sender.ToString(), " / ")
            If listStr.Length > 1 Then
                ' Negative rows, used for the manifest download, are ignored.
                If listStr(0) >= 0 Then ListView1.Items(CInt(listStr(0))).SubItems(2).Text = listStr(1).ToString()
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub StartProgram()
        Try
            ' End stops the whole process right after launch; if Start throws, the form stays open
            ' with an error message.
            System.Diagnostics.Process.Start(Application.StartupPath & "\Tuzi.exe")
            Me.Hide()
            End
        Catch ex As Exception
            Label1.Text = "程序启动失败，请稍候再试"
        End Try

    End Sub
    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork

        ' Row -1 keeps ListViewRef from updating any list entry for the manifest.
        If downloadUrl <> "" Then DownloadFile("Tuzi.xml", -1)
    End Sub
    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        Button2.Enabled = True
        Label1.Text = "更新已完成"
        If Not FileTrue(updatePath + "Tuzi.xml") Then
            Label1.Text = "未实现升级，请稍候再试"
            Exit Sub
        End If
        ' From here on xmlDoc holds the downloaded manifest, so RunThread and UpdateComplete use
        ' its items rather than the local file's.
        xmlDoc.Load(updatePath + "Tuzi.xml")
        ListView1.Items.Clear()
        ' Three columns per row: file name, an empty column, and the status column that
        ' ListViewRef fills.
        Dim listStr() As String = New String(2) {}
        For i As Integer = 0 To xmlDoc.SelectNodes("//item").Count - 1 Step 1
            listStr(0) = xmlDoc.SelectNodes("//item")(i).Attributes("fullname").Value
            listStr(1) = ""
            listStr(2) = ""
            ListView1.Items.Add(New System.Windows.Forms.ListViewItem(listStr))
        Next
        latestVersion = xmlDoc.SelectNodes("//version").Item(0).InnerText
        Label3.Text = "最新版本：" & latestVersion
        Button1.Enabled = True
        Dim args() As String
        args = Environment.GetCommandLineArgs
        ' Any argument after the program path starts downloading at once, without the version
        ' comparison done by Button1.
        If args.Length > 1 Then
            RunThread()
        End If
    End Sub
End Class
