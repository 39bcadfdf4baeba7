<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTeams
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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("可供房间")
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTeams))
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.txtRno = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBsex = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtCCNumber = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtTeams = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.NUDtcount = New System.Windows.Forms.NumericUpDown
        Me.lbTcount = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.DTPLeaveTime = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.DTPBeginTime = New System.Windows.Forms.DateTimePicker
        Me.cmdCard = New System.Windows.Forms.Button
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.DataSet1 = New System.Data.DataSet
        Me.DataTable1 = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataColumn2 = New System.Data.DataColumn
        Me.DataColumn3 = New System.Data.DataColumn
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.RnoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RsdescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StateDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtRno2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdSelect = New System.Windows.Forms.Button
        Me.CBChild = New System.Windows.Forms.ComboBox
        CType(Me.NUDtcount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeView1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "rootnode"
        TreeNode1.Text = "可供房间"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.TreeView1.Size = New System.Drawing.Size(142, 364)
        Me.TreeView1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TreeView1, "双击选择房间！")
        '
        'txtRno
        '
        Me.txtRno.BackColor = System.Drawing.Color.White
        Me.txtRno.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtRno.Location = New System.Drawing.Point(477, 12)
        Me.txtRno.Name = "txtRno"
        Me.txtRno.ReadOnly = True
        Me.txtRno.Size = New System.Drawing.Size(58, 23)
        Me.txtRno.TabIndex = 29
        Me.txtRno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(400, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 14)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "房间编号："
        '
        'CBsex
        '
        Me.CBsex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBsex.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CBsex.FormattingEnabled = True
        Me.CBsex.Items.AddRange(New Object() {"男", "女"})
        Me.CBsex.Location = New System.Drawing.Point(475, 216)
        Me.CBsex.Name = "CBsex"
        Me.CBsex.Size = New System.Drawing.Size(134, 22)
        Me.CBsex.TabIndex = 59
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(398, 219)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 14)
        Me.Label11.TabIndex = 58
        Me.Label11.Text = "性别："
        '
        'txtCCNumber
        '
        Me.txtCCNumber.BackColor = System.Drawing.Color.White
        Me.txtCCNumber.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtCCNumber.Location = New System.Drawing.Point(475, 184)
        Me.txtCCNumber.Name = "txtCCNumber"
        Me.txtCCNumber.Size = New System.Drawing.Size(134, 23)
        Me.txtCCNumber.TabIndex = 57
        Me.txtCCNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(398, 188)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 14)
        Me.Label9.TabIndex = 56
        Me.Label9.Text = "证件："
        '
        'txtTeams
        '
        Me.txtTeams.BackColor = System.Drawing.Color.White
        Me.txtTeams.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtTeams.Location = New System.Drawing.Point(475, 155)
        Me.txtTeams.Name = "txtTeams"
        Me.txtTeams.Size = New System.Drawing.Size(134, 23)
        Me.txtTeams.TabIndex = 55
        Me.txtTeams.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(398, 159)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 14)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "团队名称："
        '
        'NUDtcount
        '
        Me.NUDtcount.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NUDtcount.Location = New System.Drawing.Point(477, 126)
        Me.NUDtcount.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUDtcount.Name = "NUDtcount"
        Me.NUDtcount.Size = New System.Drawing.Size(134, 23)
        Me.NUDtcount.TabIndex = 53
        Me.NUDtcount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbTcount
        '
        Me.lbTcount.AutoSize = True
        Me.lbTcount.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbTcount.Location = New System.Drawing.Point(400, 130)
        Me.lbTcount.Name = "lbTcount"
        Me.lbTcount.Size = New System.Drawing.Size(77, 14)
        Me.lbTcount.TabIndex = 52
        Me.lbTcount.Text = "预住天数："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(400, 101)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 14)
        Me.Label7.TabIndex = 51
        Me.Label7.Text = "预离时间："
        '
        'DTPLeaveTime
        '
        Me.DTPLeaveTime.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTPLeaveTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPLeaveTime.Location = New System.Drawing.Point(477, 98)
        Me.DTPLeaveTime.Name = "DTPLeaveTime"
        Me.DTPLeaveTime.Size = New System.Drawing.Size(134, 21)
        Me.DTPLeaveTime.TabIndex = 50
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(400, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 14)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "入住时间："
        '
        'DTPBeginTime
        '
        Me.DTPBeginTime.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTPBeginTime.Enabled = False
        Me.DTPBeginTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPBeginTime.Location = New System.Drawing.Point(477, 69)
        Me.DTPBeginTime.Name = "DTPBeginTime"
        Me.DTPBeginTime.Size = New System.Drawing.Size(134, 21)
        Me.DTPBeginTime.TabIndex = 48
        '
        'cmdCard
        '
        Me.cmdCard.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdCard.Location = New System.Drawing.Point(475, 271)
        Me.cmdCard.Name = "cmdCard"
        Me.cmdCard.Size = New System.Drawing.Size(132, 39)
        Me.cmdCard.TabIndex = 62
        Me.cmdCard.Text = "制卡(单个房间)"
        Me.cmdCard.UseVisualStyleBackColor = True
        '
        'txtRemark
        '
        Me.txtRemark.BackColor = System.Drawing.Color.White
        Me.txtRemark.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtRemark.Location = New System.Drawing.Point(475, 244)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(134, 21)
        Me.txtRemark.TabIndex = 64
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(398, 245)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 14)
        Me.Label13.TabIndex = 63
        Me.Label13.Text = "备注："
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(475, 320)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(132, 39)
        Me.cmdOK.TabIndex = 65
        Me.cmdOK.Text = "确定(保存房态)"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3})
        Me.DataTable1.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"r_no"}, True)})
        Me.DataTable1.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1}
        Me.DataTable1.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.ColumnName = "r_no"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "rs_desc"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "state"
        Me.DataColumn3.DataType = GetType(Boolean)
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.ColumnHeadersHeight = 30
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RnoDataGridViewTextBoxColumn, Me.RsdescDataGridViewTextBoxColumn, Me.StateDataGridViewCheckBoxColumn})
        Me.DataGridView1.DataMember = "Table1"
        Me.DataGridView1.DataSource = Me.DataSet1
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGridView1.Location = New System.Drawing.Point(142, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.RowHeadersWidth = 20
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(250, 364)
        Me.DataGridView1.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.DataGridView1, "双击删除房间！")
        '
        'RnoDataGridViewTextBoxColumn
        '
        Me.RnoDataGridViewTextBoxColumn.DataPropertyName = "r_no"
        Me.RnoDataGridViewTextBoxColumn.FillWeight = 80.0!
        Me.RnoDataGridViewTextBoxColumn.HeaderText = "房间编号"
        Me.RnoDataGridViewTextBoxColumn.Name = "RnoDataGridViewTextBoxColumn"
        Me.RnoDataGridViewTextBoxColumn.ReadOnly = True
        Me.RnoDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RnoDataGridViewTextBoxColumn.Width = 80
        '
        'RsdescDataGridViewTextBoxColumn
        '
        Me.RsdescDataGridViewTextBoxColumn.DataPropertyName = "rs_desc"
        Me.RsdescDataGridViewTextBoxColumn.FillWeight = 80.0!
        Me.RsdescDataGridViewTextBoxColumn.HeaderText = "房间类型"
        Me.RsdescDataGridViewTextBoxColumn.Name = "RsdescDataGridViewTextBoxColumn"
        Me.RsdescDataGridViewTextBoxColumn.ReadOnly = True
        Me.RsdescDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RsdescDataGridViewTextBoxColumn.Width = 80
        '
        'StateDataGridViewCheckBoxColumn
        '
        Me.StateDataGridViewCheckBoxColumn.DataPropertyName = "state"
        Me.StateDataGridViewCheckBoxColumn.FillWeight = 60.0!
        Me.StateDataGridViewCheckBoxColumn.HeaderText = "制卡"
        Me.StateDataGridViewCheckBoxColumn.Name = "StateDataGridViewCheckBoxColumn"
        Me.StateDataGridViewCheckBoxColumn.ReadOnly = True
        Me.StateDataGridViewCheckBoxColumn.Width = 60
        '
        'txtRno2
        '
        Me.txtRno2.BackColor = System.Drawing.Color.White
        Me.txtRno2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtRno2.Location = New System.Drawing.Point(477, 41)
        Me.txtRno2.Name = "txtRno2"
        Me.txtRno2.ReadOnly = True
        Me.txtRno2.Size = New System.Drawing.Size(58, 21)
        Me.txtRno2.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.txtRno2, "双击选择多个房间")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(400, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 14)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "一卡多门："
        '
        'cmdSelect
        '
        Me.cmdSelect.Location = New System.Drawing.Point(541, 40)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(66, 23)
        Me.cmdSelect.TabIndex = 69
        Me.cmdSelect.Text = "选择房间"
        Me.cmdSelect.UseVisualStyleBackColor = True
        '
        'CBChild
        '
        Me.CBChild.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBChild.FormattingEnabled = True
        Me.CBChild.Items.AddRange(New Object() {"母房", "子房1", "子房2", "子房3", "子房4", "子房5", "子房6", "子房7", "子房8", "子房9"})
        Me.CBChild.Location = New System.Drawing.Point(541, 14)
        Me.CBChild.Name = "CBChild"
        Me.CBChild.Size = New System.Drawing.Size(66, 20)
        Me.CBChild.TabIndex = 82
        Me.ToolTip1.SetToolTip(Me.CBChild, "子母房")
        '
        'frmTeams
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(621, 364)
        Me.Controls.Add(Me.CBChild)
        Me.Controls.Add(Me.cmdSelect)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtRno2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cmdCard)
        Me.Controls.Add(Me.CBsex)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtCCNumber)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtTeams)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.NUDtcount)
        Me.Controls.Add(Me.lbTcount)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DTPLeaveTime)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DTPBeginTime)
        Me.Controls.Add(Me.txtRno)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TreeView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTeams"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "团队入住"
        CType(Me.NUDtcount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents txtRno As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBsex As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCCNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTeams As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents NUDtcount As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbTcount As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DTPLeaveTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DTPBeginTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdCard As System.Windows.Forms.Button
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents DataTable1 As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents RnoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RsdescDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtRno2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdSelect As System.Windows.Forms.Button
    Friend WithEvents CBChild As System.Windows.Forms.ComboBox

End Class
