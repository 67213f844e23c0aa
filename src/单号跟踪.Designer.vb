<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 单号跟踪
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(单号跟踪))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PngButtonLable3 = New teldalin.PngButtonLable()
        Me.PngButtonLable2 = New teldalin.PngButtonLable()
        Me.PngButtonLable1 = New teldalin.PngButtonLable()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImage = Global.teldalin.My.Resources.Resources.qiehuanbg
        Me.Panel2.Location = New System.Drawing.Point(158, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 68)
        Me.Panel2.TabIndex = 21
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = Global.teldalin.My.Resources.Resources.qiehuanbg1
        Me.Panel1.Location = New System.Drawing.Point(76, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(10, 55)
        Me.Panel1.TabIndex = 19
        '
        'PngButtonLable3
        '
        Me.PngButtonLable3.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable3.BackgroundImage = Global.teldalin.My.Resources.Resources.mainmrbox
        Me.PngButtonLable3.CBtnanxia = Global.teldalin.My.Resources.Resources.mainmrbox_xia
        Me.PngButtonLable3.CBtnButtonText = "发件未签收查询"
        Me.PngButtonLable3.CBtnjinru = Global.teldalin.My.Resources.Resources.mainmrbox_on
        Me.PngButtonLable3.CBtnTextAlpha = 255
        Me.PngButtonLable3.CBtnTextColor = System.Drawing.Color.Black
        Me.PngButtonLable3.CBtnzhengchang = Global.teldalin.My.Resources.Resources.mainmrbox
        Me.PngButtonLable3.Location = New System.Drawing.Point(174, 5)
        Me.PngButtonLable3.Name = "PngButtonLable3"
        Me.PngButtonLable3.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable3.TabIndex = 22
        Me.PngButtonLable3.TextGao = 22
        '
        'PngButtonLable2
        '
        Me.PngButtonLable2.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable2.BackgroundImage = Global.teldalin.My.Resources.Resources.mainmrbox
        Me.PngButtonLable2.CBtnanxia = Global.teldalin.My.Resources.Resources.mainmrbox_xia
        Me.PngButtonLable2.CBtnButtonText = "代收到付跟踪"
        Me.PngButtonLable2.CBtnjinru = Global.teldalin.My.Resources.Resources.mainmrbox_on
        Me.PngButtonLable2.CBtnTextAlpha = 255
        Me.PngButtonLable2.CBtnTextColor = System.Drawing.Color.Black
        Me.PngButtonLable2.CBtnzhengchang = Global.teldalin.My.Resources.Resources.mainmrbox
        Me.PngButtonLable2.Location = New System.Drawing.Point(92, 5)
        Me.PngButtonLable2.Name = "PngButtonLable2"
        Me.PngButtonLable2.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable2.TabIndex = 20
        Me.PngButtonLable2.TextGao = 22
        '
        'PngButtonLable1
        '
        Me.PngButtonLable1.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable1.BackgroundImage = Global.teldalin.My.Resources.Resources.mainmrbox
        Me.PngButtonLable1.CBtnanxia = Global.teldalin.My.Resources.Resources.mainmrbox_xia
        Me.PngButtonLable1.CBtnButtonText = "代收到付生成"
        Me.PngButtonLable1.CBtnjinru = Global.teldalin.My.Resources.Resources.mainmrbox_on
        Me.PngButtonLable1.CBtnTextAlpha = 255
        Me.PngButtonLable1.CBtnTextColor = System.Drawing.Color.Black
        Me.PngButtonLable1.CBtnzhengchang = Global.teldalin.My.Resources.Resources.mainmrbox
        Me.PngButtonLable1.Location = New System.Drawing.Point(10, 5)
        Me.PngButtonLable1.Name = "PngButtonLable1"
        Me.PngButtonLable1.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable1.TabIndex = 18
        Me.PngButtonLable1.TextGao = 22
        '
        '单号跟踪
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.teldalin.My.Resources.Resources.中间背景
        Me.ClientSize = New System.Drawing.Size(853, 77)
        Me.Controls.Add(Me.PngButtonLable3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PngButtonLable2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PngButtonLable1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "单号跟踪"
        Me.Text = "单号跟踪"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PngButtonLable3 As teldalin.PngButtonLable
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PngButtonLable2 As teldalin.PngButtonLable
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PngButtonLable1 As teldalin.PngButtonLable
End Class
