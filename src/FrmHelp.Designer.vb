<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHelp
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
        Me.WbHelp = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'WbHelp
        '
        Me.WbHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WbHelp.Location = New System.Drawing.Point(0, 0)
        Me.WbHelp.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WbHelp.Name = "WbHelp"
        Me.WbHelp.Size = New System.Drawing.Size(800, 450)
        Me.WbHelp.TabIndex = 0
        '
        'FrmHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.WbHelp)
        Me.Name = "FrmHelp"
        Me.Text = "FrmHelp"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WbHelp As System.Windows.Forms.WebBrowser
End Class
