<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm购买积分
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm购买积分))
        Me.GB1 = New System.Windows.Forms.GroupBox()
        Me.ButQOrderRemote = New System.Windows.Forms.Button()
        Me.WB2 = New System.Windows.Forms.WebBrowser()
        Me.LblDisplay = New System.Windows.Forms.Label()
        Me.ButDelOrder = New System.Windows.Forms.Button()
        Me.ButQuaryOrder = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ButPay = New System.Windows.Forms.Button()
        Me.ButCreateOrder = New System.Windows.Forms.Button()
        Me.TxtMoney = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtOrderNo = New System.Windows.Forms.TextBox()
        Me.TxtPoints = New System.Windows.Forms.TextBox()
        Me.TxtUserID = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WB1 = New System.Windows.Forms.WebBrowser()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CmbPoint = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GB1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GB1
        '
        Me.GB1.Controls.Add(Me.Label6)
        Me.GB1.Controls.Add(Me.CmbPoint)
        Me.GB1.Controls.Add(Me.ButQOrderRemote)
        Me.GB1.Controls.Add(Me.WB2)
        Me.GB1.Controls.Add(Me.LblDisplay)
        Me.GB1.Controls.Add(Me.ButDelOrder)
        Me.GB1.Controls.Add(Me.ButQuaryOrder)
        Me.GB1.Controls.Add(Me.Button3)
        Me.GB1.Controls.Add(Me.ButPay)
        Me.GB1.Controls.Add(Me.ButCreateOrder)
        Me.GB1.Controls.Add(Me.TxtMoney)
        Me.GB1.Controls.Add(Me.Label5)
        Me.GB1.Controls.Add(Me.TxtOrderNo)
        Me.GB1.Controls.Add(Me.TxtPoints)
        Me.GB1.Controls.Add(Me.TxtUserID)
        Me.GB1.Controls.Add(Me.Label3)
        Me.GB1.Controls.Add(Me.Label4)
        Me.GB1.Controls.Add(Me.Label2)
        Me.GB1.Controls.Add(Me.Label1)
        Me.GB1.Location = New System.Drawing.Point(411, -1)
        Me.GB1.Margin = New System.Windows.Forms.Padding(2)
        Me.GB1.Name = "GB1"
        Me.GB1.Padding = New System.Windows.Forms.Padding(2)
        Me.GB1.Size = New System.Drawing.Size(405, 339)
        Me.GB1.TabIndex = 0
        Me.GB1.TabStop = False
        '
        'ButQOrderRemote
        '
        Me.ButQOrderRemote.Enabled = False
        Me.ButQOrderRemote.Location = New System.Drawing.Point(147, 183)
        Me.ButQOrderRemote.Margin = New System.Windows.Forms.Padding(2)
        Me.ButQOrderRemote.Name = "ButQOrderRemote"
        Me.ButQOrderRemote.Size = New System.Drawing.Size(135, 41)
        Me.ButQOrderRemote.TabIndex = 47
        Me.ButQOrderRemote.Text = "查询订单"
        Me.ButQOrderRemote.UseVisualStyleBackColor = True
        Me.ButQOrderRemote.Visible = False
        '
        'WB2
        '
        Me.WB2.Location = New System.Drawing.Point(33, 241)
        Me.WB2.Margin = New System.Windows.Forms.Padding(2)
        Me.WB2.MinimumSize = New System.Drawing.Size(13, 13)
        Me.WB2.Name = "WB2"
        Me.WB2.Size = New System.Drawing.Size(350, 98)
        Me.WB2.TabIndex = 46
        Me.WB2.Visible = False
        '
        'LblDisplay
        '
        Me.LblDisplay.ForeColor = System.Drawing.Color.Red
        Me.LblDisplay.Location = New System.Drawing.Point(31, 151)
        Me.LblDisplay.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblDisplay.Name = "LblDisplay"
        Me.LblDisplay.Size = New System.Drawing.Size(352, 35)
        Me.LblDisplay.TabIndex = 45
        Me.LblDisplay.Text = "Label6"
        '
        'ButDelOrder
        '
        Me.ButDelOrder.Enabled = False
        Me.ButDelOrder.Location = New System.Drawing.Point(274, 70)
        Me.ButDelOrder.Margin = New System.Windows.Forms.Padding(2)
        Me.ButDelOrder.Name = "ButDelOrder"
        Me.ButDelOrder.Size = New System.Drawing.Size(74, 28)
        Me.ButDelOrder.TabIndex = 44
        Me.ButDelOrder.Text = "删除订单"
        Me.ButDelOrder.UseVisualStyleBackColor = True
        '
        'ButQuaryOrder
        '
        Me.ButQuaryOrder.Location = New System.Drawing.Point(33, 196)
        Me.ButQuaryOrder.Margin = New System.Windows.Forms.Padding(2)
        Me.ButQuaryOrder.Name = "ButQuaryOrder"
        Me.ButQuaryOrder.Size = New System.Drawing.Size(74, 28)
        Me.ButQuaryOrder.TabIndex = 41
        Me.ButQuaryOrder.Text = "查询订单"
        Me.ButQuaryOrder.UseVisualStyleBackColor = True
        Me.ButQuaryOrder.Visible = False
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(274, 108)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(74, 28)
        Me.Button3.TabIndex = 40
        Me.Button3.Text = "返回"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ButPay
        '
        Me.ButPay.Enabled = False
        Me.ButPay.Location = New System.Drawing.Point(147, 108)
        Me.ButPay.Margin = New System.Windows.Forms.Padding(2)
        Me.ButPay.Name = "ButPay"
        Me.ButPay.Size = New System.Drawing.Size(74, 28)
        Me.ButPay.TabIndex = 39
        Me.ButPay.Text = "去付款"
        Me.ButPay.UseVisualStyleBackColor = True
        '
        'ButCreateOrder
        '
        Me.ButCreateOrder.Location = New System.Drawing.Point(33, 108)
        Me.ButCreateOrder.Margin = New System.Windows.Forms.Padding(2)
        Me.ButCreateOrder.Name = "ButCreateOrder"
        Me.ButCreateOrder.Size = New System.Drawing.Size(74, 28)
        Me.ButCreateOrder.TabIndex = 38
        Me.ButCreateOrder.Text = "生成订单"
        Me.ButCreateOrder.UseVisualStyleBackColor = True
        '
        'TxtMoney
        '
        Me.TxtMoney.Enabled = False
        Me.TxtMoney.Location = New System.Drawing.Point(287, 46)
        Me.TxtMoney.Margin = New System.Windows.Forms.Padding(2)
        Me.TxtMoney.Name = "TxtMoney"
        Me.TxtMoney.Size = New System.Drawing.Size(61, 21)
        Me.TxtMoney.TabIndex = 37
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(223, 46)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "支付金额"
        '
        'TxtOrderNo
        '
        Me.TxtOrderNo.Location = New System.Drawing.Point(68, 77)
        Me.TxtOrderNo.Margin = New System.Windows.Forms.Padding(2)
        Me.TxtOrderNo.Name = "TxtOrderNo"
        Me.TxtOrderNo.ReadOnly = True
        Me.TxtOrderNo.Size = New System.Drawing.Size(191, 21)
        Me.TxtOrderNo.TabIndex = 35
        '
        'TxtPoints
        '
        Me.TxtPoints.Enabled = False
        Me.TxtPoints.Location = New System.Drawing.Point(289, 18)
        Me.TxtPoints.Margin = New System.Windows.Forms.Padding(2)
        Me.TxtPoints.Name = "TxtPoints"
        Me.TxtPoints.Size = New System.Drawing.Size(110, 21)
        Me.TxtPoints.TabIndex = 33
        '
        'TxtUserID
        '
        Me.TxtUserID.Enabled = False
        Me.TxtUserID.Location = New System.Drawing.Point(68, 18)
        Me.TxtUserID.Margin = New System.Windows.Forms.Padding(2)
        Me.TxtUserID.Name = "TxtUserID"
        Me.TxtUserID.Size = New System.Drawing.Size(137, 21)
        Me.TxtUserID.TabIndex = 32
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 77)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "订单号"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 46)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "购买积分"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(223, 18)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "当前积分"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 18)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "用户ID"
        '
        'WB1
        '
        Me.WB1.Location = New System.Drawing.Point(0, -1)
        Me.WB1.Margin = New System.Windows.Forms.Padding(2)
        Me.WB1.MinimumSize = New System.Drawing.Size(13, 13)
        Me.WB1.Name = "WB1"
        Me.WB1.Size = New System.Drawing.Size(407, 348)
        Me.WB1.TabIndex = 1
        Me.WB1.WebBrowserShortcutsEnabled = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'CmbPoint
        '
        Me.CmbPoint.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPoint.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmbPoint.FormattingEnabled = True
        Me.CmbPoint.Items.AddRange(New Object() {"100", "300", "1000"})
        Me.CmbPoint.Location = New System.Drawing.Point(68, 43)
        Me.CmbPoint.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbPoint.Name = "CmbPoint"
        Me.CmbPoint.Size = New System.Drawing.Size(137, 22)
        Me.CmbPoint.TabIndex = 48
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(350, 50)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "元"
        '
        'Frm购买积分
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(813, 348)
        Me.Controls.Add(Me.WB1)
        Me.Controls.Add(Me.GB1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Frm购买积分"
        Me.Text = "获取积分"
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButQuaryOrder As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ButPay As System.Windows.Forms.Button
    Friend WithEvents ButCreateOrder As System.Windows.Forms.Button
    Friend WithEvents TxtMoney As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtOrderNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtPoints As System.Windows.Forms.TextBox
    Friend WithEvents TxtUserID As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButDelOrder As System.Windows.Forms.Button
    Friend WithEvents LblDisplay As System.Windows.Forms.Label
    Friend WithEvents WB1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents WB2 As System.Windows.Forms.WebBrowser
    Friend WithEvents ButQOrderRemote As System.Windows.Forms.Button
    Friend WithEvents CmbPoint As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
