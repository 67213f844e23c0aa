''' <summary>
''' Joins the program's globals the way its start does (模块.ChuShiHua, then the shared connection),
''' against the SQL Server stand-in that .ci/run starts, and gives each test run its own waybill numbers.
''' </summary>
Public Module TestBase
    Private ReadOnly suo As New Object
    Private xuhao As Integer = 0
    Public ReadOnly YunXing As String = Format(Now, "HHmmssfff")

    Public Sub QiDong()
        SyncLock suo
            If 模块.ShuJuKu Is Nothing Then 模块.ChuShiHua()
            If 模块.ShuJuKu.sqlConnection Is Nothing OrElse 模块.ShuJuKu.sqlConnection.State <> ConnectionState.Open Then
                Assert.True(模块.ShuJuKu.Openjhdb(), "SQL Server stand-in not reachable (start it as the README says)")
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
End Module
