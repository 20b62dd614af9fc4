<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmExcel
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
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.LblTotalScore = New System.Windows.Forms.Label()
        Me.LblDispNum = New System.Windows.Forms.Label()
        Me.GB2 = New System.Windows.Forms.GroupBox()
        Me.ButEnter = New System.Windows.Forms.Button()
        Me.ButReutrn = New System.Windows.Forms.Button()
        Me.ButLast = New System.Windows.Forms.Button()
        Me.ButNext = New System.Windows.Forms.Button()
        Me.ButPrevious = New System.Windows.Forms.Button()
        Me.ButFirst = New System.Windows.Forms.Button()
        Me.RT1 = New System.Windows.Forms.TextBox()
        Me.GB2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Text1
        '
        Me.Text1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Text1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Text1.Location = New System.Drawing.Point(1, 19)
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text1.Size = New System.Drawing.Size(806, 72)
        Me.Text1.TabIndex = 23
        '
        'LblTotalScore
        '
        Me.LblTotalScore.AutoSize = True
        Me.LblTotalScore.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblTotalScore.Location = New System.Drawing.Point(471, -2)
        Me.LblTotalScore.Name = "LblTotalScore"
        Me.LblTotalScore.Size = New System.Drawing.Size(69, 19)
        Me.LblTotalScore.TabIndex = 22
        Me.LblTotalScore.Text = "Label1"
        '
        'LblDispNum
        '
        Me.LblDispNum.AutoSize = True
        Me.LblDispNum.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblDispNum.ForeColor = System.Drawing.Color.Blue
        Me.LblDispNum.Location = New System.Drawing.Point(2, 1)
        Me.LblDispNum.Name = "LblDispNum"
        Me.LblDispNum.Size = New System.Drawing.Size(35, 14)
        Me.LblDispNum.TabIndex = 21
        Me.LblDispNum.Text = "题干"
        '
        'GB2
        '
        Me.GB2.Controls.Add(Me.ButEnter)
        Me.GB2.Controls.Add(Me.ButReutrn)
        Me.GB2.Controls.Add(Me.ButLast)
        Me.GB2.Controls.Add(Me.ButNext)
        Me.GB2.Controls.Add(Me.ButPrevious)
        Me.GB2.Controls.Add(Me.ButFirst)
        Me.GB2.Location = New System.Drawing.Point(11, 352)
        Me.GB2.Name = "GB2"
        Me.GB2.Size = New System.Drawing.Size(580, 80)
        Me.GB2.TabIndex = 25
        Me.GB2.TabStop = False
        '
        'ButEnter
        '
        Me.ButEnter.Location = New System.Drawing.Point(347, 25)
        Me.ButEnter.Name = "ButEnter"
        Me.ButEnter.Size = New System.Drawing.Size(122, 36)
        Me.ButEnter.TabIndex = 5
        Me.ButEnter.Text = "进入考生文件夹(&E)"
        Me.ButEnter.UseVisualStyleBackColor = True
        '
        'ButReutrn
        '
        Me.ButReutrn.Location = New System.Drawing.Point(496, 25)
        Me.ButReutrn.Name = "ButReutrn"
        Me.ButReutrn.Size = New System.Drawing.Size(64, 36)
        Me.ButReutrn.TabIndex = 4
        Me.ButReutrn.Text = "返回(&R)"
        Me.ButReutrn.UseVisualStyleBackColor = True
        '
        'ButLast
        '
        Me.ButLast.Location = New System.Drawing.Point(260, 25)
        Me.ButLast.Name = "ButLast"
        Me.ButLast.Size = New System.Drawing.Size(64, 36)
        Me.ButLast.TabIndex = 3
        Me.ButLast.Text = ">>"
        Me.ButLast.UseVisualStyleBackColor = True
        '
        'ButNext
        '
        Me.ButNext.Location = New System.Drawing.Point(179, 25)
        Me.ButNext.Name = "ButNext"
        Me.ButNext.Size = New System.Drawing.Size(64, 36)
        Me.ButNext.TabIndex = 2
        Me.ButNext.Text = ">"
        Me.ButNext.UseVisualStyleBackColor = True
        '
        'ButPrevious
        '
        Me.ButPrevious.Location = New System.Drawing.Point(98, 25)
        Me.ButPrevious.Name = "ButPrevious"
        Me.ButPrevious.Size = New System.Drawing.Size(64, 36)
        Me.ButPrevious.TabIndex = 1
        Me.ButPrevious.Text = "<"
        Me.ButPrevious.UseVisualStyleBackColor = True
        '
        'ButFirst
        '
        Me.ButFirst.Location = New System.Drawing.Point(16, 25)
        Me.ButFirst.Name = "ButFirst"
        Me.ButFirst.Size = New System.Drawing.Size(64, 36)
        Me.ButFirst.TabIndex = 0
        Me.ButFirst.Text = "<<"
        Me.ButFirst.UseVisualStyleBackColor = True
        '
        'RT1
        '
        Me.RT1.BackColor = System.Drawing.Color.White
        Me.RT1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RT1.Location = New System.Drawing.Point(1, 91)
        Me.RT1.Multiline = True
        Me.RT1.Name = "RT1"
        Me.RT1.ReadOnly = True
        Me.RT1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RT1.Size = New System.Drawing.Size(806, 244)
        Me.RT1.TabIndex = 24
        '
        'FrmExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(877, 558)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.LblTotalScore)
        Me.Controls.Add(Me.LblDispNum)
        Me.Controls.Add(Me.GB2)
        Me.Controls.Add(Me.RT1)
        Me.Name = "FrmExcel"
        Me.Text = "Excel操作题"
        Me.GB2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents LblTotalScore As System.Windows.Forms.Label
    Friend WithEvents LblDispNum As System.Windows.Forms.Label
    Friend WithEvents GB2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButEnter As System.Windows.Forms.Button
    Friend WithEvents ButReutrn As System.Windows.Forms.Button
    Friend WithEvents ButLast As System.Windows.Forms.Button
    Friend WithEvents ButNext As System.Windows.Forms.Button
    Friend WithEvents ButPrevious As System.Windows.Forms.Button
    Friend WithEvents ButFirst As System.Windows.Forms.Button
    Friend WithEvents RT1 As System.Windows.Forms.TextBox
End Class
