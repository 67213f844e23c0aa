<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class multi_window
    Inherits System.Windows.Forms.Form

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button_suspend = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(12, 12)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 25)
        Me.Button12.TabIndex = 0
        Me.Button12.Text = "播放"
        AddHandler Me.Button12.Click, AddressOf Me.Button12_Click
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(93, 12)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(75, 25)
        Me.Button13.TabIndex = 1
        Me.Button13.Text = "停止"
        AddHandler Me.Button13.Click, AddressOf Me.Button13_Click
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(174, 12)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(75, 25)
        Me.Button14.TabIndex = 2
        Me.Button14.Text = "Button14"
        AddHandler Me.Button14.Click, AddressOf Me.Button14_Click
        '
        'Button_suspend
        '
        Me.Button_suspend.Location = New System.Drawing.Point(255, 12)
        Me.Button_suspend.Name = "Button_suspend"
        Me.Button_suspend.Size = New System.Drawing.Size(75, 25)
        Me.Button_suspend.TabIndex = 3
        Me.Button_suspend.Text = "下一首"
        AddHandler Me.Button_suspend.Click, AddressOf Me.Button_suspend_Click
        '
        'multi_window
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 50)
        Me.Controls.Add(Me.Button_suspend)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button12)
        Me.Name = "multi_window"
        Me.Text = "multi_window"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button_suspend As System.Windows.Forms.Button
End Class
