<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm关于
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm关于))
        Me.TxtAbout = New System.Windows.Forms.TextBox()
        Me.ButReturn = New System.Windows.Forms.Button()
        Me.LblVerOld = New System.Windows.Forms.Label()
        Me.LblVerNew = New System.Windows.Forms.Label()
        Me.LblLink = New System.Windows.Forms.Label()
        Me.LblDisplay = New System.Windows.Forms.Label()
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'TxtAbout
        '
        Me.TxtAbout.ForeColor = System.Drawing.Color.Blue
        Me.TxtAbout.Location = New System.Drawing.Point(5, 13)
        Me.TxtAbout.Multiline = True
        Me.TxtAbout.Name = "TxtAbout"
        Me.TxtAbout.ReadOnly = True
        Me.TxtAbout.Size = New System.Drawing.Size(540, 166)
        Me.TxtAbout.TabIndex = 0
        '
        'ButReturn
        '
        Me.ButReturn.Location = New System.Drawing.Point(429, 266)
        Me.ButReturn.Name = "ButReturn"
        Me.ButReturn.Size = New System.Drawing.Size(104, 31)
        Me.ButReturn.TabIndex = 1
        Me.ButReturn.Text = "返回(&R)"
        Me.ButReturn.UseVisualStyleBackColor = True
        '
        'LblVerOld
        '
        Me.LblVerOld.AutoSize = True
        Me.LblVerOld.Location = New System.Drawing.Point(1, 194)
        Me.LblVerOld.Name = "LblVerOld"
        Me.LblVerOld.Size = New System.Drawing.Size(126, 21)
        Me.LblVerOld.TabIndex = 2
        Me.LblVerOld.Text = "当前版本号:"
        '
        'LblVerNew
        '
        Me.LblVerNew.AutoSize = True
        Me.LblVerNew.Location = New System.Drawing.Point(251, 194)
        Me.LblVerNew.Name = "LblVerNew"
        Me.LblVerNew.Size = New System.Drawing.Size(126, 21)
        Me.LblVerNew.TabIndex = 3
        Me.LblVerNew.Text = "当前版本号:"
        '
        'LblLink
        '
        Me.LblLink.AutoSize = True
        Me.LblLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblLink.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblLink.ForeColor = System.Drawing.Color.Blue
        Me.LblLink.Location = New System.Drawing.Point(1, 233)
        Me.LblLink.Name = "LblLink"
        Me.LblLink.Size = New System.Drawing.Size(136, 21)
        Me.LblLink.TabIndex = 4
        Me.LblLink.Text = "下载最新版本"
        Me.LblLink.Visible = False
        '
        'LblDisplay
        '
        Me.LblDisplay.Location = New System.Drawing.Point(1, 266)
        Me.LblDisplay.Name = "LblDisplay"
        Me.LblDisplay.Size = New System.Drawing.Size(362, 45)
        Me.LblDisplay.TabIndex = 5
        '
        'Frm关于
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(546, 309)
        Me.Controls.Add(Me.LblDisplay)
        Me.Controls.Add(Me.LblLink)
        Me.Controls.Add(Me.LblVerNew)
        Me.Controls.Add(Me.LblVerOld)
        Me.Controls.Add(Me.ButReturn)
        Me.Controls.Add(Me.TxtAbout)
        Me.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm关于"
        Me.Padding = New System.Windows.Forms.Padding(10, 9, 10, 9)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "计算机实验管理系统-关于"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtAbout As System.Windows.Forms.TextBox
    Friend WithEvents ButReturn As System.Windows.Forms.Button
    Friend WithEvents LblVerOld As System.Windows.Forms.Label
    Friend WithEvents LblVerNew As System.Windows.Forms.Label
    Friend WithEvents LblLink As System.Windows.Forms.Label
    Friend WithEvents LblDisplay As System.Windows.Forms.Label
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
End Class
