' Reads the current time from a web page whose address comes from the 北京时间/网址 setting, with a
' built-in default. The body is split on '#' and line feeds are stripped. The second piece is
' parsed as a time with a +8 offset appended. Every failure returns DateTime.MinValue, which
' callers can test for.
Imports System.Net
Imports System.IO

Public Class InternetTimer
    Public Shared Function GetBeijingTime() As DateTime
        Dim webReq As WebRequest = Nothing
        Dim webResp As WebResponse = Nothing
        Dim dt As DateTime
        Dim allHtml As String
        Dim strs() As String
        Dim dtStr As String
        Try
            webReq = System.Net.HttpWebRequest.Create(PeiZhi.GetINI("北京时间", "网址", "http://www.beijing-time.org/time.asp"))
            webResp = webReq.GetResponse()
            allHtml = String.Empty

            Using webRespStream As Stream = webResp.GetResponseStream()
                Using webStreamReader As StreamReader = New StreamReader(webRespStream, System.Text.Encoding.UTF8)
                    allHtml = webStreamReader.ReadToEnd()
                End Using
            End Using
            ' A body "a#b#c" gives pieces a, b and c, and b is parsed; a body without '#' makes
            ' strs(1) throw and yields MinValue.
            strs = allHtml.Split({"#"c})
            For i As Integer = 0 To strs.Length - 1
                strs(i) = strs(i).Replace(vbLf, "")
            Next i
            dtStr = strs(1)
            ' The appended "+8" makes Parse treat the text as UTC+8 and convert it to local time.
            dt = DateTime.Parse(dtStr & "   +8")


        Catch webEx As WebException
            dt = DateTime.MinValue
        Catch ex As Exception
            dt = DateTime.MinValue
        Finally
            ' Cleanup runs on success and on both failure paths.
            If (webResp IsNot Nothing) Then
                webResp.Close()
            End If
            If (webReq IsNot Nothing) Then
                webReq.Abort()
            End If
        End Try
        Return dt
    End Function
End Class
