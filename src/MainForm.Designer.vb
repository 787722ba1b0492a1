<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.components = New System.ComponentModel.Container()
        Me.OSD1 = New SendTStoIP.OSD()
        Me.MuteButton = New SendTStoIP.PushButtonControl()
        Me.VolumeTrackBar = New System.Windows.Forms.TrackBar()
        Me.VolumeLabel = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.VolumeTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OSD1
        '
        Me.OSD1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.OSD1.Location = New System.Drawing.Point(0, 66)
        Me.OSD1.Name = "OSD1"
        Me.OSD1.OSDBackcolor = "000080"
        Me.OSD1.OSDName = "OSD"
        Me.OSD1.scrollAmount = 2
        Me.OSD1.Size = New System.Drawing.Size(360, 24)
        Me.OSD1.TabIndex = 3
        '
        'MuteButton
        '
        Me.MuteButton.BackColor = System.Drawing.Color.Silver
        Me.MuteButton.Location = New System.Drawing.Point(12, 12)
        Me.MuteButton.Name = "MuteButton"
        Me.MuteButton.PColor2 = System.Drawing.Color.LightSteelBlue
        Me.MuteButton.PColor3 = System.Drawing.Color.SteelBlue
        Me.MuteButton.Size = New System.Drawing.Size(41, 43)
        Me.MuteButton.TabIndex = 0
        '
        'VolumeTrackBar
        '
        Me.VolumeTrackBar.Location = New System.Drawing.Point(59, 12)
        Me.VolumeTrackBar.Maximum = 100
        Me.VolumeTrackBar.Name = "VolumeTrackBar"
        Me.VolumeTrackBar.Size = New System.Drawing.Size(200, 45)
        Me.VolumeTrackBar.TabIndex = 1
        Me.VolumeTrackBar.TickFrequency = 10
        '
        'VolumeLabel
        '
        Me.VolumeLabel.AutoSize = True
        Me.VolumeLabel.Location = New System.Drawing.Point(265, 20)
        Me.VolumeLabel.Name = "VolumeLabel"
        Me.VolumeLabel.TabIndex = 2
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 90)
        Me.Controls.Add(Me.MuteButton)
        Me.Controls.Add(Me.VolumeTrackBar)
        Me.Controls.Add(Me.VolumeLabel)
        Me.Controls.Add(Me.OSD1)
        Me.Name = "MainForm"
        Me.Text = "SendTStoIP"
        CType(Me.VolumeTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OSD1 As SendTStoIP.OSD
    Friend WithEvents MuteButton As SendTStoIP.PushButtonControl
    Friend WithEvents VolumeTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents VolumeLabel As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
