<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm选择题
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
        Me.GB1 = New System.Windows.Forms.GroupBox()
        Me.OptD = New System.Windows.Forms.RadioButton()
        Me.OptC = New System.Windows.Forms.RadioButton()
        Me.OptB = New System.Windows.Forms.RadioButton()
        Me.OptA = New System.Windows.Forms.RadioButton()
        Me.LblDispNum = New System.Windows.Forms.Label()
        Me.GB2 = New System.Windows.Forms.GroupBox()
        Me.ButReutrn = New System.Windows.Forms.Button()
        Me.ButLast = New System.Windows.Forms.Button()
        Me.ButNext = New System.Windows.Forms.Button()
        Me.ButPrevious = New System.Windows.Forms.Button()
        Me.ButFirst = New System.Windows.Forms.Button()
        Me.LblTotalScore = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TxtContent = New System.Windows.Forms.TextBox()
        Me.ButJiuCuo = New System.Windows.Forms.Button()
        Me.GB1.SuspendLayout()
        Me.GB2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GB1
        '
        Me.GB1.Controls.Add(Me.OptD)
        Me.GB1.Controls.Add(Me.OptC)
        Me.GB1.Controls.Add(Me.OptB)
        Me.GB1.Controls.Add(Me.OptA)
        Me.GB1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GB1.ForeColor = System.Drawing.Color.Red
        Me.GB1.Location = New System.Drawing.Point(36, 940)
        Me.GB1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GB1.Name = "GB1"
        Me.GB1.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GB1.Size = New System.Drawing.Size(622, 160)
        Me.GB1.TabIndex = 7
        Me.GB1.TabStop = False
        Me.GB1.Text = "选择题答案"
        '
        'OptD
        '
        Me.OptD.AutoSize = True
        Me.OptD.ForeColor = System.Drawing.Color.Black
        Me.OptD.Location = New System.Drawing.Point(504, 58)
        Me.OptD.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.OptD.Name = "OptD"
        Me.OptD.Size = New System.Drawing.Size(68, 42)
        Me.OptD.TabIndex = 3
        Me.OptD.TabStop = True
        Me.OptD.Tag = "0"
        Me.OptD.Text = "D"
        Me.OptD.UseVisualStyleBackColor = True
        '
        'OptC
        '
        Me.OptC.AutoSize = True
        Me.OptC.ForeColor = System.Drawing.Color.Black
        Me.OptC.Location = New System.Drawing.Point(344, 58)
        Me.OptC.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.OptC.Name = "OptC"
        Me.OptC.Size = New System.Drawing.Size(68, 42)
        Me.OptC.TabIndex = 2
        Me.OptC.TabStop = True
        Me.OptC.Text = "C"
        Me.OptC.UseVisualStyleBackColor = True
        '
        'OptB
        '
        Me.OptB.AutoSize = True
        Me.OptB.ForeColor = System.Drawing.Color.Black
        Me.OptB.Location = New System.Drawing.Point(184, 58)
        Me.OptB.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.OptB.Name = "OptB"
        Me.OptB.Size = New System.Drawing.Size(68, 42)
        Me.OptB.TabIndex = 1
        Me.OptB.TabStop = True
        Me.OptB.Text = "B"
        Me.OptB.UseVisualStyleBackColor = True
        '
        'OptA
        '
        Me.OptA.AutoSize = True
        Me.OptA.ForeColor = System.Drawing.Color.Black
        Me.OptA.Location = New System.Drawing.Point(24, 58)
        Me.OptA.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.OptA.Name = "OptA"
        Me.OptA.Size = New System.Drawing.Size(68, 42)
        Me.OptA.TabIndex = 0
        Me.OptA.TabStop = True
        Me.OptA.Text = "A"
        Me.OptA.UseVisualStyleBackColor = True
        '
        'LblDispNum
        '
        Me.LblDispNum.AutoSize = True
        Me.LblDispNum.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblDispNum.ForeColor = System.Drawing.Color.Blue
        Me.LblDispNum.Location = New System.Drawing.Point(6, 22)
        Me.LblDispNum.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LblDispNum.Name = "LblDispNum"
        Me.LblDispNum.Size = New System.Drawing.Size(81, 33)
        Me.LblDispNum.TabIndex = 6
        Me.LblDispNum.Text = "题干"
        '
        'GB2
        '
        Me.GB2.Controls.Add(Me.ButJiuCuo)
        Me.GB2.Controls.Add(Me.ButReutrn)
        Me.GB2.Controls.Add(Me.ButLast)
        Me.GB2.Controls.Add(Me.ButNext)
        Me.GB2.Controls.Add(Me.ButPrevious)
        Me.GB2.Controls.Add(Me.ButFirst)
        Me.GB2.Location = New System.Drawing.Point(660, 940)
        Me.GB2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GB2.Name = "GB2"
        Me.GB2.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.GB2.Size = New System.Drawing.Size(1010, 160)
        Me.GB2.TabIndex = 8
        Me.GB2.TabStop = False
        '
        'ButReutrn
        '
        Me.ButReutrn.Location = New System.Drawing.Point(829, 48)
        Me.ButReutrn.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.ButReutrn.Name = "ButReutrn"
        Me.ButReutrn.Size = New System.Drawing.Size(128, 72)
        Me.ButReutrn.TabIndex = 4
        Me.ButReutrn.Text = "返回(&R)"
        Me.ButReutrn.UseVisualStyleBackColor = True
        '
        'ButLast
        '
        Me.ButLast.Location = New System.Drawing.Point(512, 52)
        Me.ButLast.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.ButLast.Name = "ButLast"
        Me.ButLast.Size = New System.Drawing.Size(128, 72)
        Me.ButLast.TabIndex = 3
        Me.ButLast.Text = ">>"
        Me.ButLast.UseVisualStyleBackColor = True
        '
        'ButNext
        '
        Me.ButNext.Location = New System.Drawing.Point(350, 52)
        Me.ButNext.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.ButNext.Name = "ButNext"
        Me.ButNext.Size = New System.Drawing.Size(128, 72)
        Me.ButNext.TabIndex = 2
        Me.ButNext.Text = ">"
        Me.ButNext.UseVisualStyleBackColor = True
        '
        'ButPrevious
        '
        Me.ButPrevious.Location = New System.Drawing.Point(188, 52)
        Me.ButPrevious.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.ButPrevious.Name = "ButPrevious"
        Me.ButPrevious.Size = New System.Drawing.Size(128, 72)
        Me.ButPrevious.TabIndex = 1
        Me.ButPrevious.Text = "<"
        Me.ButPrevious.UseVisualStyleBackColor = True
        '
        'ButFirst
        '
        Me.ButFirst.Location = New System.Drawing.Point(24, 52)
        Me.ButFirst.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.ButFirst.Name = "ButFirst"
        Me.ButFirst.Size = New System.Drawing.Size(128, 72)
        Me.ButFirst.TabIndex = 0
        Me.ButFirst.Text = "<<"
        Me.ButFirst.UseVisualStyleBackColor = True
        '
        'LblTotalScore
        '
        Me.LblTotalScore.AutoSize = True
        Me.LblTotalScore.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblTotalScore.Location = New System.Drawing.Point(882, 20)
        Me.LblTotalScore.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LblTotalScore.Name = "LblTotalScore"
        Me.LblTotalScore.Size = New System.Drawing.Size(131, 38)
        Me.LblTotalScore.TabIndex = 9
        Me.LblTotalScore.Text = "Label1"
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'TxtContent
        '
        Me.TxtContent.BackColor = System.Drawing.Color.White
        Me.TxtContent.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtContent.Location = New System.Drawing.Point(4, 80)
        Me.TxtContent.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TxtContent.Multiline = True
        Me.TxtContent.Name = "TxtContent"
        Me.TxtContent.ReadOnly = True
        Me.TxtContent.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtContent.Size = New System.Drawing.Size(1644, 844)
        Me.TxtContent.TabIndex = 10
        Me.TxtContent.TabStop = False
        '
        'ButJiuCuo
        '
        Me.ButJiuCuo.Location = New System.Drawing.Point(669, 52)
        Me.ButJiuCuo.Margin = New System.Windows.Forms.Padding(6)
        Me.ButJiuCuo.Name = "ButJiuCuo"
        Me.ButJiuCuo.Size = New System.Drawing.Size(128, 72)
        Me.ButJiuCuo.TabIndex = 5
        Me.ButJiuCuo.Text = "纠错"
        Me.ButJiuCuo.UseVisualStyleBackColor = True
        '
        'Frm选择题
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1768, 1122)
        Me.Controls.Add(Me.GB1)
        Me.Controls.Add(Me.LblDispNum)
        Me.Controls.Add(Me.GB2)
        Me.Controls.Add(Me.LblTotalScore)
        Me.Controls.Add(Me.TxtContent)
        Me.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Name = "Frm选择题"
        Me.Text = "选择题"
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.GB2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents OptD As System.Windows.Forms.RadioButton
    Friend WithEvents OptC As System.Windows.Forms.RadioButton
    Friend WithEvents OptB As System.Windows.Forms.RadioButton
    Friend WithEvents OptA As System.Windows.Forms.RadioButton
    Friend WithEvents LblDispNum As System.Windows.Forms.Label
    Friend WithEvents GB2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButReutrn As System.Windows.Forms.Button
    Friend WithEvents ButLast As System.Windows.Forms.Button
    Friend WithEvents ButNext As System.Windows.Forms.Button
    Friend WithEvents ButPrevious As System.Windows.Forms.Button
    Friend WithEvents ButFirst As System.Windows.Forms.Button
    Friend WithEvents LblTotalScore As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TxtContent As System.Windows.Forms.TextBox
    Friend WithEvents ButJiuCuo As System.Windows.Forms.Button
End Class
