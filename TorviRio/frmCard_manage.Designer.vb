<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCard_manage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCard_manage))
        Me.cmdCard = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DTPSTime = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DTPETime = New System.Windows.Forms.DateTimePicker()
        Me.CKlock = New System.Windows.Forms.CheckBox()
        Me.CKsame = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'cmdCard
        '
        Me.cmdCard.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdCard.Location = New System.Drawing.Point(127, 121)
        Me.cmdCard.Name = "cmdCard"
        Me.cmdCard.Size = New System.Drawing.Size(150, 56)
        Me.cmdCard.TabIndex = 73
        Me.cmdCard.Text = "制总管卡"
        Me.cmdCard.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 72
        Me.Label2.Text = "使用时间"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(168, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 19)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "总管卡"
        '
        'DTPSTime
        '
        Me.DTPSTime.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTPSTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPSTime.Location = New System.Drawing.Point(90, 68)
        Me.DTPSTime.Name = "DTPSTime"
        Me.DTPSTime.Size = New System.Drawing.Size(127, 21)
        Me.DTPSTime.TabIndex = 76
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(223, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 77
        Me.Label3.Text = "->"
        '
        'DTPETime
        '
        Me.DTPETime.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTPETime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPETime.Location = New System.Drawing.Point(246, 68)
        Me.DTPETime.Name = "DTPETime"
        Me.DTPETime.Size = New System.Drawing.Size(127, 21)
        Me.DTPETime.TabIndex = 78
        '
        'CKlock
        '
        Me.CKlock.AutoSize = True
        Me.CKlock.Location = New System.Drawing.Point(33, 152)
        Me.CKlock.Name = "CKlock"
        Me.CKlock.Size = New System.Drawing.Size(60, 16)
        Me.CKlock.TabIndex = 94
        Me.CKlock.Text = "开反锁"
        Me.CKlock.UseVisualStyleBackColor = True
        '
        'CKsame
        '
        Me.CKsame.AutoSize = True
        Me.CKsame.Checked = True
        Me.CKsame.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CKsame.Location = New System.Drawing.Point(33, 130)
        Me.CKsame.Name = "CKsame"
        Me.CKsame.Size = New System.Drawing.Size(84, 16)
        Me.CKsame.TabIndex = 93
        Me.CKsame.Text = "不挂失前卡"
        Me.CKsame.UseVisualStyleBackColor = True
        '
        'frmCard_manage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 203)
        Me.Controls.Add(Me.CKlock)
        Me.Controls.Add(Me.CKsame)
        Me.Controls.Add(Me.DTPETime)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DTPSTime)
        Me.Controls.Add(Me.cmdCard)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCard_manage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "总管卡"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCard As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTPSTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DTPETime As System.Windows.Forms.DateTimePicker
    Friend WithEvents CKlock As System.Windows.Forms.CheckBox
    Friend WithEvents CKsame As System.Windows.Forms.CheckBox
End Class
