<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm帮助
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtHelp = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSuggest = New System.Windows.Forms.TextBox()
        Me.ButSubmit = New System.Windows.Forms.Button()
        Me.ButReturn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 6)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "帮助说明"
        '
        'TxtHelp
        '
        Me.TxtHelp.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TxtHelp.Location = New System.Drawing.Point(0, 33)
        Me.TxtHelp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtHelp.Multiline = True
        Me.TxtHelp.Name = "TxtHelp"
        Me.TxtHelp.ReadOnly = True
        Me.TxtHelp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtHelp.Size = New System.Drawing.Size(800, 326)
        Me.TxtHelp.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(-3, 388)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(458, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "程序建议，感谢您提示程序改进建议，我们将努力改进。"
        '
        'TxtSuggest
        '
        Me.TxtSuggest.Location = New System.Drawing.Point(0, 415)
        Me.TxtSuggest.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtSuggest.Multiline = True
        Me.TxtSuggest.Name = "TxtSuggest"
        Me.TxtSuggest.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtSuggest.Size = New System.Drawing.Size(800, 160)
        Me.TxtSuggest.TabIndex = 4
        '
        'ButSubmit
        '
        Me.ButSubmit.Location = New System.Drawing.Point(52, 587)
        Me.ButSubmit.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButSubmit.Name = "ButSubmit"
        Me.ButSubmit.Size = New System.Drawing.Size(130, 45)
        Me.ButSubmit.TabIndex = 5
        Me.ButSubmit.Text = "提交建议"
        Me.ButSubmit.UseVisualStyleBackColor = True
        '
        'ButReturn
        '
        Me.ButReturn.Location = New System.Drawing.Point(219, 587)
        Me.ButReturn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButReturn.Name = "ButReturn"
        Me.ButReturn.Size = New System.Drawing.Size(130, 45)
        Me.ButReturn.TabIndex = 6
        Me.ButReturn.Text = "返回"
        Me.ButReturn.UseVisualStyleBackColor = True
        '
        'Frm帮助
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(803, 646)
        Me.Controls.Add(Me.ButReturn)
        Me.Controls.Add(Me.ButSubmit)
        Me.Controls.Add(Me.TxtSuggest)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtHelp)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm帮助"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "帮助"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtHelp As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtSuggest As System.Windows.Forms.TextBox
    Friend WithEvents ButSubmit As System.Windows.Forms.Button
    Friend WithEvents ButReturn As System.Windows.Forms.Button
End Class
