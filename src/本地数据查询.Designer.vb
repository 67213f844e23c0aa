<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 本地数据查询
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(本地数据查询))
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PngButtonLable6 = New teldalin.PngButtonLable()
        Me.PngButtonLable5 = New teldalin.PngButtonLable()
        Me.PngButtonLable4 = New teldalin.PngButtonLable()
        Me.PngButtonLable3 = New teldalin.PngButtonLable()
        Me.PngButtonLable2 = New teldalin.PngButtonLable()
        Me.PngButtonLable1 = New teldalin.PngButtonLable()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.PngButtonLable7 = New teldalin.PngButtonLable()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.BackgroundImage = Global.teldalin.My.Resources.Imagelist.skin05
        Me.Panel5.Location = New System.Drawing.Point(486, 5)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(10, 68)
        Me.Panel5.TabIndex = 26
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BackgroundImage = Global.teldalin.My.Resources.Imagelist.skin04
        Me.Panel4.Location = New System.Drawing.Point(404, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(10, 55)
        Me.Panel4.TabIndex = 24
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = Global.teldalin.My.Resources.Imagelist.skin04
        Me.Panel3.Location = New System.Drawing.Point(322, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(10, 55)
        Me.Panel3.TabIndex = 22
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImage = Global.teldalin.My.Resources.Imagelist.skin04
        Me.Panel2.Location = New System.Drawing.Point(158, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 55)
        Me.Panel2.TabIndex = 20
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = Global.teldalin.My.Resources.Imagelist.skin04
        Me.Panel1.Location = New System.Drawing.Point(76, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(10, 55)
        Me.Panel1.TabIndex = 18
        '
        'PngButtonLable6
        '
        Me.PngButtonLable6.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable6.BackgroundImage = Global.teldalin.My.Resources.Imagelist.button005_down
        Me.PngButtonLable6.CBtnanxia = Global.teldalin.My.Resources.Imagelist.button005_in
        Me.PngButtonLable6.CBtnButtonText = "代收到付到件"
        Me.PngButtonLable6.CBtnjinru = Global.teldalin.My.Resources.Imagelist.button005_over
        Me.PngButtonLable6.CBtnTextAlpha = 255
        Me.PngButtonLable6.CBtnTextColor = System.Drawing.Color.Black
        Me.PngButtonLable6.CBtnzhengchang = Global.teldalin.My.Resources.Imagelist.button005_down
        Me.PngButtonLable6.Location = New System.Drawing.Point(502, 5)
        Me.PngButtonLable6.Name = "PngButtonLable6"
        Me.PngButtonLable6.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable6.TabIndex = 27
        Me.PngButtonLable6.TextGao = 22
        '
        'PngButtonLable5
        '
        Me.PngButtonLable5.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable5.BackgroundImage = Global.teldalin.My.Resources.Imagelist.button005_down
        Me.PngButtonLable5.CBtnanxia = Global.teldalin.My.Resources.Imagelist.button005_in
        Me.PngButtonLable5.CBtnButtonText = "代收到付收件"
        Me.PngButtonLable5.CBtnjinru = Global.teldalin.My.Resources.Imagelist.button005_over
        Me.PngButtonLable5.CBtnTextAlpha = 255
        Me.PngButtonLable5.CBtnTextColor = System.Drawing.Color.Black
        Me.PngButtonLable5.CBtnzhengchang = Global.teldalin.My.Resources.Imagelist.button005_down
        Me.PngButtonLable5.Location = New System.Drawing.Point(420, 5)
        Me.PngButtonLable5.Name = "PngButtonLable5"
        Me.PngButtonLable5.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable5.TabIndex = 25
        Me.PngButtonLable5.TextGao = 22
        '
        'PngButtonLable4
        '
        Me.PngButtonLable4.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable4.BackgroundImage = Global.teldalin.My.Resources.Imagelist.button005_down
        Me.PngButtonLable4.CBtnanxia = Global.teldalin.My.Resources.Imagelist.button005_in
        Me.PngButtonLable4.CBtnButtonText = "签收"
        Me.PngButtonLable4.CBtnjinru = Global.teldalin.My.Resources.Imagelist.button005_over
        Me.PngButtonLable4.CBtnTextAlpha = 255
        Me.PngButtonLable4.CBtnTextColor = System.Drawing.Color.Black
        Me.PngButtonLable4.CBtnzhengchang = Global.teldalin.My.Resources.Imagelist.button005_down
        Me.PngButtonLable4.Location = New System.Drawing.Point(338, 5)
        Me.PngButtonLable4.Name = "PngButtonLable4"
        Me.PngButtonLable4.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable4.TabIndex = 23
        Me.PngButtonLable4.TextGao = 22
        '
        'PngButtonLable3
        '
        Me.PngButtonLable3.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable3.BackgroundImage = Global.teldalin.My.Resources.Imagelist.button004_down
        Me.PngButtonLable3.CBtnanxia = Global.teldalin.My.Resources.Imagelist.button004_in
        Me.PngButtonLable3.CBtnButtonText = "派件"
        Me.PngButtonLable3.CBtnjinru = Global.teldalin.My.Resources.Imagelist.button004_over
        Me.PngButtonLable3.CBtnTextAlpha = 255
        Me.PngButtonLable3.CBtnTextColor = System.Drawing.Color.Black
        Me.PngButtonLable3.CBtnzhengchang = Global.teldalin.My.Resources.Imagelist.button004_down
        Me.PngButtonLable3.Location = New System.Drawing.Point(174, 5)
        Me.PngButtonLable3.Name = "PngButtonLable3"
        Me.PngButtonLable3.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable3.TabIndex = 21
        Me.PngButtonLable3.TextGao = 22
        '
        'PngButtonLable2
        '
        Me.PngButtonLable2.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable2.BackgroundImage = Global.teldalin.My.Resources.Imagelist.button004_down
        Me.PngButtonLable2.CBtnanxia = Global.teldalin.My.Resources.Imagelist.button004_in
        Me.PngButtonLable2.CBtnButtonText = "下车"
        Me.PngButtonLable2.CBtnjinru = Global.teldalin.My.Resources.Imagelist.button004_over
        Me.PngButtonLable2.CBtnTextAlpha = 255
        Me.PngButtonLable2.CBtnTextColor = System.Drawing.Color.Black
        Me.PngButtonLable2.CBtnzhengchang = Global.teldalin.My.Resources.Imagelist.button004_down
        Me.PngButtonLable2.Location = New System.Drawing.Point(92, 5)
        Me.PngButtonLable2.Name = "PngButtonLable2"
        Me.PngButtonLable2.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable2.TabIndex = 19
        Me.PngButtonLable2.TextGao = 22
        '
        'PngButtonLable1
        '
        Me.PngButtonLable1.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable1.BackgroundImage = Global.teldalin.My.Resources.Imagelist.button004_down
        Me.PngButtonLable1.CBtnanxia = Global.teldalin.My.Resources.Imagelist.button004_in
        Me.PngButtonLable1.CBtnButtonText = "揽收"
        Me.PngButtonLable1.CBtnjinru = Global.teldalin.My.Resources.Imagelist.button004_over
        Me.PngButtonLable1.CBtnTextAlpha = 255
        Me.PngButtonLable1.CBtnTextColor = System.Drawing.Color.Black
        Me.PngButtonLable1.CBtnzhengchang = Global.teldalin.My.Resources.Imagelist.button004_down
        Me.PngButtonLable1.Location = New System.Drawing.Point(10, 5)
        Me.PngButtonLable1.Name = "PngButtonLable1"
        Me.PngButtonLable1.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable1.TabIndex = 17
        Me.PngButtonLable1.TextGao = 22
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.BackgroundImage = Global.teldalin.My.Resources.Imagelist.skin04
        Me.Panel6.Location = New System.Drawing.Point(240, 5)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(10, 55)
        Me.Panel6.TabIndex = 28
        '
        'PngButtonLable7
        '
        Me.PngButtonLable7.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable7.BackgroundImage = Global.teldalin.My.Resources.Imagelist.button004_down
        Me.PngButtonLable7.CBtnanxia = Global.teldalin.My.Resources.Imagelist.button004_in
        Me.PngButtonLable7.CBtnButtonText = "手工录单"
        Me.PngButtonLable7.CBtnjinru = Global.teldalin.My.Resources.Imagelist.button004_over
        Me.PngButtonLable7.CBtnTextAlpha = 255
        Me.PngButtonLable7.CBtnTextColor = System.Drawing.Color.Black
        Me.PngButtonLable7.CBtnzhengchang = Global.teldalin.My.Resources.Imagelist.button004_down
        Me.PngButtonLable7.Location = New System.Drawing.Point(256, 5)
        Me.PngButtonLable7.Name = "PngButtonLable7"
        Me.PngButtonLable7.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable7.TabIndex = 29
        Me.PngButtonLable7.TextGao = 22
        '
        '本地数据查询
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.teldalin.My.Resources.Imagelist.shangbuan
        Me.ClientSize = New System.Drawing.Size(791, 71)
        Me.Controls.Add(Me.PngButtonLable7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.PngButtonLable6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.PngButtonLable5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.PngButtonLable4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PngButtonLable3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PngButtonLable2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PngButtonLable1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "本地数据查询"
        Me.Text = "本地数据查询"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PngButtonLable6 As teldalin.PngButtonLable
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents PngButtonLable5 As teldalin.PngButtonLable
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PngButtonLable4 As teldalin.PngButtonLable
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PngButtonLable3 As teldalin.PngButtonLable
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PngButtonLable2 As teldalin.PngButtonLable
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PngButtonLable1 As teldalin.PngButtonLable
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents PngButtonLable7 As teldalin.PngButtonLable
End Class
