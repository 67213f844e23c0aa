''' <summary>
''' Rules under the program's settings and log-in: the main INI (模块.PeiZhi) and named INI files,
''' the password encoding of 模块.JiaMi/JieMi, the permission check, and the database dialog that
''' reads and saves section [sql].
''' </summary>
Public Class CoreTests

    <Fact>
    Public Sub PeiZhi_XieDu()
        If 模块.PeiZhi Is Nothing Then 模块.ChuShiHua()
        Dim jie As String = "测试" & TestBase.YunXing
        Assert.Equal("默认", 模块.PeiZhi.GetINI(jie, "键", "默认"))
        模块.PeiZhi.WriteINI(jie, "键", "值一")
        模块.PeiZhi.WriteINI(jie, "中文键", "中文值")
        模块.PeiZhi.WriteINI(jie, "键", "值二")
        Assert.Equal("值二", 模块.PeiZhi.GetINI(jie, "键", ""))
        Assert.Equal("中文值", 模块.PeiZhi.GetINI(jie, "中文键", ""))
        Assert.Equal("默认", 模块.PeiZhi.GetINI(jie, "没有的键", "默认"))
        Assert.Equal("127.0.0.1", 模块.PeiZhi.GetINI("sql", "ip", ""))
        Assert.Equal("默认", myini.GetINI(IO.Path.Combine(Application.StartupPath, "没有的文件.ini"), "sql", "ip", "默认"))
    End Sub

    <Fact>
    Public Sub JiaMi_JieMi()
        For Each s As String In New String() {"teldalin", "密码Abc=;[1]", ""}
            Dim mi As String = 模块.JiaMi(s, "0")
            Assert.Matches("^[0-9A-F]*$", mi)
            Assert.Equal(s, 模块.JieMi(mi, "0"))
        Next
        Assert.Equal("", 模块.JiaMi("", "0"))
        Assert.NotEqual(模块.JiaMi("teldalin", "0"), 模块.JiaMi("teldalin", "445566"))
    End Sub

    <Fact>
    Public Sub QuanXian_PiPei()
        Assert.True(QuanXianDBO.GetQuanXian("基础数据", "工具箱,基础数据,", False))
        Assert.False(QuanXianDBO.GetQuanXian("基础", "工具箱,基础数据,", False))
        Assert.True(QuanXianDBO.GetQuanXian("基础", "", True))
    End Sub

    ''' <summary>The dialog shows the shipped [sql] settings in their boxes, and saving them connects.</summary>
    <Fact>
    Public Sub ShuJuKuSheZhi_DuBaoCun()
        TestBase.QiDong()
        Using f As New 设置数据库连接
            f.Show()
            Assert.Equal("127.0.0.1", f.TextBox1.Text)
            Assert.Equal("teldalin", f.TextBox2.Text)
            Assert.Equal("sa", f.TextBox3.Text)
            Assert.Equal("teldalin", f.TextBox4.Text)
            Assert.Equal("14330", f.TextBox5.Text)
            f.Button2.PerformClick()
            f.Close()
        End Using
        Assert.Equal("14330", 模块.PeiZhi.GetINI("sql", "duankou", ""))
        Assert.Equal("teldalin", 模块.JieMi(模块.PeiZhi.GetINI("sql", "mima", ""), "0"))
        Assert.True(模块.ShuJuKu.Openjhdb())
    End Sub
End Class
