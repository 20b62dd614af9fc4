<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.GB1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ButVBA = New System.Windows.Forms.Button()
        Me.But交卷 = New System.Windows.Forms.Button()
        Me.But填空题 = New System.Windows.Forms.Button()
        Me.But选择题 = New System.Windows.Forms.Button()
        Me.ButWord = New System.Windows.Forms.Button()
        Me.ButFinger = New System.Windows.Forms.Button()
        Me.ButExcel = New System.Windows.Forms.Button()
        Me.LblLink = New System.Windows.Forms.Label()
        Me.ButHelp = New System.Windows.Forms.Button()
        Me.ButModifyPass = New System.Windows.Forms.Button()
        Me.ButSetEmail = New System.Windows.Forms.Button()
        Me.ButQuit = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MnuXt = New System.Windows.Forms.ToolStripMenuItem()
        Me.修改密码ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.退出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSy = New System.Windows.Forms.ToolStripMenuItem()
        Me.选择题ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.填空题ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.打字题ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Windows题ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Word题ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Excel题ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VBA题ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.交卷ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.我的ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.注册ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.我的信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.我的足迹ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.获取积分ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.订单查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.帮助ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.帮助ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.检查更新ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.关于ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GB1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GB1
        '
        Me.GB1.Controls.Add(Me.Label1)
        Me.GB1.Controls.Add(Me.Button1)
        Me.GB1.Controls.Add(Me.ButVBA)
        Me.GB1.Controls.Add(Me.But交卷)
        Me.GB1.Controls.Add(Me.But填空题)
        Me.GB1.Controls.Add(Me.But选择题)
        Me.GB1.Controls.Add(Me.ButWord)
        Me.GB1.Controls.Add(Me.ButFinger)
        Me.GB1.Controls.Add(Me.ButExcel)
        Me.GB1.Controls.Add(Me.LblLink)
        Me.GB1.Controls.Add(Me.ButHelp)
        Me.GB1.Controls.Add(Me.ButModifyPass)
        Me.GB1.Controls.Add(Me.ButSetEmail)
        Me.GB1.Controls.Add(Me.ButQuit)
        Me.GB1.Location = New System.Drawing.Point(70, 108)
        Me.GB1.Margin = New System.Windows.Forms.Padding(6)
        Me.GB1.Name = "GB1"
        Me.GB1.Padding = New System.Windows.Forms.Padding(6)
        Me.GB1.Size = New System.Drawing.Size(1298, 312)
        Me.GB1.TabIndex = 7
        Me.GB1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("新宋体", 10.5!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Teal
        Me.Label1.Location = New System.Drawing.Point(588, 38)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(621, 28)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "重新做新题只需要在登录时清除本地数据即可。"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.Location = New System.Drawing.Point(636, 110)
        Me.Button1.Margin = New System.Windows.Forms.Padding(6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(170, 54)
        Me.Button1.TabIndex = 44
        Me.Button1.Text = "Windows题"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ButVBA
        '
        Me.ButVBA.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButVBA.Location = New System.Drawing.Point(908, 246)
        Me.ButVBA.Margin = New System.Windows.Forms.Padding(6)
        Me.ButVBA.Name = "ButVBA"
        Me.ButVBA.Size = New System.Drawing.Size(138, 54)
        Me.ButVBA.TabIndex = 43
        Me.ButVBA.Text = "VBA题"
        Me.ButVBA.UseVisualStyleBackColor = True
        Me.ButVBA.Visible = False
        '
        'But交卷
        '
        Me.But交卷.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.But交卷.ForeColor = System.Drawing.Color.Red
        Me.But交卷.Location = New System.Drawing.Point(712, 208)
        Me.But交卷.Margin = New System.Windows.Forms.Padding(6)
        Me.But交卷.Name = "But交卷"
        Me.But交卷.Size = New System.Drawing.Size(150, 54)
        Me.But交卷.TabIndex = 42
        Me.But交卷.Text = "交卷"
        Me.But交卷.UseVisualStyleBackColor = True
        '
        'But填空题
        '
        Me.But填空题.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.But填空题.Location = New System.Drawing.Point(240, 106)
        Me.But填空题.Margin = New System.Windows.Forms.Padding(6)
        Me.But填空题.Name = "But填空题"
        Me.But填空题.Size = New System.Drawing.Size(152, 54)
        Me.But填空题.TabIndex = 41
        Me.But填空题.Text = "填空题"
        Me.But填空题.UseVisualStyleBackColor = True
        '
        'But选择题
        '
        Me.But选择题.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.But选择题.Location = New System.Drawing.Point(44, 102)
        Me.But选择题.Margin = New System.Windows.Forms.Padding(6)
        Me.But选择题.Name = "But选择题"
        Me.But选择题.Size = New System.Drawing.Size(150, 62)
        Me.But选择题.TabIndex = 40
        Me.But选择题.Text = "选择题"
        Me.But选择题.UseVisualStyleBackColor = True
        '
        'ButWord
        '
        Me.ButWord.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButWord.Location = New System.Drawing.Point(852, 110)
        Me.ButWord.Margin = New System.Windows.Forms.Padding(6)
        Me.ButWord.Name = "ButWord"
        Me.ButWord.Size = New System.Drawing.Size(146, 54)
        Me.ButWord.TabIndex = 39
        Me.ButWord.Text = "Word题"
        Me.ButWord.UseVisualStyleBackColor = True
        '
        'ButFinger
        '
        Me.ButFinger.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButFinger.Location = New System.Drawing.Point(438, 106)
        Me.ButFinger.Margin = New System.Windows.Forms.Padding(6)
        Me.ButFinger.Name = "ButFinger"
        Me.ButFinger.Size = New System.Drawing.Size(152, 54)
        Me.ButFinger.TabIndex = 38
        Me.ButFinger.Text = "打字题"
        Me.ButFinger.UseVisualStyleBackColor = True
        '
        'ButExcel
        '
        Me.ButExcel.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButExcel.Location = New System.Drawing.Point(1044, 110)
        Me.ButExcel.Margin = New System.Windows.Forms.Padding(6)
        Me.ButExcel.Name = "ButExcel"
        Me.ButExcel.Size = New System.Drawing.Size(138, 54)
        Me.ButExcel.TabIndex = 37
        Me.ButExcel.Text = "Excel题"
        Me.ButExcel.UseVisualStyleBackColor = True
        '
        'LblLink
        '
        Me.LblLink.AutoSize = True
        Me.LblLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblLink.Font = New System.Drawing.Font("宋体", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblLink.ForeColor = System.Drawing.Color.Blue
        Me.LblLink.Location = New System.Drawing.Point(38, 34)
        Me.LblLink.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LblLink.Name = "LblLink"
        Me.LblLink.Size = New System.Drawing.Size(213, 33)
        Me.LblLink.TabIndex = 36
        Me.LblLink.Text = "下载最新版本"
        Me.LblLink.Visible = False
        '
        'ButHelp
        '
        Me.ButHelp.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButHelp.Location = New System.Drawing.Point(438, 208)
        Me.ButHelp.Margin = New System.Windows.Forms.Padding(6)
        Me.ButHelp.Name = "ButHelp"
        Me.ButHelp.Size = New System.Drawing.Size(152, 54)
        Me.ButHelp.TabIndex = 12
        Me.ButHelp.Text = "查看帮助"
        Me.ButHelp.UseVisualStyleBackColor = True
        '
        'ButModifyPass
        '
        Me.ButModifyPass.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButModifyPass.Location = New System.Drawing.Point(240, 208)
        Me.ButModifyPass.Margin = New System.Windows.Forms.Padding(6)
        Me.ButModifyPass.Name = "ButModifyPass"
        Me.ButModifyPass.Size = New System.Drawing.Size(152, 54)
        Me.ButModifyPass.TabIndex = 6
        Me.ButModifyPass.Text = "修改密码"
        Me.ButModifyPass.UseVisualStyleBackColor = True
        '
        'ButSetEmail
        '
        Me.ButSetEmail.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButSetEmail.Location = New System.Drawing.Point(50, 208)
        Me.ButSetEmail.Margin = New System.Windows.Forms.Padding(6)
        Me.ButSetEmail.Name = "ButSetEmail"
        Me.ButSetEmail.Size = New System.Drawing.Size(142, 54)
        Me.ButSetEmail.TabIndex = 7
        Me.ButSetEmail.Text = "我的信息"
        Me.ButSetEmail.UseVisualStyleBackColor = True
        '
        'ButQuit
        '
        Me.ButQuit.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButQuit.Location = New System.Drawing.Point(1030, 208)
        Me.ButQuit.Margin = New System.Windows.Forms.Padding(6)
        Me.ButQuit.Name = "ButQuit"
        Me.ButQuit.Size = New System.Drawing.Size(152, 54)
        Me.ButQuit.TabIndex = 11
        Me.ButQuit.Text = "退出"
        Me.ButQuit.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuXt, Me.MnuSy, Me.我的ToolStripMenuItem, Me.帮助ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(12, 4, 0, 4)
        Me.MenuStrip1.Size = New System.Drawing.Size(2052, 46)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MnuXt
        '
        Me.MnuXt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.修改密码ToolStripMenuItem, Me.ToolStripMenuItem2, Me.退出ToolStripMenuItem, Me.TestToolStripMenuItem})
        Me.MnuXt.Name = "MnuXt"
        Me.MnuXt.Size = New System.Drawing.Size(74, 38)
        Me.MnuXt.Text = "系统"
        '
        '修改密码ToolStripMenuItem
        '
        Me.修改密码ToolStripMenuItem.Name = "修改密码ToolStripMenuItem"
        Me.修改密码ToolStripMenuItem.Size = New System.Drawing.Size(208, 38)
        Me.修改密码ToolStripMenuItem.Text = "修改密码"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(208, 38)
        Me.ToolStripMenuItem2.Text = "我的信息"
        '
        '退出ToolStripMenuItem
        '
        Me.退出ToolStripMenuItem.Name = "退出ToolStripMenuItem"
        Me.退出ToolStripMenuItem.Size = New System.Drawing.Size(208, 38)
        Me.退出ToolStripMenuItem.Text = "退出"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(208, 38)
        Me.TestToolStripMenuItem.Text = "test"
        Me.TestToolStripMenuItem.Visible = False
        '
        'MnuSy
        '
        Me.MnuSy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.选择题ToolStripMenuItem, Me.填空题ToolStripMenuItem, Me.打字题ToolStripMenuItem, Me.Windows题ToolStripMenuItem, Me.Word题ToolStripMenuItem, Me.Excel题ToolStripMenuItem, Me.VBA题ToolStripMenuItem, Me.ToolStripMenuItem1, Me.交卷ToolStripMenuItem})
        Me.MnuSy.Name = "MnuSy"
        Me.MnuSy.Size = New System.Drawing.Size(74, 38)
        Me.MnuSy.Text = "考试"
        '
        '选择题ToolStripMenuItem
        '
        Me.选择题ToolStripMenuItem.Name = "选择题ToolStripMenuItem"
        Me.选择题ToolStripMenuItem.Size = New System.Drawing.Size(241, 38)
        Me.选择题ToolStripMenuItem.Text = "选择题"
        '
        '填空题ToolStripMenuItem
        '
        Me.填空题ToolStripMenuItem.Name = "填空题ToolStripMenuItem"
        Me.填空题ToolStripMenuItem.Size = New System.Drawing.Size(241, 38)
        Me.填空题ToolStripMenuItem.Text = "填空题"
        '
        '打字题ToolStripMenuItem
        '
        Me.打字题ToolStripMenuItem.Name = "打字题ToolStripMenuItem"
        Me.打字题ToolStripMenuItem.Size = New System.Drawing.Size(241, 38)
        Me.打字题ToolStripMenuItem.Text = "打字题"
        '
        'Windows题ToolStripMenuItem
        '
        Me.Windows题ToolStripMenuItem.Name = "Windows题ToolStripMenuItem"
        Me.Windows题ToolStripMenuItem.Size = New System.Drawing.Size(241, 38)
        Me.Windows题ToolStripMenuItem.Text = "Windows题"
        '
        'Word题ToolStripMenuItem
        '
        Me.Word题ToolStripMenuItem.Name = "Word题ToolStripMenuItem"
        Me.Word题ToolStripMenuItem.Size = New System.Drawing.Size(241, 38)
        Me.Word题ToolStripMenuItem.Text = "Word题"
        '
        'Excel题ToolStripMenuItem
        '
        Me.Excel题ToolStripMenuItem.Name = "Excel题ToolStripMenuItem"
        Me.Excel题ToolStripMenuItem.Size = New System.Drawing.Size(241, 38)
        Me.Excel题ToolStripMenuItem.Text = "Excel题"
        '
        'VBA题ToolStripMenuItem
        '
        Me.VBA题ToolStripMenuItem.Name = "VBA题ToolStripMenuItem"
        Me.VBA题ToolStripMenuItem.Size = New System.Drawing.Size(241, 38)
        Me.VBA题ToolStripMenuItem.Text = "VBA题"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(238, 6)
        '
        '交卷ToolStripMenuItem
        '
        Me.交卷ToolStripMenuItem.Name = "交卷ToolStripMenuItem"
        Me.交卷ToolStripMenuItem.Size = New System.Drawing.Size(241, 38)
        Me.交卷ToolStripMenuItem.Text = "交卷"
        '
        '我的ToolStripMenuItem
        '
        Me.我的ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.注册ToolStripMenuItem, Me.我的信息ToolStripMenuItem, Me.我的足迹ToolStripMenuItem, Me.获取积分ToolStripMenuItem, Me.订单查询ToolStripMenuItem})
        Me.我的ToolStripMenuItem.Name = "我的ToolStripMenuItem"
        Me.我的ToolStripMenuItem.Size = New System.Drawing.Size(74, 38)
        Me.我的ToolStripMenuItem.Text = "我的"
        '
        '注册ToolStripMenuItem
        '
        Me.注册ToolStripMenuItem.Name = "注册ToolStripMenuItem"
        Me.注册ToolStripMenuItem.Size = New System.Drawing.Size(324, 38)
        Me.注册ToolStripMenuItem.Text = "注册"
        Me.注册ToolStripMenuItem.Visible = False
        '
        '我的信息ToolStripMenuItem
        '
        Me.我的信息ToolStripMenuItem.Name = "我的信息ToolStripMenuItem"
        Me.我的信息ToolStripMenuItem.Size = New System.Drawing.Size(324, 38)
        Me.我的信息ToolStripMenuItem.Text = "我的信息"
        '
        '我的足迹ToolStripMenuItem
        '
        Me.我的足迹ToolStripMenuItem.Name = "我的足迹ToolStripMenuItem"
        Me.我的足迹ToolStripMenuItem.Size = New System.Drawing.Size(324, 38)
        Me.我的足迹ToolStripMenuItem.Text = "我的学习历程"
        '
        '获取积分ToolStripMenuItem
        '
        Me.获取积分ToolStripMenuItem.Name = "获取积分ToolStripMenuItem"
        Me.获取积分ToolStripMenuItem.Size = New System.Drawing.Size(324, 38)
        Me.获取积分ToolStripMenuItem.Text = "获取积分"
        Me.获取积分ToolStripMenuItem.Visible = False
        '
        '订单查询ToolStripMenuItem
        '
        Me.订单查询ToolStripMenuItem.Name = "订单查询ToolStripMenuItem"
        Me.订单查询ToolStripMenuItem.Size = New System.Drawing.Size(324, 38)
        Me.订单查询ToolStripMenuItem.Text = "订单查询"
        Me.订单查询ToolStripMenuItem.Visible = False
        '
        '帮助ToolStripMenuItem
        '
        Me.帮助ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.帮助ToolStripMenuItem1, Me.检查更新ToolStripMenuItem, Me.关于ToolStripMenuItem})
        Me.帮助ToolStripMenuItem.Name = "帮助ToolStripMenuItem"
        Me.帮助ToolStripMenuItem.Size = New System.Drawing.Size(74, 38)
        Me.帮助ToolStripMenuItem.Text = "帮助"
        '
        '帮助ToolStripMenuItem1
        '
        Me.帮助ToolStripMenuItem1.Name = "帮助ToolStripMenuItem1"
        Me.帮助ToolStripMenuItem1.Size = New System.Drawing.Size(324, 38)
        Me.帮助ToolStripMenuItem1.Text = "帮助"
        '
        '检查更新ToolStripMenuItem
        '
        Me.检查更新ToolStripMenuItem.Name = "检查更新ToolStripMenuItem"
        Me.检查更新ToolStripMenuItem.Size = New System.Drawing.Size(324, 38)
        Me.检查更新ToolStripMenuItem.Text = "检查更新"
        '
        '关于ToolStripMenuItem
        '
        Me.关于ToolStripMenuItem.Name = "关于ToolStripMenuItem"
        Me.关于ToolStripMenuItem.Size = New System.Drawing.Size(324, 38)
        Me.关于ToolStripMenuItem.Text = "关于"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 10000
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(2052, 1088)
        Me.Controls.Add(Me.GB1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "考试系统"
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButModifyPass As System.Windows.Forms.Button
    Friend WithEvents ButSetEmail As System.Windows.Forms.Button
    Friend WithEvents ButQuit As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MnuXt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 修改密码ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 退出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 选择题ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 填空题ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮助ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮助ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 关于ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButHelp As System.Windows.Forms.Button
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 检查更新ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblLink As System.Windows.Forms.Label
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents 我的ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 注册ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 我的信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 我的足迹ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButExcel As System.Windows.Forms.Button
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents 获取积分ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButFinger As System.Windows.Forms.Button
    Friend WithEvents 订单查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents But交卷 As System.Windows.Forms.Button
    Friend WithEvents But填空题 As System.Windows.Forms.Button
    Friend WithEvents But选择题 As System.Windows.Forms.Button
    Friend WithEvents ButWord As System.Windows.Forms.Button
    Friend WithEvents ButVBA As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents 打字题ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Windows题ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Word题ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Excel题ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VBA题ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 交卷ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
