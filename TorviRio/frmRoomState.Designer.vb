<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRoomState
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRoomState))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.RssnoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RssdescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.is_clean = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.is_empty = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.is_repair = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.is_hire = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.bg_color = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fore_color = New System.Windows.Forms.DataGridViewTextBoxColumn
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtRssDesc = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RBdel = New System.Windows.Forms.RadioButton
        Me.RBedit = New System.Windows.Forms.RadioButton
        Me.RBnew = New System.Windows.Forms.RadioButton
        Me.cmdOK = New System.Windows.Forms.Button
        Me.txtRssNo = New System.Windows.Forms.TextBox
        Me.txtBgColor = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtForeColor = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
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
        Me.DataGridView1.ColumnHeadersHeight = 30
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RssnoDataGridViewTextBoxColumn, Me.RssdescDataGridViewTextBoxColumn, Me.is_clean, Me.is_empty, Me.is_repair, Me.is_hire, Me.bg_color, Me.fore_color})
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
        Me.DataGridView1.Size = New System.Drawing.Size(549, 372)
        Me.DataGridView1.TabIndex = 0
        '
        'RssnoDataGridViewTextBoxColumn
        '
        Me.RssnoDataGridViewTextBoxColumn.DataPropertyName = "rss_no"
        Me.RssnoDataGridViewTextBoxColumn.FillWeight = 80.0!
        Me.RssnoDataGridViewTextBoxColumn.Frozen = True
        Me.RssnoDataGridViewTextBoxColumn.HeaderText = "房态编号"
        Me.RssnoDataGridViewTextBoxColumn.Name = "RssnoDataGridViewTextBoxColumn"
        Me.RssnoDataGridViewTextBoxColumn.ReadOnly = True
        Me.RssnoDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RssnoDataGridViewTextBoxColumn.Width = 80
        '
        'RssdescDataGridViewTextBoxColumn
        '
        Me.RssdescDataGridViewTextBoxColumn.DataPropertyName = "rss_desc"
        Me.RssdescDataGridViewTextBoxColumn.FillWeight = 80.0!
        Me.RssdescDataGridViewTextBoxColumn.Frozen = True
        Me.RssdescDataGridViewTextBoxColumn.HeaderText = "房态名称"
        Me.RssdescDataGridViewTextBoxColumn.Name = "RssdescDataGridViewTextBoxColumn"
        Me.RssdescDataGridViewTextBoxColumn.ReadOnly = True
        Me.RssdescDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RssdescDataGridViewTextBoxColumn.Width = 80
        '
        'is_clean
        '
        Me.is_clean.DataPropertyName = "is_clean"
        Me.is_clean.FillWeight = 50.0!
        Me.is_clean.Frozen = True
        Me.is_clean.HeaderText = "卫生"
        Me.is_clean.Name = "is_clean"
        Me.is_clean.ReadOnly = True
        Me.is_clean.Width = 50
        '
        'is_empty
        '
        Me.is_empty.DataPropertyName = "is_empty"
        Me.is_empty.FillWeight = 50.0!
        Me.is_empty.Frozen = True
        Me.is_empty.HeaderText = "空房"
        Me.is_empty.Name = "is_empty"
        Me.is_empty.ReadOnly = True
        Me.is_empty.Width = 50
        '
        'is_repair
        '
        Me.is_repair.DataPropertyName = "is_repair"
        Me.is_repair.FillWeight = 50.0!
        Me.is_repair.Frozen = True
        Me.is_repair.HeaderText = "维修"
        Me.is_repair.Name = "is_repair"
        Me.is_repair.ReadOnly = True
        Me.is_repair.Width = 50
        '
        'is_hire
        '
        Me.is_hire.DataPropertyName = "is_hire"
        Me.is_hire.FillWeight = 60.0!
        Me.is_hire.Frozen = True
        Me.is_hire.HeaderText = "非出租"
        Me.is_hire.Name = "is_hire"
        Me.is_hire.ReadOnly = True
        Me.is_hire.Width = 60
        '
        'bg_color
        '
        Me.bg_color.DataPropertyName = "bg_color"
        Me.bg_color.FillWeight = 60.0!
        Me.bg_color.HeaderText = "背景色"
        Me.bg_color.Name = "bg_color"
        Me.bg_color.ReadOnly = True
        Me.bg_color.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.bg_color.Width = 60
        '
        'fore_color
        '
        Me.fore_color.DataPropertyName = "fore_color"
        Me.fore_color.FillWeight = 60.0!
        Me.fore_color.HeaderText = "文字色"
        Me.fore_color.Name = "fore_color"
        Me.fore_color.ReadOnly = True
        Me.fore_color.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.fore_color.Width = 60
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8})
        Me.DataTable1.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"rss_no"}, True)})
        Me.DataTable1.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1}
        Me.DataTable1.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.ColumnName = "rss_no"
        '
        'DataColumn2
        '
        Me.DataColumn2.Caption = "rss_desc"
        Me.DataColumn2.ColumnName = "rss_desc"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "is_clean"
        Me.DataColumn3.DataType = GetType(Boolean)
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "is_empty"
        Me.DataColumn4.DataType = GetType(Boolean)
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "is_repair"
        Me.DataColumn5.DataType = GetType(Boolean)
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "is_hire"
        Me.DataColumn6.DataType = GetType(Boolean)
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "bg_color"
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "fore_color"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(557, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "房态编号"
        '
        'txtRssDesc
        '
        Me.txtRssDesc.Location = New System.Drawing.Point(629, 92)
        Me.txtRssDesc.Name = "txtRssDesc"
        Me.txtRssDesc.Size = New System.Drawing.Size(100, 21)
        Me.txtRssDesc.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(557, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "类别名称"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBdel)
        Me.GroupBox1.Controls.Add(Me.RBedit)
        Me.GroupBox1.Controls.Add(Me.RBnew)
        Me.GroupBox1.Location = New System.Drawing.Point(555, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(174, 47)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "操作"
        '
        'RBdel
        '
        Me.RBdel.AutoSize = True
        Me.RBdel.Enabled = False
        Me.RBdel.Location = New System.Drawing.Point(120, 20)
        Me.RBdel.Name = "RBdel"
        Me.RBdel.Size = New System.Drawing.Size(47, 16)
        Me.RBdel.TabIndex = 2
        Me.RBdel.Text = "删除"
        Me.RBdel.UseVisualStyleBackColor = True
        '
        'RBedit
        '
        Me.RBedit.AutoSize = True
        Me.RBedit.Checked = True
        Me.RBedit.Location = New System.Drawing.Point(63, 20)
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
        Me.RBnew.Enabled = False
        Me.RBnew.Location = New System.Drawing.Point(6, 20)
        Me.RBnew.Name = "RBnew"
        Me.RBnew.Size = New System.Drawing.Size(47, 16)
        Me.RBnew.TabIndex = 0
        Me.RBnew.Text = "新增"
        Me.RBnew.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(629, 182)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 37)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "执行"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'txtRssNo
        '
        Me.txtRssNo.Enabled = False
        Me.txtRssNo.Location = New System.Drawing.Point(629, 65)
        Me.txtRssNo.MaxLength = 2
        Me.txtRssNo.Name = "txtRssNo"
        Me.txtRssNo.Size = New System.Drawing.Size(100, 21)
        Me.txtRssNo.TabIndex = 8
        Me.txtRssNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBgColor
        '
        Me.txtBgColor.BackColor = System.Drawing.Color.White
        Me.txtBgColor.Location = New System.Drawing.Point(629, 119)
        Me.txtBgColor.Name = "txtBgColor"
        Me.txtBgColor.ReadOnly = True
        Me.txtBgColor.Size = New System.Drawing.Size(100, 21)
        Me.txtBgColor.TabIndex = 10
        Me.txtBgColor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(557, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 23)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "背景色"
        '
        'txtForeColor
        '
        Me.txtForeColor.BackColor = System.Drawing.Color.White
        Me.txtForeColor.Location = New System.Drawing.Point(629, 146)
        Me.txtForeColor.Name = "txtForeColor"
        Me.txtForeColor.ReadOnly = True
        Me.txtForeColor.Size = New System.Drawing.Size(100, 21)
        Me.txtForeColor.TabIndex = 12
        Me.txtForeColor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(557, 147)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 23)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "文字色"
        '
        'frmRoomState
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(750, 372)
        Me.Controls.Add(Me.txtForeColor)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtBgColor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtRssNo)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtRssDesc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRoomState"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "房态设置"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents DataTable1 As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRssDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBdel As System.Windows.Forms.RadioButton
    Friend WithEvents RBedit As System.Windows.Forms.RadioButton
    Friend WithEvents RBnew As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents txtRssNo As System.Windows.Forms.TextBox
    Friend WithEvents txtBgColor As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents DataColumn6 As System.Data.DataColumn
    Friend WithEvents DataColumn7 As System.Data.DataColumn
    Friend WithEvents DataColumn8 As System.Data.DataColumn
    Friend WithEvents RssnoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RssdescDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents is_clean As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents is_empty As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents is_repair As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents is_hire As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents bg_color As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fore_color As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtForeColor As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
