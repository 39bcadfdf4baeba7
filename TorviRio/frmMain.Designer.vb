<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("房间状态")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("房间类型")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("楼栋")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("楼层")
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.MenuItem_system = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_machine = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_parameter = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_building = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_floor = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_roomsort = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_roomstate = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_rooms = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_users = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_user_pwd = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_bak = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_exit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_frontdesk = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_psal = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_psal_edit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_psal_end = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_psal_team = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_team_end = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_card_test = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_manage = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_card_record = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_card_data = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_card_initialize = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_card_time = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_card_address = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_card_manager = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_card_floor = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_card_clean = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_card_urgent = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_card_stop = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_card_resume = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_card_open = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_card_alert = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_card_project = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_help = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_imports = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_query_reg = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_reg = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_about = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tool_psal = New System.Windows.Forms.ToolStripButton
        Me.tool_psal_edit = New System.Windows.Forms.ToolStripButton
        Me.tool_psal_end = New System.Windows.Forms.ToolStripButton
        Me.tool_psal_team = New System.Windows.Forms.ToolStripButton
        Me.tool_psal_team_end = New System.Windows.Forms.ToolStripButton
        Me.tool_card_test = New System.Windows.Forms.ToolStripButton
        Me.tool_exit = New System.Windows.Forms.ToolStripButton
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_system, Me.MenuItem_frontdesk, Me.MenuItem_manage, Me.MenuItem_help})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuItem_system
        '
        Me.MenuItem_system.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem19, Me.MenuItem_machine, Me.ToolStripMenuItem1, Me.MenuItem_parameter, Me.ToolStripMenuItem3, Me.MenuItem_building, Me.ToolStripMenuItem2, Me.MenuItem_floor, Me.ToolStripMenuItem4, Me.MenuItem_roomsort, Me.ToolStripMenuItem5, Me.MenuItem_roomstate, Me.ToolStripSeparator1, Me.MenuItem_rooms, Me.ToolStripMenuItem6, Me.MenuItem_users, Me.ToolStripMenuItem30, Me.MenuItem_user_pwd, Me.ToolStripSeparator9, Me.MenuItem_bak, Me.ToolStripSeparator6, Me.MenuItem_exit, Me.ToolStripMenuItem7})
        Me.MenuItem_system.Name = "MenuItem_system"
        Me.MenuItem_system.Size = New System.Drawing.Size(83, 20)
        Me.MenuItem_system.Text = "系统设置(&S)"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(180, 6)
        '
        'MenuItem_machine
        '
        Me.MenuItem_machine.Name = "MenuItem_machine"
        Me.MenuItem_machine.Size = New System.Drawing.Size(183, 22)
        Me.MenuItem_machine.Text = "发卡器配置"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(180, 6)
        '
        'MenuItem_parameter
        '
        Me.MenuItem_parameter.Name = "MenuItem_parameter"
        Me.MenuItem_parameter.Size = New System.Drawing.Size(183, 22)
        Me.MenuItem_parameter.Text = "系统默认参数"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(180, 6)
        '
        'MenuItem_building
        '
        Me.MenuItem_building.Name = "MenuItem_building"
        Me.MenuItem_building.Size = New System.Drawing.Size(183, 22)
        Me.MenuItem_building.Text = "楼栋设置"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(180, 6)
        '
        'MenuItem_floor
        '
        Me.MenuItem_floor.Name = "MenuItem_floor"
        Me.MenuItem_floor.Size = New System.Drawing.Size(183, 22)
        Me.MenuItem_floor.Text = "楼层设置"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(180, 6)
        '
        'MenuItem_roomsort
        '
        Me.MenuItem_roomsort.Name = "MenuItem_roomsort"
        Me.MenuItem_roomsort.Size = New System.Drawing.Size(183, 22)
        Me.MenuItem_roomsort.Text = "房间类型设置"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(180, 6)
        '
        'MenuItem_roomstate
        '
        Me.MenuItem_roomstate.Name = "MenuItem_roomstate"
        Me.MenuItem_roomstate.Size = New System.Drawing.Size(183, 22)
        Me.MenuItem_roomstate.Text = "房态设置"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(180, 6)
        '
        'MenuItem_rooms
        '
        Me.MenuItem_rooms.Name = "MenuItem_rooms"
        Me.MenuItem_rooms.Size = New System.Drawing.Size(183, 22)
        Me.MenuItem_rooms.Text = "房间设置"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(180, 6)
        '
        'MenuItem_users
        '
        Me.MenuItem_users.Name = "MenuItem_users"
        Me.MenuItem_users.Size = New System.Drawing.Size(183, 22)
        Me.MenuItem_users.Text = "用户设置"
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(180, 6)
        '
        'MenuItem_user_pwd
        '
        Me.MenuItem_user_pwd.Name = "MenuItem_user_pwd"
        Me.MenuItem_user_pwd.Size = New System.Drawing.Size(183, 22)
        Me.MenuItem_user_pwd.Text = "更改密码"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(180, 6)
        '
        'MenuItem_bak
        '
        Me.MenuItem_bak.Name = "MenuItem_bak"
        Me.MenuItem_bak.Size = New System.Drawing.Size(183, 22)
        Me.MenuItem_bak.Text = "备份系统"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(180, 6)
        '
        'MenuItem_exit
        '
        Me.MenuItem_exit.Name = "MenuItem_exit"
        Me.MenuItem_exit.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.MenuItem_exit.Size = New System.Drawing.Size(183, 22)
        Me.MenuItem_exit.Text = "退出系统"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(180, 6)
        '
        'MenuItem_frontdesk
        '
        Me.MenuItem_frontdesk.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.MenuItem_psal, Me.ToolStripMenuItem8, Me.MenuItem_psal_edit, Me.ToolStripMenuItem9, Me.MenuItem_psal_end, Me.ToolStripMenuItem10, Me.MenuItem_psal_team, Me.ToolStripMenuItem11, Me.MenuItem_team_end, Me.ToolStripMenuItem12, Me.MenuItem_card_test, Me.ToolStripMenuItem13})
        Me.MenuItem_frontdesk.Margin = New System.Windows.Forms.Padding(100, 0, 0, 0)
        Me.MenuItem_frontdesk.Name = "MenuItem_frontdesk"
        Me.MenuItem_frontdesk.Size = New System.Drawing.Size(83, 20)
        Me.MenuItem_frontdesk.Text = "酒店前台(&F)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(115, 6)
        '
        'MenuItem_psal
        '
        Me.MenuItem_psal.Name = "MenuItem_psal"
        Me.MenuItem_psal.Size = New System.Drawing.Size(118, 22)
        Me.MenuItem_psal.Text = "宾客入住"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(115, 6)
        '
        'MenuItem_psal_edit
        '
        Me.MenuItem_psal_edit.Name = "MenuItem_psal_edit"
        Me.MenuItem_psal_edit.Size = New System.Drawing.Size(118, 22)
        Me.MenuItem_psal_edit.Text = "宾客续住"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(115, 6)
        '
        'MenuItem_psal_end
        '
        Me.MenuItem_psal_end.Name = "MenuItem_psal_end"
        Me.MenuItem_psal_end.Size = New System.Drawing.Size(118, 22)
        Me.MenuItem_psal_end.Text = "宾客退房"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(115, 6)
        '
        'MenuItem_psal_team
        '
        Me.MenuItem_psal_team.Name = "MenuItem_psal_team"
        Me.MenuItem_psal_team.Size = New System.Drawing.Size(118, 22)
        Me.MenuItem_psal_team.Text = "团队入住"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(115, 6)
        '
        'MenuItem_team_end
        '
        Me.MenuItem_team_end.Name = "MenuItem_team_end"
        Me.MenuItem_team_end.Size = New System.Drawing.Size(118, 22)
        Me.MenuItem_team_end.Text = "团队退房"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(115, 6)
        '
        'MenuItem_card_test
        '
        Me.MenuItem_card_test.Name = "MenuItem_card_test"
        Me.MenuItem_card_test.Size = New System.Drawing.Size(118, 22)
        Me.MenuItem_card_test.Text = "卡片测试"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(115, 6)
        '
        'MenuItem_manage
        '
        Me.MenuItem_manage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator4, Me.MenuItem_card_record, Me.ToolStripSeparator8, Me.MenuItem_card_data, Me.ToolStripSeparator7, Me.MenuItem_card_initialize, Me.ToolStripMenuItem14, Me.MenuItem_card_time, Me.ToolStripMenuItem15, Me.MenuItem_card_address, Me.ToolStripMenuItem17, Me.MenuItem_card_manager, Me.ToolStripSeparator2, Me.MenuItem_card_floor, Me.ToolStripMenuItem16, Me.MenuItem_card_clean, Me.ToolStripMenuItem18, Me.MenuItem_card_urgent, Me.ToolStripMenuItem20, Me.MenuItem_card_stop, Me.ToolStripMenuItem21, Me.MenuItem_card_resume, Me.ToolStripMenuItem22, Me.MenuItem_card_open, Me.ToolStripMenuItem23, Me.MenuItem_card_alert, Me.ToolStripMenuItem28, Me.MenuItem_card_project, Me.ToolStripMenuItem29})
        Me.MenuItem_manage.Margin = New System.Windows.Forms.Padding(100, 0, 0, 0)
        Me.MenuItem_manage.Name = "MenuItem_manage"
        Me.MenuItem_manage.Size = New System.Drawing.Size(83, 20)
        Me.MenuItem_manage.Text = "管理部门(&M)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(163, 6)
        '
        'MenuItem_card_record
        '
        Me.MenuItem_card_record.Name = "MenuItem_card_record"
        Me.MenuItem_card_record.Size = New System.Drawing.Size(166, 22)
        Me.MenuItem_card_record.Text = "制卡记录"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(163, 6)
        '
        'MenuItem_card_data
        '
        Me.MenuItem_card_data.Name = "MenuItem_card_data"
        Me.MenuItem_card_data.Size = New System.Drawing.Size(166, 22)
        Me.MenuItem_card_data.Text = "开门记录(数据卡)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(163, 6)
        '
        'MenuItem_card_initialize
        '
        Me.MenuItem_card_initialize.Name = "MenuItem_card_initialize"
        Me.MenuItem_card_initialize.Size = New System.Drawing.Size(166, 22)
        Me.MenuItem_card_initialize.Text = "初始化卡"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(163, 6)
        '
        'MenuItem_card_time
        '
        Me.MenuItem_card_time.Name = "MenuItem_card_time"
        Me.MenuItem_card_time.Size = New System.Drawing.Size(166, 22)
        Me.MenuItem_card_time.Text = "时间卡"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(163, 6)
        '
        'MenuItem_card_address
        '
        Me.MenuItem_card_address.Name = "MenuItem_card_address"
        Me.MenuItem_card_address.Size = New System.Drawing.Size(166, 22)
        Me.MenuItem_card_address.Text = "地址卡"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(163, 6)
        '
        'MenuItem_card_manager
        '
        Me.MenuItem_card_manager.Name = "MenuItem_card_manager"
        Me.MenuItem_card_manager.Size = New System.Drawing.Size(166, 22)
        Me.MenuItem_card_manager.Text = "总管卡"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(163, 6)
        '
        'MenuItem_card_floor
        '
        Me.MenuItem_card_floor.Name = "MenuItem_card_floor"
        Me.MenuItem_card_floor.Size = New System.Drawing.Size(166, 22)
        Me.MenuItem_card_floor.Text = "楼层卡"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(163, 6)
        '
        'MenuItem_card_clean
        '
        Me.MenuItem_card_clean.Name = "MenuItem_card_clean"
        Me.MenuItem_card_clean.Size = New System.Drawing.Size(166, 22)
        Me.MenuItem_card_clean.Text = "清洁卡"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(163, 6)
        '
        'MenuItem_card_urgent
        '
        Me.MenuItem_card_urgent.Name = "MenuItem_card_urgent"
        Me.MenuItem_card_urgent.Size = New System.Drawing.Size(166, 22)
        Me.MenuItem_card_urgent.Text = "应急卡"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(163, 6)
        '
        'MenuItem_card_stop
        '
        Me.MenuItem_card_stop.Name = "MenuItem_card_stop"
        Me.MenuItem_card_stop.Size = New System.Drawing.Size(166, 22)
        Me.MenuItem_card_stop.Text = "终止卡"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(163, 6)
        '
        'MenuItem_card_resume
        '
        Me.MenuItem_card_resume.Name = "MenuItem_card_resume"
        Me.MenuItem_card_resume.Size = New System.Drawing.Size(166, 22)
        Me.MenuItem_card_resume.Text = "恢复卡"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(163, 6)
        '
        'MenuItem_card_open
        '
        Me.MenuItem_card_open.Name = "MenuItem_card_open"
        Me.MenuItem_card_open.Size = New System.Drawing.Size(166, 22)
        Me.MenuItem_card_open.Text = "常开卡"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(163, 6)
        '
        'MenuItem_card_alert
        '
        Me.MenuItem_card_alert.Name = "MenuItem_card_alert"
        Me.MenuItem_card_alert.Size = New System.Drawing.Size(166, 22)
        Me.MenuItem_card_alert.Text = "报警卡"
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(163, 6)
        '
        'MenuItem_card_project
        '
        Me.MenuItem_card_project.Name = "MenuItem_card_project"
        Me.MenuItem_card_project.Size = New System.Drawing.Size(166, 22)
        Me.MenuItem_card_project.Text = "工程卡"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(163, 6)
        '
        'MenuItem_help
        '
        Me.MenuItem_help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator5, Me.MenuItem_imports, Me.ToolStripMenuItem27, Me.MenuItem_query_reg, Me.ToolStripMenuItem26, Me.MenuItem_reg, Me.ToolStripMenuItem24, Me.MenuItem_about, Me.ToolStripMenuItem25})
        Me.MenuItem_help.Margin = New System.Windows.Forms.Padding(100, 0, 0, 0)
        Me.MenuItem_help.Name = "MenuItem_help"
        Me.MenuItem_help.Size = New System.Drawing.Size(59, 20)
        Me.MenuItem_help.Text = "帮助(&H)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(175, 6)
        '
        'MenuItem_imports
        '
        Me.MenuItem_imports.Name = "MenuItem_imports"
        Me.MenuItem_imports.Size = New System.Drawing.Size(178, 22)
        Me.MenuItem_imports.Text = "从旧版导入数据"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(175, 6)
        '
        'MenuItem_query_reg
        '
        Me.MenuItem_query_reg.Name = "MenuItem_query_reg"
        Me.MenuItem_query_reg.Size = New System.Drawing.Size(178, 22)
        Me.MenuItem_query_reg.Text = "查酒店代码和序列号"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(175, 6)
        '
        'MenuItem_reg
        '
        Me.MenuItem_reg.Name = "MenuItem_reg"
        Me.MenuItem_reg.Size = New System.Drawing.Size(178, 22)
        Me.MenuItem_reg.Text = "系统注册"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(175, 6)
        '
        'MenuItem_about
        '
        Me.MenuItem_about.Name = "MenuItem_about"
        Me.MenuItem_about.Size = New System.Drawing.Size(178, 22)
        Me.MenuItem_about.Text = "关于系统"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(175, 6)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tool_psal, Me.tool_psal_edit, Me.tool_psal_end, Me.tool_psal_team, Me.tool_psal_team_end, Me.tool_card_test, Me.tool_exit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(792, 76)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tool_psal
        '
        Me.tool_psal.Image = CType(resources.GetObject("tool_psal.Image"), System.Drawing.Image)
        Me.tool_psal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tool_psal.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tool_psal.Name = "tool_psal"
        Me.tool_psal.Size = New System.Drawing.Size(57, 73)
        Me.tool_psal.Text = "宾客入住"
        Me.tool_psal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tool_psal_edit
        '
        Me.tool_psal_edit.Image = CType(resources.GetObject("tool_psal_edit.Image"), System.Drawing.Image)
        Me.tool_psal_edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tool_psal_edit.Margin = New System.Windows.Forms.Padding(20, 1, 0, 2)
        Me.tool_psal_edit.Name = "tool_psal_edit"
        Me.tool_psal_edit.Size = New System.Drawing.Size(57, 73)
        Me.tool_psal_edit.Text = "宾客续住"
        Me.tool_psal_edit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tool_psal_end
        '
        Me.tool_psal_end.Image = CType(resources.GetObject("tool_psal_end.Image"), System.Drawing.Image)
        Me.tool_psal_end.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tool_psal_end.Margin = New System.Windows.Forms.Padding(20, 1, 0, 2)
        Me.tool_psal_end.Name = "tool_psal_end"
        Me.tool_psal_end.Size = New System.Drawing.Size(57, 73)
        Me.tool_psal_end.Text = "宾客退房"
        Me.tool_psal_end.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tool_psal_team
        '
        Me.tool_psal_team.Image = CType(resources.GetObject("tool_psal_team.Image"), System.Drawing.Image)
        Me.tool_psal_team.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tool_psal_team.Margin = New System.Windows.Forms.Padding(20, 1, 0, 2)
        Me.tool_psal_team.Name = "tool_psal_team"
        Me.tool_psal_team.Size = New System.Drawing.Size(57, 73)
        Me.tool_psal_team.Text = "团队入住"
        Me.tool_psal_team.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tool_psal_team_end
        '
        Me.tool_psal_team_end.Image = CType(resources.GetObject("tool_psal_team_end.Image"), System.Drawing.Image)
        Me.tool_psal_team_end.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tool_psal_team_end.Margin = New System.Windows.Forms.Padding(20, 1, 0, 2)
        Me.tool_psal_team_end.Name = "tool_psal_team_end"
        Me.tool_psal_team_end.Size = New System.Drawing.Size(57, 73)
        Me.tool_psal_team_end.Text = "团队退房"
        Me.tool_psal_team_end.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tool_card_test
        '
        Me.tool_card_test.Image = CType(resources.GetObject("tool_card_test.Image"), System.Drawing.Image)
        Me.tool_card_test.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tool_card_test.Margin = New System.Windows.Forms.Padding(20, 1, 0, 2)
        Me.tool_card_test.Name = "tool_card_test"
        Me.tool_card_test.Size = New System.Drawing.Size(57, 73)
        Me.tool_card_test.Text = "卡片测试"
        Me.tool_card_test.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tool_exit
        '
        Me.tool_exit.Image = CType(resources.GetObject("tool_exit.Image"), System.Drawing.Image)
        Me.tool_exit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tool_exit.Margin = New System.Windows.Forms.Padding(20, 1, 0, 2)
        Me.tool_exit.Name = "tool_exit"
        Me.tool_exit.Size = New System.Drawing.Size(57, 73)
        Me.tool_exit.Text = "退出系统"
        Me.tool_exit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TreeView1
        '
        Me.TreeView1.CheckBoxes = True
        Me.TreeView1.Location = New System.Drawing.Point(-2, 103)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "room_state"
        TreeNode1.Text = "房间状态"
        TreeNode2.Name = "room_sort"
        TreeNode2.Text = "房间类型"
        TreeNode3.Name = "room_building"
        TreeNode3.Text = "楼栋"
        TreeNode4.Name = "room_floor"
        TreeNode4.Text = "楼层"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4})
        Me.TreeView1.Size = New System.Drawing.Size(180, 464)
        Me.TreeView1.TabIndex = 4
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(184, 103)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(596, 451)
        Me.FlowLayoutPanel1.TabIndex = 5
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "示范智能门锁系统V2015---未注册"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuItem_system As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_machine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_parameter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_building As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_floor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_roomsort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_rooms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_frontdesk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_psal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_psal_edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_psal_end As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_psal_team As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_team_end As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_card_test As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_roomstate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_manage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_card_initialize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_card_time As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_card_address As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_card_manager As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_card_floor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_card_clean As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_card_urgent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_card_stop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_card_resume As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_card_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_reg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_about As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tool_psal As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool_psal_edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool_psal_end As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool_psal_team As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool_psal_team_end As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool_card_test As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool_exit As System.Windows.Forms.ToolStripButton
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_query_reg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_imports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_card_alert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_card_project As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_bak As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_card_record As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_card_data As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_users As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_user_pwd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
