<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQueryReg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQueryReg))
        Me.txtDiskCode = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtHotelID = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtClients = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdCardHotelID = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtDiskCode
        '
        Me.txtDiskCode.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtDiskCode.ForeColor = System.Drawing.Color.Red
        Me.txtDiskCode.Location = New System.Drawing.Point(104, 109)
        Me.txtDiskCode.Name = "txtDiskCode"
        Me.txtDiskCode.ReadOnly = True
        Me.txtDiskCode.Size = New System.Drawing.Size(166, 23)
        Me.txtDiskCode.TabIndex = 18
        Me.txtDiskCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(19, 112)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 14)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "硬盘序列号："
        '
        'txtHotelID
        '
        Me.txtHotelID.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtHotelID.Location = New System.Drawing.Point(104, 66)
        Me.txtHotelID.Name = "txtHotelID"
        Me.txtHotelID.ReadOnly = True
        Me.txtHotelID.Size = New System.Drawing.Size(72, 23)
        Me.txtHotelID.TabIndex = 16
        Me.txtHotelID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 14)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "酒店代码："
        '
        'txtClients
        '
        Me.txtClients.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtClients.Location = New System.Drawing.Point(104, 24)
        Me.txtClients.Name = "txtClients"
        Me.txtClients.Size = New System.Drawing.Size(166, 23)
        Me.txtClients.TabIndex = 20
        Me.txtClients.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 14)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "酒店名称："
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(104, 149)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(110, 40)
        Me.cmdCancel.TabIndex = 21
        Me.cmdCancel.Text = "关闭窗口"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdCardHotelID
        '
        Me.cmdCardHotelID.Location = New System.Drawing.Point(182, 66)
        Me.cmdCardHotelID.Name = "cmdCardHotelID"
        Me.cmdCardHotelID.Size = New System.Drawing.Size(88, 23)
        Me.cmdCardHotelID.TabIndex = 24
        Me.cmdCardHotelID.Text = "卡片酒店代码"
        Me.cmdCardHotelID.UseVisualStyleBackColor = True
        '
        'frmQueryReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(296, 201)
        Me.Controls.Add(Me.cmdCardHotelID)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtClients)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDiskCode)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtHotelID)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmQueryReg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "查酒店代码和序列号"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDiskCode As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtHotelID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtClients As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdCardHotelID As System.Windows.Forms.Button
End Class
