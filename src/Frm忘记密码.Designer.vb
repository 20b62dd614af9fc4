<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm忘记密码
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm忘记密码))
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblDisplay = New System.Windows.Forms.Label()
        Me.ButReturn = New System.Windows.Forms.Button()
        Me.ButSend = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(159, 44)
        Me.TxtEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(164, 28)
        Me.TxtEmail.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(48, 48)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 20)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "输入邮箱"
        '
        'LblDisplay
        '
        Me.LblDisplay.AutoSize = True
        Me.LblDisplay.ForeColor = System.Drawing.Color.Red
        Me.LblDisplay.Location = New System.Drawing.Point(94, 93)
        Me.LblDisplay.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblDisplay.Name = "LblDisplay"
        Me.LblDisplay.Size = New System.Drawing.Size(152, 18)
        Me.LblDisplay.TabIndex = 15
        Me.LblDisplay.Text = "请输入预留的邮箱"
        '
        'ButReturn
        '
        Me.ButReturn.Location = New System.Drawing.Point(238, 130)
        Me.ButReturn.Margin = New System.Windows.Forms.Padding(4)
        Me.ButReturn.Name = "ButReturn"
        Me.ButReturn.Size = New System.Drawing.Size(118, 42)
        Me.ButReturn.TabIndex = 14
        Me.ButReturn.Text = "返回(&O)"
        Me.ButReturn.UseVisualStyleBackColor = True
        '
        'ButSend
        '
        Me.ButSend.Location = New System.Drawing.Point(50, 130)
        Me.ButSend.Margin = New System.Windows.Forms.Padding(4)
        Me.ButSend.Name = "ButSend"
        Me.ButSend.Size = New System.Drawing.Size(118, 42)
        Me.ButSend.TabIndex = 13
        Me.ButSend.Text = "发送(&S)"
        Me.ButSend.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Frm忘记密码
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(429, 228)
        Me.Controls.Add(Me.LblDisplay)
        Me.Controls.Add(Me.ButReturn)
        Me.Controls.Add(Me.ButSend)
        Me.Controls.Add(Me.TxtEmail)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Frm忘记密码"
        Me.Text = "忘记密码"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblDisplay As System.Windows.Forms.Label
    Friend WithEvents ButReturn As System.Windows.Forms.Button
    Friend WithEvents ButSend As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
