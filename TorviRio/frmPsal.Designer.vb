<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPsal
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPsal))
        Me.txtRno = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtState = New System.Windows.Forms.TextBox
        Me.txtSort = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSalPrice = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtForegift = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.DTPBeginTime = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.DTPLeaveTime = New System.Windows.Forms.DateTimePicker
        Me.lbTcount = New System.Windows.Forms.Label
        Me.NUDtcount = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtClients = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCCNumber = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.CBsex = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.RBisclock0 = New System.Windows.Forms.RadioButton
        Me.RBisclock1 = New System.Windows.Forms.RadioButton
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCard = New System.Windows.Forms.Button
        Me.CKsame = New System.Windows.Forms.CheckBox
        Me.txtOno = New System.Windows.Forms.TextBox
        Me.txtTeams = New System.Windows.Forms.TextBox
        Me.CKlock = New System.Windows.Forms.CheckBox
        Me.txtCardSno = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmdReadCard = New System.Windows.Forms.Button
        Me.cmdPsalEndWithCard = New System.Windows.Forms.Button
        Me.cmdPsalEndNoCard = New System.Windows.Forms.Button
        Me.txtRno2 = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmdSelect = New System.Windows.Forms.Button
        Me.CBChild = New System.Windows.Forms.ComboBox
        CType(Me.NUDtcount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtRno
        '
        Me.txtRno.BackColor = System.Drawing.Color.White
        Me.txtRno.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtRno.Location = New System.Drawing.Point(115, 12)
        Me.txtRno.Name = "txtRno"
        Me.txtRno.Size = New System.Drawing.Size(60, 23)
        Me.txtRno.TabIndex = 27
        Me.txtRno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(27, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 14)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "房间编号："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(27, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 14)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "房间状态："
        '
        'txtState
        '
        Me.txtState.BackColor = System.Drawing.SystemColors.Control
        Me.txtState.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtState.Location = New System.Drawing.Point(115, 41)
        Me.txtState.Name = "txtState"
        Me.txtState.ReadOnly = True
        Me.txtState.Size = New System.Drawing.Size(121, 23)
        Me.txtState.TabIndex = 29
        Me.txtState.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSort
        '
        Me.txtSort.BackColor = System.Drawing.SystemColors.Control
        Me.txtSort.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtSort.Location = New System.Drawing.Point(115, 70)
        Me.txtSort.Name = "txtSort"
        Me.txtSort.ReadOnly = True
        Me.txtSort.Size = New System.Drawing.Size(121, 23)
        Me.txtSort.TabIndex = 31
        Me.txtSort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(27, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 14)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "房间类别："
        '
        'txtSalPrice
        '
        Me.txtSalPrice.BackColor = System.Drawing.Color.White
        Me.txtSalPrice.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtSalPrice.Location = New System.Drawing.Point(115, 99)
        Me.txtSalPrice.Name = "txtSalPrice"
        Me.txtSalPrice.Size = New System.Drawing.Size(121, 23)
        Me.txtSalPrice.TabIndex = 33
        Me.txtSalPrice.Text = "0"
        Me.txtSalPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(27, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 14)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "房间价格："
        '
        'txtForegift
        '
        Me.txtForegift.BackColor = System.Drawing.Color.White
        Me.txtForegift.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtForegift.Location = New System.Drawing.Point(115, 128)
        Me.txtForegift.Name = "txtForegift"
        Me.txtForegift.Size = New System.Drawing.Size(121, 23)
        Me.txtForegift.TabIndex = 35
        Me.txtForegift.Text = "0"
        Me.txtForegift.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(27, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 14)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "押金："
        '
        'DTPBeginTime
        '
        Me.DTPBeginTime.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTPBeginTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPBeginTime.Location = New System.Drawing.Point(336, 14)
        Me.DTPBeginTime.Name = "DTPBeginTime"
        Me.DTPBeginTime.Size = New System.Drawing.Size(134, 21)
        Me.DTPBeginTime.TabIndex = 36
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(259, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 14)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "入住时间："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(259, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 14)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "预离时间："
        '
        'DTPLeaveTime
        '
        Me.DTPLeaveTime.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTPLeaveTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPLeaveTime.Location = New System.Drawing.Point(336, 43)
        Me.DTPLeaveTime.Name = "DTPLeaveTime"
        Me.DTPLeaveTime.Size = New System.Drawing.Size(134, 21)
        Me.DTPLeaveTime.TabIndex = 38
        '
        'lbTcount
        '
        Me.lbTcount.AutoSize = True
        Me.lbTcount.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbTcount.Location = New System.Drawing.Point(259, 75)
        Me.lbTcount.Name = "lbTcount"
        Me.lbTcount.Size = New System.Drawing.Size(77, 14)
        Me.lbTcount.TabIndex = 40
        Me.lbTcount.Text = "预住天数："
        '
        'NUDtcount
        '
        Me.NUDtcount.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NUDtcount.Location = New System.Drawing.Point(336, 71)
        Me.NUDtcount.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUDtcount.Name = "NUDtcount"
        Me.NUDtcount.Size = New System.Drawing.Size(134, 23)
        Me.NUDtcount.TabIndex = 41
        Me.NUDtcount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(259, 133)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 14)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "证件："
        '
        'txtClients
        '
        Me.txtClients.BackColor = System.Drawing.Color.White
        Me.txtClients.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtClients.Location = New System.Drawing.Point(336, 100)
        Me.txtClients.Name = "txtClients"
        Me.txtClients.Size = New System.Drawing.Size(134, 23)
        Me.txtClients.TabIndex = 43
        Me.txtClients.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(259, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 14)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "宾客姓名："
        '
        'txtCCNumber
        '
        Me.txtCCNumber.BackColor = System.Drawing.Color.White
        Me.txtCCNumber.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtCCNumber.Location = New System.Drawing.Point(336, 129)
        Me.txtCCNumber.Name = "txtCCNumber"
        Me.txtCCNumber.Size = New System.Drawing.Size(134, 23)
        Me.txtCCNumber.TabIndex = 45
        Me.txtCCNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(259, 164)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 14)
        Me.Label11.TabIndex = 46
        Me.Label11.Text = "性别："
        '
        'CBsex
        '
        Me.CBsex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBsex.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CBsex.FormattingEnabled = True
        Me.CBsex.Items.AddRange(New Object() {"男", "女"})
        Me.CBsex.Location = New System.Drawing.Point(336, 161)
        Me.CBsex.Name = "CBsex"
        Me.CBsex.Size = New System.Drawing.Size(134, 22)
        Me.CBsex.TabIndex = 47
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(27, 163)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 14)
        Me.Label12.TabIndex = 48
        Me.Label12.Text = "计费方式："
        '
        'RBisclock0
        '
        Me.RBisclock0.AutoSize = True
        Me.RBisclock0.Checked = True
        Me.RBisclock0.Location = New System.Drawing.Point(115, 162)
        Me.RBisclock0.Name = "RBisclock0"
        Me.RBisclock0.Size = New System.Drawing.Size(47, 16)
        Me.RBisclock0.TabIndex = 49
        Me.RBisclock0.TabStop = True
        Me.RBisclock0.Text = "按天"
        Me.RBisclock0.UseVisualStyleBackColor = True
        '
        'RBisclock1
        '
        Me.RBisclock1.AutoSize = True
        Me.RBisclock1.Location = New System.Drawing.Point(177, 162)
        Me.RBisclock1.Name = "RBisclock1"
        Me.RBisclock1.Size = New System.Drawing.Size(59, 16)
        Me.RBisclock1.TabIndex = 50
        Me.RBisclock1.Text = "按小时"
        Me.RBisclock1.UseVisualStyleBackColor = True
        '
        'txtRemark
        '
        Me.txtRemark.BackColor = System.Drawing.Color.White
        Me.txtRemark.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtRemark.Location = New System.Drawing.Point(115, 189)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(355, 21)
        Me.txtRemark.TabIndex = 52
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(27, 192)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 14)
        Me.Label13.TabIndex = 51
        Me.Label13.Text = "备注："
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(386, 252)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(84, 45)
        Me.cmdCancel.TabIndex = 54
        Me.cmdCancel.Text = "取消"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(296, 252)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(84, 45)
        Me.cmdOK.TabIndex = 53
        Me.cmdOK.Text = "确定"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCard
        '
        Me.cmdCard.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdCard.Location = New System.Drawing.Point(116, 242)
        Me.cmdCard.Name = "cmdCard"
        Me.cmdCard.Size = New System.Drawing.Size(84, 31)
        Me.cmdCard.TabIndex = 55
        Me.cmdCard.Text = "制卡"
        Me.cmdCard.UseVisualStyleBackColor = True
        '
        'CKsame
        '
        Me.CKsame.AutoSize = True
        Me.CKsame.Location = New System.Drawing.Point(17, 246)
        Me.CKsame.Name = "CKsame"
        Me.CKsame.Size = New System.Drawing.Size(96, 16)
        Me.CKsame.TabIndex = 56
        Me.CKsame.Text = "同住(不挂失)"
        Me.CKsame.UseVisualStyleBackColor = True
        '
        'txtOno
        '
        Me.txtOno.Location = New System.Drawing.Point(106, -3)
        Me.txtOno.Name = "txtOno"
        Me.txtOno.Size = New System.Drawing.Size(35, 21)
        Me.txtOno.TabIndex = 57
        Me.txtOno.Visible = False
        '
        'txtTeams
        '
        Me.txtTeams.Location = New System.Drawing.Point(147, -3)
        Me.txtTeams.Name = "txtTeams"
        Me.txtTeams.Size = New System.Drawing.Size(35, 21)
        Me.txtTeams.TabIndex = 58
        Me.txtTeams.Visible = False
        '
        'CKlock
        '
        Me.CKlock.AutoSize = True
        Me.CKlock.Location = New System.Drawing.Point(17, 268)
        Me.CKlock.Name = "CKlock"
        Me.CKlock.Size = New System.Drawing.Size(60, 16)
        Me.CKlock.TabIndex = 59
        Me.CKlock.Text = "开反锁"
        Me.CKlock.UseVisualStyleBackColor = True
        '
        'txtCardSno
        '
        Me.txtCardSno.Location = New System.Drawing.Point(73, 288)
        Me.txtCardSno.MaxLength = 1
        Me.txtCardSno.Name = "txtCardSno"
        Me.txtCardSno.ReadOnly = True
        Me.txtCardSno.Size = New System.Drawing.Size(23, 21)
        Me.txtCardSno.TabIndex = 60
        Me.txtCardSno.Text = "1"
        Me.txtCardSno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(14, 291)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "卡序号："
        '
        'cmdReadCard
        '
        Me.cmdReadCard.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdReadCard.Location = New System.Drawing.Point(206, 242)
        Me.cmdReadCard.Name = "cmdReadCard"
        Me.cmdReadCard.Size = New System.Drawing.Size(84, 31)
        Me.cmdReadCard.TabIndex = 62
        Me.cmdReadCard.Text = "读卡"
        Me.cmdReadCard.UseVisualStyleBackColor = True
        '
        'cmdPsalEndWithCard
        '
        Me.cmdPsalEndWithCard.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdPsalEndWithCard.Location = New System.Drawing.Point(116, 279)
        Me.cmdPsalEndWithCard.Name = "cmdPsalEndWithCard"
        Me.cmdPsalEndWithCard.Size = New System.Drawing.Size(84, 31)
        Me.cmdPsalEndWithCard.TabIndex = 63
        Me.cmdPsalEndWithCard.Text = "有卡退房"
        Me.cmdPsalEndWithCard.UseVisualStyleBackColor = True
        '
        'cmdPsalEndNoCard
        '
        Me.cmdPsalEndNoCard.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdPsalEndNoCard.Location = New System.Drawing.Point(206, 279)
        Me.cmdPsalEndNoCard.Name = "cmdPsalEndNoCard"
        Me.cmdPsalEndNoCard.Size = New System.Drawing.Size(84, 31)
        Me.cmdPsalEndNoCard.TabIndex = 64
        Me.cmdPsalEndNoCard.Text = "无卡退房"
        Me.cmdPsalEndNoCard.UseVisualStyleBackColor = True
        '
        'txtRno2
        '
        Me.txtRno2.BackColor = System.Drawing.Color.White
        Me.txtRno2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtRno2.Location = New System.Drawing.Point(115, 216)
        Me.txtRno2.Name = "txtRno2"
        Me.txtRno2.ReadOnly = True
        Me.txtRno2.Size = New System.Drawing.Size(121, 21)
        Me.txtRno2.TabIndex = 65
        Me.ToolTip1.SetToolTip(Me.txtRno2, "双击选择多个房间")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(27, 219)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 14)
        Me.Label14.TabIndex = 66
        Me.Label14.Text = "一卡多门："
        '
        'cmdSelect
        '
        Me.cmdSelect.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdSelect.Location = New System.Drawing.Point(242, 214)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(94, 24)
        Me.cmdSelect.TabIndex = 67
        Me.cmdSelect.Text = "选择房间"
        Me.cmdSelect.UseVisualStyleBackColor = True
        '
        'CBChild
        '
        Me.CBChild.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBChild.FormattingEnabled = True
        Me.CBChild.Items.AddRange(New Object() {"母房", "子房1", "子房2", "子房3", "子房4", "子房5", "子房6", "子房7", "子房8", "子房9"})
        Me.CBChild.Location = New System.Drawing.Point(177, 16)
        Me.CBChild.Name = "CBChild"
        Me.CBChild.Size = New System.Drawing.Size(59, 20)
        Me.CBChild.TabIndex = 81
        Me.ToolTip1.SetToolTip(Me.CBChild, "子母房")
        '
        'frmPsal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(477, 316)
        Me.Controls.Add(Me.CBChild)
        Me.Controls.Add(Me.cmdSelect)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtRno2)
        Me.Controls.Add(Me.cmdPsalEndNoCard)
        Me.Controls.Add(Me.cmdPsalEndWithCard)
        Me.Controls.Add(Me.cmdReadCard)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtCardSno)
        Me.Controls.Add(Me.CKlock)
        Me.Controls.Add(Me.txtTeams)
        Me.Controls.Add(Me.txtOno)
        Me.Controls.Add(Me.CKsame)
        Me.Controls.Add(Me.cmdCard)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.RBisclock1)
        Me.Controls.Add(Me.RBisclock0)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CBsex)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtCCNumber)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtClients)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.NUDtcount)
        Me.Controls.Add(Me.lbTcount)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DTPLeaveTime)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DTPBeginTime)
        Me.Controls.Add(Me.txtForegift)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtSalPrice)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSort)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtState)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtRno)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPsal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "宾客入住/续住/退房"
        CType(Me.NUDtcount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtRno As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents txtSort As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSalPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtForegift As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DTPBeginTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DTPLeaveTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbTcount As System.Windows.Forms.Label
    Friend WithEvents NUDtcount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtClients As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCCNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CBsex As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents RBisclock0 As System.Windows.Forms.RadioButton
    Friend WithEvents RBisclock1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCard As System.Windows.Forms.Button
    Friend WithEvents CKsame As System.Windows.Forms.CheckBox
    Friend WithEvents txtOno As System.Windows.Forms.TextBox
    Friend WithEvents txtTeams As System.Windows.Forms.TextBox
    Friend WithEvents CKlock As System.Windows.Forms.CheckBox
    Friend WithEvents txtCardSno As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdReadCard As System.Windows.Forms.Button
    Friend WithEvents cmdPsalEndWithCard As System.Windows.Forms.Button
    Friend WithEvents cmdPsalEndNoCard As System.Windows.Forms.Button
    Friend WithEvents txtRno2 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmdSelect As System.Windows.Forms.Button
    Friend WithEvents CBChild As System.Windows.Forms.ComboBox
End Class
