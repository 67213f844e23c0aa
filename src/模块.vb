Imports System.IO
Imports System.Text
Imports System.Management

Module 模块

    Public Structure MoBan
        Public WenJianMing As String '文件名
        Public NeiRong As String '内容
    End Structure
    ''' <summary>
    ''' Filled by DuQuMoBan. Afterwards it always has at least one element, and that element stays
    ''' empty when no .hso file was read.
    ''' </summary>
    Public MoBanLieBiao() As MoBan
    Public LinShiWenBen As String
    Public DangQianFenLei As String '当前分类
    Public BianJiMoBanFenLei As String '正在编辑的模板分类
    Public XmlWenBen As String 'XML
    Private BianJiWenJian As String '正在编辑的文件
    Public CanShu1 As String = ""

    Public CanShu2 As String = ""
    Public CanShu3 As String = ""
    Public CanShu4 As String = ""
    Public DangQianCaoZuoYuan As New CaoZuoYuan

    '共用数据
    Public PeiZhi As myini
    Public ShuJuKu As myytoDBO


    Public BianLiangA As String
    Public BianLiangB As String
    Public CanShu5 As String = ""
    Public DaYinDanJu As String '要打印的单据
    Public MoRenDaYinJi As String '默认的打印机
    Public ShiFouMoRenDaYinJi As Boolean '是否默认打印机
    Public DanJiaXiaoShu As Integer '本单价小数 位
    Public ZongJiaXiaoShu As Integer '总价小数 位
    Public ShuLiangXiaoShu As Integer '数量小数 位
    Public PiaoShuXiaoShu As Integer '票数小数 位
    Public DanJuShiJian05 As Long   '单据在0.5秒后的时间
    Public DanJuShiJian15 As Long   '单据在1.5秒后的时间
    Public DanJuJieShuShiJian As Long  '单据结束时间
    Public PiaoShuJinEJiSuanShiJian As String  '票数金额的计算时间
    Public ShuiJinJiSuanShiJian As String  '税金的计算时间

    Public ShuZhi1 As Double = 0
    Public ShuZhi2 As Double = 0

    Public ShiJianBianHua As EventChanges
    Public YuYan As MeLanguage
    Public PiFu As MeSkin



    ''' <summary>
    ''' PeiZhi must be created before myytoDBO, because myytoDBO's field initializers read the INI
    ''' through PeiZhi and decrypt the password. The other order fails at startup.
    ''' </summary>
    Public Sub ChuShiHua()
        PeiZhi = New myini
        ShuJuKu = New myytoDBO
        ShiJianBianHua = New EventChanges
        YuYan = New MeLanguage
        PiFu = New MeSkin
        DuQuMoBan(MoBanLieBiao, System.Windows.Forms.Application.StartupPath & "\data\tiso")
    End Sub

    ''' <summary>
    ''' Call after ChuShiHua. Val turns a missing or non-numeric value into 0, while keys 4 and 5
    ''' stay raw strings.
    ''' </summary>
    Public Sub DuQuShiJianSheZhi()
        DanJuShiJian05 = Val(PeiZhi.GetINI("甲", "1", ""))
        DanJuShiJian15 = Val(PeiZhi.GetINI("甲", "2", ""))
        DanJuJieShuShiJian = Val(PeiZhi.GetINI("甲", "3", ""))
        PiaoShuJinEJiSuanShiJian = PeiZhi.GetINI("甲", "4", "")
        ShuiJinJiSuanShiJian = PeiZhi.GetINI("甲", "5", "")
    End Sub

#Region "读取 和 保存 模板文件"
    ''' <summary>
    ''' Keeps only .hso files, storing each file's name and text. A missing or empty folder throws
    ''' at bb(0) and the error is swallowed, leaving ReDim's single empty element. An error partway
    ''' through the loop keeps the templates read so far.
    ''' </summary>
    Public Sub DuQuMoBan(ByRef a() As MoBan, ByVal e As String)
        '读取模板文件
        ReDim a(0)

        Try
            Dim c As Long = 0
            Dim aa As String
            Dim bb As New List(Of String)
            Dim cc As New List(Of String)
            bb.AddRange(Directory.GetFiles(e))
            aa = Path.GetFileName(bb(0))

            For dd As Integer = 0 To bb.Count - 1
                If Right(Path.GetFileName(bb(dd)), 4) = ".hso" Then
                    ReDim Preserve a(c)
                    a(c).WenJianMing = Path.GetFileName(bb(dd))
                    a(c).NeiRong = DuQuWenJian(e & "\" & a(c).WenJianMing)
                    c += 1

                End If
            Next

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Uses the system ANSI encoding. An empty path, a missing file and a read error all return an
    ''' empty string, which callers cannot tell apart from an empty file.
    ''' </summary>
    Public Function DuQuWenJian(ByVal a As String) As String
        '读取一个文件的内容
        If a = "" Then Return ""
        Try
            If File.Exists(a) Then
                Dim fs As New FileStream(a, FileMode.Open, FileAccess.Read)
                Dim sr As New StreamReader(fs, Encoding.Default)
                Dim texta As String = sr.ReadToEnd.ToString
                sr.Close()
                fs.Close()
                Return texta
            Else
                Return ""
            End If

        Catch ex As Exception

            Return ""
        End Try

    End Function


#End Region

#Region "文件加密"

    ''' <summary>
    ''' Runs EncryptData and then EnTextLook with the same key, and JieMi reverses that order.
    ''' Errors never reach the caller, and if EnTextLook fails, rr keeps the EncryptData result.
    ''' </summary>
    Public Function JiaMi(ByVal a As String, ByVal e As String) As String
        On Error Resume Next
        Dim l As New myLock(e)
        Dim c As String
        Dim rr As String

        c = l.EncryptData(a)
        rr = c

        rr = l.EnTextLook(c, e)

        Return rr
    End Function

    Public Function JieMi(ByVal a As String, ByVal e As String) As String
        On Error Resume Next
        Dim l As New myLock(e)
        a = l.DeTextLook(a, e)

        Return l.DecryptData(a)
    End Function

#End Region


    Public Function HuoQuCpuId() As String
        Dim vars As String = ""

        Dim wmi As New ManagementClass("Win32_Processor")
        Dim moc As ManagementObjectCollection = wmi.GetInstances
        Dim mo As ManagementObject
        ' Keeps the ProcessorId of the last processor visited. With no instances the result is an
        ' empty string.
        For Each mo In moc
            vars = mo.Properties("ProcessorId").Value.ToString
        Next

        Return vars.ToString
    End Function

    Public Function HuoQuMac() As String
        ' 获取第一个网卡的MAC地址
        Dim mc As New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim moc As ManagementObjectCollection = mc.GetInstances
        Dim MAC As String = ""
        For Each mo As ManagementObject In moc
            MAC = If(mo.Properties("macaddress").Value, "").ToString
            ' Stops at the first non-blank MAC that is not the excluded address. If none
            ' qualifies, the last adapter's value is returned, and it may be blank.
            If MAC <> "" And Trim(MAC) <> "00:05:5D:E0:B4:4A" And Trim(MAC) <> "" Then
                Exit For
            End If

        Next

        Return (MAC.ToString)
    End Function

    ''' <summary>
    ''' Wraps the public field BianLiangA, as ShuXingB wraps BianLiangB, so the property and the
    ''' field always hold the same value.
    ''' </summary>
    Public Property ShuXingA As String
        Get
            Return BianLiangA
        End Get
        Set(value As String)
            BianLiangA = value
        End Set
    End Property

    Public Property ShuXingB As String
        Get
            Return BianLiangB
        End Get
        Set(value As String)
            BianLiangB = value
        End Set
    End Property

    Public Function HuanHangZhuanDouHao(ByVal a As String) As String

        Dim b As String = ""
        ' CRLF is replaced first so that a Windows line break becomes one comma, not two: a CRLF b
        ' LF c gives a,b,c.
        a = Replace(a, vbCrLf, ",")
        a = Replace(a, Chr(10), ",")
        a = Replace(a, Chr(13), ",")

        b = a
        Return b


    End Function

    ''' <summary>
    ''' Rounds up to e decimals by checking one extra digit. For 1.234 with e = 2: j = 1.23, k =
    ''' 1.234, k − j &gt; 0, so 1.24 is returned. For 1.236, j is already 1.24 and k − j &lt; 0, so
    ''' j is returned. Only digit e+1 is checked, so 1.2304 returns 1.23.
    ''' </summary>
    Public Function JinWei(ByVal a As Double, ByVal e As Integer) As Double

        Dim j As Double = System.Math.Round(Val(a), e)
        Dim k As Double = System.Math.Round(Val(a), e + 1)

        If (k - j) > 0 Then
            Return j + (0.1 ^ e)
        Else
            Return j
        End If

    End Function

    ''' <summary>
    ''' The date and time parts are not zero-padded, so the length varies. Random is seeded from the
    ''' clock on each call, so calls in the same tick can draw the same eight digits.
    ''' </summary>
    Public Function ShengChengBianHao() As String
        Dim rnd As New Random
        Return Now.Year.ToString & Now.Month.ToString & Now.Day.ToString & Now.Hour.ToString & Now.Minute.ToString & Now.Second.ToString & Now.Millisecond.ToString & rnd.Next(10000000, 99999999).ToString
    End Function


    ''' <summary>
    ''' True only when the first character is Z or z. An empty string gives False.
    ''' </summary>
    Public Function YiZKaiTou(ByVal a As String) As Boolean

        If a <> "" Then
            If Mid(a, 1, 1).ToUpper = "Z" Then
                Return True
            End If

            Return False

        Else
            Return False
        End If

    End Function

    Public Structure XiangMu
        Public WenBen As String
        Public ZhengShu As Integer
    End Structure

End Module
