<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits CCWin.SkinMain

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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ToolStripProfessionalRenderer1 As System.Windows.Forms.ToolStripProfessionalRenderer = New System.Windows.Forms.ToolStripProfessionalRenderer()
        Dim ToolStripProfessionalRenderer2 As System.Windows.Forms.ToolStripProfessionalRenderer = New System.Windows.Forms.ToolStripProfessionalRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New TabControl()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabControl2 = New TabControl()
        Me.pnlCaption = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.皮肤设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.默认ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.翡翠绿ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.天空蓝ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.语言设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.简体中文ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.英文ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PngButton4 = New PngButton()
        Me.PngButton3 = New PngButton()
        Me.PngButton2 = New PngButton()
        Me.PngButton1 = New PngButton()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlCaption.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 686)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1020, 26)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 11
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(72, 21)
        Me.ToolStripStatusLabel5.Text = "登录账户："
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(72, 21)
        Me.ToolStripStatusLabel1.Text = "当前时间："
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(156, 21)
        Me.ToolStripStatusLabel2.Text = "示例企业"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(282, 21)
        Me.ToolStripStatusLabel3.Text = "样例工厂电话：000-0000000"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(179, 21)
        Me.ToolStripStatusLabel4.Text = "示例软件热线电话4000000000"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'BackgroundWorker2
        '
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'BackgroundWorker4
        '
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 47)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1020, 88)
        Me.Panel1.TabIndex = 16
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = System.Drawing.SystemColors.Control
        Me.TabControl1.BackHighColor = System.Drawing.Color.White
        Me.TabControl1.BackLowColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.TabControl1.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabControl1.BorderColorDisabled = System.Drawing.SystemColors.ControlDark
        Me.TabControl1.ControlButtonBackHighColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabControl1.ControlButtonBackLowColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabControl1.ControlButtonBorderColor = System.Drawing.SystemColors.HotTrack
        Me.TabControl1.ControlButtonForeColor = System.Drawing.SystemColors.ControlText
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.DropButtonVisible = False
        Me.TabControl1.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        ToolStripProfessionalRenderer1.RoundedEdges = True
        Me.TabControl1.MenuRenderer = ToolStripProfessionalRenderer1
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.TabControl1.Size = New System.Drawing.Size(1020, 88)
        Me.TabControl1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.TabControl1.TabBackHighColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.TabControl1.TabBackHighColorDisabled = System.Drawing.Color.White
        Me.TabControl1.TabBackLowColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.TabControl1.TabBackLowColorDisabled = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.TabControl1.TabBorderEnhanced = True
        Me.TabControl1.TabBorderEnhanceWeight = TabControl.Weight.Soft
        Me.TabControl1.TabCloseButtonBackHighColor = System.Drawing.Color.IndianRed
        Me.TabControl1.TabCloseButtonBackHighColorDisabled = System.Drawing.Color.LightGray
        Me.TabControl1.TabCloseButtonBackHighColorHot = System.Drawing.Color.LightCoral
        Me.TabControl1.TabCloseButtonBackLowColor = System.Drawing.Color.Firebrick
        Me.TabControl1.TabCloseButtonBackLowColorDisabled = System.Drawing.Color.DarkGray
        Me.TabControl1.TabCloseButtonBackLowColorHot = System.Drawing.Color.IndianRed
        Me.TabControl1.TabCloseButtonBorderColor = System.Drawing.Color.DarkRed
        Me.TabControl1.TabCloseButtonBorderColorDisabled = System.Drawing.Color.Gray
        Me.TabControl1.TabCloseButtonBorderColorHot = System.Drawing.Color.Firebrick
        Me.TabControl1.TabCloseButtonForeColor = System.Drawing.Color.White
        Me.TabControl1.TabCloseButtonForeColorDisabled = System.Drawing.Color.White
        Me.TabControl1.TabCloseButtonForeColorHot = System.Drawing.Color.White
        Me.TabControl1.TabCloseButtonImage = Nothing
        Me.TabControl1.TabCloseButtonImageDisabled = Nothing
        Me.TabControl1.TabCloseButtonImageHot = Nothing
        Me.TabControl1.TabCloseButtonSize = New System.Drawing.Size(17, 17)
        Me.TabControl1.TabCloseButtonVisible = False
        Me.TabControl1.TabHeight = 18
        Me.TabControl1.TabIconSize = New System.Drawing.Size(14, 14)
        Me.TabControl1.TabIndex = 8
        Me.TabControl1.TabMaximumWidth = 180
        Me.TabControl1.TabMinimumWidth = 80
        Me.TabControl1.TabOffset = -2
        Me.TabControl1.TabPadLeft = 15
        Me.TabControl1.TabTop = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TabControl2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 135)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1020, 551)
        Me.Panel2.TabIndex = 17
        '
        'TabControl2
        '
        Me.TabControl2.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.TabControl2.BackColor = System.Drawing.SystemColors.Control
        Me.TabControl2.BackHighColor = System.Drawing.Color.White
        Me.TabControl2.BackLowColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.TabControl2.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabControl2.BorderColorDisabled = System.Drawing.SystemColors.ControlDark
        Me.TabControl2.ControlButtonBackHighColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabControl2.ControlButtonBackLowColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabControl2.ControlButtonBorderColor = System.Drawing.SystemColors.HotTrack
        Me.TabControl2.ControlButtonForeColor = System.Drawing.SystemColors.ControlText
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        ToolStripProfessionalRenderer2.RoundedEdges = True
        Me.TabControl2.MenuRenderer = ToolStripProfessionalRenderer2
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.TabControl2.Size = New System.Drawing.Size(1020, 551)
        Me.TabControl2.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.TabControl2.TabBackHighColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.TabControl2.TabBackHighColorDisabled = System.Drawing.Color.White
        Me.TabControl2.TabBackLowColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.TabControl2.TabBackLowColorDisabled = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.TabControl2.TabBorderEnhanced = True
        Me.TabControl2.TabCloseButtonBackHighColor = System.Drawing.Color.IndianRed
        Me.TabControl2.TabCloseButtonBackHighColorDisabled = System.Drawing.Color.LightGray
        Me.TabControl2.TabCloseButtonBackHighColorHot = System.Drawing.Color.LightCoral
        Me.TabControl2.TabCloseButtonBackLowColor = System.Drawing.Color.Firebrick
        Me.TabControl2.TabCloseButtonBackLowColorDisabled = System.Drawing.Color.DarkGray
        Me.TabControl2.TabCloseButtonBackLowColorHot = System.Drawing.Color.IndianRed
        Me.TabControl2.TabCloseButtonBorderColor = System.Drawing.Color.DarkRed
        Me.TabControl2.TabCloseButtonBorderColorDisabled = System.Drawing.Color.Gray
        Me.TabControl2.TabCloseButtonBorderColorHot = System.Drawing.Color.Firebrick
        Me.TabControl2.TabCloseButtonForeColor = System.Drawing.Color.White
        Me.TabControl2.TabCloseButtonForeColorDisabled = System.Drawing.Color.White
        Me.TabControl2.TabCloseButtonForeColorHot = System.Drawing.Color.White
        Me.TabControl2.TabCloseButtonImage = Nothing
        Me.TabControl2.TabCloseButtonImageDisabled = Nothing
        Me.TabControl2.TabCloseButtonImageHot = Nothing
        Me.TabControl2.TabCloseButtonSize = New System.Drawing.Size(17, 17)
        Me.TabControl2.TabGlassGradient = True
        Me.TabControl2.TabIconSize = New System.Drawing.Size(16, 16)
        Me.TabControl2.TabIndex = 13
        Me.TabControl2.TabOffset = 1
        '
        'pnlCaption
        '
        Me.pnlCaption.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.pnlCaption.BackgroundImage = Global.teldalin.My.Resources.Resources._1
        Me.pnlCaption.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlCaption.Controls.Add(Me.Label6)
        Me.pnlCaption.Controls.Add(Me.PngButton4)
        Me.pnlCaption.Controls.Add(Me.PngButton3)
        Me.pnlCaption.Controls.Add(Me.PngButton2)
        Me.pnlCaption.Controls.Add(Me.PngButton1)
        Me.pnlCaption.Controls.Add(Me.Panel3)
        Me.pnlCaption.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCaption.Location = New System.Drawing.Point(0, 0)
        Me.pnlCaption.Name = "pnlCaption"
        Me.pnlCaption.Size = New System.Drawing.Size(1020, 47)
        Me.pnlCaption.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(53, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 16)
        Me.Label6.TabIndex = 111
        Me.Label6.Text = "teldalin"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = Global.teldalin.My.Resources.Resources._11
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(8, 7)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(41, 35)
        Me.Panel3.TabIndex = 65
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(145, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 12)
        Me.Label1.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.皮肤设置ToolStripMenuItem, Me.语言设置ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(125, 48)
        '
        '皮肤设置ToolStripMenuItem
        '
        Me.皮肤设置ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.默认ToolStripMenuItem, Me.翡翠绿ToolStripMenuItem, Me.天空蓝ToolStripMenuItem})
        Me.皮肤设置ToolStripMenuItem.Name = "皮肤设置ToolStripMenuItem"
        Me.皮肤设置ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.皮肤设置ToolStripMenuItem.Text = "皮肤设置"
        '
        '默认ToolStripMenuItem
        '
        Me.默认ToolStripMenuItem.Name = "默认ToolStripMenuItem"
        Me.默认ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.默认ToolStripMenuItem.Text = "默认"
        '
        '翡翠绿ToolStripMenuItem
        '
        Me.翡翠绿ToolStripMenuItem.Name = "翡翠绿ToolStripMenuItem"
        Me.翡翠绿ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.翡翠绿ToolStripMenuItem.Text = "翡翠绿"
        '
        '天空蓝ToolStripMenuItem
        '
        Me.天空蓝ToolStripMenuItem.Name = "天空蓝ToolStripMenuItem"
        Me.天空蓝ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.天空蓝ToolStripMenuItem.Text = "天空蓝"
        '
        '语言设置ToolStripMenuItem
        '
        Me.语言设置ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.简体中文ToolStripMenuItem, Me.英文ToolStripMenuItem})
        Me.语言设置ToolStripMenuItem.Enabled = False
        Me.语言设置ToolStripMenuItem.Name = "语言设置ToolStripMenuItem"
        Me.语言设置ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.语言设置ToolStripMenuItem.Text = "语言设置"
        '
        '简体中文ToolStripMenuItem
        '
        Me.简体中文ToolStripMenuItem.Name = "简体中文ToolStripMenuItem"
        Me.简体中文ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.简体中文ToolStripMenuItem.Text = "简体中文"
        '
        '英文ToolStripMenuItem
        '
        Me.英文ToolStripMenuItem.Name = "英文ToolStripMenuItem"
        Me.英文ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.英文ToolStripMenuItem.Text = "English"
        '
        'PngButton4
        '
        Me.PngButton4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton4.BackColor = System.Drawing.Color.Transparent
        Me.PngButton4.BackgroundImage = Global.teldalin.My.Resources.Resources._3
        Me.PngButton4.CBtnanxia = Global.teldalin.My.Resources.Resources._4zt
        Me.PngButton4.CBtnButtonText = ""
        Me.PngButton4.CBtnjinru = Global.teldalin.My.Resources.Resources._2zt
        Me.PngButton4.CBtnTextAlpha = 255
        Me.PngButton4.CBtnTextColor = System.Drawing.Color.White
        Me.PngButton4.CBtnzhengchang = Global.teldalin.My.Resources.Resources._3
        Me.PngButton4.Location = New System.Drawing.Point(948, 0)
        Me.PngButton4.Name = "PngButton4"
        Me.PngButton4.Size = New System.Drawing.Size(32, 32)
        Me.PngButton4.TabIndex = 69
        '
        'PngButton3
        '
        Me.PngButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton3.BackColor = System.Drawing.Color.Transparent
        Me.PngButton3.BackgroundImage = Global.teldalin.My.Resources.Resources._5
        Me.PngButton3.CBtnanxia = Global.teldalin.My.Resources.Resources._8zt
        Me.PngButton3.CBtnButtonText = ""
        Me.PngButton3.CBtnjinru = Global.teldalin.My.Resources.Resources._7zt
        Me.PngButton3.CBtnTextAlpha = 255
        Me.PngButton3.CBtnTextColor = System.Drawing.Color.White
        Me.PngButton3.CBtnzhengchang = Global.teldalin.My.Resources.Resources._5
        Me.PngButton3.Location = New System.Drawing.Point(913, 0)
        Me.PngButton3.Name = "PngButton3"
        Me.PngButton3.Size = New System.Drawing.Size(32, 32)
        Me.PngButton3.TabIndex = 68
        '
        'PngButton2
        '
        Me.PngButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton2.BackColor = System.Drawing.Color.Transparent
        Me.PngButton2.BackgroundImage = Global.teldalin.My.Resources.Resources._7
        Me.PngButton2.CBtnanxia = Global.teldalin.My.Resources.Resources._12zt
        Me.PngButton2.CBtnButtonText = ""
        Me.PngButton2.CBtnjinru = Global.teldalin.My.Resources.Resources._11zt
        Me.PngButton2.CBtnTextAlpha = 255
        Me.PngButton2.CBtnTextColor = System.Drawing.Color.White
        Me.PngButton2.CBtnzhengchang = Global.teldalin.My.Resources.Resources._7
        Me.PngButton2.Location = New System.Drawing.Point(878, 0)
        Me.PngButton2.Name = "PngButton2"
        Me.PngButton2.Size = New System.Drawing.Size(32, 32)
        Me.PngButton2.TabIndex = 67
        '
        'PngButton1
        '
        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = Global.teldalin.My.Resources.Resources.aaa
        Me.PngButton1.CBtnanxia = Global.teldalin.My.Resources.Resources._10zt
        Me.PngButton1.CBtnButtonText = ""
        Me.PngButton1.CBtnjinru = Global.teldalin.My.Resources.Resources._9zt
        Me.PngButton1.CBtnTextAlpha = 255
        Me.PngButton1.CBtnTextColor = System.Drawing.Color.White
        Me.PngButton1.CBtnzhengchang = Global.teldalin.My.Resources.Resources.aaa
        Me.PngButton1.Location = New System.Drawing.Point(983, 0)
        Me.PngButton1.Name = "PngButton1"
        Me.PngButton1.Size = New System.Drawing.Size(32, 32)
        Me.PngButton1.TabIndex = 66
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1020, 712)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlCaption)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "teldalin"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnlCaption.ResumeLayout(False)
        Me.pnlCaption.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip        '底部状态栏
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel '显示:当前时间
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents pnlCaption As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TabControl2 As TabControl
    Friend WithEvents PngButton4 As PngButton
    Friend WithEvents PngButton3 As PngButton
    Friend WithEvents PngButton2 As PngButton
    Friend WithEvents PngButton1 As PngButton
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 皮肤设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 默认ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 翡翠绿ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 天空蓝ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 语言设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 简体中文ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 英文ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
