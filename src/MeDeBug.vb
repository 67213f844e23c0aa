Imports System.IO
Public Class MeDeBug
    Public Shared Sub Main()
        ' Both entries are written and the writer is closed before the same file is reopened, so
        ' the read sees them.
        Using w As StreamWriter = File.AppendText(Application.StartupPath & FormChinese_proofing.XKIVSCfKTBTQN4Xg79("Un9lBhwrLTdNzlxW0}"))
            Log(FormChinese_proofing.XKIVSCfKTBTQN4Xg79("BN_PB"), w)
            Log(FormChinese_proofing.XKIVSCfKTBTQN4Xg79("*N_PB"), w)
        End Using

        Using r As StreamReader = File.OpenText(Application.StartupPath & FormChinese_proofing.XKIVSCfKTBTQN4Xg79("Un9lBhwrLTdNzlxW0}"))
            DumpLog(r)
        End Using
    End Sub
    ''' <summary>
    ''' Each call opens the file in append mode and closes it again, so the file is created if
    ''' absent and earlier entries are kept.
    ''' </summary>
    Shared Sub WriterLog(ByVal logMessage As String)
        Using w As StreamWriter = File.AppendText(Application.StartupPath & FormChinese_proofing.XKIVSCfKTBTQN4Xg79("Un9lBhwrLTdNzlxW0}"))
            Log(logMessage, w)
        End Using
    End Sub
    Public Shared Sub Log(ByVal logMessage As String, ByVal w As TextWriter)
        w.Write(FormChinese_proofing.XKIVSCfKTBTQN4Xg79("]Nz]"))
        ' The format gets the long time as argument 0 and the long date as argument 1, each read
        ' from DateTime.Now separately.
        w.WriteLine(FormChinese_proofing.XKIVSCfKTBTQN4Xg79("<NQL}h<cX4OcG<N}^ASDHNu_PzcXOF}%Nz!hPoO]"), DateTime.Now.ToLongTimeString(), DateTime.Now.ToLongDateString())
        w.WriteLine(FormChinese_proofing.XKIVSCfKTBTQN4Xg79("WN_ShHy"))
        w.WriteLine(FormChinese_proofing.XKIVSCfKTBTQN4Xg79("SNk"), logMessage)
        w.WriteLine(FormChinese_proofing.XKIVSCfKTBTQN4Xg79("VN{RAW}ASz"))
    End Sub
    Shared Sub DumpLog(ByVal r As StreamReader)
        Dim line As String
        line = r.ReadLine()
        ' ReadLine returns Nothing only at end of stream, so empty lines are still printed.
        Do While Not line Is Nothing
            Console.WriteLine(line)
            line = r.ReadLine()
        Loop
    End Sub
End Class
