''' <summary>
''' Joins the program's globals the way its start does (模块.ChuShiHua, then the shared connection),
''' against the SQL Server stand-in that tests/run.sh starts, and gives each test run its own waybill
''' numbers. The program's modal messages (提示, 确认提示, MsgBox) are answered here as a user would, and
''' their texts kept in XiaoXi; a save dialog is answered with BaoCunLuJing.
''' </summary>
Public Module TestBase
    Private ReadOnly suo As New Object
    Private xuhao As Integer = 0
    Private daDuan As Threading.Thread
    Public ReadOnly YunXing As String = Format(Now, "HHmmssfff")
    ''' <summary>Texts of the 提示, 确认提示 and MsgBox dialogs shown so far, "title|message".</summary>
    Public ReadOnly XiaoXi As New List(Of String)
    ''' <summary>The answer given to the next 确认提示.</summary>
    Public QueRen As DialogResult = DialogResult.OK
    ''' <summary>The file name given to a save dialog while it is set (Mono's dialog form is answered).</summary>
    Public BaoCunLuJing As String
    Private ReadOnly YinCang As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic

    Public Sub QiDong()
        SyncLock suo
            If 模块.ShuJuKu Is Nothing Then 模块.ChuShiHua()
            If 模块.ShuJuKu.sqlConnection Is Nothing OrElse 模块.ShuJuKu.sqlConnection.State <> ConnectionState.Open Then
                Assert.True(模块.ShuJuKu.Openjhdb(), "SQL Server stand-in not reachable (start it as the README says)")
            End If
            If daDuan Is Nothing Then
                daDuan = New Threading.Thread(AddressOf HuiDa) With {.IsBackground = True}
                daDuan.Start()
            End If
        End SyncLock
    End Sub

    ''' <summary>A waybill number no other test of this run uses.</summary>
    Public Function XinDanHao() As String
        SyncLock suo
            xuhao += 1
            Return "T" & YunXing & xuhao.ToString("000")
        End SyncLock
    End Function

    ''' <summary>Clears the kept dialog texts; returns what they were.</summary>
    Public Function QingXiaoXi() As String
        SyncLock XiaoXi
            Dim s As String = String.Join(vbLf, XiaoXi)
            XiaoXi.Clear()
            Return s
        End SyncLock
    End Function

    ''' <summary>The value of the non-public field ming of o, looked up through its base types.</summary>
    Public Function ZiDuan(ByVal o As Object, ByVal ming As String) As Object
        Dim t As Type = o.GetType()
        While t IsNot Nothing AndAlso t.GetField(ming, YinCang) Is Nothing
            t = t.BaseType
        End While
        Return If(t Is Nothing, Nothing, t.GetField(ming, YinCang).GetValue(o))
    End Function

    Private Sub HuiDa()
        Do
            Threading.Thread.Sleep(50)
            Try
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    Dim xiaoXiKuang As Boolean = f.GetType().Name.Contains("MessageBox")
                    If (TypeOf f Is 提示 OrElse TypeOf f Is 确认提示 OrElse xiaoXiKuang) AndAlso f.Visible AndAlso f.IsHandleCreated AndAlso f.Tag Is Nothing Then
                        f.Tag = "答"
                        f.BeginInvoke(New MethodInvoker(Sub()
                                                            SyncLock XiaoXi
                                                                XiaoXi.Add(f.Text & "|" & If(xiaoXiKuang, "", f.Controls("Label2").Text))
                                                            End SyncLock
                                                            f.DialogResult = If(TypeOf f Is 确认提示, QueRen, DialogResult.OK)
                                                        End Sub))
                    End If
                    Dim dlg As Object = ZiDuan(f, "owner")
                    If TypeOf dlg Is SaveFileDialog AndAlso BaoCunLuJing IsNot Nothing AndAlso f.Visible AndAlso f.IsHandleCreated AndAlso f.Tag Is Nothing Then
                        f.Tag = "答"
                        Dim lujing As String = BaoCunLuJing
                        f.BeginInvoke(New MethodInvoker(Sub()
                                                            CType(ZiDuan(dlg, "fileNameComboBox"), ComboBox).Text = lujing
                                                            GetType(FileDialog).GetMethod("OnClickOpenSaveButton", YinCang).Invoke(dlg, New Object() {Nothing, EventArgs.Empty})
                                                        End Sub))
                    End If
                Next
            Catch
            End Try
        Loop
    End Sub
End Module
