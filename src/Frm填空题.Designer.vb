<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm填空题
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GB2 = New System.Windows.Forms.GroupBox()
        Me.ButReutrn = New System.Windows.Forms.Button()
        Me.ButLast = New System.Windows.Forms.Button()
        Me.ButNext = New System.Windows.Forms.Button()
        Me.ButPrevious = New System.Windows.Forms.Button()
        Me.ButFirst = New System.Windows.Forms.Button()
        Me.LblTotalScore = New System.Windows.Forms.Label()
        Me.LblDispNum = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GB1 = New System.Windows.Forms.GroupBox()
        Me.TxtDa = New System.Windows.Forms.TextBox()
        Me.TxtContent = New System.Windows.Forms.TextBox()
        Me.GB2.SuspendLayout()
        Me.GB1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GB2
        '
        Me.GB2.Controls.Add(Me.ButReutrn)
        Me.GB2.Controls.Add(Me.ButLast)
        Me.GB2.Controls.Add(Me.ButNext)
        Me.GB2.Controls.Add(Me.ButPrevious)
        Me.GB2.Controls.Add(Me.ButFirst)
        Me.GB2.Location = New System.Drawing.Point(325, 453)
        Me.GB2.Name = "GB2"
        Me.GB2.Size = New System.Drawing.Size(413, 80)
        Me.GB2.TabIndex = 12
        Me.GB2.TabStop = False
        '
        'ButReutrn
        '
        Me.ButReutrn.Location = New System.Drawing.Point(339, 26)
        Me.ButReutrn.Name = "ButReutrn"
        Me.ButReutrn.Size = New System.Drawing.Size(64, 36)
        Me.ButReutrn.TabIndex = 4
        Me.ButReutrn.Text = "返回(&R)"
        Me.ButReutrn.UseVisualStyleBackColor = True
        '
        'ButLast
        '
        Me.ButLast.Location = New System.Drawing.Point(256, 26)
        Me.ButLast.Name = "ButLast"
        Me.ButLast.Size = New System.Drawing.Size(64, 36)
        Me.ButLast.TabIndex = 3
        Me.ButLast.Text = ">>"
        Me.ButLast.UseVisualStyleBackColor = True
        '
        'ButNext
        '
        Me.ButNext.Location = New System.Drawing.Point(175, 26)
        Me.ButNext.Name = "ButNext"
        Me.ButNext.Size = New System.Drawing.Size(64, 36)
        Me.ButNext.TabIndex = 2
        Me.ButNext.Text = ">"
        Me.ButNext.UseVisualStyleBackColor = True
        '
        'ButPrevious
        '
        Me.ButPrevious.Location = New System.Drawing.Point(94, 26)
        Me.ButPrevious.Name = "ButPrevious"
        Me.ButPrevious.Size = New System.Drawing.Size(64, 36)
        Me.ButPrevious.TabIndex = 1
        Me.ButPrevious.Text = "<"
        Me.ButPrevious.UseVisualStyleBackColor = True
        '
        'ButFirst
        '
        Me.ButFirst.Location = New System.Drawing.Point(12, 26)
        Me.ButFirst.Name = "ButFirst"
        Me.ButFirst.Size = New System.Drawing.Size(64, 36)
        Me.ButFirst.TabIndex = 0
        Me.ButFirst.Text = "<<"
        Me.ButFirst.UseVisualStyleBackColor = True
        '
        'LblTotalScore
        '
        Me.LblTotalScore.AutoSize = True
        Me.LblTotalScore.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblTotalScore.Location = New System.Drawing.Point(474, 3)
        Me.LblTotalScore.Name = "LblTotalScore"
        Me.LblTotalScore.Size = New System.Drawing.Size(69, 19)
        Me.LblTotalScore.TabIndex = 11
        Me.LblTotalScore.Text = "Label1"
        '
        'LblDispNum
        '
        Me.LblDispNum.AutoSize = True
        Me.LblDispNum.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblDispNum.ForeColor = System.Drawing.Color.Blue
        Me.LblDispNum.Location = New System.Drawing.Point(5, 7)
        Me.LblDispNum.Name = "LblDispNum"
        Me.LblDispNum.Size = New System.Drawing.Size(35, 14)
        Me.LblDispNum.TabIndex = 10
        Me.LblDispNum.Text = "题干"
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'GB1
        '
        Me.GB1.Controls.Add(Me.TxtDa)
        Me.GB1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GB1.ForeColor = System.Drawing.Color.Red
        Me.GB1.Location = New System.Drawing.Point(11, 452)
        Me.GB1.Name = "GB1"
        Me.GB1.Size = New System.Drawing.Size(311, 80)
        Me.GB1.TabIndex = 13
        Me.GB1.TabStop = False
        Me.GB1.Text = "请填入答案"
        '
        'TxtDa
        '
        Me.TxtDa.Location = New System.Drawing.Point(5, 22)
        Me.TxtDa.Multiline = True
        Me.TxtDa.Name = "TxtDa"
        Me.TxtDa.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtDa.Size = New System.Drawing.Size(296, 52)
        Me.TxtDa.TabIndex = 0
        '
        'TxtContent
        '
        Me.TxtContent.BackColor = System.Drawing.Color.White
        Me.TxtContent.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtContent.Location = New System.Drawing.Point(2, 25)
        Me.TxtContent.Multiline = True
        Me.TxtContent.Name = "TxtContent"
        Me.TxtContent.ReadOnly = True
        Me.TxtContent.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtContent.Size = New System.Drawing.Size(824, 424)
        Me.TxtContent.TabIndex = 14
        Me.TxtContent.TabStop = False
        '
        'Frm填空题
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(838, 535)
        Me.Controls.Add(Me.GB2)
        Me.Controls.Add(Me.LblTotalScore)
        Me.Controls.Add(Me.LblDispNum)
        Me.Controls.Add(Me.GB1)
        Me.Controls.Add(Me.TxtContent)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "Frm填空题"
        Me.Text = "Frm填空题"
        Me.GB2.ResumeLayout(False)
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GB2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButReutrn As System.Windows.Forms.Button
    Friend WithEvents ButLast As System.Windows.Forms.Button
    Friend WithEvents ButNext As System.Windows.Forms.Button
    Friend WithEvents ButPrevious As System.Windows.Forms.Button
    Friend WithEvents ButFirst As System.Windows.Forms.Button
    Friend WithEvents LblTotalScore As System.Windows.Forms.Label
    Friend WithEvents LblDispNum As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtDa As System.Windows.Forms.TextBox
    Friend WithEvents TxtContent As System.Windows.Forms.TextBox
End Class
