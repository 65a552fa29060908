<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SportConfig
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.GBName = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.CBCheckBit = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CBDataBit = New System.Windows.Forms.ComboBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CBStopBit = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CBBaud = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GBName.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GBName
        '
        Me.GBName.Controls.Add(Me.Panel4)
        Me.GBName.Controls.Add(Me.Panel1)
        Me.GBName.Controls.Add(Me.Panel3)
        Me.GBName.Controls.Add(Me.Panel2)
        Me.GBName.Controls.Add(Me.Label5)
        Me.GBName.Controls.Add(Me.Label4)
        Me.GBName.Controls.Add(Me.Label3)
        Me.GBName.Controls.Add(Me.Label2)
        Me.GBName.Location = New System.Drawing.Point(0, 0)
        Me.GBName.Name = "GBName"
        Me.GBName.Size = New System.Drawing.Size(176, 119)
        Me.GBName.TabIndex = 0
        Me.GBName.TabStop = False
        Me.GBName.Text = "GroupBox1"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.CBCheckBit)
        Me.Panel4.Location = New System.Drawing.Point(85, 89)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(85, 25)
        Me.Panel4.TabIndex = 13
        '
        'CBCheckBit
        '
        Me.CBCheckBit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBCheckBit.FormattingEnabled = True
        Me.CBCheckBit.Items.AddRange(New Object() {"无", "奇校验", "偶校验"})
        Me.CBCheckBit.Location = New System.Drawing.Point(4, 1)
        Me.CBCheckBit.Name = "CBCheckBit"
        Me.CBCheckBit.Size = New System.Drawing.Size(70, 20)
        Me.CBCheckBit.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.CBDataBit)
        Me.Panel1.Location = New System.Drawing.Point(85, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(85, 25)
        Me.Panel1.TabIndex = 12
        '
        'CBDataBit
        '
        Me.CBDataBit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBDataBit.FormattingEnabled = True
        Me.CBDataBit.Items.AddRange(New Object() {"8Bits", "9Bits"})
        Me.CBDataBit.Location = New System.Drawing.Point(4, 1)
        Me.CBDataBit.Name = "CBDataBit"
        Me.CBDataBit.Size = New System.Drawing.Size(70, 20)
        Me.CBDataBit.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.CBStopBit)
        Me.Panel3.Location = New System.Drawing.Point(85, 65)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(85, 25)
        Me.Panel3.TabIndex = 9
        '
        'CBStopBit
        '
        Me.CBStopBit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBStopBit.FormattingEnabled = True
        Me.CBStopBit.Items.AddRange(New Object() {"1Bit", "2Bit"})
        Me.CBStopBit.Location = New System.Drawing.Point(4, 1)
        Me.CBStopBit.Name = "CBStopBit"
        Me.CBStopBit.Size = New System.Drawing.Size(70, 20)
        Me.CBStopBit.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.CBBaud)
        Me.Panel2.Location = New System.Drawing.Point(85, 17)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(85, 25)
        Me.Panel2.TabIndex = 8
        '
        'CBBaud
        '
        Me.CBBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBBaud.FormattingEnabled = True
        Me.CBBaud.Items.AddRange(New Object() {"300", "600", "1200", "2400", "4800", "9600", "14400", "19200", "38400", "43000", "56000", "57600", "115200"})
        Me.CBBaud.Location = New System.Drawing.Point(4, 1)
        Me.CBBaud.Name = "CBBaud"
        Me.CBBaud.Size = New System.Drawing.Size(70, 20)
        Me.CBBaud.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(6, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 25)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "校验位"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(6, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 25)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "停止位"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(6, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 25)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "数据位"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(6, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 25)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "波特率"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SportConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GBName)
        Me.Name = "SportConfig"
        Me.Size = New System.Drawing.Size(181, 124)
        Me.GBName.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBName As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CBBaud As System.Windows.Forms.ComboBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CBStopBit As System.Windows.Forms.ComboBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents CBCheckBit As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CBDataBit As System.Windows.Forms.ComboBox

End Class
