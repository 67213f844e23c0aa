''' <summary>
''' Produces MD5 digests as hyphen-joined uppercase hex pairs, the BitConverter.ToString format, so
''' bytes 0xAB and 0x01 become "AB-01". Getmd5 reads a whole file into memory, opening it with
''' read-write sharing so files other processes hold open can still be read. Getstrmd5 hashes the
''' string's bytes in the system default code page, so identical text can hash differently under
''' other code pages. Both return "" if anything throws.
''' </summary>
Public Class MD5
    ''' <summary>
    '''   获得md5值 
    ''' </summary>
    ''' <param name="Path">路径</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function Getmd5(ByVal Path As String) As String
        Try
            Using s As New System.IO.FileStream(Path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            Dim bXY(s.Length - 1) As Byte
            s.Read(bXY, 0, s.Length)
            s.Close()
            s.Dispose()
            Dim md5Hasher As New System.Security.Cryptography.MD5CryptoServiceProvider
            Dim md5_09bytes As Byte() = md5Hasher.ComputeHash(bXY)
            Dim ResultString As String = BitConverter.ToString(md5_09bytes)
            Getmd5 = ResultString
            End Using
        Catch ex As Exception
            Getmd5 = ""
        End Try
    End Function
    ''' <summary>
    ''' 字符串转换成MD5
    ''' </summary>
    ''' <param name="str">字符串</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function Getstrmd5(ByVal str As String) As String
        Try
            Dim md5Hasher As New System.Security.Cryptography.MD5CryptoServiceProvider
            Dim md5_09bytes As Byte() = md5Hasher.ComputeHash(System.Text.Encoding.Default.GetBytes(str))
            Dim ResultString As String = BitConverter.ToString(md5_09bytes)
            Return ResultString
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
