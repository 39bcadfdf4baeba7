''' <summary>
''' Runs the main window of a room-management desktop program: it shows one RoomControl tile per
''' room in a flow panel, filters the tiles by the check boxes of a four-group tree, and opens modal
''' dialogs from menus and toolbar buttons. On load it reads system parameters into the shared
''' SysPara, tests the card reader, fills the tree, builds the tiles and checks registration, and a
''' timer repeats that check every 12 hours. Handlers read the shared MyUser.rights string, whose
''' first three characters gate the menu groups. After a dialog saves, only the affected tiles are
''' re-read through FindRoomControl and SetRoomStyle, while tree checks and group check-outs rebuild
''' every tile through FillRooms.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' End stops the whole process once this window has closed, so any other open forms go with it.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        End
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim str_msg As String = "确定直接退出系统？！"
        str_msg &= vbCr & "选择‘是’则直接退出，"
        str_msg &= vbCr & "选择‘否’则备份文件退出，"
        str_msg &= vbCr & "选择‘取消’则不退出。"

        ' Yes exits without a backup, No backs up and then exits, and Cancel keeps the window
        ' open.
        Select Case MsgBox(str_msg, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "即时备份")
            Case MsgBoxResult.Yes
                'exit
            Case MsgBoxResult.No
                ' The backup runs before the close goes ahead. If File.Copy throws inside
                ' BakDatabase, the exception leaves this handler.
                BakDatabase()
            Case MsgBoxResult.Cancel
                ' Setting Cancel keeps the form open, and FormClosed then never fires.
                e.Cancel = True
        End Select
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim boll_sys As New BLL.sys_parameter
        ' SysPara is shared state that this form and other code can read. It must be loaded before
        ' the card reader test, which takes its card_id and com_id.
        SysPara = boll_sys.SelectOne()
        ' COMTest reports failure as the string "0". Failure only shows a message, and loading
        ' carries on.
        If COMTest(SysPara.card_id, SysPara.com_id) = "0" Then
            MsgBox("连接发卡器失败！", MsgBoxStyle.Information, "提示")
        End If
        ' 12 hours × 60 × 60 × 1000 gives 43,200,000 ms, so Timer1_Tick reruns CheckReg twice a
        ' day while the window stays open.
        Timer1.Interval = 12 * 60 * 60 * 1000
        Timer1.Enabled = True
        Timer1.Start()

        ' The four tree groups must be filled before FillRooms, because FillRooms builds its
        ' filter from their child nodes.
        FillTree("room_state")
        FillTree("room_sort")
        FillTree("room_building")
        FillTree("room_floor")
        FillRooms()
        ' CheckReg runs after the tiles are built. An unregistered or expired result only changes
        ' the title and RegSucceed. It does not block the form.
        CheckReg()

        '判断权限
        If Mid(MyUser.rights, 1, 1) <> "1" Then
            MenuItem_frontdesk.Enabled = False
        End If
        If Mid(MyUser.rights, 2, 1) <> "1" Then
            MenuItem_system.Enabled = False
        End If
        ' The third flag controls two menus, manage and help.
        If Mid(MyUser.rights, 3, 1) <> "1" Then
            MenuItem_manage.Enabled = False
            MenuItem_help.Enabled = False
        End If
    End Sub

    Public Sub CheckReg()
        ' RegSucceed is cleared first, so every early Exit Sub below leaves it False.
        RegSucceed = False

        Dim key As String = EvreRel.MyFunctions.GetRegSubKey("software\DradaTia", "redo")
        ' The first check reads the "redo" value under software\DradaTia and compares its
        ' decrypted form with a fixed word. Any mismatch stops before the disk check and leaves
        ' the stored value unchanged.
        If EvreRel.SetGetPWD.DecryptData(key) <> "admin" Then
            MsgBox("系统未注册，请联系软件供应商！", MsgBoxStyle.Information, "提示")
            ' The nested Replace calls turn either of the other two status markers in the title
            ' into the unregistered marker. The title therefore ends with exactly the marker for
            ' this outcome, whatever the previous check left there.
            Me.Text = Replace(Replace(Me.Text, "已注册", "未注册"), "已过期", "未注册")
            Exit Sub
        End If

        ' The second check compares the current disk serial with the one held in the shared
        ' RegModel. A mismatch also blanks the stored "redo" value, so later checks fail at the
        ' first step.
        Dim scode As String = EvreRel.MyFunctions.GetDiskSerialNumber()
        If RegModel.diskcode <> scode Then
            MsgBox("系统未注册，请联系软件供应商！", MsgBoxStyle.Information, "提示")
            Me.Text = Replace(Replace(Me.Text, "已注册", "未注册"), "已过期", "未注册")
            EvreRel.MyFunctions.SetRegSubKey("software\DradaTia", "redo", "")
            Exit Sub
        End If

        ' diff counts whole days from today to end_date. Example: with an end_date 10 days ahead,
        ' diff is 10, which is within 15, so the warning shows and registration still succeeds.
        Dim diff As Short = DateDiff(DateInterval.Day, Today, RegModel.end_date)
        ' Both bounds are inclusive. A date before begin_date or after end_date falls to the
        ' expired branch, which blanks the stored value just as a disk mismatch does.
        If Today() >= RegModel.begin_date And Today() <= RegModel.end_date Then
            If diff <= 15 Then
                MsgBox("系统还有" & diff & "天到期，请及时重新注册！", MsgBoxStyle.Information, "提示")
            End If
            Me.Text = Replace(Replace(Me.Text, "未注册", "已注册"), "已过期", "已注册")
            RegSucceed = True
        Else
            MsgBox("系统已过期，请联系软件供应商！", MsgBoxStyle.Information, "提示")
            Me.Text = Replace(Replace(Me.Text, "未注册", "已过期"), "已注册", "已过期")
            EvreRel.MyFunctions.SetRegSubKey("software\DradaTia", "redo", "")
        End If

    End Sub

    Public Sub FillRooms()
        ' Tiles are disposed before the panel is cleared, because Controls.Clear only detaches
        ' them. A disposed tile leaves the panel, so the loop runs over a copy of the list.
        For Each c As RoomControl.RoomControl In FlowLayoutPanel1.Controls.Cast(Of RoomControl.RoomControl).ToList()
            c.Dispose()
        Next
        FlowLayoutPanel1.Controls.Clear()
        ' The forced collection runs right after the old tiles are released, before the new set is
        ' built.
        GC.Collect()

        '获取勾选信息
        Dim where As String = ""
        ' Find returns the top-level group node by key. The tree must contain nodes keyed
        ' room_state, room_sort, room_building and room_floor, or nodes(0) throws.
        Dim nodes() As TreeNode = TreeView1.Nodes.Find("room_state", False)
        ' A checked group node means "all", so it adds no term. The checked children of a group
        ' are joined with OR into one AND term, so a room matches any one of them.
        Dim terms As String = ""
        If nodes(0).Checked = False Then
            For Each node As TreeNode In nodes(0).Nodes
                If node.Checked Then
                    ' State terms match on the node's visible text, and single quotes are doubled
                    ' so the text stays inside the SQL literal.
                    terms = terms & " or rss_desc='" & Replace(node.Text, "'", "''") & "'"
                End If
            Next
        End If
        ' Mid(terms, 5) drops the leading " or " (4 characters). Example: " or rs_no='A' or
        ' rs_no='B'" becomes "rs_no='A' or rs_no='B'". Then terms is reset for the next group.
        If terms <> "" Then where = where & " and (" & Mid(terms, 5) & ")" : terms = ""
        nodes = TreeView1.Nodes.Find("room_sort", False)
        If nodes(0).Checked = False Then
            For Each node As TreeNode In nodes(0).Nodes
                If node.Checked Then
                    ' Sort terms use the node key, with only the first "sort_" removed. Example:
                    ' key "sort_A" gives rs_no='A'. FillTree builds these keys.
                    terms = terms & " or rs_no='" & Replace(Replace(node.Name, "sort_", "", 1, 1), "'", "''") & "'"
                End If
            Next
        End If
        If terms <> "" Then where = where & " and (" & Mid(terms, 5) & ")" : terms = ""
        nodes = TreeView1.Nodes.Find("room_building", False)
        If nodes(0).Checked = False Then
            For Each node As TreeNode In nodes(0).Nodes
                If node.Checked Then
                    ' The building number goes in unquoted. Example: node "building_3" adds
                    ' "b_no=3".
                    terms = terms & " or b_no=" & Replace(node.Name, "building_", "", 1, 1)
                End If
            Next
        End If
        If terms <> "" Then where = where & " and (" & Mid(terms, 5) & ")" : terms = ""
        nodes = TreeView1.Nodes.Find("room_floor", False)
        If nodes(0).Checked = False Then
            For Each node As TreeNode In nodes(0).Nodes
                If node.Checked Then
                    ' Floor numbers are added unquoted, the same way as building numbers. Example:
                    ' key "floor_2" adds "fl_no=2".
                    terms = terms & " or fl_no=" & Replace(node.Name, "floor_", "", 1, 1)
                End If
            Next
        End If
        If terms <> "" Then where = where & " and (" & Mid(terms, 5) & ")"

        ' Every term starts with " and", so the first match is always the leading one. Example: "
        ' and (b_no=3) and (fl_no=2)" becomes " where (b_no=3) and (fl_no=2)". With no terms, the
        ' where string stays empty and all rooms load.
        If where <> "" Then where = Replace(where, "and", "where", 1, 1)
        Dim boll As New BLL.rooms
        ' The where string is handed to SelectALL as it stands. An empty string means no filter.
        Dim infos = boll.SelectALL(where)

        For i As Short = 0 To infos.Count - 1
            Dim e As New RoomControl.RoomControl
            SetRoomStyle(e, infos(i))

            ' Each new tile gets its own handlers. The state menu opens the state dialog, and a
            ' double-click and all three check-in menu items share one handler.
            AddHandler e.Menu_room_state_Click, AddressOf RightMenu_room_state_click

            AddHandler e.Control_DoubleClick, AddressOf Control_DoubleClick
            AddHandler e.Menu_psal_Click, AddressOf Control_DoubleClick
            AddHandler e.Menu_psal_edit_Click, AddressOf Control_DoubleClick
            AddHandler e.Menu_psal_end_Click, AddressOf Control_DoubleClick

            FlowLayoutPanel1.Controls.Add(e)
        Next
    End Sub

    ''' <summary>
    ''' Applies one room record to a tile. Either argument being Nothing makes it a no-op. The
    ''' tile's Name "room" &amp; r_no is the key FindRoomControl later searches for.
    ''' </summary>
    Private Sub SetRoomStyle(ByRef e As RoomControl.RoomControl, ByVal info As Model.rooms)
        If IsNothing(e) Then Exit Sub
        If IsNothing(info) Then Exit Sub

        With info
            e.Name = "room" & .r_no
            e.RoomNo = .r_no
            e.RoomState = .rss_desc
            e.RoomSort = .rs_desc
            e.ColorBG = EvreRel.MyFunctions.GetRGBColor(.bg_color)
            e.ColorFore = EvreRel.MyFunctions.GetRGBColor(.fore_color)
            ' If the stored background and text colours are the same, the label would be
            ' unreadable, so a white-on-black fallback is used instead.
            If e.ColorBG = e.ColorFore Then
                e.ColorBG = Color.White
                e.ColorFore = Color.Black
            End If

            ' The order of the checks matters: the clean flag sets picture slot 2 first, repair
            ' overrides it, and hire overrides both. A room flagged both repair and hire therefore
            ' shows the hire image.
            If Not .is_clean Then
                e.SetPB(2, 0)
            Else
                e.SetPB(2, 99)
            End If
            ' The menu is enabled only by the empty flag, and repair or hire then disables it. A
            ' room with none of the three flags keeps whatever menu state the tile already had.
            If .is_empty Then
                e.SetMenu(True)
            End If
            If .is_repair Then
                e.SetPB(2, 1)
                e.SetMenu(False)
            End If
            If .is_hire Then
                e.SetPB(2, 2)
                e.SetMenu(False)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shared by a double-click and the three check-in menu items of a tile. It checks the
    ''' front-desk right and the tile's menu state, then opens the check-in dialog with the room
    ''' number filled in.
    ''' </summary>
    Private Sub Control_DoubleClick(ByVal e As RoomControl.RoomControl)
        If Mid(MyUser.rights, 1, 1) <> "1" Then
            MsgBox("无权限！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If Not e.Menu_Enable Then
            MsgBox("该房间不能入住操作！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        frmPsal.txtRno.Text = e.RoomNo
        frmPsal.ShowDialog()
        ' The tile is found from the dialog's room box, not from e, so a number changed inside the
        ' dialog refreshes that room. Only that tile is restyled, with no full FillRooms.
        If frmPsal.SaveOK Then
            Dim ctrl As RoomControl.RoomControl = FindRoomControl(frmPsal.txtRno.Text)

            Dim boll As New BLL.rooms
            Dim info As Model.rooms = boll.SelectOne(ctrl.RoomNo)
            SetRoomStyle(ctrl, info)
        End If
        ' Disposing the default instance makes the next use of frmPsal start from a new form,
        ' without text or SaveOK left over from this use.
        frmPsal.Dispose()
    End Sub

    ''' <summary>
    ''' Changes a room's state through a dialog. The four flags of the chosen state are copied onto
    ''' the room record, the record is saved, and the tile is restyled from a fresh read.
    ''' </summary>
    Private Sub RightMenu_room_state_click(ByVal e As RoomControl.RoomControl)
        If Mid(MyUser.rights, 1, 1) <> "1" Then
            MsgBox("无权限！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        '更改房态
        With frmChangeState
            .txtRno.Text = e.RoomNo
            .lbState.Text = e.RoomState
            .ShowDialog()

            If .SelectOK Then
                'change state
                Dim bll_room As New BLL.rooms
                Dim info_room As Model.rooms = bll_room.SelectOne(e.RoomNo)

                Dim bll_state As New BLL.room_state
                ' SelectedValue of the combo box is the key that the chosen state is loaded by.
                Dim info_state As Model.room_state = bll_state.SelectOne(.CBstate.SelectedValue)

                With info_room
                    .is_clean = info_state.is_clean
                    .is_empty = info_state.is_empty
                    .is_repair = info_state.is_repair
                    .is_hire = info_state.is_hire

                    If bll_room.Update(info_room) Then
                        ' The room is read again after the update, so the tile shows what was
                        ' stored rather than the edited copy in memory.
                        info_room = bll_room.SelectOne(info_room.r_no)
                        SetRoomStyle(e, info_room)

                        ' Changing a room to an empty state also calls EndOne on the bill head for
                        ' that room number.
                        If info_room.is_empty Then
                            Dim boll As New BLL.bill_psal_head
                            boll.EndOne(info_room.r_no)
                        End If

                        MsgBox("设置成功！", MsgBoxStyle.Information, "提示")
                    Else
                        MsgBox("设置失败！", MsgBoxStyle.Information, "提示")
                    End If
                End With
            End If

            ' This Dispose applies to the outer With, the state dialog, because the inner With
            ' info_room has already ended.
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the children of one tree group from its table. Keys carry the prefixes that
    ''' FillRooms strips: state_ (whose filter uses the text instead), sort_, building_ and floor_.
    ''' Clearing drops any check marks the old children had.
    ''' </summary>
    Public Sub FillTree(ByVal nValue As String)
        Dim nodes() As TreeNode
        Select Case nValue
            Case "room_state"
                Dim b As New BLL.room_state
                Dim infos As IList(Of Model.room_state) = b.SelectALL()
                nodes = TreeView1.Nodes.Find("room_state", False)
                nodes(0).Nodes.Clear()
                For i As Short = 0 To infos.Count - 1
                    nodes(0).Nodes.Add("state_" & infos(i).rss_desc, infos(i).rss_desc)
                Next

            Case "room_sort"
                Dim b As New BLL.room_sort
                Dim infos As IList(Of Model.room_sort) = b.SelectALL()
                nodes = TreeView1.Nodes.Find("room_sort", False)
                nodes(0).Nodes.Clear()
                For i As Short = 0 To infos.Count - 1
                    nodes(0).Nodes.Add("sort_" & infos(i).rs_no, infos(i).rs_desc)
                Next

            Case "room_building"
                Dim b As New BLL.room_building
                Dim infos As IList(Of Model.room_building) = b.SelectALL()
                nodes = TreeView1.Nodes.Find("room_building", False)
                nodes(0).Nodes.Clear()
                For i As Short = 0 To infos.Count - 1
                    nodes(0).Nodes.Add("building_" & infos(i).b_no, infos(i).b_desc)
                Next

            Case "room_floor"
                Dim b As New BLL.room_floor
                Dim infos As IList(Of Model.room_floor) = b.SelectALL()
                nodes = TreeView1.Nodes.Find("room_floor", False)
                nodes(0).Nodes.Clear()
                For i As Short = 0 To infos.Count - 1
                    nodes(0).Nodes.Add("floor_" & infos(i).fl_no, infos(i).fl_desc)
                Next

            Case Else
                ' An unknown group name returns before ExpandAll, because nodes was never
                ' assigned.
                Exit Sub
        End Select

        nodes(0).ExpandAll()
    End Sub

    Private Sub MenuItem_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_exit.Click
        Me.Close()
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Menu and tool strips stretch to the client width. The tree fills the height, and the
            ' room panel takes the rest, with 5 pixels left free at the bottom.
            MenuStrip1.Width = Me.ClientSize.Width - MenuStrip1.Left
            ToolStrip1.Width = MenuStrip1.Width

            TreeView1.Height = Me.ClientSize.Height - TreeView1.Top
            FlowLayoutPanel1.SetBounds(FlowLayoutPanel1.Left, FlowLayoutPanel1.Top, Me.ClientSize.Width - FlowLayoutPanel1.Left, Me.ClientSize.Height - FlowLayoutPanel1.Top - 5)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tool_exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tool_exit.Click
        Me.Close()
    End Sub

    Private Sub MenuItem_reg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_reg.Click
        frmReg.ShowDialog()
        frmReg.Dispose()
    End Sub

    Private Sub MenuItem_about_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_about.Click
        frmAbout.lbTitle.Text = Me.Text
        frmAbout.ShowDialog()
        frmAbout.Dispose()
    End Sub

    Private Sub MenuItem_machine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_machine.Click
        frmSysParameter.ShowDialog()
        frmSysParameter.Dispose()
    End Sub

    Private Sub MenuItem_parameter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_parameter.Click
        frmSysParameter2.ShowDialog()
        frmSysParameter2.Dispose()
    End Sub

    Private Sub MenuItem_building_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_building.Click
        frmBuilding.ShowDialog()
        frmBuilding.Dispose()
    End Sub

    Private Sub MenuItem_floor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_floor.Click
        frmFloor.ShowDialog()
        frmFloor.Dispose()
    End Sub

    Private Sub MenuItem_roomsort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_roomsort.Click
        frmRoomSort.ShowDialog()
        frmRoomSort.Dispose()
    End Sub

    Private Sub MenuItem_roomstate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_roomstate.Click
        frmRoomState.ShowDialog()
        frmRoomState.Dispose()
    End Sub

    Private Sub MenuItem_rooms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_rooms.Click
        frmRooms.ShowDialog()
        frmRooms.Dispose()
    End Sub

    Private Sub TreeView1_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCheck
        ' Any check or uncheck in the tree rebuilds every tile with the new filter.
        FillRooms()
    End Sub

    Private Sub tool_psal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tool_psal.Click
        If Mid(MyUser.rights, 1, 1) <> "1" Then
            MsgBox("无权限！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' Unlike the tile path, this opens the check-in dialog with no room number set, and the
        ' room number comes back from the dialog's text box.
        frmPsal.ShowDialog()
        If frmPsal.SaveOK Then
            Dim str_rno As String = frmPsal.txtRno.Text
            Dim ctrl As RoomControl.RoomControl = FindRoomControl(str_rno)

            Dim boll As New BLL.rooms
            Dim info As Model.rooms = boll.SelectOne(ctrl.RoomNo)
            SetRoomStyle(ctrl, info)
        End If
        frmPsal.Dispose()
    End Sub

    ''' <summary>
    ''' Looks up a tile by its "room" &amp; r_no name. If none matches, it returns a new unattached
    ''' blank tile instead of Nothing, so callers can read RoomNo without a null check. Every
    ''' control in the panel is cast to RoomControl, so the panel must hold only room tiles.
    ''' </summary>
    Public Function FindRoomControl(ByVal r_no As String) As RoomControl.RoomControl
        Dim e As New RoomControl.RoomControl
        For Each c As RoomControl.RoomControl In FlowLayoutPanel1.Controls
            If c.Name = "room" & r_no Then
                e = c
                Exit For
            End If
        Next
        Return e
    End Function

    Private Sub tool_psal_edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tool_psal_edit.Click
        ' The edit and end buttons, like the three check-in menu items below, all reuse
        ' tool_psal_Click, with the same rights check and the same dialog.
        tool_psal_Click(tool_psal_edit, New System.EventArgs)
    End Sub

    Private Sub tool_psal_end_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tool_psal_end.Click
        tool_psal_Click(tool_psal_end, New System.EventArgs)
    End Sub

    Private Sub tool_card_test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tool_card_test.Click
        If Mid(MyUser.rights, 1, 1) <> "1" Then
            MsgBox("无权限！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        frmTest.ShowDialog()
        frmTest.Dispose()
    End Sub

    Private Sub tool_psal_team_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tool_psal_team.Click
        If Mid(MyUser.rights, 1, 1) <> "1" Then
            MsgBox("无权限！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        frmTeams.ShowDialog()
        If frmTeams.SaveOK Then
            Dim boll As New BLL.rooms
            Dim bll_dt = frmTeams.DataSet1.Tables(0)
            ' Each row of the first table in the dialog's DataSet1 names one room by its r_no
            ' column, and only those tiles are re-read and restyled.
            For i As Short = 0 To bll_dt.Rows.Count - 1
                Dim str_rno As String = bll_dt.Rows(i)("r_no")
                Dim ctrl As RoomControl.RoomControl = FindRoomControl(str_rno)

                Dim info As Model.rooms = boll.SelectOne(ctrl.RoomNo)
                SetRoomStyle(ctrl, info)
            Next
            bll_dt = Nothing
        End If
        frmTeams.Dispose()
    End Sub

    Private Sub tool_psal_team_end_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tool_psal_team_end.Click
        If Mid(MyUser.rights, 1, 1) <> "1" Then
            MsgBox("无权限！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        frmTeamEnd.ShowDialog()
        If frmTeamEnd.SelectOK Then
            ' Ending a group can change any number of rooms, so all tiles are rebuilt instead of
            ' updated one at a time.
            FillRooms()
        End If
        frmTeamEnd.Dispose()
    End Sub

    Private Sub MenuItem_psal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_psal.Click
        tool_psal_Click(MenuItem_psal, New System.EventArgs)
    End Sub

    Private Sub MenuItem_psal_edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_psal_edit.Click
        tool_psal_Click(MenuItem_psal_edit, New System.EventArgs)
    End Sub

    Private Sub MenuItem_psal_end_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_psal_end.Click
        tool_psal_Click(MenuItem_psal_end, New System.EventArgs)
    End Sub

    Private Sub MenuItem_psal_team_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_psal_team.Click
        tool_psal_team_Click(MenuItem_psal_team, New System.EventArgs)
    End Sub

    Private Sub MenuItem_team_end_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_team_end.Click
        tool_psal_team_end_Click(MenuItem_team_end, New System.EventArgs)
    End Sub

    Private Sub MenuItem_card_test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_card_test.Click
        tool_card_test_Click(MenuItem_card_test, New System.EventArgs)
    End Sub

    Private Sub MenuItem_card_initialize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_card_initialize.Click
        frmCard_Initialize.ShowDialog()
        frmCard_Initialize.Dispose()
    End Sub

    Private Sub MenuItem_card_time_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_card_time.Click
        frmCard_time.ShowDialog()
        frmCard_time.Dispose()
    End Sub

    Private Sub MenuItem_card_address_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_card_address.Click
        ' Address, stop, resume and open all show the same frmCard_room dialog.
        frmCard_room.ShowDialog()
        frmCard_room.Dispose()
    End Sub

    Private Sub MenuItem_card_stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_card_stop.Click
        frmCard_room.ShowDialog()
        frmCard_room.Dispose()
    End Sub

    Private Sub MenuItem_card_resume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_card_resume.Click
        frmCard_room.ShowDialog()
        frmCard_room.Dispose()
    End Sub

    Private Sub MenuItem_card_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_card_open.Click
        frmCard_room.ShowDialog()
        frmCard_room.Dispose()
    End Sub

    Private Sub MenuItem_card_manager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_card_manager.Click
        frmCard_manage.ShowDialog()
        frmCard_manage.Dispose()
    End Sub

    Private Sub MenuItem_card_floor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_card_floor.Click
        frmCard_floor.ShowDialog()
        frmCard_floor.Dispose()
    End Sub

    Private Sub MenuItem_card_clean_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_card_clean.Click
        frmCard_clean.ShowDialog()
        frmCard_clean.Dispose()
    End Sub

    Private Sub MenuItem_card_urgent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_card_urgent.Click
        frmCard_urgent.ShowDialog()
        frmCard_urgent.Dispose()
    End Sub

    Private Sub MenuItem_query_reg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_query_reg.Click
        frmQueryReg.ShowDialog()
        frmQueryReg.Dispose()
    End Sub

    Private Sub MenuItem_imports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_imports.Click
        frmImports.ShowDialog()
        frmImports.Dispose()
    End Sub

    Private Sub MenuItem_card_alert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_card_alert.Click
        frmCard_alert.ShowDialog()
        frmCard_alert.Dispose()
    End Sub

    Private Sub MenuItem_card_project_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_card_project.Click
        frmCard_project.ShowDialog()
        frmCard_project.Dispose()
    End Sub

    Private Sub MenuItem_bak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_bak.Click
        BakDatabase()
    End Sub

    Private Sub BakDatabase()
        '安装目录
        Dim bak_path As String = Application.StartupPath & "\bak"
        If Not System.IO.Directory.Exists(bak_path) Then
            System.IO.Directory.CreateDirectory(bak_path)
        End If

        Dim bak_file As String = Application.StartupPath & "\bak\" & "torvirio_"
        ' The pattern gives two-digit year, month, day, hours, minutes, seconds and hundredths, 14
        ' digits in all. Two backups within the same hundredth would produce the same name, and
        ' File.Copy without overwrite then throws.
        bak_file &= Format(Now(), "yyMMddHHmmssff")
        bak_file &= ".mdb"

        ' The database file torvirio.mdb is copied from the program folder as it stands while the
        ' program runs.
        System.IO.File.Copy(Application.StartupPath & "\torvirio.mdb", bak_file)
        MsgBox("备份成功！文件保存在安装目录下的bak文件夹中，完整文件名是：" & vbCr & bak_file, MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub MenuItem_card_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_card_record.Click
        frmCardRecord.ShowDialog()
        frmCardRecord.Dispose()
    End Sub

    Private Sub MenuItem_card_data_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_card_data.Click
        frmCardData.ShowDialog()
        frmCardData.Dispose()
    End Sub

    Private Sub MenuItem_users_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_users.Click
        ' User management is limited to the uid "admin", not to a rights flag.
        If MyUser.uid <> "admin" Then
            MsgBox("只能管理员设置！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        frmUsers.ShowDialog()
        frmUsers.Dispose()
    End Sub

    Private Sub MenuItem_user_pwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_user_pwd.Click
        frmChangePWD.ShowDialog()
        frmChangePWD.Dispose()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Rechecking every 12 hours can change the title and RegSucceed while the program runs,
        ' for example once end_date has passed.
        CheckReg()
    End Sub
End Class
