<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRoomSort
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
        Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRoomSort))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.RsnoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RsdescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.rs_price = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.child_count = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataSet1 = New System.Data.DataSet
        Me.DataTable1 = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataColumn2 = New System.Data.DataColumn
        Me.DataColumn3 = New System.Data.DataColumn
        Me.DataColumn4 = New System.Data.DataColumn
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtRsDesc = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RBdel = New System.Windows.Forms.RadioButton
        Me.RBedit = New System.Windows.Forms.RadioButton
        Me.RBnew = New System.Windows.Forms.RadioButton
        Me.cmdOK = New System.Windows.Forms.Button
        Me.txtRsNo = New System.Windows.Forms.TextBox
        Me.txtRsPrice = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.NUDChildCount = New System.Windows.Forms.NumericUpDown
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NUDChildCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        dataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeight = 30
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RsnoDataGridViewTextBoxColumn, Me.RsdescDataGridViewTextBoxColumn, Me.rs_price, Me.child_count})
        Me.DataGridView1.DataMember = "Table1"
        Me.DataGridView1.DataSource = Me.DataSet1
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        dataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        dataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = dataGridViewCellStyle2
        Me.DataGridView1.RowHeadersWidth = 20
        dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.RowsDefaultCellStyle = dataGridViewCellStyle3
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(356, 372)
        Me.DataGridView1.TabIndex = 0
        '
        'RsnoDataGridViewTextBoxColumn
        '
        Me.RsnoDataGridViewTextBoxColumn.DataPropertyName = "rs_no"
        Me.RsnoDataGridViewTextBoxColumn.FillWeight = 80.0!
        Me.RsnoDataGridViewTextBoxColumn.HeaderText = "类别编号"
        Me.RsnoDataGridViewTextBoxColumn.Name = "RsnoDataGridViewTextBoxColumn"
        Me.RsnoDataGridViewTextBoxColumn.ReadOnly = True
        Me.RsnoDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RsnoDataGridViewTextBoxColumn.Width = 80
        '
        'RsdescDataGridViewTextBoxColumn
        '
        Me.RsdescDataGridViewTextBoxColumn.DataPropertyName = "rs_desc"
        Me.RsdescDataGridViewTextBoxColumn.HeaderText = "类别名称"
        Me.RsdescDataGridViewTextBoxColumn.Name = "RsdescDataGridViewTextBoxColumn"
        Me.RsdescDataGridViewTextBoxColumn.ReadOnly = True
        Me.RsdescDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rs_price
        '
        Me.rs_price.DataPropertyName = "rs_price"
        Me.rs_price.FillWeight = 80.0!
        Me.rs_price.HeaderText = "房价"
        Me.rs_price.Name = "rs_price"
        Me.rs_price.ReadOnly = True
        Me.rs_price.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.rs_price.Width = 80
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
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4})
        Me.DataTable1.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"rs_no"}, True)})
        Me.DataTable1.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1}
        Me.DataTable1.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.ColumnName = "rs_no"
        '
        'DataColumn2
        '
        Me.DataColumn2.Caption = "rs_desc"
        Me.DataColumn2.ColumnName = "rs_desc"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "rs_price"
        Me.DataColumn3.DataType = GetType(Integer)
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "child_count"
        Me.DataColumn4.DataType = GetType(Short)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(364, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "类别编号"
        '
        'txtRsDesc
        '
        Me.txtRsDesc.Location = New System.Drawing.Point(436, 92)
        Me.txtRsDesc.Name = "txtRsDesc"
        Me.txtRsDesc.Size = New System.Drawing.Size(100, 21)
        Me.txtRsDesc.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(364, 93)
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
        Me.GroupBox1.Location = New System.Drawing.Point(362, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(174, 47)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "操作"
        '
        'RBdel
        '
        Me.RBdel.AutoSize = True
        Me.RBdel.Location = New System.Drawing.Point(120, 20)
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
        Me.cmdOK.Location = New System.Drawing.Point(436, 196)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 37)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "执行"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'txtRsNo
        '
        Me.txtRsNo.Location = New System.Drawing.Point(436, 65)
        Me.txtRsNo.MaxLength = 2
        Me.txtRsNo.Name = "txtRsNo"
        Me.txtRsNo.Size = New System.Drawing.Size(100, 21)
        Me.txtRsNo.TabIndex = 8
        Me.txtRsNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRsPrice
        '
        Me.txtRsPrice.Location = New System.Drawing.Point(436, 119)
        Me.txtRsPrice.Name = "txtRsPrice"
        Me.txtRsPrice.Size = New System.Drawing.Size(100, 21)
        Me.txtRsPrice.TabIndex = 10
        Me.txtRsPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(364, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 23)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "房价"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(364, 147)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 23)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "子房数"
        '
        'NUDChildCount
        '
        Me.NUDChildCount.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NUDChildCount.Location = New System.Drawing.Point(436, 146)
        Me.NUDChildCount.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUDChildCount.Name = "NUDChildCount"
        Me.NUDChildCount.Size = New System.Drawing.Size(100, 23)
        Me.NUDChildCount.TabIndex = 13
        Me.NUDChildCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmRoomSort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(542, 372)
        Me.Controls.Add(Me.NUDChildCount)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtRsPrice)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtRsNo)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtRsDesc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRoomSort"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "房间类别设置"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NUDChildCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents DataTable1 As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRsDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBdel As System.Windows.Forms.RadioButton
    Friend WithEvents RBedit As System.Windows.Forms.RadioButton
    Friend WithEvents RBnew As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents txtRsNo As System.Windows.Forms.TextBox
    Friend WithEvents txtRsPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents RsnoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RsdescDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rs_price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents child_count As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NUDChildCount As System.Windows.Forms.NumericUpDown
End Class
