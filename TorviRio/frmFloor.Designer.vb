<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmFloor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFloor))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.FlnoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FldescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataSet1 = New System.Data.DataSet()
        Me.DataTable1 = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFlDesc = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RBdel = New System.Windows.Forms.RadioButton()
        Me.RBedit = New System.Windows.Forms.RadioButton()
        Me.RBnew = New System.Windows.Forms.RadioButton()
        Me.CBflno = New System.Windows.Forms.ComboBox()
        Me.cmdOK = New System.Windows.Forms.Button()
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
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FlnoDataGridViewTextBoxColumn, Me.FldescDataGridViewTextBoxColumn})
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
        Me.DataGridView1.Size = New System.Drawing.Size(269, 305)
        Me.DataGridView1.TabIndex = 0
        '
        'FlnoDataGridViewTextBoxColumn
        '
        Me.FlnoDataGridViewTextBoxColumn.DataPropertyName = "fl_no"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FlnoDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.FlnoDataGridViewTextBoxColumn.HeaderText = "楼层编号"
        Me.FlnoDataGridViewTextBoxColumn.Name = "FlnoDataGridViewTextBoxColumn"
        Me.FlnoDataGridViewTextBoxColumn.ReadOnly = True
        Me.FlnoDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FldescDataGridViewTextBoxColumn
        '
        Me.FldescDataGridViewTextBoxColumn.DataPropertyName = "fl_desc"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FldescDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.FldescDataGridViewTextBoxColumn.HeaderText = "楼层名称"
        Me.FldescDataGridViewTextBoxColumn.Name = "FldescDataGridViewTextBoxColumn"
        Me.FldescDataGridViewTextBoxColumn.ReadOnly = True
        Me.FldescDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2})
        Me.DataTable1.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"fl_no"}, True)})
        Me.DataTable1.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1}
        Me.DataTable1.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.ColumnName = "fl_no"
        Me.DataColumn1.DataType = GetType(Short)
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "fl_desc"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(277, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "楼层编号"
        '
        'txtFlDesc
        '
        Me.txtFlDesc.Location = New System.Drawing.Point(349, 83)
        Me.txtFlDesc.Name = "txtFlDesc"
        Me.txtFlDesc.Size = New System.Drawing.Size(100, 21)
        Me.txtFlDesc.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(277, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "楼层名称"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBdel)
        Me.GroupBox1.Controls.Add(Me.RBedit)
        Me.GroupBox1.Controls.Add(Me.RBnew)
        Me.GroupBox1.Location = New System.Drawing.Point(275, 3)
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
        'CBflno
        '
        Me.CBflno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBflno.FormattingEnabled = True
        Me.CBflno.Location = New System.Drawing.Point(349, 57)
        Me.CBflno.Name = "CBflno"
        Me.CBflno.Size = New System.Drawing.Size(100, 20)
        Me.CBflno.TabIndex = 6
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(349, 110)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 37)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "执行"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmFloor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(457, 305)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.CBflno)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtFlDesc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFloor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "楼层设置"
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
    Friend WithEvents txtFlDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBdel As System.Windows.Forms.RadioButton
    Friend WithEvents RBedit As System.Windows.Forms.RadioButton
    Friend WithEvents RBnew As System.Windows.Forms.RadioButton
    Friend WithEvents CBflno As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents FlnoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FldescDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
