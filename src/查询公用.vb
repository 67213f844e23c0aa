''' <summary>
''' What the record and bill query forms (本地数据查询, 系统账单查询) share: deleting the selected row's
''' record after the user confirms.
''' </summary>
Module 查询公用
    ''' <summary>
    ''' The value in column lie of the selected row goes to shanchu (the form's DBO DeleteOneData);
    ''' when a record was deleted its row leaves the grid.
    ''' </summary>
    Friend Sub ShanChuXuanZhong(ByVal grid As DataGridView, ByVal lie As Integer, ByVal shanchu As Func(Of String, Boolean))
        If grid.CurrentRow Is Nothing Then
            Dim t As New 提示("请先选择要删除的记录！", "提示")
            t.ShowDialog()
            Exit Sub
        End If
        Dim jian As String = grid.CurrentRow.Cells(lie).Value.ToString()
        Dim q As New 确认提示("确认删除" & jian & "的记录", "删除确认")
        If q.ShowDialog() <> DialogResult.OK Then Exit Sub
        If shanchu(jian) Then
            Dim hang As DataRowView = grid.CurrentRow.DataBoundItem
            hang.Row.Table.Rows.Remove(hang.Row)
            Dim t As New 提示("删除成功！", "提示")
            t.ShowDialog()
        Else
            Dim t As New 提示("删除失败！", "提示")
            t.ShowDialog()
        End If
    End Sub
End Module
