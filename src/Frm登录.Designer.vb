<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm登录
    Inherits System.Windows.Forms.Form

    ' 窗体重写 Dispose，以清理组件列表。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm登录))
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.ButOK = New System.Windows.Forms.Button()
        Me.TxtPassword = New System.Windows.Forms.TextBox()
        Me.TxtUserName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblDisplay = New System.Windows.Forms.Label()
        Me.ButForgetPwd = New System.Windows.Forms.Button()
        Me.LblLink = New System.Windows.Forms.Label()
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtChkCode = New System.Windows.Forms.TextBox()
        Me.LblChkCode = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbCourse = New System.Windows.Forms.ComboBox()
        Me.ButClear = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ButCancel
        '
        Me.ButCancel.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButCancel.Location = New System.Drawing.Point(227, 171)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Size = New System.Drawing.Size(71, 26)
        Me.ButCancel.TabIndex = 3
        Me.ButCancel.Text = "取消"
        Me.ButCancel.UseVisualStyleBackColor = True
        '
        'ButOK
        '
        Me.ButOK.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButOK.Location = New System.Drawing.Point(111, 171)
        Me.ButOK.Name = "ButOK"
        Me.ButOK.Size = New System.Drawing.Size(71, 26)
        Me.ButOK.TabIndex = 2
        Me.ButOK.Text = "确定"
        Me.ButOK.UseVisualStyleBackColor = True
        '
        'TxtPassword
        '
        Me.TxtPassword.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtPassword.Location = New System.Drawing.Point(154, 97)
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPassword.Size = New System.Drawing.Size(161, 24)
        Me.TxtPassword.TabIndex = 1
        '
        'TxtUserName
        '
        Me.TxtUserName.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtUserName.Location = New System.Drawing.Point(155, 61)
        Me.TxtUserName.Name = "TxtUserName"
        Me.TxtUserName.Size = New System.Drawing.Size(161, 24)
        Me.TxtUserName.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(63, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "输入口令"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(63, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "输入用户名"
        '
        'LblDisplay
        '
        Me.LblDisplay.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblDisplay.ForeColor = System.Drawing.Color.Red
        Me.LblDisplay.Location = New System.Drawing.Point(85, 243)
        Me.LblDisplay.Name = "LblDisplay"
        Me.LblDisplay.Size = New System.Drawing.Size(306, 19)
        Me.LblDisplay.TabIndex = 12
        Me.LblDisplay.Text = "初始口令为姓名，需要从记事本中复制。"
        '
        'ButForgetPwd
        '
        Me.ButForgetPwd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButForgetPwd.Location = New System.Drawing.Point(347, 97)
        Me.ButForgetPwd.Name = "ButForgetPwd"
        Me.ButForgetPwd.Size = New System.Drawing.Size(77, 24)
        Me.ButForgetPwd.TabIndex = 13
        Me.ButForgetPwd.Text = "忘记密码"
        Me.ButForgetPwd.UseVisualStyleBackColor = True
        Me.ButForgetPwd.Visible = False
        '
        'LblLink
        '
        Me.LblLink.AutoSize = True
        Me.LblLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblLink.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblLink.ForeColor = System.Drawing.Color.Blue
        Me.LblLink.Location = New System.Drawing.Point(26, 207)
        Me.LblLink.Name = "LblLink"
        Me.LblLink.Size = New System.Drawing.Size(104, 16)
        Me.LblLink.TabIndex = 35
        Me.LblLink.Text = "下载最新版本"
        Me.LblLink.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(63, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 15)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "验证码"
        '
        'TxtChkCode
        '
        Me.TxtChkCode.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtChkCode.Location = New System.Drawing.Point(154, 133)
        Me.TxtChkCode.Name = "TxtChkCode"
        Me.TxtChkCode.Size = New System.Drawing.Size(161, 24)
        Me.TxtChkCode.TabIndex = 37
        '
        'LblChkCode
        '
        Me.LblChkCode.AutoSize = True
        Me.LblChkCode.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.LblChkCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblChkCode.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblChkCode.ForeColor = System.Drawing.Color.Red
        Me.LblChkCode.Location = New System.Drawing.Point(346, 136)
        Me.LblChkCode.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblChkCode.Name = "LblChkCode"
        Me.LblChkCode.Size = New System.Drawing.Size(20, 19)
        Me.LblChkCode.TabIndex = 38
        Me.LblChkCode.Text = " "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(63, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 15)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "选择课程"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmbCourse
        '
        Me.CmbCourse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCourse.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmbCourse.FormattingEnabled = True
        Me.CmbCourse.Location = New System.Drawing.Point(154, 23)
        Me.CmbCourse.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CmbCourse.Name = "CmbCourse"
        Me.CmbCourse.Size = New System.Drawing.Size(162, 22)
        Me.CmbCourse.TabIndex = 40
        '
        'ButClear
        '
        Me.ButClear.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButClear.Location = New System.Drawing.Point(325, 171)
        Me.ButClear.Name = "ButClear"
        Me.ButClear.Size = New System.Drawing.Size(86, 26)
        Me.ButClear.TabIndex = 41
        Me.ButClear.Text = "清除本地数据"
        Me.ButClear.UseVisualStyleBackColor = True
        '
        'Frm登录
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(437, 271)
        Me.Controls.Add(Me.ButClear)
        Me.Controls.Add(Me.CmbCourse)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblChkCode)
        Me.Controls.Add(Me.TxtChkCode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblLink)
        Me.Controls.Add(Me.ButForgetPwd)
        Me.Controls.Add(Me.LblDisplay)
        Me.Controls.Add(Me.ButCancel)
        Me.Controls.Add(Me.ButOK)
        Me.Controls.Add(Me.TxtPassword)
        Me.Controls.Add(Me.TxtUserName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm登录"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "无纸化考试-登录窗口"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButCancel As System.Windows.Forms.Button
    Friend WithEvents ButOK As System.Windows.Forms.Button
    Friend WithEvents TxtPassword As System.Windows.Forms.TextBox
    Friend WithEvents TxtUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblDisplay As System.Windows.Forms.Label
    Friend WithEvents ButForgetPwd As System.Windows.Forms.Button
    Friend WithEvents LblLink As System.Windows.Forms.Label
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtChkCode As System.Windows.Forms.TextBox
    Friend WithEvents LblChkCode As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbCourse As System.Windows.Forms.ComboBox
    Friend WithEvents ButClear As System.Windows.Forms.Button
End Class
