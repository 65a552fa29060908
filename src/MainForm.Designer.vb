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
        Me.GBSport = New System.Windows.Forms.GroupBox()
        Me.LBSport = New System.Windows.Forms.ListBox()
        Me.TBMsg = New System.Windows.Forms.TextBox()
        Me.BtScanDevice = New System.Windows.Forms.Button()
        Me.BtWriteConfig = New System.Windows.Forms.Button()
        Me.BtReadConfig = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtReset = New System.Windows.Forms.Button()
        Me.BtOpenPort = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.NUDOverTicks = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TScanSport = New System.Windows.Forms.Timer(Me.components)
        Me.Sp1 = New System.IO.Ports.SerialPort(Me.components)
        Me.TimerOver = New System.Windows.Forms.Timer(Me.components)
        Me.BtDataBits = New System.Windows.Forms.Button()
        Me.SportConfig8 = New HUB485.SportConfig()
        Me.SportConfig7 = New HUB485.SportConfig()
        Me.SportConfig6 = New HUB485.SportConfig()
        Me.SportConfig5 = New HUB485.SportConfig()
        Me.SportConfig4 = New HUB485.SportConfig()
        Me.SportConfig3 = New HUB485.SportConfig()
        Me.SportConfig2 = New HUB485.SportConfig()
        Me.SportConfig1 = New HUB485.SportConfig()
        Me.GBSport.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.NUDOverTicks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GBSport
        '
        Me.GBSport.Controls.Add(Me.SportConfig8)
        Me.GBSport.Controls.Add(Me.SportConfig7)
        Me.GBSport.Controls.Add(Me.SportConfig6)
        Me.GBSport.Controls.Add(Me.SportConfig5)
        Me.GBSport.Controls.Add(Me.SportConfig4)
        Me.GBSport.Controls.Add(Me.SportConfig3)
        Me.GBSport.Controls.Add(Me.SportConfig2)
        Me.GBSport.Controls.Add(Me.SportConfig1)
        Me.GBSport.ForeColor = System.Drawing.Color.Red
        Me.GBSport.Location = New System.Drawing.Point(12, 12)
        Me.GBSport.Name = "GBSport"
        Me.GBSport.Size = New System.Drawing.Size(734, 271)
        Me.GBSport.TabIndex = 0
        Me.GBSport.TabStop = False
        Me.GBSport.Text = "485HUB端口配置"
        '
        'LBSport
        '
        Me.LBSport.FormattingEnabled = True
        Me.LBSport.ItemHeight = 12
        Me.LBSport.Location = New System.Drawing.Point(6, 18)
        Me.LBSport.Name = "LBSport"
        Me.LBSport.Size = New System.Drawing.Size(89, 112)
        Me.LBSport.TabIndex = 0
        '
        'TBMsg
        '
        Me.TBMsg.Location = New System.Drawing.Point(12, 289)
        Me.TBMsg.Multiline = True
        Me.TBMsg.Name = "TBMsg"
        Me.TBMsg.Size = New System.Drawing.Size(381, 137)
        Me.TBMsg.TabIndex = 2
        '
        'BtScanDevice
        '
        Me.BtScanDevice.Enabled = False
        Me.BtScanDevice.ForeColor = System.Drawing.Color.Red
        Me.BtScanDevice.Location = New System.Drawing.Point(101, 18)
        Me.BtScanDevice.Name = "BtScanDevice"
        Me.BtScanDevice.Size = New System.Drawing.Size(75, 35)
        Me.BtScanDevice.TabIndex = 3
        Me.BtScanDevice.Text = "扫描"
        Me.BtScanDevice.UseVisualStyleBackColor = True
        '
        'BtWriteConfig
        '
        Me.BtWriteConfig.Enabled = False
        Me.BtWriteConfig.ForeColor = System.Drawing.Color.Fuchsia
        Me.BtWriteConfig.Location = New System.Drawing.Point(182, 18)
        Me.BtWriteConfig.Name = "BtWriteConfig"
        Me.BtWriteConfig.Size = New System.Drawing.Size(75, 35)
        Me.BtWriteConfig.TabIndex = 4
        Me.BtWriteConfig.Text = "写配置"
        Me.BtWriteConfig.UseVisualStyleBackColor = True
        '
        'BtReadConfig
        '
        Me.BtReadConfig.Enabled = False
        Me.BtReadConfig.ForeColor = System.Drawing.Color.Fuchsia
        Me.BtReadConfig.Location = New System.Drawing.Point(263, 18)
        Me.BtReadConfig.Name = "BtReadConfig"
        Me.BtReadConfig.Size = New System.Drawing.Size(75, 35)
        Me.BtReadConfig.TabIndex = 5
        Me.BtReadConfig.Text = "读配置"
        Me.BtReadConfig.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BtDataBits)
        Me.GroupBox2.Controls.Add(Me.BtReset)
        Me.GroupBox2.Controls.Add(Me.BtOpenPort)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.LBSport)
        Me.GroupBox2.Controls.Add(Me.BtReadConfig)
        Me.GroupBox2.Controls.Add(Me.BtWriteConfig)
        Me.GroupBox2.Controls.Add(Me.BtScanDevice)
        Me.GroupBox2.Location = New System.Drawing.Point(399, 289)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(347, 137)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "本计算机串口选择"
        '
        'BtReset
        '
        Me.BtReset.Enabled = False
        Me.BtReset.ForeColor = System.Drawing.Color.Red
        Me.BtReset.Location = New System.Drawing.Point(263, 59)
        Me.BtReset.Name = "BtReset"
        Me.BtReset.Size = New System.Drawing.Size(75, 35)
        Me.BtReset.TabIndex = 13
        Me.BtReset.Text = "复位"
        Me.BtReset.UseVisualStyleBackColor = True
        '
        'BtOpenPort
        '
        Me.BtOpenPort.ForeColor = System.Drawing.Color.Red
        Me.BtOpenPort.Location = New System.Drawing.Point(101, 59)
        Me.BtOpenPort.Name = "BtOpenPort"
        Me.BtOpenPort.Size = New System.Drawing.Size(75, 35)
        Me.BtOpenPort.TabIndex = 11
        Me.BtOpenPort.Text = "打开串口"
        Me.BtOpenPort.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.NUDOverTicks)
        Me.Panel2.Location = New System.Drawing.Point(208, 97)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(130, 30)
        Me.Panel2.TabIndex = 10
        '
        'NUDOverTicks
        '
        Me.NUDOverTicks.Location = New System.Drawing.Point(3, 3)
        Me.NUDOverTicks.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NUDOverTicks.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUDOverTicks.Name = "NUDOverTicks"
        Me.NUDOverTicks.Size = New System.Drawing.Size(120, 21)
        Me.NUDOverTicks.TabIndex = 0
        Me.NUDOverTicks.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDOverTicks.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(101, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 30)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "从机超时时间ms:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TScanSport
        '
        Me.TScanSport.Enabled = True
        Me.TScanSport.Interval = 500
        '
        'Sp1
        '
        '
        'TimerOver
        '
        Me.TimerOver.Interval = 150
        '
        'BtDataBits
        '
        Me.BtDataBits.ForeColor = System.Drawing.Color.Red
        Me.BtDataBits.Location = New System.Drawing.Point(182, 59)
        Me.BtDataBits.Name = "BtDataBits"
        Me.BtDataBits.Size = New System.Drawing.Size(75, 35)
        Me.BtDataBits.TabIndex = 14
        Me.BtDataBits.Text = "数据位"
        Me.BtDataBits.UseVisualStyleBackColor = True
        '
        'SportConfig8
        '
        Me.SportConfig8.gPortMode = CType(0, Byte)
        Me.SportConfig8.gSportIndex = CType(8, Byte)
        Me.SportConfig8.Location = New System.Drawing.Point(549, 144)
        Me.SportConfig8.Margin = New System.Windows.Forms.Padding(1)
        Me.SportConfig8.Name = "SportConfig8"
        Me.SportConfig8.Size = New System.Drawing.Size(180, 124)
        Me.SportConfig8.TabIndex = 7
        '
        'SportConfig7
        '
        Me.SportConfig7.gPortMode = CType(0, Byte)
        Me.SportConfig7.gSportIndex = CType(7, Byte)
        Me.SportConfig7.Location = New System.Drawing.Point(367, 144)
        Me.SportConfig7.Margin = New System.Windows.Forms.Padding(1)
        Me.SportConfig7.Name = "SportConfig7"
        Me.SportConfig7.Size = New System.Drawing.Size(180, 124)
        Me.SportConfig7.TabIndex = 6
        '
        'SportConfig6
        '
        Me.SportConfig6.gPortMode = CType(0, Byte)
        Me.SportConfig6.gSportIndex = CType(6, Byte)
        Me.SportConfig6.Location = New System.Drawing.Point(185, 144)
        Me.SportConfig6.Margin = New System.Windows.Forms.Padding(1)
        Me.SportConfig6.Name = "SportConfig6"
        Me.SportConfig6.Size = New System.Drawing.Size(180, 124)
        Me.SportConfig6.TabIndex = 5
        '
        'SportConfig5
        '
        Me.SportConfig5.gPortMode = CType(0, Byte)
        Me.SportConfig5.gSportIndex = CType(5, Byte)
        Me.SportConfig5.Location = New System.Drawing.Point(3, 144)
        Me.SportConfig5.Margin = New System.Windows.Forms.Padding(1)
        Me.SportConfig5.Name = "SportConfig5"
        Me.SportConfig5.Size = New System.Drawing.Size(180, 124)
        Me.SportConfig5.TabIndex = 4
        '
        'SportConfig4
        '
        Me.SportConfig4.gPortMode = CType(0, Byte)
        Me.SportConfig4.gSportIndex = CType(4, Byte)
        Me.SportConfig4.Location = New System.Drawing.Point(549, 18)
        Me.SportConfig4.Margin = New System.Windows.Forms.Padding(1)
        Me.SportConfig4.Name = "SportConfig4"
        Me.SportConfig4.Size = New System.Drawing.Size(180, 124)
        Me.SportConfig4.TabIndex = 3
        '
        'SportConfig3
        '
        Me.SportConfig3.gPortMode = CType(0, Byte)
        Me.SportConfig3.gSportIndex = CType(3, Byte)
        Me.SportConfig3.Location = New System.Drawing.Point(367, 18)
        Me.SportConfig3.Margin = New System.Windows.Forms.Padding(1)
        Me.SportConfig3.Name = "SportConfig3"
        Me.SportConfig3.Size = New System.Drawing.Size(180, 124)
        Me.SportConfig3.TabIndex = 2
        '
        'SportConfig2
        '
        Me.SportConfig2.gPortMode = CType(0, Byte)
        Me.SportConfig2.gSportIndex = CType(2, Byte)
        Me.SportConfig2.Location = New System.Drawing.Point(185, 18)
        Me.SportConfig2.Margin = New System.Windows.Forms.Padding(1)
        Me.SportConfig2.Name = "SportConfig2"
        Me.SportConfig2.Size = New System.Drawing.Size(180, 124)
        Me.SportConfig2.TabIndex = 1
        '
        'SportConfig1
        '
        Me.SportConfig1.gPortMode = CType(1, Byte)
        Me.SportConfig1.gSportIndex = CType(1, Byte)
        Me.SportConfig1.Location = New System.Drawing.Point(3, 18)
        Me.SportConfig1.Margin = New System.Windows.Forms.Padding(1)
        Me.SportConfig1.Name = "SportConfig1"
        Me.SportConfig1.Size = New System.Drawing.Size(180, 124)
        Me.SportConfig1.TabIndex = 0
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(751, 430)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TBMsg)
        Me.Controls.Add(Me.GBSport)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "缓存型485集线器-配置程序"
        Me.GBSport.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.NUDOverTicks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GBSport As System.Windows.Forms.GroupBox
    Friend WithEvents SportConfig2 As HUB485.SportConfig
    Friend WithEvents SportConfig1 As HUB485.SportConfig
    Friend WithEvents SportConfig8 As HUB485.SportConfig
    Friend WithEvents SportConfig7 As HUB485.SportConfig
    Friend WithEvents SportConfig6 As HUB485.SportConfig
    Friend WithEvents SportConfig5 As HUB485.SportConfig
    Friend WithEvents SportConfig4 As HUB485.SportConfig
    Friend WithEvents SportConfig3 As HUB485.SportConfig
    Friend WithEvents LBSport As System.Windows.Forms.ListBox
    Friend WithEvents TBMsg As System.Windows.Forms.TextBox
    Friend WithEvents BtScanDevice As System.Windows.Forms.Button
    Friend WithEvents BtWriteConfig As System.Windows.Forms.Button
    Friend WithEvents BtReadConfig As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TScanSport As System.Windows.Forms.Timer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NUDOverTicks As System.Windows.Forms.NumericUpDown
    Friend WithEvents Sp1 As System.IO.Ports.SerialPort
    Friend WithEvents BtOpenPort As System.Windows.Forms.Button
    Friend WithEvents TimerOver As System.Windows.Forms.Timer
    Friend WithEvents BtReset As System.Windows.Forms.Button
    Friend WithEvents BtDataBits As System.Windows.Forms.Button

End Class
