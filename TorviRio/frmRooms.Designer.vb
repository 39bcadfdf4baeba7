<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRooms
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRooms))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.RnoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.rs_desc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.b_desc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fl_desc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.is_clean = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.is_empty = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.is_repair = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.is_hire = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.rss_desc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataSet1 = New System.Data.DataSet
        Me.DataTable1 = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataColumn2 = New System.Data.DataColumn
        Me.DataColumn3 = New System.Data.DataColumn
        Me.DataColumn4 = New System.Data.DataColumn
        Me.DataColumn5 = New System.Data.DataColumn
        Me.DataColumn6 = New System.Data.DataColumn
        Me.DataColumn7 = New System.Data.DataColumn
        Me.DataColumn8 = New System.Data.DataColumn
        Me.DataColumn9 = New System.Data.DataColumn
        Me.DataColumn10 = New System.Data.DataColumn
        Me.DataColumn11 = New System.Data.DataColumn
        Me.DataColumn12 = New System.Data.DataColumn
        Me.DataColumn13 = New System.Data.DataColumn
        Me.DataColumn14 = New System.Data.DataColumn
        Me.DataColumn15 = New System.Data.DataColumn
        Me.lbRno = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RBdel = New System.Windows.Forms.RadioButton
        Me.RBedit = New System.Windows.Forms.RadioButton
        Me.RBnew = New System.Windows.Forms.RadioButton
        Me.cmdOK = New System.Windows.Forms.Button
        Me.txtRno = New System.Windows.Forms.TextBox
        Me.CBrsno = New System.Windows.Forms.ComboBox
        Me.CBbno = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.CBflno = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.RBIsClean1 = New System.Windows.Forms.RadioButton
        Me.RBIsClean0 = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.RBIsEmpty0 = New System.Windows.Forms.RadioButton
        Me.RBIsEmpty1 = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.RBIsRepair1 = New System.Windows.Forms.RadioButton
        Me.RBIsRepair0 = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.RBIsHire1 = New System.Windows.Forms.RadioButton
        Me.RBIsHire0 = New System.Windows.Forms.RadioButton
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtRnoEnd = New System.Windows.Forms.TextBox
        Me.lbRnoEnd = New System.Windows.Forms.Label
        Me.cmdCopy = New System.Windows.Forms.Button
        Me.CKRno = New System.Windows.Forms.CheckBox
        Me.PanelRight = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CBbnoq = New System.Windows.Forms.ComboBox
        Me.CBflnoq = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.PanelRight.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeight = 40
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RnoDataGridViewTextBoxColumn, Me.rs_desc, Me.b_desc, Me.fl_desc, Me.is_clean, Me.is_empty, Me.is_repair, Me.is_hire, Me.rss_desc})
        Me.DataGridView1.DataMember = "Table1"
        Me.DataGridView1.DataSource = Me.DataSet1
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.RowHeadersWidth = 20
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(580, 457)
        Me.DataGridView1.TabIndex = 0
        '
        'RnoDataGridViewTextBoxColumn
        '
        Me.RnoDataGridViewTextBoxColumn.DataPropertyName = "r_no"
        Me.RnoDataGridViewTextBoxColumn.FillWeight = 50.0!
        Me.RnoDataGridViewTextBoxColumn.HeaderText = "房间编号"
        Me.RnoDataGridViewTextBoxColumn.Name = "RnoDataGridViewTextBoxColumn"
        Me.RnoDataGridViewTextBoxColumn.ReadOnly = True
        Me.RnoDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RnoDataGridViewTextBoxColumn.Width = 50
        '
        'rs_desc
        '
        Me.rs_desc.DataPropertyName = "rs_desc"
        Me.rs_desc.FillWeight = 80.0!
        Me.rs_desc.HeaderText = "房间类别"
        Me.rs_desc.Name = "rs_desc"
        Me.rs_desc.ReadOnly = True
        Me.rs_desc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.rs_desc.Width = 80
        '
        'b_desc
        '
        Me.b_desc.DataPropertyName = "b_desc"
        Me.b_desc.FillWeight = 50.0!
        Me.b_desc.HeaderText = "楼栋"
        Me.b_desc.Name = "b_desc"
        Me.b_desc.ReadOnly = True
        Me.b_desc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.b_desc.Width = 50
        '
        'fl_desc
        '
        Me.fl_desc.DataPropertyName = "fl_desc"
        Me.fl_desc.FillWeight = 50.0!
        Me.fl_desc.HeaderText = "楼层"
        Me.fl_desc.Name = "fl_desc"
        Me.fl_desc.ReadOnly = True
        Me.fl_desc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.fl_desc.Width = 50
        '
        'is_clean
        '
        Me.is_clean.DataPropertyName = "is_clean"
        Me.is_clean.FillWeight = 50.0!
        Me.is_clean.HeaderText = "净房"
        Me.is_clean.Name = "is_clean"
        Me.is_clean.ReadOnly = True
        Me.is_clean.Width = 50
        '
        'is_empty
        '
        Me.is_empty.DataPropertyName = "is_empty"
        Me.is_empty.FillWeight = 50.0!
        Me.is_empty.HeaderText = "空房"
        Me.is_empty.Name = "is_empty"
        Me.is_empty.ReadOnly = True
        Me.is_empty.Width = 50
        '
        'is_repair
        '
        Me.is_repair.DataPropertyName = "is_repair"
        Me.is_repair.FillWeight = 50.0!
        Me.is_repair.HeaderText = "维修"
        Me.is_repair.Name = "is_repair"
        Me.is_repair.ReadOnly = True
        Me.is_repair.Width = 50
        '
        'is_hire
        '
        Me.is_hire.DataPropertyName = "is_hire"
        Me.is_hire.FillWeight = 60.0!
        Me.is_hire.HeaderText = "非出租"
        Me.is_hire.Name = "is_hire"
        Me.is_hire.ReadOnly = True
        Me.is_hire.Width = 60
        '
        'rss_desc
        '
        Me.rss_desc.DataPropertyName = "rss_desc"
        Me.rss_desc.FillWeight = 80.0!
        Me.rss_desc.HeaderText = "当前房态"
        Me.rss_desc.Name = "rss_desc"
        Me.rss_desc.ReadOnly = True
        Me.rss_desc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.rss_desc.Width = 80
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8, Me.DataColumn9, Me.DataColumn10, Me.DataColumn11, Me.DataColumn12, Me.DataColumn13, Me.DataColumn14, Me.DataColumn15})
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
        Me.DataColumn2.Caption = "rs_no"
        Me.DataColumn2.ColumnName = "rs_no"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "rs_desc"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "b_no"
        Me.DataColumn4.DataType = GetType(Short)
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "b_desc"
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "fl_no"
        Me.DataColumn6.DataType = GetType(Short)
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "fl_desc"
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "is_empty"
        Me.DataColumn8.DataType = GetType(Boolean)
        '
        'DataColumn9
        '
        Me.DataColumn9.ColumnName = "is_clean"
        Me.DataColumn9.DataType = GetType(Boolean)
        '
        'DataColumn10
        '
        Me.DataColumn10.ColumnName = "is_repair"
        Me.DataColumn10.DataType = GetType(Boolean)
        '
        'DataColumn11
        '
        Me.DataColumn11.ColumnName = "is_hire"
        Me.DataColumn11.DataType = GetType(Boolean)
        '
        'DataColumn12
        '
        Me.DataColumn12.ColumnName = "rss_desc"
        '
        'DataColumn13
        '
        Me.DataColumn13.ColumnName = "rs_price"
        Me.DataColumn13.DataType = GetType(Integer)
        '
        'DataColumn14
        '
        Me.DataColumn14.ColumnName = "bg_color"
        '
        'DataColumn15
        '
        Me.DataColumn15.ColumnName = "fore_color"
        '
        'lbRno
        '
        Me.lbRno.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbRno.Location = New System.Drawing.Point(5, 139)
        Me.lbRno.Name = "lbRno"
        Me.lbRno.Size = New System.Drawing.Size(71, 23)
        Me.lbRno.TabIndex = 1
        Me.lbRno.Text = "房间编号"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "房间类别"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBdel)
        Me.GroupBox1.Controls.Add(Me.RBedit)
        Me.GroupBox1.Controls.Add(Me.RBnew)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 85)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(203, 47)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "操作"
        '
        'RBdel
        '
        Me.RBdel.AutoSize = True
        Me.RBdel.Location = New System.Drawing.Point(152, 20)
        Me.RBdel.Name = "RBdel"
        Me.RBdel.Size = New System.Drawing.Size(47, 16)
        Me.RBdel.TabIndex = 2
        Me.RBdel.TabStop = True
        Me.RBdel.Text = "删除"
        Me.RBdel.UseVisualStyleBackColor = True
        '
        'RBedit
        '
        Me.RBedit.AutoSize = True
        Me.RBedit.Location = New System.Drawing.Point(79, 20)
        Me.RBedit.Name = "RBedit"
        Me.RBedit.Size = New System.Drawing.Size(47, 16)
        Me.RBedit.TabIndex = 1
        Me.RBedit.TabStop = True
        Me.RBedit.Text = "编辑"
        Me.RBedit.UseVisualStyleBackColor = True
        '
        'RBnew
        '
        Me.RBnew.AutoSize = True
        Me.RBnew.Location = New System.Drawing.Point(6, 20)
        Me.RBnew.Name = "RBnew"
        Me.RBnew.Size = New System.Drawing.Size(47, 16)
        Me.RBnew.TabIndex = 0
        Me.RBnew.TabStop = True
        Me.RBnew.Text = "新增"
        Me.RBnew.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(69, 412)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(70, 37)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "执行"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'txtRno
        '
        Me.txtRno.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtRno.Location = New System.Drawing.Point(69, 138)
        Me.txtRno.MaxLength = 5
        Me.txtRno.Name = "txtRno"
        Me.txtRno.Size = New System.Drawing.Size(55, 23)
        Me.txtRno.TabIndex = 8
        Me.txtRno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CBrsno
        '
        Me.CBrsno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBrsno.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CBrsno.FormattingEnabled = True
        Me.CBrsno.Location = New System.Drawing.Point(69, 191)
        Me.CBrsno.Name = "CBrsno"
        Me.CBrsno.Size = New System.Drawing.Size(141, 20)
        Me.CBrsno.TabIndex = 9
        '
        'CBbno
        '
        Me.CBbno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBbno.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CBbno.FormattingEnabled = True
        Me.CBbno.Location = New System.Drawing.Point(69, 219)
        Me.CBbno.Name = "CBbno"
        Me.CBbno.Size = New System.Drawing.Size(141, 20)
        Me.CBbno.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 220)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 23)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "楼栋"
        '
        'CBflno
        '
        Me.CBflno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBflno.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CBflno.FormattingEnabled = True
        Me.CBflno.Location = New System.Drawing.Point(69, 247)
        Me.CBflno.Name = "CBflno"
        Me.CBflno.Size = New System.Drawing.Size(141, 20)
        Me.CBflno.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 248)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 23)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "楼层"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 282)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 23)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "卫生状态"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RBIsClean1)
        Me.Panel1.Controls.Add(Me.RBIsClean0)
        Me.Panel1.Location = New System.Drawing.Point(69, 275)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(141, 29)
        Me.Panel1.TabIndex = 15
        '
        'RBIsClean1
        '
        Me.RBIsClean1.AutoSize = True
        Me.RBIsClean1.Checked = True
        Me.RBIsClean1.Location = New System.Drawing.Point(65, 7)
        Me.RBIsClean1.Name = "RBIsClean1"
        Me.RBIsClean1.Size = New System.Drawing.Size(47, 16)
        Me.RBIsClean1.TabIndex = 1
        Me.RBIsClean1.TabStop = True
        Me.RBIsClean1.Text = "净房"
        Me.RBIsClean1.UseVisualStyleBackColor = True
        '
        'RBIsClean0
        '
        Me.RBIsClean0.AutoSize = True
        Me.RBIsClean0.Location = New System.Drawing.Point(5, 7)
        Me.RBIsClean0.Name = "RBIsClean0"
        Me.RBIsClean0.Size = New System.Drawing.Size(47, 16)
        Me.RBIsClean0.TabIndex = 0
        Me.RBIsClean0.Text = "脏房"
        Me.RBIsClean0.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RBIsEmpty0)
        Me.Panel2.Controls.Add(Me.RBIsEmpty1)
        Me.Panel2.Location = New System.Drawing.Point(70, 309)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(141, 29)
        Me.Panel2.TabIndex = 17
        '
        'RBIsEmpty0
        '
        Me.RBIsEmpty0.AutoSize = True
        Me.RBIsEmpty0.Location = New System.Drawing.Point(5, 7)
        Me.RBIsEmpty0.Name = "RBIsEmpty0"
        Me.RBIsEmpty0.Size = New System.Drawing.Size(59, 16)
        Me.RBIsEmpty0.TabIndex = 1
        Me.RBIsEmpty0.Text = "现住房"
        Me.RBIsEmpty0.UseVisualStyleBackColor = True
        '
        'RBIsEmpty1
        '
        Me.RBIsEmpty1.AutoSize = True
        Me.RBIsEmpty1.Checked = True
        Me.RBIsEmpty1.Location = New System.Drawing.Point(65, 7)
        Me.RBIsEmpty1.Name = "RBIsEmpty1"
        Me.RBIsEmpty1.Size = New System.Drawing.Size(47, 16)
        Me.RBIsEmpty1.TabIndex = 0
        Me.RBIsEmpty1.TabStop = True
        Me.RBIsEmpty1.Text = "空房"
        Me.RBIsEmpty1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 316)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 23)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "入住状态"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.RBIsRepair1)
        Me.Panel3.Controls.Add(Me.RBIsRepair0)
        Me.Panel3.Location = New System.Drawing.Point(70, 343)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(141, 29)
        Me.Panel3.TabIndex = 19
        '
        'RBIsRepair1
        '
        Me.RBIsRepair1.AutoSize = True
        Me.RBIsRepair1.Location = New System.Drawing.Point(65, 7)
        Me.RBIsRepair1.Name = "RBIsRepair1"
        Me.RBIsRepair1.Size = New System.Drawing.Size(59, 16)
        Me.RBIsRepair1.TabIndex = 1
        Me.RBIsRepair1.Text = "维修房"
        Me.RBIsRepair1.UseVisualStyleBackColor = True
        '
        'RBIsRepair0
        '
        Me.RBIsRepair0.AutoSize = True
        Me.RBIsRepair0.Checked = True
        Me.RBIsRepair0.Location = New System.Drawing.Point(5, 7)
        Me.RBIsRepair0.Name = "RBIsRepair0"
        Me.RBIsRepair0.Size = New System.Drawing.Size(47, 16)
        Me.RBIsRepair0.TabIndex = 0
        Me.RBIsRepair0.TabStop = True
        Me.RBIsRepair0.Text = "正常"
        Me.RBIsRepair0.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 350)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 23)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "维修状态"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.RBIsHire1)
        Me.Panel4.Controls.Add(Me.RBIsHire0)
        Me.Panel4.Location = New System.Drawing.Point(70, 377)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(141, 29)
        Me.Panel4.TabIndex = 21
        '
        'RBIsHire1
        '
        Me.RBIsHire1.AutoSize = True
        Me.RBIsHire1.Location = New System.Drawing.Point(65, 7)
        Me.RBIsHire1.Name = "RBIsHire1"
        Me.RBIsHire1.Size = New System.Drawing.Size(71, 16)
        Me.RBIsHire1.TabIndex = 1
        Me.RBIsHire1.Text = "非出租房"
        Me.RBIsHire1.UseVisualStyleBackColor = True
        '
        'RBIsHire0
        '
        Me.RBIsHire0.AutoSize = True
        Me.RBIsHire0.Checked = True
        Me.RBIsHire0.Location = New System.Drawing.Point(5, 7)
        Me.RBIsHire0.Name = "RBIsHire0"
        Me.RBIsHire0.Size = New System.Drawing.Size(47, 16)
        Me.RBIsHire0.TabIndex = 0
        Me.RBIsHire0.TabStop = True
        Me.RBIsHire0.Text = "正常"
        Me.RBIsHire0.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 384)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 23)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "出租状态"
        '
        'txtRnoEnd
        '
        Me.txtRnoEnd.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtRnoEnd.Location = New System.Drawing.Point(155, 138)
        Me.txtRnoEnd.MaxLength = 5
        Me.txtRnoEnd.Name = "txtRnoEnd"
        Me.txtRnoEnd.Size = New System.Drawing.Size(55, 23)
        Me.txtRnoEnd.TabIndex = 22
        Me.txtRnoEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtRnoEnd.Visible = False
        '
        'lbRnoEnd
        '
        Me.lbRnoEnd.AutoSize = True
        Me.lbRnoEnd.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbRnoEnd.Location = New System.Drawing.Point(129, 141)
        Me.lbRnoEnd.Name = "lbRnoEnd"
        Me.lbRnoEnd.Size = New System.Drawing.Size(21, 14)
        Me.lbRnoEnd.TabIndex = 23
        Me.lbRnoEnd.Text = "->"
        Me.lbRnoEnd.Visible = False
        '
        'cmdCopy
        '
        Me.cmdCopy.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdCopy.Location = New System.Drawing.Point(141, 412)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(70, 37)
        Me.cmdCopy.TabIndex = 24
        Me.cmdCopy.Text = "复制"
        Me.cmdCopy.UseVisualStyleBackColor = True
        '
        'CKRno
        '
        Me.CKRno.AutoSize = True
        Me.CKRno.Location = New System.Drawing.Point(69, 167)
        Me.CKRno.Name = "CKRno"
        Me.CKRno.Size = New System.Drawing.Size(90, 16)
        Me.CKRno.TabIndex = 25
        Me.CKRno.Text = "房号不出现4"
        Me.CKRno.UseVisualStyleBackColor = True
        '
        'PanelRight
        '
        Me.PanelRight.Controls.Add(Me.GroupBox2)
        Me.PanelRight.Controls.Add(Me.GroupBox1)
        Me.PanelRight.Controls.Add(Me.CKRno)
        Me.PanelRight.Controls.Add(Me.cmdCopy)
        Me.PanelRight.Controls.Add(Me.lbRnoEnd)
        Me.PanelRight.Controls.Add(Me.cmdOK)
        Me.PanelRight.Controls.Add(Me.txtRnoEnd)
        Me.PanelRight.Controls.Add(Me.txtRno)
        Me.PanelRight.Controls.Add(Me.Panel4)
        Me.PanelRight.Controls.Add(Me.CBrsno)
        Me.PanelRight.Controls.Add(Me.Panel3)
        Me.PanelRight.Controls.Add(Me.CBbno)
        Me.PanelRight.Controls.Add(Me.Panel2)
        Me.PanelRight.Controls.Add(Me.CBflno)
        Me.PanelRight.Controls.Add(Me.Panel1)
        Me.PanelRight.Controls.Add(Me.lbRno)
        Me.PanelRight.Controls.Add(Me.Label2)
        Me.PanelRight.Controls.Add(Me.Label8)
        Me.PanelRight.Controls.Add(Me.Label3)
        Me.PanelRight.Controls.Add(Me.Label7)
        Me.PanelRight.Controls.Add(Me.Label4)
        Me.PanelRight.Controls.Add(Me.Label6)
        Me.PanelRight.Controls.Add(Me.Label5)
        Me.PanelRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelRight.Location = New System.Drawing.Point(579, 0)
        Me.PanelRight.Name = "PanelRight"
        Me.PanelRight.Size = New System.Drawing.Size(215, 457)
        Me.PanelRight.TabIndex = 26
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CBbnoq)
        Me.GroupBox2.Controls.Add(Me.CBflnoq)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(203, 73)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "查询"
        '
        'CBbnoq
        '
        Me.CBbnoq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBbnoq.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CBbnoq.FormattingEnabled = True
        Me.CBbnoq.Location = New System.Drawing.Point(57, 17)
        Me.CBbnoq.Name = "CBbnoq"
        Me.CBbnoq.Size = New System.Drawing.Size(141, 20)
        Me.CBbnoq.TabIndex = 15
        '
        'CBflnoq
        '
        Me.CBflnoq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBflnoq.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CBflnoq.FormattingEnabled = True
        Me.CBflnoq.Location = New System.Drawing.Point(57, 45)
        Me.CBflnoq.Name = "CBflnoq"
        Me.CBflnoq.Size = New System.Drawing.Size(141, 20)
        Me.CBflnoq.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 23)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "楼栋"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 23)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "楼层"
        '
        'frmRooms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 457)
        Me.Controls.Add(Me.PanelRight)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmRooms"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "房间设置"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.PanelRight.ResumeLayout(False)
        Me.PanelRight.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents DataTable1 As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents lbRno As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBdel As System.Windows.Forms.RadioButton
    Friend WithEvents RBedit As System.Windows.Forms.RadioButton
    Friend WithEvents RBnew As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents DataColumn6 As System.Data.DataColumn
    Friend WithEvents DataColumn7 As System.Data.DataColumn
    Friend WithEvents DataColumn8 As System.Data.DataColumn
    Friend WithEvents DataColumn9 As System.Data.DataColumn
    Friend WithEvents DataColumn10 As System.Data.DataColumn
    Friend WithEvents DataColumn11 As System.Data.DataColumn
    Friend WithEvents DataColumn12 As System.Data.DataColumn
    Friend WithEvents DataColumn13 As System.Data.DataColumn
    Friend WithEvents DataColumn14 As System.Data.DataColumn
    Friend WithEvents DataColumn15 As System.Data.DataColumn
    Friend WithEvents txtRno As System.Windows.Forms.TextBox
    Friend WithEvents CBrsno As System.Windows.Forms.ComboBox
    Friend WithEvents CBbno As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBflno As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RBIsClean1 As System.Windows.Forms.RadioButton
    Friend WithEvents RBIsClean0 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RBIsEmpty0 As System.Windows.Forms.RadioButton
    Friend WithEvents RBIsEmpty1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents RBIsRepair1 As System.Windows.Forms.RadioButton
    Friend WithEvents RBIsRepair0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents RBIsHire1 As System.Windows.Forms.RadioButton
    Friend WithEvents RBIsHire0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtRnoEnd As System.Windows.Forms.TextBox
    Friend WithEvents lbRnoEnd As System.Windows.Forms.Label
    Friend WithEvents cmdCopy As System.Windows.Forms.Button
    Friend WithEvents RnoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rs_desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents b_desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fl_desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents is_clean As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents is_empty As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents is_repair As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents is_hire As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rss_desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CKRno As System.Windows.Forms.CheckBox
    Friend WithEvents PanelRight As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CBbnoq As System.Windows.Forms.ComboBox
    Friend WithEvents CBflnoq As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
