<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtUid = New System.Windows.Forms.TextBox()
        Me.txtPWD = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CKpwd = New System.Windows.Forms.CheckBox()
        Me.lbRights = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(433, 216)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(73, 32)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "取消"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(354, 216)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(73, 32)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "确定"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(268, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "用户名(&U)："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUid
        '
        Me.txtUid.Location = New System.Drawing.Point(354, 110)
        Me.txtUid.Name = "txtUid"
        Me.txtUid.Size = New System.Drawing.Size(152, 21)
        Me.txtUid.TabIndex = 1
        '
        'txtPWD
        '
        Me.txtPWD.Location = New System.Drawing.Point(354, 147)
        Me.txtPWD.Name = "txtPWD"
        Me.txtPWD.Size = New System.Drawing.Size(152, 21)
        Me.txtPWD.TabIndex = 3
        Me.txtPWD.UseSystemPasswordChar = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(268, 147)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 21)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "密  码(&P)："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CKpwd
        '
        Me.CKpwd.AutoSize = True
        Me.CKpwd.BackColor = System.Drawing.Color.Transparent
        Me.CKpwd.Location = New System.Drawing.Point(354, 184)
        Me.CKpwd.Name = "CKpwd"
        Me.CKpwd.Size = New System.Drawing.Size(72, 16)
        Me.CKpwd.TabIndex = 4
        Me.CKpwd.Text = "记住密码"
        Me.CKpwd.UseVisualStyleBackColor = False
        '
        'lbRights
        '
        Me.lbRights.BackColor = System.Drawing.Color.Transparent
        Me.lbRights.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbRights.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbRights.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbRights.Location = New System.Drawing.Point(3, 274)
        Me.lbRights.Name = "lbRights"
        Me.lbRights.Size = New System.Drawing.Size(595, 15)
        Me.lbRights.TabIndex = 7
        Me.lbRights.Text = "版权所有 @2015 示例科技(EXAMPLETECH) 保留所有权利(4000000000)"
        Me.lbRights.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmLogin
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(601, 291)
        Me.Controls.Add(Me.lbRights)
        Me.Controls.Add(Me.CKpwd)
        Me.Controls.Add(Me.txtPWD)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtUid)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "示例智能门锁系统登录"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtUid As System.Windows.Forms.TextBox
    Friend WithEvents txtPWD As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CKpwd As System.Windows.Forms.CheckBox
    Friend WithEvents lbRights As System.Windows.Forms.Label

End Class
