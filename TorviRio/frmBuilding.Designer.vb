<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuilding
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBuilding))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.BnoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BdescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataSet1 = New System.Data.DataSet
        Me.DataTable1 = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataColumn2 = New System.Data.DataColumn
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBdesc = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RBdel = New System.Windows.Forms.RadioButton
        Me.RBedit = New System.Windows.Forms.RadioButton
        Me.RBnew = New System.Windows.Forms.RadioButton
        Me.CBbno = New System.Windows.Forms.ComboBox
        Me.cmdOK = New System.Windows.Forms.Button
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
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BnoDataGridViewTextBoxColumn, Me.BdescDataGridViewTextBoxColumn})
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
        'BnoDataGridViewTextBoxColumn
        '
        Me.BnoDataGridViewTextBoxColumn.DataPropertyName = "b_no"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BnoDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.BnoDataGridViewTextBoxColumn.FillWeight = 80.0!
        Me.BnoDataGridViewTextBoxColumn.HeaderText = "楼栋编号"
        Me.BnoDataGridViewTextBoxColumn.Name = "BnoDataGridViewTextBoxColumn"
        Me.BnoDataGridViewTextBoxColumn.ReadOnly = True
        Me.BnoDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.BnoDataGridViewTextBoxColumn.Width = 80
        '
        'BdescDataGridViewTextBoxColumn
        '
        Me.BdescDataGridViewTextBoxColumn.DataPropertyName = "b_desc"
        Me.BdescDataGridViewTextBoxColumn.HeaderText = "楼栋名称"
        Me.BdescDataGridViewTextBoxColumn.Name = "BdescDataGridViewTextBoxColumn"
        Me.BdescDataGridViewTextBoxColumn.ReadOnly = True
        Me.BdescDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2})
        Me.DataTable1.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"b_no"}, True)})
        Me.DataTable1.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1}
        Me.DataTable1.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.ColumnName = "b_no"
        Me.DataColumn1.DataType = GetType(Short)
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "b_desc"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(277, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "楼栋编号"
        '
        'txtBdesc
        '
        Me.txtBdesc.Location = New System.Drawing.Point(349, 83)
        Me.txtBdesc.Name = "txtBdesc"
        Me.txtBdesc.Size = New System.Drawing.Size(100, 21)
        Me.txtBdesc.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(277, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "楼栋名称"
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
        'CBbno
        '
        Me.CBbno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBbno.FormattingEnabled = True
        Me.CBbno.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.CBbno.Location = New System.Drawing.Point(349, 57)
        Me.CBbno.Name = "CBbno"
        Me.CBbno.Size = New System.Drawing.Size(100, 20)
        Me.CBbno.TabIndex = 6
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
        'frmBuilding
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(457, 305)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.CBbno)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtBdesc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBuilding"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "楼栋设置"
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
    Friend WithEvents BnoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BdescDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBdesc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBdel As System.Windows.Forms.RadioButton
    Friend WithEvents RBedit As System.Windows.Forms.RadioButton
    Friend WithEvents RBnew As System.Windows.Forms.RadioButton
    Friend WithEvents CBbno As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
End Class
