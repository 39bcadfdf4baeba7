<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RoomControl
    Inherits System.Windows.Forms.UserControl

#Region " Windows 窗体设计器生成的代码 "

    '该调用是 Windows 窗体设计器所必需的。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RoomControl))
        Me.lbBG = New System.Windows.Forms.Label
        Me.pb1 = New System.Windows.Forms.PictureBox
        Me.pb2 = New System.Windows.Forms.PictureBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_psal = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_psal_edit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_psal_end = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_room_state = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.lbSort = New System.Windows.Forms.Label
        Me.lbState = New System.Windows.Forms.Label
        Me.lbNo = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pb3 = New System.Windows.Forms.PictureBox
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.pb3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbBG
        '
        Me.lbBG.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbBG.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbBG.Location = New System.Drawing.Point(0, 0)
        Me.lbBG.Margin = New System.Windows.Forms.Padding(0)
        Me.lbBG.Name = "lbBG"
        Me.lbBG.Size = New System.Drawing.Size(65, 60)
        Me.lbBG.TabIndex = 0
        '
        'pb1
        '
        Me.pb1.Location = New System.Drawing.Point(1, 61)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(18, 18)
        Me.pb1.TabIndex = 1
        Me.pb1.TabStop = False
        '
        'pb2
        '
        Me.pb2.Location = New System.Drawing.Point(23, 61)
        Me.pb2.Name = "pb2"
        Me.pb2.Size = New System.Drawing.Size(18, 18)
        Me.pb2.TabIndex = 2
        Me.pb2.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.MenuItem_psal, Me.ToolStripMenuItem1, Me.MenuItem_psal_edit, Me.ToolStripMenuItem2, Me.MenuItem_psal_end, Me.ToolStripMenuItem3, Me.MenuItem_room_state, Me.ToolStripMenuItem4})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(119, 122)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(115, 6)
        '
        'MenuItem_psal
        '
        Me.MenuItem_psal.Name = "MenuItem_psal"
        Me.MenuItem_psal.Size = New System.Drawing.Size(118, 22)
        Me.MenuItem_psal.Text = "宾客入住"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(115, 6)
        '
        'MenuItem_psal_edit
        '
        Me.MenuItem_psal_edit.Name = "MenuItem_psal_edit"
        Me.MenuItem_psal_edit.Size = New System.Drawing.Size(118, 22)
        Me.MenuItem_psal_edit.Text = "宾客续住"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(115, 6)
        '
        'MenuItem_psal_end
        '
        Me.MenuItem_psal_end.Name = "MenuItem_psal_end"
        Me.MenuItem_psal_end.Size = New System.Drawing.Size(118, 22)
        Me.MenuItem_psal_end.Text = "宾客退房"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(115, 6)
        '
        'MenuItem_room_state
        '
        Me.MenuItem_room_state.Name = "MenuItem_room_state"
        Me.MenuItem_room_state.Size = New System.Drawing.Size(118, 22)
        Me.MenuItem_room_state.Text = "房态态置"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(115, 6)
        '
        'lbSort
        '
        Me.lbSort.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbSort.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbSort.ForeColor = System.Drawing.Color.Blue
        Me.lbSort.Location = New System.Drawing.Point(0, 2)
        Me.lbSort.Name = "lbSort"
        Me.lbSort.Size = New System.Drawing.Size(65, 16)
        Me.lbSort.TabIndex = 3
        Me.lbSort.Text = "单人房"
        Me.lbSort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbState
        '
        Me.lbState.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbState.ForeColor = System.Drawing.Color.Blue
        Me.lbState.Location = New System.Drawing.Point(0, 19)
        Me.lbState.Name = "lbState"
        Me.lbState.Size = New System.Drawing.Size(65, 16)
        Me.lbState.TabIndex = 4
        Me.lbState.Text = "空净房"
        Me.lbState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbNo
        '
        Me.lbNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbNo.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lbNo.ForeColor = System.Drawing.Color.Blue
        Me.lbNo.Location = New System.Drawing.Point(0, 35)
        Me.lbNo.Name = "lbNo"
        Me.lbNo.Size = New System.Drawing.Size(65, 23)
        Me.lbNo.TabIndex = 5
        Me.lbNo.Text = "1001"
        Me.lbNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "sweep.gif")
        Me.ImageList1.Images.SetKeyName(1, "repair.gif")
        Me.ImageList1.Images.SetKeyName(2, "hire.gif")
        Me.ImageList1.Images.SetKeyName(3, "clock.gif")
        Me.ImageList1.Images.SetKeyName(4, "leave.gif")
        '
        'pb3
        '
        Me.pb3.Location = New System.Drawing.Point(45, 61)
        Me.pb3.Name = "pb3"
        Me.pb3.Size = New System.Drawing.Size(18, 18)
        Me.pb3.TabIndex = 6
        Me.pb3.TabStop = False
        '
        'RoomControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.pb3)
        Me.Controls.Add(Me.lbNo)
        Me.Controls.Add(Me.lbState)
        Me.Controls.Add(Me.lbSort)
        Me.Controls.Add(Me.pb2)
        Me.Controls.Add(Me.pb1)
        Me.Controls.Add(Me.lbBG)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "RoomControl"
        Me.Size = New System.Drawing.Size(65, 80)
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.pb3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    'RoomControl 重写 Dispose，以清理组件列表。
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

    Friend WithEvents lbBG As System.Windows.Forms.Label
    Friend WithEvents pb1 As System.Windows.Forms.PictureBox
    Friend WithEvents pb2 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItem_psal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbSort As System.Windows.Forms.Label
    Friend WithEvents lbState As System.Windows.Forms.Label
    Friend WithEvents lbNo As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pb3 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_psal_edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_psal_end As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_room_state As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
#End Region

End Class
