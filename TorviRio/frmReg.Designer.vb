<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReg))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtHotelID = New System.Windows.Forms.TextBox
        Me.txtUserCount = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMobile = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtContactMan = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtBeginDate = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtEndDate = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDiskCode = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtRegCode = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.lbRegFlag = New System.Windows.Forms.Label
        Me.cmdEditHotelID = New System.Windows.Forms.Button
        Me.cmdCardHotelID = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "酒店代码："
        '
        'txtHotelID
        '
        Me.txtHotelID.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtHotelID.Location = New System.Drawing.Point(93, 65)
        Me.txtHotelID.Name = "txtHotelID"
        Me.txtHotelID.ReadOnly = True
        Me.txtHotelID.Size = New System.Drawing.Size(55, 23)
        Me.txtHotelID.TabIndex = 1
        Me.txtHotelID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUserCount
        '
        Me.txtUserCount.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtUserCount.Location = New System.Drawing.Point(351, 65)
        Me.txtUserCount.Name = "txtUserCount"
        Me.txtUserCount.ReadOnly = True
        Me.txtUserCount.Size = New System.Drawing.Size(35, 23)
        Me.txtUserCount.TabIndex = 3
        Me.txtUserCount.Text = "0"
        Me.txtUserCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(286, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "用户数量："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(385, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "(0为无限制)"
        '
        'txtMobile
        '
        Me.txtMobile.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtMobile.Location = New System.Drawing.Point(266, 94)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.ReadOnly = True
        Me.txtMobile.Size = New System.Drawing.Size(190, 23)
        Me.txtMobile.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(195, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 14)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "手    机："
        '
        'txtContactMan
        '
        Me.txtContactMan.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtContactMan.Location = New System.Drawing.Point(93, 94)
        Me.txtContactMan.Name = "txtContactMan"
        Me.txtContactMan.ReadOnly = True
        Me.txtContactMan.Size = New System.Drawing.Size(100, 23)
        Me.txtContactMan.TabIndex = 6
        Me.txtContactMan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 14)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "负责人："
        '
        'txtBeginDate
        '
        Me.txtBeginDate.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtBeginDate.Location = New System.Drawing.Point(93, 123)
        Me.txtBeginDate.Name = "txtBeginDate"
        Me.txtBeginDate.ReadOnly = True
        Me.txtBeginDate.Size = New System.Drawing.Size(100, 23)
        Me.txtBeginDate.TabIndex = 10
        Me.txtBeginDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 126)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 14)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "起始日期："
        '
        'txtEndDate
        '
        Me.txtEndDate.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtEndDate.Location = New System.Drawing.Point(266, 123)
        Me.txtEndDate.Name = "txtEndDate"
        Me.txtEndDate.ReadOnly = True
        Me.txtEndDate.Size = New System.Drawing.Size(100, 23)
        Me.txtEndDate.TabIndex = 12
        Me.txtEndDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(197, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 14)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "结束日期："
        '
        'txtDiskCode
        '
        Me.txtDiskCode.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtDiskCode.ForeColor = System.Drawing.Color.Red
        Me.txtDiskCode.Location = New System.Drawing.Point(93, 152)
        Me.txtDiskCode.Name = "txtDiskCode"
        Me.txtDiskCode.ReadOnly = True
        Me.txtDiskCode.Size = New System.Drawing.Size(100, 23)
        Me.txtDiskCode.TabIndex = 14
        Me.txtDiskCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 155)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 14)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "硬盘序列号："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(195, 155)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(133, 14)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "(申请注册码时使用)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 190)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 14)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "注册码："
        '
        'txtRegCode
        '
        Me.txtRegCode.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegCode.Location = New System.Drawing.Point(93, 187)
        Me.txtRegCode.MaxLength = 250
        Me.txtRegCode.Multiline = True
        Me.txtRegCode.Name = "txtRegCode"
        Me.txtRegCode.Size = New System.Drawing.Size(363, 88)
        Me.txtRegCode.TabIndex = 17
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(93, 281)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(110, 40)
        Me.cmdOK.TabIndex = 18
        Me.cmdOK.Text = "确定"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(346, 281)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(110, 40)
        Me.cmdCancel.TabIndex = 19
        Me.cmdCancel.Text = "取消"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(48, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(165, 26)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "系统注册信息---"
        '
        'lbRegFlag
        '
        Me.lbRegFlag.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbRegFlag.ForeColor = System.Drawing.Color.Red
        Me.lbRegFlag.Location = New System.Drawing.Point(194, 22)
        Me.lbRegFlag.Name = "lbRegFlag"
        Me.lbRegFlag.Size = New System.Drawing.Size(262, 26)
        Me.lbRegFlag.TabIndex = 21
        Me.lbRegFlag.Text = "未注册，请联系供应商！"
        '
        'cmdEditHotelID
        '
        Me.cmdEditHotelID.Location = New System.Drawing.Point(150, 65)
        Me.cmdEditHotelID.Name = "cmdEditHotelID"
        Me.cmdEditHotelID.Size = New System.Drawing.Size(41, 23)
        Me.cmdEditHotelID.TabIndex = 22
        Me.cmdEditHotelID.Text = "修改"
        Me.cmdEditHotelID.UseVisualStyleBackColor = True
        '
        'cmdCardHotelID
        '
        Me.cmdCardHotelID.Location = New System.Drawing.Point(192, 65)
        Me.cmdCardHotelID.Name = "cmdCardHotelID"
        Me.cmdCardHotelID.Size = New System.Drawing.Size(92, 23)
        Me.cmdCardHotelID.TabIndex = 23
        Me.cmdCardHotelID.Text = "卡片酒店代码"
        Me.cmdCardHotelID.UseVisualStyleBackColor = True
        '
        'frmReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(468, 326)
        Me.Controls.Add(Me.cmdCardHotelID)
        Me.Controls.Add(Me.cmdEditHotelID)
        Me.Controls.Add(Me.lbRegFlag)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtRegCode)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtDiskCode)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtEndDate)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtBeginDate)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtMobile)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtContactMan)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtUserCount)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtHotelID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系统注册"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtHotelID As System.Windows.Forms.TextBox
    Friend WithEvents txtUserCount As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtContactMan As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBeginDate As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEndDate As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDiskCode As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtRegCode As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbRegFlag As System.Windows.Forms.Label
    Friend WithEvents cmdEditHotelID As System.Windows.Forms.Button
    Friend WithEvents cmdCardHotelID As System.Windows.Forms.Button
End Class
