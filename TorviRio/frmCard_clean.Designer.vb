<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCard_clean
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCard_clean))
        Me.cmdCard = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.DTPSDate = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.DTPEDate = New System.Windows.Forms.DateTimePicker
        Me.DTPETime = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.DTPSTime = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.CBbno = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.CBflno0 = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.CBflno1 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.CKsame = New System.Windows.Forms.CheckBox
        Me.CKlock = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'cmdCard
        '
        Me.cmdCard.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdCard.Location = New System.Drawing.Point(138, 180)
        Me.cmdCard.Name = "cmdCard"
        Me.cmdCard.Size = New System.Drawing.Size(150, 56)
        Me.cmdCard.TabIndex = 73
        Me.cmdCard.Text = "制清洁卡"
        Me.cmdCard.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(42, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 72
        Me.Label2.Text = "使用日期"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(179, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 19)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "清洁卡"
        '
        'DTPSDate
        '
        Me.DTPSDate.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTPSDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPSDate.Location = New System.Drawing.Point(101, 115)
        Me.DTPSDate.Name = "DTPSDate"
        Me.DTPSDate.Size = New System.Drawing.Size(127, 21)
        Me.DTPSDate.TabIndex = 76
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(234, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 77
        Me.Label3.Text = "->"
        '
        'DTPEDate
        '
        Me.DTPEDate.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTPEDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPEDate.Location = New System.Drawing.Point(257, 115)
        Me.DTPEDate.Name = "DTPEDate"
        Me.DTPEDate.Size = New System.Drawing.Size(127, 21)
        Me.DTPEDate.TabIndex = 78
        '
        'DTPETime
        '
        Me.DTPETime.CustomFormat = "HH:mm"
        Me.DTPETime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPETime.Location = New System.Drawing.Point(257, 141)
        Me.DTPETime.Name = "DTPETime"
        Me.DTPETime.ShowUpDown = True
        Me.DTPETime.Size = New System.Drawing.Size(127, 21)
        Me.DTPETime.TabIndex = 82
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(234, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 81
        Me.Label4.Text = "->"
        '
        'DTPSTime
        '
        Me.DTPSTime.CustomFormat = "HH:mm"
        Me.DTPSTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPSTime.Location = New System.Drawing.Point(101, 141)
        Me.DTPSTime.Name = "DTPSTime"
        Me.DTPSTime.ShowUpDown = True
        Me.DTPSTime.Size = New System.Drawing.Size(127, 21)
        Me.DTPSTime.TabIndex = 80
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(42, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 79
        Me.Label5.Text = "使用时间"
        '
        'CBbno
        '
        Me.CBbno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBbno.FormattingEnabled = True
        Me.CBbno.Location = New System.Drawing.Point(51, 65)
        Me.CBbno.Name = "CBbno"
        Me.CBbno.Size = New System.Drawing.Size(84, 20)
        Me.CBbno.TabIndex = 84
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(18, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 23)
        Me.Label6.TabIndex = 83
        Me.Label6.Text = "楼栋"
        '
        'CBflno0
        '
        Me.CBflno0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBflno0.FormattingEnabled = True
        Me.CBflno0.Location = New System.Drawing.Point(193, 65)
        Me.CBflno0.Name = "CBflno0"
        Me.CBflno0.Size = New System.Drawing.Size(84, 20)
        Me.CBflno0.TabIndex = 86
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(139, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 23)
        Me.Label7.TabIndex = 85
        Me.Label7.Text = "起始楼层"
        '
        'CBflno1
        '
        Me.CBflno1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBflno1.FormattingEnabled = True
        Me.CBflno1.Location = New System.Drawing.Point(332, 65)
        Me.CBflno1.Name = "CBflno1"
        Me.CBflno1.Size = New System.Drawing.Size(84, 20)
        Me.CBflno1.TabIndex = 88
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(278, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 23)
        Me.Label8.TabIndex = 87
        Me.Label8.Text = "终止楼层"
        '
        'CKsame
        '
        Me.CKsame.AutoSize = True
        Me.CKsame.Checked = True
        Me.CKsame.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CKsame.Location = New System.Drawing.Point(20, 189)
        Me.CKsame.Name = "CKsame"
        Me.CKsame.Size = New System.Drawing.Size(84, 16)
        Me.CKsame.TabIndex = 89
        Me.CKsame.Text = "不挂失前卡"
        Me.CKsame.UseVisualStyleBackColor = True
        '
        'CKlock
        '
        Me.CKlock.AutoSize = True
        Me.CKlock.Location = New System.Drawing.Point(20, 211)
        Me.CKlock.Name = "CKlock"
        Me.CKlock.Size = New System.Drawing.Size(60, 16)
        Me.CKlock.TabIndex = 90
        Me.CKlock.Text = "开反锁"
        Me.CKlock.UseVisualStyleBackColor = True
        '
        'frmCard_clean
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 258)
        Me.Controls.Add(Me.CKlock)
        Me.Controls.Add(Me.CKsame)
        Me.Controls.Add(Me.CBflno1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CBflno0)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CBbno)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DTPETime)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DTPSTime)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DTPEDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DTPSDate)
        Me.Controls.Add(Me.cmdCard)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCard_clean"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "清洁卡"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCard As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTPSDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DTPEDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPETime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DTPSTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CBbno As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CBflno0 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CBflno1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CKsame As System.Windows.Forms.CheckBox
    Friend WithEvents CKlock As System.Windows.Forms.CheckBox
End Class
