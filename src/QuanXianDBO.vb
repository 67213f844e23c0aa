Public Class QuanXianDBO
    ''' <summary>
    ''' Administrators pass without the list being read. Otherwise the result is True only on an
    ''' exact match with one comma-separated entry: "3" matches "1,3,5", but not "1, 3", because
    ''' spaces are not trimmed.
    ''' </summary>
    Public Shared Function GetQuanXian(quanxianzhi As String, quanxianlist As String, guanliyuan As Boolean) As Boolean
        If guanliyuan = True Then
            Return True
        Else
            Dim quanxians() As String = quanxianlist.Split(",")
            Try
                For i As Integer = 0 To quanxians.Length - 1 Step 1
                    If quanxianzhi = quanxians(i) Then
                        Return True
                    End If
                Next
                Return False
            Catch ex As Exception
                Return False
            End Try
        End If
    End Function
End Class
