<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCard_room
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCard_room))
        Me.DataSet1 = New System.Data.DataSet()
        Me.DataTable1 = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.DataColumn5 = New System.Data.DataColumn()
        Me.DataColumn6 = New System.Data.DataColumn()
        Me.DataColumn7 = New System.Data.DataColumn()
        Me.DataColumn8 = New System.Data.DataColumn()
        Me.DataColumn9 = New System.Data.DataColumn()
        Me.DataColumn10 = New System.Data.DataColumn()
        Me.DataColumn11 = New System.Data.DataColumn()
        Me.DataColumn12 = New System.Data.DataColumn()
        Me.DataColumn13 = New System.Data.DataColumn()
        Me.DataColumn14 = New System.Data.DataColumn()
        Me.DataColumn15 = New System.Data.DataColumn()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CBbnoq = New System.Windows.Forms.ComboBox()
        Me.CBflnoq = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PanelRight = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CBChild = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DTPETime = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DTPSTime = New System.Windows.Forms.DateTimePicker()
        Me.cmdCardOpen = New System.Windows.Forms.Button()
        Me.cmdCardResume = New System.Windows.Forms.Button()
        Me.cmdCardStop = New System.Windows.Forms.Button()
        Me.cmdCardRoom = New System.Windows.Forms.Button()
        Me.txtRno = New System.Windows.Forms.TextBox()
        Me.lbRno = New System.Windows.Forms.Label()
        Me.DataColumn16 = New System.Data.DataColumn()
        Me.RnoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rs_desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.b_desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fl_desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.child_count = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rss_desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.PanelRight.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8, Me.DataColumn9, Me.DataColumn10, Me.DataColumn11, Me.DataColumn12, Me.DataColumn13, Me.DataColumn14, Me.DataColumn15, Me.DataColumn16})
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
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView1.ColumnHeadersHeight = 40
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RnoDataGridViewTextBoxColumn, Me.rs_desc, Me.b_desc, Me.fl_desc, Me.child_count, Me.rss_desc})
        Me.DataGridView1.DataMember = "Table1"
        Me.DataGridView1.DataSource = Me.DataSet1
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView1.RowHeadersWidth = 20
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(389, 418)
        Me.DataGridView1.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CBbnoq)
        Me.GroupBox2.Controls.Add(Me.CBflnoq)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(203, 73)
        Me.GroupBox2.TabIndex = 27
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
        'PanelRight
        '
        Me.PanelRight.Controls.Add(Me.Label4)
        Me.PanelRight.Controls.Add(Me.CBChild)
        Me.PanelRight.Controls.Add(Me.Label3)
        Me.PanelRight.Controls.Add(Me.DTPETime)
        Me.PanelRight.Controls.Add(Me.Label2)
        Me.PanelRight.Controls.Add(Me.DTPSTime)
        Me.PanelRight.Controls.Add(Me.cmdCardOpen)
        Me.PanelRight.Controls.Add(Me.cmdCardResume)
        Me.PanelRight.Controls.Add(Me.cmdCardStop)
        Me.PanelRight.Controls.Add(Me.cmdCardRoom)
        Me.PanelRight.Controls.Add(Me.txtRno)
        Me.PanelRight.Controls.Add(Me.lbRno)
        Me.PanelRight.Controls.Add(Me.GroupBox2)
        Me.PanelRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelRight.Location = New System.Drawing.Point(394, 0)
        Me.PanelRight.Name = "PanelRight"
        Me.PanelRight.Size = New System.Drawing.Size(215, 418)
        Me.PanelRight.TabIndex = 28
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 172)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 23)
        Me.Label4.TabIndex = 81
        Me.Label4.Text = "子母房"
        '
        'CBChild
        '
        Me.CBChild.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBChild.FormattingEnabled = True
        Me.CBChild.Items.AddRange(New Object() {"母房", "子房1", "子房2", "子房3", "子房4", "子房5", "子房6", "子房7", "子房8", "子房9"})
        Me.CBChild.Location = New System.Drawing.Point(83, 171)
        Me.CBChild.Name = "CBChild"
        Me.CBChild.Size = New System.Drawing.Size(120, 20)
        Me.CBChild.TabIndex = 80
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 23)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "结束时间"
        '
        'DTPETime
        '
        Me.DTPETime.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTPETime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPETime.Location = New System.Drawing.Point(83, 144)
        Me.DTPETime.Name = "DTPETime"
        Me.DTPETime.Size = New System.Drawing.Size(121, 21)
        Me.DTPETime.TabIndex = 78
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 23)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "起始时间"
        '
        'DTPSTime
        '
        Me.DTPSTime.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTPSTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPSTime.Location = New System.Drawing.Point(83, 117)
        Me.DTPSTime.Name = "DTPSTime"
        Me.DTPSTime.Size = New System.Drawing.Size(121, 21)
        Me.DTPSTime.TabIndex = 76
        '
        'cmdCardOpen
        '
        Me.cmdCardOpen.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdCardOpen.Location = New System.Drawing.Point(83, 366)
        Me.cmdCardOpen.Name = "cmdCardOpen"
        Me.cmdCardOpen.Size = New System.Drawing.Size(121, 47)
        Me.cmdCardOpen.TabIndex = 59
        Me.cmdCardOpen.Text = "制常开卡"
        Me.cmdCardOpen.UseVisualStyleBackColor = True
        '
        'cmdCardResume
        '
        Me.cmdCardResume.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdCardResume.Location = New System.Drawing.Point(83, 312)
        Me.cmdCardResume.Name = "cmdCardResume"
        Me.cmdCardResume.Size = New System.Drawing.Size(121, 47)
        Me.cmdCardResume.TabIndex = 58
        Me.cmdCardResume.Text = "制恢复卡"
        Me.cmdCardResume.UseVisualStyleBackColor = True
        '
        'cmdCardStop
        '
        Me.cmdCardStop.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdCardStop.Location = New System.Drawing.Point(83, 258)
        Me.cmdCardStop.Name = "cmdCardStop"
        Me.cmdCardStop.Size = New System.Drawing.Size(121, 47)
        Me.cmdCardStop.TabIndex = 57
        Me.cmdCardStop.Text = "制终止卡"
        Me.cmdCardStop.UseVisualStyleBackColor = True
        '
        'cmdCardRoom
        '
        Me.cmdCardRoom.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdCardRoom.Location = New System.Drawing.Point(83, 204)
        Me.cmdCardRoom.Name = "cmdCardRoom"
        Me.cmdCardRoom.Size = New System.Drawing.Size(121, 47)
        Me.cmdCardRoom.TabIndex = 56
        Me.cmdCardRoom.Text = "制地址卡"
        Me.cmdCardRoom.UseVisualStyleBackColor = True
        '
        'txtRno
        '
        Me.txtRno.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtRno.Location = New System.Drawing.Point(83, 88)
        Me.txtRno.MaxLength = 5
        Me.txtRno.Name = "txtRno"
        Me.txtRno.ReadOnly = True
        Me.txtRno.Size = New System.Drawing.Size(121, 23)
        Me.txtRno.TabIndex = 29
        Me.txtRno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbRno
        '
        Me.lbRno.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbRno.Location = New System.Drawing.Point(12, 91)
        Me.lbRno.Name = "lbRno"
        Me.lbRno.Size = New System.Drawing.Size(71, 23)
        Me.lbRno.TabIndex = 28
        Me.lbRno.Text = "房间编号"
        '
        'DataColumn16
        '
        Me.DataColumn16.ColumnName = "child_count"
        Me.DataColumn16.DataType = GetType(Short)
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
        'child_count
        '
        Me.child_count.DataPropertyName = "child_count"
        Me.child_count.FillWeight = 60.0!
        Me.child_count.HeaderText = "子房数"
        Me.child_count.Name = "child_count"
        Me.child_count.ReadOnly = True
        Me.child_count.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.child_count.Width = 60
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
        'frmCard_room
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(609, 418)
        Me.Controls.Add(Me.PanelRight)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmCard_room"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "地址卡/ 终止卡/恢复卡/常开卡"
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.PanelRight.ResumeLayout(False)
        Me.PanelRight.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents DataTable1 As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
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
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CBbnoq As System.Windows.Forms.ComboBox
    Friend WithEvents CBflnoq As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PanelRight As System.Windows.Forms.Panel
    Friend WithEvents txtRno As System.Windows.Forms.TextBox
    Friend WithEvents lbRno As System.Windows.Forms.Label
    Friend WithEvents cmdCardRoom As System.Windows.Forms.Button
    Friend WithEvents cmdCardOpen As System.Windows.Forms.Button
    Friend WithEvents cmdCardResume As System.Windows.Forms.Button
    Friend WithEvents cmdCardStop As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DTPETime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DTPSTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents CBChild As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DataColumn16 As System.Data.DataColumn
    Friend WithEvents RnoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rs_desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents b_desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fl_desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents child_count As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rss_desc As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
