<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCardData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCardData))
        Me.cmdInitCard50 = New System.Windows.Forms.Button()
        Me.cmdInitCard70 = New System.Windows.Forms.Button()
        Me.cmdReadCard70 = New System.Windows.Forms.Button()
        Me.txtData = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.cmdWrite4150 = New System.Windows.Forms.Button()
        Me.CBCardIndex = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdRead4150 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdInitCard50
        '
        Me.cmdInitCard50.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdInitCard50.Location = New System.Drawing.Point(80, 66)
        Me.cmdInitCard50.Name = "cmdInitCard50"
        Me.cmdInitCard50.Size = New System.Drawing.Size(133, 48)
        Me.cmdInitCard50.TabIndex = 44
        Me.cmdInitCard50.Text = "初始化S50卡"
        Me.cmdInitCard50.UseVisualStyleBackColor = True
        '
        'cmdInitCard70
        '
        Me.cmdInitCard70.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdInitCard70.Location = New System.Drawing.Point(235, 66)
        Me.cmdInitCard70.Name = "cmdInitCard70"
        Me.cmdInitCard70.Size = New System.Drawing.Size(173, 48)
        Me.cmdInitCard70.TabIndex = 47
        Me.cmdInitCard70.Text = "初始化数据卡(S70)"
        Me.cmdInitCard70.UseVisualStyleBackColor = True
        '
        'cmdReadCard70
        '
        Me.cmdReadCard70.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdReadCard70.Location = New System.Drawing.Point(429, 66)
        Me.cmdReadCard70.Name = "cmdReadCard70"
        Me.cmdReadCard70.Size = New System.Drawing.Size(173, 48)
        Me.cmdReadCard70.TabIndex = 48
        Me.cmdReadCard70.Text = "读数据卡(S70)"
        Me.cmdReadCard70.UseVisualStyleBackColor = True
        '
        'txtData
        '
        Me.txtData.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtData.Location = New System.Drawing.Point(0, 150)
        Me.txtData.Multiline = True
        Me.txtData.Name = "txtData"
        Me.txtData.ReadOnly = True
        Me.txtData.Size = New System.Drawing.Size(681, 248)
        Me.txtData.TabIndex = 49
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 127)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(681, 23)
        Me.ProgressBar1.TabIndex = 50
        '
        'cmdWrite4150
        '
        Me.cmdWrite4150.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdWrite4150.Location = New System.Drawing.Point(235, 12)
        Me.cmdWrite4150.Name = "cmdWrite4150"
        Me.cmdWrite4150.Size = New System.Drawing.Size(173, 48)
        Me.cmdWrite4150.TabIndex = 51
        Me.cmdWrite4150.Text = "制T5557数据卡(4150)"
        Me.cmdWrite4150.UseVisualStyleBackColor = True
        '
        'CBCardIndex
        '
        Me.CBCardIndex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBCardIndex.FormattingEnabled = True
        Me.CBCardIndex.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19"})
        Me.CBCardIndex.Location = New System.Drawing.Point(141, 25)
        Me.CBCardIndex.Name = "CBCardIndex"
        Me.CBCardIndex.Size = New System.Drawing.Size(72, 20)
        Me.CBCardIndex.TabIndex = 52
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(78, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 15)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "卡序号："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdRead4150
        '
        Me.cmdRead4150.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdRead4150.Location = New System.Drawing.Point(429, 12)
        Me.cmdRead4150.Name = "cmdRead4150"
        Me.cmdRead4150.Size = New System.Drawing.Size(173, 48)
        Me.cmdRead4150.TabIndex = 54
        Me.cmdRead4150.Text = "读T5557数据卡(4150)"
        Me.cmdRead4150.UseVisualStyleBackColor = True
        '
        'frmCardData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(681, 398)
        Me.Controls.Add(Me.cmdRead4150)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CBCardIndex)
        Me.Controls.Add(Me.cmdWrite4150)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.txtData)
        Me.Controls.Add(Me.cmdReadCard70)
        Me.Controls.Add(Me.cmdInitCard70)
        Me.Controls.Add(Me.cmdInitCard50)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmCardData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "开门记录（数据卡）"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdInitCard50 As System.Windows.Forms.Button
    Friend WithEvents cmdInitCard70 As System.Windows.Forms.Button
    Friend WithEvents cmdReadCard70 As System.Windows.Forms.Button
    Friend WithEvents txtData As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdWrite4150 As System.Windows.Forms.Button
    Friend WithEvents CBCardIndex As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdRead4150 As System.Windows.Forms.Button
End Class
