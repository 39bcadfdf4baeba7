<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImports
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImports))
        Me.lbTitle = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDBpath = New System.Windows.Forms.TextBox()
        Me.cmdSelect = New System.Windows.Forms.Button()
        Me.cmdImports = New System.Windows.Forms.Button()
        Me.CK34 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lbTitle
        '
        Me.lbTitle.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbTitle.ForeColor = System.Drawing.Color.Red
        Me.lbTitle.Location = New System.Drawing.Point(4, 3)
        Me.lbTitle.Name = "lbTitle"
        Me.lbTitle.Size = New System.Drawing.Size(388, 33)
        Me.lbTitle.TabIndex = 0
        Me.lbTitle.Text = "2008/2010升级到2013"
        Me.lbTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "旧版数据库"
        '
        'txtDBpath
        '
        Me.txtDBpath.Location = New System.Drawing.Point(101, 58)
        Me.txtDBpath.Name = "txtDBpath"
        Me.txtDBpath.ReadOnly = True
        Me.txtDBpath.Size = New System.Drawing.Size(216, 21)
        Me.txtDBpath.TabIndex = 2
        '
        'cmdSelect
        '
        Me.cmdSelect.Location = New System.Drawing.Point(323, 56)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(52, 23)
        Me.cmdSelect.TabIndex = 3
        Me.cmdSelect.Text = "浏览"
        Me.cmdSelect.UseVisualStyleBackColor = True
        '
        'cmdImports
        '
        Me.cmdImports.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdImports.Location = New System.Drawing.Point(129, 109)
        Me.cmdImports.Name = "cmdImports"
        Me.cmdImports.Size = New System.Drawing.Size(138, 61)
        Me.cmdImports.TabIndex = 4
        Me.cmdImports.Text = "导入数据"
        Me.cmdImports.UseVisualStyleBackColor = True
        '
        'CK34
        '
        Me.CK34.AutoSize = True
        Me.CK34.Location = New System.Drawing.Point(101, 87)
        Me.CK34.Name = "CK34"
        Me.CK34.Size = New System.Drawing.Size(216, 16)
        Me.CK34.TabIndex = 5
        Me.CK34.Text = "多栋房间编号原三位升级为四位编号"
        Me.CK34.UseVisualStyleBackColor = True
        '
        'frmImports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(397, 198)
        Me.Controls.Add(Me.CK34)
        Me.Controls.Add(Me.cmdImports)
        Me.Controls.Add(Me.cmdSelect)
        Me.Controls.Add(Me.txtDBpath)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImports"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "数据导入"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbTitle As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDBpath As System.Windows.Forms.TextBox
    Friend WithEvents cmdSelect As System.Windows.Forms.Button
    Friend WithEvents cmdImports As System.Windows.Forms.Button
    Friend WithEvents CK34 As System.Windows.Forms.CheckBox
End Class
