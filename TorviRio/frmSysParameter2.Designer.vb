<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSysParameter2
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSysParameter2))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.NUDhour = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.NUDminute = New System.Windows.Forms.NumericUpDown
        Me.NUDClockCount = New System.Windows.Forms.NumericUpDown
        Me.RBClean1 = New System.Windows.Forms.RadioButton
        Me.RBClean0 = New System.Windows.Forms.RadioButton
        CType(Me.NUDhour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDminute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDClockCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "预离时间："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "钟点小时："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 14)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "退房后卫生："
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(157, 145)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(84, 31)
        Me.cmdCancel.TabIndex = 21
        Me.cmdCancel.Text = "取消"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(26, 145)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(84, 31)
        Me.cmdOK.TabIndex = 20
        Me.cmdOK.Text = "确定"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'NUDhour
        '
        Me.NUDhour.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NUDhour.Location = New System.Drawing.Point(108, 9)
        Me.NUDhour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.NUDhour.Name = "NUDhour"
        Me.NUDhour.Size = New System.Drawing.Size(37, 23)
        Me.NUDhour.TabIndex = 22
        Me.NUDhour.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(151, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 14)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "："
        '
        'NUDminute
        '
        Me.NUDminute.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NUDminute.Location = New System.Drawing.Point(166, 9)
        Me.NUDminute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NUDminute.Name = "NUDminute"
        Me.NUDminute.Size = New System.Drawing.Size(37, 23)
        Me.NUDminute.TabIndex = 24
        Me.NUDminute.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUDClockCount
        '
        Me.NUDClockCount.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NUDClockCount.Location = New System.Drawing.Point(108, 52)
        Me.NUDClockCount.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NUDClockCount.Name = "NUDClockCount"
        Me.NUDClockCount.Size = New System.Drawing.Size(37, 23)
        Me.NUDClockCount.TabIndex = 25
        Me.NUDClockCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RBClean1
        '
        Me.RBClean1.AutoSize = True
        Me.RBClean1.Location = New System.Drawing.Point(108, 99)
        Me.RBClean1.Name = "RBClean1"
        Me.RBClean1.Size = New System.Drawing.Size(47, 16)
        Me.RBClean1.TabIndex = 26
        Me.RBClean1.Text = "净房"
        Me.RBClean1.UseVisualStyleBackColor = True
        '
        'RBClean0
        '
        Me.RBClean0.AutoSize = True
        Me.RBClean0.Checked = True
        Me.RBClean0.Location = New System.Drawing.Point(166, 99)
        Me.RBClean0.Name = "RBClean0"
        Me.RBClean0.Size = New System.Drawing.Size(47, 16)
        Me.RBClean0.TabIndex = 27
        Me.RBClean0.TabStop = True
        Me.RBClean0.Text = "脏房"
        Me.RBClean0.UseVisualStyleBackColor = True
        '
        'frmSysParameter2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(256, 188)
        Me.Controls.Add(Me.RBClean0)
        Me.Controls.Add(Me.RBClean1)
        Me.Controls.Add(Me.NUDClockCount)
        Me.Controls.Add(Me.NUDminute)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.NUDhour)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSysParameter2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系统参数"
        CType(Me.NUDhour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDminute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDClockCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents NUDhour As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NUDminute As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDClockCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents RBClean1 As System.Windows.Forms.RadioButton
    Friend WithEvents RBClean0 As System.Windows.Forms.RadioButton
End Class
