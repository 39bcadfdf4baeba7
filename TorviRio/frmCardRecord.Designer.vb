<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCardRecord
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCardRecord))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.DTPBeginTime = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.DTPEndTime = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtContents = New System.Windows.Forms.TextBox
        Me.cmdQuery = New System.Windows.Forms.Button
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.cmdDel = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.CBCardType = New System.Windows.Forms.ComboBox
        Me.CBrno = New System.Windows.Forms.ComboBox
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdLostCard = New System.Windows.Forms.Button
        Me.DataColumn12 = New System.Data.DataColumn
        Me.RnoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.createuser = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cardno = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cardtype = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.r_no = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.child_no = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cname = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cardcontent = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.b_no = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fl_no = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.is_lost = New System.Windows.Forms.DataGridViewCheckBoxColumn
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(243, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "制卡记录查询"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "房间编号"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(142, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "制卡时间"
        '
        'DTPBeginTime
        '
        Me.DTPBeginTime.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTPBeginTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPBeginTime.Location = New System.Drawing.Point(201, 42)
        Me.DTPBeginTime.Name = "DTPBeginTime"
        Me.DTPBeginTime.Size = New System.Drawing.Size(134, 21)
        Me.DTPBeginTime.TabIndex = 37
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(341, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "->"
        '
        'DTPEndTime
        '
        Me.DTPEndTime.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTPEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPEndTime.Location = New System.Drawing.Point(364, 42)
        Me.DTPEndTime.Name = "DTPEndTime"
        Me.DTPEndTime.Size = New System.Drawing.Size(134, 21)
        Me.DTPEndTime.TabIndex = 39
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 73)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "卡类别"
        '
        'txtContents
        '
        Me.txtContents.Location = New System.Drawing.Point(201, 70)
        Me.txtContents.Name = "txtContents"
        Me.txtContents.Size = New System.Drawing.Size(297, 21)
        Me.txtContents.TabIndex = 43
        '
        'cmdQuery
        '
        Me.cmdQuery.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdQuery.Location = New System.Drawing.Point(504, 42)
        Me.cmdQuery.Name = "cmdQuery"
        Me.cmdQuery.Size = New System.Drawing.Size(64, 48)
        Me.cmdQuery.TabIndex = 44
        Me.cmdQuery.Text = "查询"
        Me.cmdQuery.UseVisualStyleBackColor = True
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8, Me.DataColumn9, Me.DataColumn10, Me.DataColumn11, Me.DataColumn12})
        Me.DataTable1.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "idd"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "ddate"
        Me.DataColumn2.DataType = GetType(Date)
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "cardno"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "createuser"
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "cardtype"
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "r_no"
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "cname"
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "cardcontent"
        '
        'DataColumn9
        '
        Me.DataColumn9.ColumnName = "b_no"
        Me.DataColumn9.DataType = GetType(Short)
        '
        'DataColumn10
        '
        Me.DataColumn10.ColumnName = "fl_no"
        Me.DataColumn10.DataType = GetType(Short)
        '
        'DataColumn11
        '
        Me.DataColumn11.ColumnName = "is_lost"
        Me.DataColumn11.DataType = GetType(Boolean)
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeight = 40
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RnoDataGridViewTextBoxColumn, Me.createuser, Me.cardno, Me.cardtype, Me.r_no, Me.child_no, Me.cname, Me.cardcontent, Me.idd, Me.b_no, Me.fl_no, Me.is_lost})
        Me.DataGridView1.DataMember = "Table1"
        Me.DataGridView1.DataSource = Me.DataSet1
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DataGridView1.Location = New System.Drawing.Point(0, 97)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.RowHeadersWidth = 20
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(810, 279)
        Me.DataGridView1.TabIndex = 45
        '
        'cmdDel
        '
        Me.cmdDel.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdDel.Location = New System.Drawing.Point(727, 42)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(80, 48)
        Me.cmdDel.TabIndex = 46
        Me.cmdDel.Text = "删除列表制卡记录"
        Me.cmdDel.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(142, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "内容"
        '
        'CBCardType
        '
        Me.CBCardType.FormattingEnabled = True
        Me.CBCardType.Items.AddRange(New Object() {"宾客卡", "初始化卡", "总管卡", "楼层卡", "清洁卡", "应急卡", "终止卡", "恢复卡", "常开卡", "时间卡", "地址卡"})
        Me.CBCardType.Location = New System.Drawing.Point(71, 70)
        Me.CBCardType.Name = "CBCardType"
        Me.CBCardType.Size = New System.Drawing.Size(65, 20)
        Me.CBCardType.TabIndex = 47
        '
        'CBrno
        '
        Me.CBrno.FormattingEnabled = True
        Me.CBrno.Location = New System.Drawing.Point(71, 42)
        Me.CBrno.Name = "CBrno"
        Me.CBrno.Size = New System.Drawing.Size(65, 20)
        Me.CBrno.TabIndex = 48
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(573, 42)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(64, 48)
        Me.cmdPrint.TabIndex = 51
        Me.cmdPrint.Text = "打印"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdLostCard
        '
        Me.cmdLostCard.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdLostCard.Location = New System.Drawing.Point(642, 42)
        Me.cmdLostCard.Name = "cmdLostCard"
        Me.cmdLostCard.Size = New System.Drawing.Size(80, 48)
        Me.cmdLostCard.TabIndex = 52
        Me.cmdLostCard.Text = "制挂失卡"
        Me.cmdLostCard.UseVisualStyleBackColor = True
        '
        'DataColumn12
        '
        Me.DataColumn12.ColumnName = "child_no"
        Me.DataColumn12.DataType = GetType(Short)
        '
        'RnoDataGridViewTextBoxColumn
        '
        Me.RnoDataGridViewTextBoxColumn.DataPropertyName = "ddate"
        Me.RnoDataGridViewTextBoxColumn.FillWeight = 130.0!
        Me.RnoDataGridViewTextBoxColumn.HeaderText = "时间"
        Me.RnoDataGridViewTextBoxColumn.Name = "RnoDataGridViewTextBoxColumn"
        Me.RnoDataGridViewTextBoxColumn.ReadOnly = True
        Me.RnoDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RnoDataGridViewTextBoxColumn.Width = 130
        '
        'createuser
        '
        Me.createuser.DataPropertyName = "createuser"
        Me.createuser.FillWeight = 60.0!
        Me.createuser.HeaderText = "制卡"
        Me.createuser.Name = "createuser"
        Me.createuser.ReadOnly = True
        Me.createuser.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.createuser.Width = 60
        '
        'cardno
        '
        Me.cardno.DataPropertyName = "cardno"
        Me.cardno.FillWeight = 80.0!
        Me.cardno.HeaderText = "卡号"
        Me.cardno.Name = "cardno"
        Me.cardno.ReadOnly = True
        Me.cardno.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cardno.Width = 80
        '
        'cardtype
        '
        Me.cardtype.DataPropertyName = "cardtype"
        Me.cardtype.FillWeight = 60.0!
        Me.cardtype.HeaderText = "卡类别"
        Me.cardtype.Name = "cardtype"
        Me.cardtype.ReadOnly = True
        Me.cardtype.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cardtype.Width = 60
        '
        'r_no
        '
        Me.r_no.DataPropertyName = "r_no"
        Me.r_no.FillWeight = 50.0!
        Me.r_no.HeaderText = "房间编号"
        Me.r_no.Name = "r_no"
        Me.r_no.ReadOnly = True
        Me.r_no.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.r_no.Width = 50
        '
        'child_no
        '
        Me.child_no.DataPropertyName = "child_no"
        Me.child_no.FillWeight = 50.0!
        Me.child_no.HeaderText = "子房"
        Me.child_no.Name = "child_no"
        Me.child_no.ReadOnly = True
        Me.child_no.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.child_no.Width = 50
        '
        'cname
        '
        Me.cname.DataPropertyName = "cname"
        Me.cname.HeaderText = "客户"
        Me.cname.Name = "cname"
        Me.cname.ReadOnly = True
        Me.cname.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cardcontent
        '
        Me.cardcontent.DataPropertyName = "cardcontent"
        Me.cardcontent.FillWeight = 200.0!
        Me.cardcontent.HeaderText = "卡内容"
        Me.cardcontent.Name = "cardcontent"
        Me.cardcontent.ReadOnly = True
        Me.cardcontent.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cardcontent.Width = 200
        '
        'idd
        '
        Me.idd.DataPropertyName = "idd"
        Me.idd.HeaderText = "idd"
        Me.idd.Name = "idd"
        Me.idd.ReadOnly = True
        Me.idd.Visible = False
        '
        'b_no
        '
        Me.b_no.DataPropertyName = "b_no"
        Me.b_no.HeaderText = "b_no"
        Me.b_no.Name = "b_no"
        Me.b_no.ReadOnly = True
        Me.b_no.Visible = False
        '
        'fl_no
        '
        Me.fl_no.DataPropertyName = "fl_no"
        Me.fl_no.HeaderText = "fl_no"
        Me.fl_no.Name = "fl_no"
        Me.fl_no.ReadOnly = True
        Me.fl_no.Visible = False
        '
        'is_lost
        '
        Me.is_lost.DataPropertyName = "is_lost"
        Me.is_lost.HeaderText = "is_lost"
        Me.is_lost.Name = "is_lost"
        Me.is_lost.ReadOnly = True
        Me.is_lost.Visible = False
        '
        'frmCardRecord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(810, 376)
        Me.Controls.Add(Me.cmdLostCard)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.CBrno)
        Me.Controls.Add(Me.CBCardType)
        Me.Controls.Add(Me.cmdDel)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.cmdQuery)
        Me.Controls.Add(Me.txtContents)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DTPEndTime)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DTPBeginTime)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmCardRecord"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "制卡记录"
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DTPBeginTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DTPEndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtContents As System.Windows.Forms.TextBox
    Friend WithEvents cmdQuery As System.Windows.Forms.Button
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
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents cmdDel As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CBCardType As System.Windows.Forms.ComboBox
    Friend WithEvents CBrno As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdLostCard As System.Windows.Forms.Button
    Friend WithEvents DataColumn9 As System.Data.DataColumn
    Friend WithEvents DataColumn10 As System.Data.DataColumn
    Friend WithEvents DataColumn11 As System.Data.DataColumn
    Friend WithEvents DataColumn12 As System.Data.DataColumn
    Friend WithEvents RnoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents createuser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cardno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cardtype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents r_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents child_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cardcontent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents b_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fl_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents is_lost As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
