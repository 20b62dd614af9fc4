<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmJiuCuo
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
        Me.TxtJiuCuo = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Chk1 = New System.Windows.Forms.CheckBox()
        Me.Chk2 = New System.Windows.Forms.CheckBox()
        Me.Chk3 = New System.Windows.Forms.CheckBox()
        Me.Chk4 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'TxtJiuCuo
        '
        Me.TxtJiuCuo.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtJiuCuo.Location = New System.Drawing.Point(66, 121)
        Me.TxtJiuCuo.Multiline = True
        Me.TxtJiuCuo.Name = "TxtJiuCuo"
        Me.TxtJiuCuo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtJiuCuo.Size = New System.Drawing.Size(937, 356)
        Me.TxtJiuCuo.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(869, 522)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(201, 75)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "返回"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Chk1
        '
        Me.Chk1.AutoSize = True
        Me.Chk1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Chk1.Location = New System.Drawing.Point(66, 64)
        Me.Chk1.Name = "Chk1"
        Me.Chk1.Size = New System.Drawing.Size(128, 32)
        Me.Chk1.TabIndex = 2
        Me.Chk1.Text = "答案错"
        Me.Chk1.UseVisualStyleBackColor = True
        '
        'Chk2
        '
        Me.Chk2.AutoSize = True
        Me.Chk2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Chk2.Location = New System.Drawing.Point(333, 64)
        Me.Chk2.Name = "Chk2"
        Me.Chk2.Size = New System.Drawing.Size(128, 32)
        Me.Chk2.TabIndex = 3
        Me.Chk2.Text = "题目错"
        Me.Chk2.UseVisualStyleBackColor = True
        '
        'Chk3
        '
        Me.Chk3.AutoSize = True
        Me.Chk3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Chk3.Location = New System.Drawing.Point(600, 64)
        Me.Chk3.Name = "Chk3"
        Me.Chk3.Size = New System.Drawing.Size(128, 32)
        Me.Chk3.TabIndex = 4
        Me.Chk3.Text = "解析错"
        Me.Chk3.UseVisualStyleBackColor = True
        '
        'Chk4
        '
        Me.Chk4.AutoSize = True
        Me.Chk4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Chk4.Location = New System.Drawing.Point(867, 64)
        Me.Chk4.Name = "Chk4"
        Me.Chk4.Size = New System.Drawing.Size(100, 32)
        Me.Chk4.TabIndex = 5
        Me.Chk4.Text = "其他"
        Me.Chk4.UseVisualStyleBackColor = True
        '
        'FrmJiuCuo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1125, 605)
        Me.ControlBox = False
        Me.Controls.Add(Me.Chk4)
        Me.Controls.Add(Me.Chk3)
        Me.Controls.Add(Me.Chk2)
        Me.Controls.Add(Me.Chk1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TxtJiuCuo)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmJiuCuo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FrmJiuCuo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtJiuCuo As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Chk1 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk3 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk4 As System.Windows.Forms.CheckBox
End Class
