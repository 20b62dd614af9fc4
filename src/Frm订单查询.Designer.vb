<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm订单查询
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm订单查询))
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.GB1 = New System.Windows.Forms.GroupBox()
        Me.ButGetNewOrder = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BurQ = New System.Windows.Forms.Button()
        Me.LblComment = New System.Windows.Forms.Label()
        Me.TxtResult = New System.Windows.Forms.TextBox()
        Me.TxtDate = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtMoney = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtPoints = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtOrderNo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Location = New System.Drawing.Point(2, 2)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.RowTemplate.Height = 23
        Me.DGV1.Size = New System.Drawing.Size(422, 135)
        Me.DGV1.TabIndex = 18
        '
        'GB1
        '
        Me.GB1.Controls.Add(Me.ButGetNewOrder)
        Me.GB1.Controls.Add(Me.Button1)
        Me.GB1.Controls.Add(Me.BurQ)
        Me.GB1.Controls.Add(Me.LblComment)
        Me.GB1.Controls.Add(Me.TxtResult)
        Me.GB1.Controls.Add(Me.TxtDate)
        Me.GB1.Controls.Add(Me.Label6)
        Me.GB1.Controls.Add(Me.TxtMoney)
        Me.GB1.Controls.Add(Me.Label5)
        Me.GB1.Controls.Add(Me.TxtPoints)
        Me.GB1.Controls.Add(Me.Label4)
        Me.GB1.Controls.Add(Me.TxtOrderNo)
        Me.GB1.Controls.Add(Me.Label3)
        Me.GB1.Location = New System.Drawing.Point(3, 149)
        Me.GB1.Name = "GB1"
        Me.GB1.Size = New System.Drawing.Size(557, 171)
        Me.GB1.TabIndex = 29
        Me.GB1.TabStop = False
        '
        'ButGetNewOrder
        '
        Me.ButGetNewOrder.Location = New System.Drawing.Point(216, 52)
        Me.ButGetNewOrder.Name = "ButGetNewOrder"
        Me.ButGetNewOrder.Size = New System.Drawing.Size(96, 27)
        Me.ButGetNewOrder.TabIndex = 19
        Me.ButGetNewOrder.Text = "获取最近订单号"
        Me.ButGetNewOrder.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(471, 109)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(69, 27)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "返回(&R)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'BurQ
        '
        Me.BurQ.Location = New System.Drawing.Point(365, 109)
        Me.BurQ.Name = "BurQ"
        Me.BurQ.Size = New System.Drawing.Size(69, 27)
        Me.BurQ.TabIndex = 17
        Me.BurQ.Text = "订单查询"
        Me.BurQ.UseVisualStyleBackColor = True
        '
        'LblComment
        '
        Me.LblComment.Location = New System.Drawing.Point(6, 90)
        Me.LblComment.Name = "LblComment"
        Me.LblComment.Size = New System.Drawing.Size(29, 26)
        Me.LblComment.TabIndex = 16
        Me.LblComment.Text = "订单详情"
        '
        'TxtResult
        '
        Me.TxtResult.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.TxtResult.Location = New System.Drawing.Point(51, 88)
        Me.TxtResult.Multiline = True
        Me.TxtResult.Name = "TxtResult"
        Me.TxtResult.ReadOnly = True
        Me.TxtResult.Size = New System.Drawing.Size(246, 69)
        Me.TxtResult.TabIndex = 14
        '
        'TxtDate
        '
        Me.TxtDate.BackColor = System.Drawing.Color.White
        Me.TxtDate.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtDate.Location = New System.Drawing.Point(418, 57)
        Me.TxtDate.Name = "TxtDate"
        Me.TxtDate.ReadOnly = True
        Me.TxtDate.Size = New System.Drawing.Size(128, 21)
        Me.TxtDate.TabIndex = 11
        Me.TxtDate.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(359, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "日期"
        '
        'TxtMoney
        '
        Me.TxtMoney.BackColor = System.Drawing.Color.White
        Me.TxtMoney.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtMoney.Location = New System.Drawing.Point(93, 58)
        Me.TxtMoney.Name = "TxtMoney"
        Me.TxtMoney.ReadOnly = True
        Me.TxtMoney.Size = New System.Drawing.Size(119, 21)
        Me.TxtMoney.TabIndex = 9
        Me.TxtMoney.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "本次金额"
        '
        'TxtPoints
        '
        Me.TxtPoints.BackColor = System.Drawing.Color.White
        Me.TxtPoints.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtPoints.Location = New System.Drawing.Point(419, 17)
        Me.TxtPoints.Name = "TxtPoints"
        Me.TxtPoints.ReadOnly = True
        Me.TxtPoints.Size = New System.Drawing.Size(128, 21)
        Me.TxtPoints.TabIndex = 7
        Me.TxtPoints.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(359, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "本次积分"
        '
        'TxtOrderNo
        '
        Me.TxtOrderNo.BackColor = System.Drawing.Color.White
        Me.TxtOrderNo.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtOrderNo.Location = New System.Drawing.Point(93, 17)
        Me.TxtOrderNo.Name = "TxtOrderNo"
        Me.TxtOrderNo.Size = New System.Drawing.Size(220, 21)
        Me.TxtOrderNo.TabIndex = 5
        Me.TxtOrderNo.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "订单号(可输入)"
        '
        'Frm订单查询
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(578, 340)
        Me.Controls.Add(Me.GB1)
        Me.Controls.Add(Me.DGV1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "Frm订单查询"
        Me.Text = "订单查询"
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblComment As System.Windows.Forms.Label
    Friend WithEvents TxtResult As System.Windows.Forms.TextBox
    Friend WithEvents TxtDate As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtMoney As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtPoints As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtOrderNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As Button
    Friend WithEvents BurQ As System.Windows.Forms.Button
    Friend WithEvents ButGetNewOrder As Button
End Class
