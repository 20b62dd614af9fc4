<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm打字题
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RT1 = New System.Windows.Forms.RichTextBox()
        Me.RT2 = New System.Windows.Forms.RichTextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimeSpeed = New System.Windows.Forms.Timer(Me.components)
        Me.GB1 = New System.Windows.Forms.GroupBox()
        Me.LblRemnant = New System.Windows.Forms.Label()
        Me.LblSpeed = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmdReturn = New System.Windows.Forms.Button()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.CmdNext = New System.Windows.Forms.Button()
        Me.CmdP = New System.Windows.Forms.Button()
        Me.TxtDisplay = New System.Windows.Forms.Label()
        Me.GB1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 3)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Label1"
        '
        'RT1
        '
        Me.RT1.Location = New System.Drawing.Point(3, 87)
        Me.RT1.Margin = New System.Windows.Forms.Padding(4)
        Me.RT1.Name = "RT1"
        Me.RT1.ReadOnly = True
        Me.RT1.Size = New System.Drawing.Size(1018, 307)
        Me.RT1.TabIndex = 2
        Me.RT1.Text = ""
        '
        'RT2
        '
        Me.RT2.Location = New System.Drawing.Point(3, 398)
        Me.RT2.Margin = New System.Windows.Forms.Padding(4)
        Me.RT2.Name = "RT2"
        Me.RT2.Size = New System.Drawing.Size(1018, 311)
        Me.RT2.TabIndex = 3
        Me.RT2.Text = ""
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'TimeSpeed
        '
        Me.TimeSpeed.Enabled = True
        Me.TimeSpeed.Interval = 1000
        '
        'GB1
        '
        Me.GB1.Controls.Add(Me.LblRemnant)
        Me.GB1.Controls.Add(Me.LblSpeed)
        Me.GB1.Controls.Add(Me.Label1)
        Me.GB1.Controls.Add(Me.CmdReturn)
        Me.GB1.Controls.Add(Me.CmdSave)
        Me.GB1.Controls.Add(Me.CmdNext)
        Me.GB1.Controls.Add(Me.CmdP)
        Me.GB1.Location = New System.Drawing.Point(4, 756)
        Me.GB1.Margin = New System.Windows.Forms.Padding(4)
        Me.GB1.Name = "GB1"
        Me.GB1.Padding = New System.Windows.Forms.Padding(4)
        Me.GB1.Size = New System.Drawing.Size(1408, 164)
        Me.GB1.TabIndex = 4
        Me.GB1.TabStop = False
        '
        'LblRemnant
        '
        Me.LblRemnant.AutoSize = True
        Me.LblRemnant.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblRemnant.ForeColor = System.Drawing.Color.Fuchsia
        Me.LblRemnant.Location = New System.Drawing.Point(23, 29)
        Me.LblRemnant.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblRemnant.Name = "LblRemnant"
        Me.LblRemnant.Size = New System.Drawing.Size(17, 16)
        Me.LblRemnant.TabIndex = 6
        Me.LblRemnant.Text = "."
        '
        'LblSpeed
        '
        Me.LblSpeed.AutoSize = True
        Me.LblSpeed.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblSpeed.ForeColor = System.Drawing.Color.Fuchsia
        Me.LblSpeed.Location = New System.Drawing.Point(1153, 68)
        Me.LblSpeed.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblSpeed.Name = "LblSpeed"
        Me.LblSpeed.Size = New System.Drawing.Size(76, 16)
        Me.LblSpeed.TabIndex = 5
        Me.LblSpeed.Text = "当前速度"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(676, 68)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(469, 71)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "提示：每隔60秒系统自动存盘，当剩余时间为0秒时，不可输入，系统自动作最后一次保存。"
        '
        'CmdReturn
        '
        Me.CmdReturn.Location = New System.Drawing.Point(511, 68)
        Me.CmdReturn.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdReturn.Name = "CmdReturn"
        Me.CmdReturn.Size = New System.Drawing.Size(157, 68)
        Me.CmdReturn.TabIndex = 3
        Me.CmdReturn.Text = "返回"
        Me.CmdReturn.UseVisualStyleBackColor = True
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(345, 68)
        Me.CmdSave.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(157, 68)
        Me.CmdSave.TabIndex = 2
        Me.CmdSave.Text = "保存"
        Me.CmdSave.UseVisualStyleBackColor = True
        '
        'CmdNext
        '
        Me.CmdNext.Location = New System.Drawing.Point(180, 68)
        Me.CmdNext.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdNext.Name = "CmdNext"
        Me.CmdNext.Size = New System.Drawing.Size(157, 68)
        Me.CmdNext.TabIndex = 1
        Me.CmdNext.Text = "下一题"
        Me.CmdNext.UseVisualStyleBackColor = True
        '
        'CmdP
        '
        Me.CmdP.Location = New System.Drawing.Point(15, 68)
        Me.CmdP.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdP.Name = "CmdP"
        Me.CmdP.Size = New System.Drawing.Size(157, 68)
        Me.CmdP.TabIndex = 0
        Me.CmdP.Text = "上一题"
        Me.CmdP.UseVisualStyleBackColor = True
        '
        'TxtDisplay
        '
        Me.TxtDisplay.ForeColor = System.Drawing.Color.Red
        Me.TxtDisplay.Location = New System.Drawing.Point(0, 34)
        Me.TxtDisplay.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TxtDisplay.Name = "TxtDisplay"
        Me.TxtDisplay.Size = New System.Drawing.Size(978, 50)
        Me.TxtDisplay.TabIndex = 5
        Me.TxtDisplay.Text = "Label1"
        '
        'Frm打字题
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1545, 909)
        Me.Controls.Add(Me.TxtDisplay)
        Me.Controls.Add(Me.GB1)
        Me.Controls.Add(Me.RT2)
        Me.Controls.Add(Me.RT1)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Frm打字题"
        Me.Text = "Frm打字题"
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RT1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RT2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TimeSpeed As System.Windows.Forms.Timer
    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents CmdReturn As System.Windows.Forms.Button
    Friend WithEvents CmdSave As System.Windows.Forms.Button
    Friend WithEvents CmdNext As System.Windows.Forms.Button
    Friend WithEvents CmdP As System.Windows.Forms.Button
    Friend WithEvents LblSpeed As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblRemnant As System.Windows.Forms.Label
    Friend WithEvents TxtDisplay As System.Windows.Forms.Label
End Class
