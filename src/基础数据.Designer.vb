<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 基础数据
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(基础数据))
        Me.PngButtonLable1 = New teldalin.PngButtonLable()
        Me.SuspendLayout()
        '
        'PngButtonLable1
        '
        Me.PngButtonLable1.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable1.BackgroundImage = Global.teldalin.My.Resources.Resources.上横菜单
        Me.PngButtonLable1.CBtnanxia = Global.teldalin.My.Resources.Resources.anxia
        Me.PngButtonLable1.CBtnButtonText = "用户设置"
        Me.PngButtonLable1.CBtnjinru = Global.teldalin.My.Resources.Resources.Blue
        Me.PngButtonLable1.CBtnTextAlpha = CType(255, Byte)
        Me.PngButtonLable1.CBtnTextColor = System.Drawing.Color.Black
        Me.PngButtonLable1.CBtnzhengchang = Global.teldalin.My.Resources.Resources.上横菜单
        Me.PngButtonLable1.Location = New System.Drawing.Point(10, 5)
        Me.PngButtonLable1.Name = "PngButtonLable1"
        Me.PngButtonLable1.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable1.TabIndex = 0
        Me.PngButtonLable1.TextGao = 22
        '
        '基础数据
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.teldalin.My.Resources.Resources.保存状态_安全保存
        Me.ClientSize = New System.Drawing.Size(883, 82)
        Me.Controls.Add(Me.PngButtonLable1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "基础数据"
        Me.Text = "基础数据"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PngButtonLable1 As teldalin.PngButtonLable
End Class
