<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm我的信息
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm我的信息))
        Me.ButChkEmail = New System.Windows.Forms.Button()
        Me.TxtChkEmail = New System.Windows.Forms.TextBox()
        Me.ButSendMail = New System.Windows.Forms.Button()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.TxtTel = New System.Windows.Forms.TextBox()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.TxtID = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ButSave = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TxtPoints = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtSPoint = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ButChkTel = New System.Windows.Forms.Button()
        Me.TxtChkTel = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ButChkEmail
        '
        Me.ButChkEmail.Location = New System.Drawing.Point(798, 232)
        Me.ButChkEmail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButChkEmail.Name = "ButChkEmail"
        Me.ButChkEmail.Size = New System.Drawing.Size(158, 54)
        Me.ButChkEmail.TabIndex = 23
        Me.ButChkEmail.Text = "验证邮箱"
        Me.ButChkEmail.UseVisualStyleBackColor = True
        '
        'TxtChkEmail
        '
        Me.TxtChkEmail.Location = New System.Drawing.Point(614, 230)
        Me.TxtChkEmail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtChkEmail.Name = "TxtChkEmail"
        Me.TxtChkEmail.Size = New System.Drawing.Size(154, 35)
        Me.TxtChkEmail.TabIndex = 22
        '
        'ButSendMail
        '
        Me.ButSendMail.Location = New System.Drawing.Point(432, 230)
        Me.ButSendMail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButSendMail.Name = "ButSendMail"
        Me.ButSendMail.Size = New System.Drawing.Size(158, 54)
        Me.ButSendMail.TabIndex = 21
        Me.ButSendMail.Text = "发送验证码"
        Me.ButSendMail.UseVisualStyleBackColor = True
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(130, 234)
        Me.TxtEmail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(270, 35)
        Me.TxtEmail.TabIndex = 20
        '
        'TxtTel
        '
        Me.TxtTel.Location = New System.Drawing.Point(130, 154)
        Me.TxtTel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtTel.Name = "TxtTel"
        Me.TxtTel.Size = New System.Drawing.Size(270, 35)
        Me.TxtTel.TabIndex = 19
        '
        'TxtName
        '
        Me.TxtName.Enabled = False
        Me.TxtName.Location = New System.Drawing.Point(644, 22)
        Me.TxtName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(270, 35)
        Me.TxtName.TabIndex = 18
        '
        'TxtID
        '
        Me.TxtID.Enabled = False
        Me.TxtID.Location = New System.Drawing.Point(130, 22)
        Me.TxtID.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtID.Name = "TxtID"
        Me.TxtID.Size = New System.Drawing.Size(270, 35)
        Me.TxtID.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 240)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 24)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "邮箱"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 154)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 24)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "手机"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(510, 22)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 24)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "用户姓名"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 24)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "用户ID"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(586, 334)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(158, 54)
        Me.Button3.TabIndex = 25
        Me.Button3.Text = "返回(&R)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ButSave
        '
        Me.ButSave.Enabled = False
        Me.ButSave.Location = New System.Drawing.Point(292, 338)
        Me.ButSave.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButSave.Name = "ButSave"
        Me.ButSave.Size = New System.Drawing.Size(158, 54)
        Me.ButSave.TabIndex = 24
        Me.ButSave.Text = "保存(&S)"
        Me.ButSave.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'TxtPoints
        '
        Me.TxtPoints.Enabled = False
        Me.TxtPoints.Location = New System.Drawing.Point(130, 88)
        Me.TxtPoints.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtPoints.Name = "TxtPoints"
        Me.TxtPoints.Size = New System.Drawing.Size(270, 35)
        Me.TxtPoints.TabIndex = 27
        Me.TxtPoints.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(26, 94)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 24)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "积分"
        Me.Label5.Visible = False
        '
        'TxtSPoint
        '
        Me.TxtSPoint.Enabled = False
        Me.TxtSPoint.Location = New System.Drawing.Point(644, 100)
        Me.TxtSPoint.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtSPoint.Name = "TxtSPoint"
        Me.TxtSPoint.Size = New System.Drawing.Size(270, 35)
        Me.TxtSPoint.TabIndex = 29
        Me.TxtSPoint.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(506, 106)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 24)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "累计总积分"
        Me.Label6.Visible = False
        '
        'ButChkTel
        '
        Me.ButChkTel.Location = New System.Drawing.Point(802, 158)
        Me.ButChkTel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButChkTel.Name = "ButChkTel"
        Me.ButChkTel.Size = New System.Drawing.Size(158, 54)
        Me.ButChkTel.TabIndex = 32
        Me.ButChkTel.Text = "验证手机"
        Me.ButChkTel.UseVisualStyleBackColor = True
        Me.ButChkTel.Visible = False
        '
        'TxtChkTel
        '
        Me.TxtChkTel.Location = New System.Drawing.Point(618, 156)
        Me.TxtChkTel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtChkTel.Name = "TxtChkTel"
        Me.TxtChkTel.Size = New System.Drawing.Size(154, 35)
        Me.TxtChkTel.TabIndex = 31
        Me.TxtChkTel.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(436, 156)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(158, 54)
        Me.Button2.TabIndex = 30
        Me.Button2.Text = "发送验证码"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Frm我的信息
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(998, 478)
        Me.Controls.Add(Me.ButChkTel)
        Me.Controls.Add(Me.TxtChkTel)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TxtSPoint)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtPoints)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ButChkEmail)
        Me.Controls.Add(Me.TxtChkEmail)
        Me.Controls.Add(Me.ButSendMail)
        Me.Controls.Add(Me.TxtEmail)
        Me.Controls.Add(Me.TxtTel)
        Me.Controls.Add(Me.TxtName)
        Me.Controls.Add(Me.TxtID)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.ButSave)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "Frm我的信息"
        Me.Text = "我的信息"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButChkEmail As System.Windows.Forms.Button
    Friend WithEvents TxtChkEmail As System.Windows.Forms.TextBox
    Friend WithEvents ButSendMail As System.Windows.Forms.Button
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents TxtTel As System.Windows.Forms.TextBox
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents TxtID As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ButSave As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TxtPoints As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtSPoint As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ButChkTel As System.Windows.Forms.Button
    Friend WithEvents TxtChkTel As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
