<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSubmitComputer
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
        Me.LblDisplay = New System.Windows.Forms.Label()
        Me.TxtContent = New System.Windows.Forms.TextBox()
        Me.ButLook = New System.Windows.Forms.Button()
        Me.ButReturn = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TxtScore = New System.Windows.Forms.TextBox()
        Me.ButCopy = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblDisplay
        '
        Me.LblDisplay.AutoSize = True
        Me.LblDisplay.ForeColor = System.Drawing.Color.Red
        Me.LblDisplay.Location = New System.Drawing.Point(0, 0)
        Me.LblDisplay.Name = "LblDisplay"
        Me.LblDisplay.Size = New System.Drawing.Size(96, 16)
        Me.LblDisplay.TabIndex = 0
        Me.LblDisplay.Text = "正在交卷..."
        '
        'TxtContent
        '
        Me.TxtContent.Location = New System.Drawing.Point(3, 153)
        Me.TxtContent.Multiline = True
        Me.TxtContent.Name = "TxtContent"
        Me.TxtContent.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtContent.Size = New System.Drawing.Size(734, 264)
        Me.TxtContent.TabIndex = 1
        Me.TxtContent.Visible = False
        '
        'ButLook
        '
        Me.ButLook.Location = New System.Drawing.Point(184, 434)
        Me.ButLook.Name = "ButLook"
        Me.ButLook.Size = New System.Drawing.Size(119, 36)
        Me.ButLook.TabIndex = 2
        Me.ButLook.Text = "查看答题详细"
        Me.ButLook.UseVisualStyleBackColor = True
        '
        'ButReturn
        '
        Me.ButReturn.Location = New System.Drawing.Point(332, 434)
        Me.ButReturn.Name = "ButReturn"
        Me.ButReturn.Size = New System.Drawing.Size(75, 36)
        Me.ButReturn.TabIndex = 3
        Me.ButReturn.Text = "返回"
        Me.ButReturn.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'TxtScore
        '
        Me.TxtScore.Location = New System.Drawing.Point(3, 27)
        Me.TxtScore.Multiline = True
        Me.TxtScore.Name = "TxtScore"
        Me.TxtScore.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtScore.Size = New System.Drawing.Size(734, 128)
        Me.TxtScore.TabIndex = 4
        '
        'ButCopy
        '
        Me.ButCopy.Location = New System.Drawing.Point(41, 434)
        Me.ButCopy.Name = "ButCopy"
        Me.ButCopy.Size = New System.Drawing.Size(117, 36)
        Me.ButCopy.TabIndex = 5
        Me.ButCopy.Text = "复制答案提示"
        Me.ButCopy.UseVisualStyleBackColor = True
        Me.ButCopy.Visible = False
        '
        'FrmSubmitComputer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(781, 514)
        Me.Controls.Add(Me.ButCopy)
        Me.Controls.Add(Me.TxtScore)
        Me.Controls.Add(Me.ButReturn)
        Me.Controls.Add(Me.ButLook)
        Me.Controls.Add(Me.TxtContent)
        Me.Controls.Add(Me.LblDisplay)
        Me.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmSubmitComputer"
        Me.Text = "交卷窗口"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblDisplay As System.Windows.Forms.Label
    Friend WithEvents TxtContent As System.Windows.Forms.TextBox
    Friend WithEvents ButLook As System.Windows.Forms.Button
    Friend WithEvents ButReturn As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TxtScore As System.Windows.Forms.TextBox
    Friend WithEvents ButCopy As System.Windows.Forms.Button
End Class
