''' <summary>
''' Looks up the MAC address of a host by sending an ARP request through SendARP, after inet_addr
''' turns the dotted IP text into the integer form that call takes. SendARP fills a Long with the
''' six address bytes in memory order, so the lowest byte is the first MAC byte. The hex text is
''' padded to 12 digits and its byte pairs are reversed. For example, bytes 00-1A-2B-3C-4D-5E give
''' the Long 0x5E4D3C2B1A00, hex "5E4D3C2B1A00", which is reversed pairwise back to
''' "00-1A-2B-3C-4D-5E". A zero result gives "0", whose length isn't 12, so the fixed failure text
''' is returned, and an exception returns "Error: " plus its message.
''' </summary>
Module IP获得Mac地址
    ''' <summary>
    ''' 发送ARP数据包，获取目标IP地址的MAC地址
    ''' </summary>
    ''' <param name="DestIP">目标IP地址的无符号长整型（4字节）</param>
    ''' <param name="SrcIP">发送端IP地址的无符号长整型（4字节）的指针，可以为0，则自动获取</param>
    ''' <param name="pMacAddr">用于获取返回的MAC地址的指针，为6字节的字节数组的指针</param>
    ''' <param name="PhyAddrLen">为6字节，设置为6(一个U_LONG)</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Declare Function SendARP Lib "Iphlpapi.dll" (ByVal DestIP As Integer, ByVal SrcIP As Integer, ByRef pMacAddr As Long, ByRef PhyAddrLen As Integer) As Integer
    ''' <summary>
    ''' 将以点分形式表示的IP地址转换为无符号长整型
    ''' </summary>
    ''' <param name="ipaddr">以点分形式表示的IP地址</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Declare Function inet_addr Lib "Ws2_32.dll" (ByVal ipaddr As String) As Integer

    Function 获得远程计算机Mac地址(ByVal ipAddress As String) As String
        Dim destIPInt32 As Integer = inet_addr(ipAddress)
        Dim macinfo As String = String.Empty
        Dim str As String = String.Empty

        Try
            Dim macaddr As Long = Nothing
            Dim macaddrlen = 6
            Dim lngRtn = SendARP(destIPInt32, 0, macaddr, macaddrlen)

            macinfo = Convert.ToString(macaddr, 16).ToUpper()
            If macaddr <> 0 Then macinfo = macinfo.PadLeft(12, "0"c)

            If macinfo.Length = 12 Then
                Dim macinfoArray(5) As String
                macinfoArray(0) = macinfo.Substring(10, 2)
                macinfoArray(1) = macinfo.Substring(8, 2)
                macinfoArray(2) = macinfo.Substring(6, 2)
                macinfoArray(3) = macinfo.Substring(4, 2)
                macinfoArray(4) = macinfo.Substring(2, 2)
                macinfoArray(5) = macinfo.Substring(0, 2)
                str = String.Format("{0}-{1}-{2}-{3}-{4}-{5}", macinfoArray(0), macinfoArray(1), macinfoArray(2), macinfoArray(3), macinfoArray(4), macinfoArray(5))
            Else
                str = "无法获取远程计算机Mac地址"
            End If
        Catch ex As Exception
            Return String.Format("Error: {0}", ex.Message)
        End Try

        Return str
    End Function
End Module
