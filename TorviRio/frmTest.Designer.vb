<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTest))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCardType = New System.Windows.Forms.TextBox
        Me.txtCardID = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtRno = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtBuilding = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtFloors1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtFloors0 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtEDate = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtSDate = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtETime = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtSTime = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmdReadCard = New System.Windows.Forms.Button
        Me.cmdClearCard = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(185, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "卡片测试"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "卡片类型"
        '
        'txtCardType
        '
        Me.txtCardType.BackColor = System.Drawing.Color.White
        Me.txtCardType.Location = New System.Drawing.Point(79, 62)
        Me.txtCardType.Name = "txtCardType"
        Me.txtCardType.ReadOnly = True
        Me.txtCardType.Size = New System.Drawing.Size(133, 21)
        Me.txtCardType.TabIndex = 2
        '
        'txtCardID
        '
        Me.txtCardID.BackColor = System.Drawing.Color.White
        Me.txtCardID.Location = New System.Drawing.Point(302, 62)
        Me.txtCardID.Name = "txtCardID"
        Me.txtCardID.ReadOnly = True
        Me.txtCardID.Size = New System.Drawing.Size(133, 21)
        Me.txtCardID.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(233, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 14)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "卡片序号"
        '
        'txtRno
        '
        Me.txtRno.BackColor = System.Drawing.Color.White
        Me.txtRno.Location = New System.Drawing.Point(79, 97)
        Me.txtRno.Name = "txtRno"
        Me.txtRno.ReadOnly = True
        Me.txtRno.Size = New System.Drawing.Size(133, 21)
        Me.txtRno.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 14)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "房间编号"
        '
        'txtBuilding
        '
        Me.txtBuilding.BackColor = System.Drawing.Color.White
        Me.txtBuilding.Location = New System.Drawing.Point(302, 97)
        Me.txtBuilding.Name = "txtBuilding"
        Me.txtBuilding.ReadOnly = True
        Me.txtBuilding.Size = New System.Drawing.Size(133, 21)
        Me.txtBuilding.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(233, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 14)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "楼栋"
        '
        'txtFloors1
        '
        Me.txtFloors1.BackColor = System.Drawing.Color.White
        Me.txtFloors1.Location = New System.Drawing.Point(302, 132)
        Me.txtFloors1.Name = "txtFloors1"
        Me.txtFloors1.ReadOnly = True
        Me.txtFloors1.Size = New System.Drawing.Size(133, 21)
        Me.txtFloors1.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(213, 135)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 14)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "终止楼层子房"
        '
        'txtFloors0
        '
        Me.txtFloors0.BackColor = System.Drawing.Color.White
        Me.txtFloors0.Location = New System.Drawing.Point(79, 132)
        Me.txtFloors0.Name = "txtFloors0"
        Me.txtFloors0.ReadOnly = True
        Me.txtFloors0.Size = New System.Drawing.Size(133, 21)
        Me.txtFloors0.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 135)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 14)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "起始楼层"
        '
        'txtEDate
        '
        Me.txtEDate.BackColor = System.Drawing.Color.White
        Me.txtEDate.Location = New System.Drawing.Point(302, 167)
        Me.txtEDate.Name = "txtEDate"
        Me.txtEDate.ReadOnly = True
        Me.txtEDate.Size = New System.Drawing.Size(133, 21)
        Me.txtEDate.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(233, 170)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 14)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "终止日期"
        '
        'txtSDate
        '
        Me.txtSDate.BackColor = System.Drawing.Color.White
        Me.txtSDate.Location = New System.Drawing.Point(79, 167)
        Me.txtSDate.Name = "txtSDate"
        Me.txtSDate.ReadOnly = True
        Me.txtSDate.Size = New System.Drawing.Size(133, 21)
        Me.txtSDate.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(10, 170)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 14)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "起始日期"
        '
        'txtETime
        '
        Me.txtETime.BackColor = System.Drawing.Color.White
        Me.txtETime.Location = New System.Drawing.Point(302, 202)
        Me.txtETime.Name = "txtETime"
        Me.txtETime.ReadOnly = True
        Me.txtETime.Size = New System.Drawing.Size(133, 21)
        Me.txtETime.TabIndex = 20
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(233, 205)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 14)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "终止时段"
        '
        'txtSTime
        '
        Me.txtSTime.BackColor = System.Drawing.Color.White
        Me.txtSTime.Location = New System.Drawing.Point(79, 202)
        Me.txtSTime.Name = "txtSTime"
        Me.txtSTime.ReadOnly = True
        Me.txtSTime.Size = New System.Drawing.Size(133, 21)
        Me.txtSTime.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(10, 205)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 14)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "起始时段"
        '
        'cmdReadCard
        '
        Me.cmdReadCard.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdReadCard.Location = New System.Drawing.Point(79, 247)
        Me.cmdReadCard.Name = "cmdReadCard"
        Me.cmdReadCard.Size = New System.Drawing.Size(84, 31)
        Me.cmdReadCard.TabIndex = 63
        Me.cmdReadCard.Text = "读卡"
        Me.cmdReadCard.UseVisualStyleBackColor = True
        '
        'cmdClearCard
        '
        Me.cmdClearCard.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdClearCard.Location = New System.Drawing.Point(302, 247)
        Me.cmdClearCard.Name = "cmdClearCard"
        Me.cmdClearCard.Size = New System.Drawing.Size(84, 31)
        Me.cmdClearCard.TabIndex = 64
        Me.cmdClearCard.Text = "清除卡"
        Me.cmdClearCard.UseVisualStyleBackColor = True
        '
        'frmTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(447, 300)
        Me.Controls.Add(Me.cmdClearCard)
        Me.Controls.Add(Me.cmdReadCard)
        Me.Controls.Add(Me.txtETime)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtSTime)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtEDate)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtSDate)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtFloors1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtFloors0)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtBuilding)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtRno)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCardID)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCardType)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "卡片测试"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCardType As System.Windows.Forms.TextBox
    Friend WithEvents txtCardID As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRno As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBuilding As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFloors1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFloors0 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtEDate As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSDate As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtETime As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSTime As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdReadCard As System.Windows.Forms.Button
    Friend WithEvents cmdClearCard As System.Windows.Forms.Button
End Class
