<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataBisForm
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
        Me.LBInfo = New System.Windows.Forms.Label()
        Me.BtOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LBInfo
        '
        Me.LBInfo.Location = New System.Drawing.Point(12, 12)
        Me.LBInfo.Name = "LBInfo"
        Me.LBInfo.Size = New System.Drawing.Size(300, 60)
        Me.LBInfo.TabIndex = 0
        Me.LBInfo.Text = "每个485端口的数据位可选 8Bits 或 9Bits。选择奇校验或偶校验时，该端口按 9Bits (8位数据加1位校验位) 发送，与数据位列表所示无关；选择无校验时，按所选的数据位发送。"
        '
        'BtOK
        '
        Me.BtOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtOK.Location = New System.Drawing.Point(125, 78)
        Me.BtOK.Name = "BtOK"
        Me.BtOK.Size = New System.Drawing.Size(75, 30)
        Me.BtOK.TabIndex = 1
        Me.BtOK.Text = "确定"
        Me.BtOK.UseVisualStyleBackColor = True
        '
        'DataBisForm
        '
        Me.AcceptButton = Me.BtOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 120)
        Me.Controls.Add(Me.BtOK)
        Me.Controls.Add(Me.LBInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DataBisForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "数据位"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LBInfo As System.Windows.Forms.Label
    Friend WithEvents BtOK As System.Windows.Forms.Button

End Class
