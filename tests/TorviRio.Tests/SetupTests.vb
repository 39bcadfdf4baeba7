Imports TorviRio
Imports Mono.Data.Sqlite

''' <summary>Jobs 10, 4, 15 and 14: setup screens, change of a room's state, backup and import.</summary>
Public Class SetupTests
    ''' <summary>
    ''' xUnit creates a new instance of the class for every test, so Reset and then AddRooms run
    ''' again before each test. The rows that other tests add or change never carry over.
    ''' </summary>
    Public Sub New()
        TestDb.Reset()
        TestDb.AddRooms()
    End Sub

    ''' <summary>
    ''' Opens its own connection to torvirio.mdb in TestDb.Folder for each call and returns the
    ''' first column of the first row as a string. The tests use it to read back what the forms
    ''' wrote, apart from the program's own data classes. For example, concatenating columns with ||
    ''' gives one string to compare.
    ''' </summary>
    Private Shared Function Q(ByVal sql As String) As String
        Using cn As New SqliteConnection("Data Source=" & IO.Path.Combine(TestDb.Folder, "torvirio.mdb"))
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                Return CStr(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    ' The board (frmMain, not shown: its Load belongs to the sign-in tests) filled from the fresh
    ' database, admin signed in.
    Private Shared Function Board() As frmMain
        ' The user has to be set before the fill, and the default frmMain from My.Forms is filled
        ' by hand instead of being shown. Later asserts on m, made after saving in another form,
        ' depend on that form refreshing this same instance.
        MainModule.MyUser = New BLL.users().SelectOne("admin")
        Dim m = TorviRio.My.MyProject.Forms.frmMain
        ' These are the keys of the tree's four top-level groups. Nodes() looks them up with
        ' Find(group, False), which searches the top level only.
        For Each n In {"room_state", "room_sort", "room_building", "room_floor"}
            m.FillTree(n)
        Next
        m.FillRooms()
        Return m
    End Function

    ''' <summary>
    ''' Gives each tile in panel order as its number followed by its state, e.g. "1101空净房,1102…".
    ''' StartsWith checks on the result therefore depend on that order.
    ''' </summary>
    Private Shared Function Tiles(ByVal m As frmMain) As String
        Return String.Join(",", m.FlowLayoutPanel1.Controls.Cast(Of RoomControl.RoomControl).Select(Function(t) t.RoomNo & t.RoomState))
    End Function

    ''' <summary>
    ''' Lists the child texts of one top-level group. The (0) index throws if no node has that key.
    ''' </summary>
    Private Shared Function Nodes(ByVal m As frmMain, ByVal group As String) As String
        Return String.Join(",", m.TreeView1.Nodes.Find(group, False)(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
    End Function

    ''' <summary>
    ''' Reads the first column of each grid row; for frmRooms that is the room number.
    ''' </summary>
    Private Shared Function Grid(ByVal g As DataGridView) As String
        Return String.Join(",", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
    End Function

    ' Runs the action; each visible form of type T it opens (a dialog, or the plain Form of
    ' InputBox) is handed once to drive.
    Private Shared Sub OnShown(Of T As Form)(ByVal drive As Action(Of T), ByVal action As Action)
        ' Remembers the forms already driven, so a form that stays visible over several ticks is
        ' not driven twice.
        Dim done As New List(Of Form)
        ' A WinForms Timer ticks on the UI thread from whatever message loop is running. While
        ' action is blocked inside a modal dialog or message box, that loop keeps delivering Tick.
        Dim tm As New Timer With {.Interval = 30}
        AddHandler tm.Tick, Sub()
                                ' The list is copied first because driving a form can close it,
                                ' and closing changes OpenForms while it is being enumerated.
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    ' The type must match exactly (Is), not TypeOf. This lets
                                    ' OnShown(Of Form) pick only plain Form instances such as
                                    ' InputBox's, never the derived dialogs.
                                    If f.GetType() Is GetType(T) AndAlso f.Visible AndAlso Not done.Contains(f) Then
                                        done.Add(f)
                                        drive(CType(f, T))
                                    End If
                                Next
                            End Sub
        tm.Start()
        Try
            action()
        Finally
            ' Disposing in Finally stops the ticks even when action throws. Otherwise a leftover
            ' timer could drive forms in a later test.
            tm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub BuildingFloorAndSortAreKeptAndTheTreeFollows()
        Dim m = Board()
        Dim b = TorviRio.My.MyProject.Forms.frmBuilding
        b.Show()
        ' Choosing New proposes the next building number. The database has two buildings, so the
        ' form offers "3".
        b.RBnew.Checked = True
        Assert.Equal("3", b.CBbno.Text)
        b.txtBdesc.Text = "C栋"
        Assert.Equal({"新增成功！"}, MsgBoxes.Answer(Sub() b.cmdOK.PerformClick()))
        ' Row 2 is the building just added. It has to be current before Edit is chosen so that the
        ' edit applies to it.
        b.DataGridView1.CurrentCell = b.DataGridView1.Rows(2).Cells(0)
        b.RBedit.Checked = True
        b.txtBdesc.Text = "C座"
        Assert.Equal({"编辑成功！"}, MsgBoxes.Answer(Sub() b.cmdOK.PerformClick()))
        Assert.Equal("A栋,B栋,C座", Nodes(m, "room_building"))
        b.RBdel.Checked = True
        ' Deleting asks a question first. "OK" answers that question, and the second box reports
        ' success.
        Assert.Equal({"确定删除楼栋：3 C座？慎重操作！", "删除成功！"}, MsgBoxes.Answer(Sub() b.cmdOK.PerformClick(), "OK"))
        ' Each row is b_no joined to b_desc, e.g. "1A栋". Building 3 is gone from the table.
        Assert.Equal("1A栋,2B栋", Q("select group_concat(b_no||b_desc) from room_building"))
        Assert.Equal("A栋,B栋", Nodes(m, "room_building"))
        b.Close()

        Dim f = TorviRio.My.MyProject.Forms.frmFloor
        f.Show()
        f.RBnew.Checked = True
        f.txtFlDesc.Text = "三楼"
        ' The floor form's messages are answered but not checked. Only the tree's floor group is
        ' compared afterwards.
        MsgBoxes.Answer(Sub() f.cmdOK.PerformClick())
        Assert.Equal("一楼,二楼,三楼", Nodes(m, "room_floor"))
        f.Close()

        ' A one-digit sort code is stored as two digits; the price loses its fraction.
        Dim s = TorviRio.My.MyProject.Forms.frmRoomSort
        s.Show()
        s.RBnew.Checked = True
        s.txtRsNo.Text = "7" : s.txtRsDesc.Text = "大床房" : s.txtRsPrice.Text = "12.7"
        MsgBoxes.Answer(Sub() s.cmdOK.PerformClick())
        ' The row reads "07" + "大床房" + "12".
        Assert.Equal("07大床房12", Q("select rs_no||rs_desc||rs_price from room_sort where rs_desc='大床房'"))
        Assert.Equal("标准间,套房,大床房", Nodes(m, "room_sort"))
        s.Close()
    End Sub

    <Fact>
    Public Sub RoomStateNameAndColoursReachTheTiles()
        Dim m = Board()
        Dim f = TorviRio.My.MyProject.Forms.frmRoomState
        f.Show()
        ' Row 0 is state '01', the state that the board's first tile 1101 is shown in.
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(0)
        f.txtRssDesc.Text = "空房"
        ' What the colour dialog does on OK.
        f.txtBgColor.BackColor = Drawing.Color.FromArgb(1, 2, 3)
        Assert.Equal({"编辑成功！"}, MsgBoxes.Answer(Sub() f.cmdOK.PerformClick()))
        ' The result joins the name, background, foreground and the four flags. "-1-100" reads as
        ' is_clean -1, is_empty -1, is_repair 0, is_hire 0, so editing the name and colours left
        ' the flags unchanged. The background is stored as "1,2,3".
        Assert.Equal("空房|1,2,3|255,255,255|-1-100", Q("select rss_desc||'|'||bg_color||'|'||fore_color||'|'||is_clean||is_empty||is_repair||is_hire from room_state where rss_no='01'"))
        ' The tile shows the new name and colour without a FillRooms call here.
        Dim tile = m.FindRoomControl("1101")
        Assert.Equal("空房", tile.RoomState)
        ' ToArgb compares only the colour values, whereas Color equality also takes its name and
        ' kind into account.
        Assert.Equal(Drawing.Color.FromArgb(1, 2, 3).ToArgb(), tile.ColorBG.ToArgb())
        Assert.StartsWith("空房,", Nodes(m, "room_state"))
        f.Close()
    End Sub

    <Fact>
    Public Sub RoomsAreAddedEditedDeletedAndCopied()
        Dim m = Board()
        Dim f = TorviRio.My.MyProject.Forms.frmRooms
        ' Show runs inside Answer so that any message box raised while the form loads is answered
        ' instead of blocking the test.
        MsgBoxes.Answer(Sub() f.Show())
        ' A range without numbers holding a 4 (CKRno).
        f.RBnew.Checked = True
        ' The range 1139..1151 with CKRno gives 1139, 1150 and 1151. Every number from 1140 to
        ' 1149 holds a 4 and is skipped.
        f.txtRno.Text = "1139" : f.txtRnoEnd.Text = "1151" : f.CKRno.Checked = True
        Assert.Equal({"新增完成！"}, MsgBoxes.Answer(Sub() f.cmdOK.PerformClick()))
        ' New rooms come after the existing ones in the grid.
        Assert.Equal("1101,1102,1201,2101,1139,1150,1151", Grid(f.DataGridView1))
        Assert.Contains("1150空净房", Tiles(m))
        ' Under repair, still clean: the room keeps a state (vi_rooms) and stays on the board.
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(0)
        f.RBedit.Checked = True
        f.RBIsRepair1.Checked = True
        Assert.Equal({"编辑成功！"}, MsgBoxes.Answer(Sub() f.cmdOK.PerformClick()))
        ' Column 8 of the grid holds the room's state name.
        Assert.Equal("维修房", f.DataGridView1.Rows(0).Cells(8).Value)
        Assert.StartsWith("1101维修房,", Tiles(m))
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(0)
        f.RBdel.Checked = True
        ' Row 1 is 1102. "OK" confirms the delete question.
        Assert.Equal({"确定删除当前房间：1102？！", "删除成功！"}, MsgBoxes.Answer(Sub() f.cmdOK.PerformClick(), "OK"))
        Assert.Equal("1101,1201,2101,1139,1150,1151", Grid(f.DataGridView1))
        Assert.DoesNotContain("1102", Tiles(m))
        ' Copy 2101 (building B) to two new numbers.
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(2).Cells(0)
        ' The InputBox is a plain Form. Its text has spaces around both numbers, and the question
        ' shows them trimmed as "3001,3002".
        OnShown(Of Form)(Sub(box)
                             box.Controls.OfType(Of TextBox).First().Text = " 3001, 3002 "
                             box.AcceptButton.PerformClick()
                         End Sub, Sub() Assert.Equal({"确定复制房间：3001,3002？！", "添加完成！"}, MsgBoxes.Answer(Sub() f.cmdCopy.PerformClick(), "OK")))
        ' Each copy takes 2101's sort and building: "3001" + "01" + "2".
        Assert.Equal("3001012,3002012", Q("select group_concat(r_no||rs_no||b_no) from rooms where r_no like '300%'"))
        Assert.Equal("1101,1201,2101,1139,1150,1151,3001,3002", Grid(f.DataGridView1))
        ' Six rooms were left after the delete, and the two copies make eight tiles.
        Assert.Equal(8, m.FlowLayoutPanel1.Controls.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub RoomFiltersMatchBuildingAndFloorByName()
        ' Adds building 3, whose name holds a quote (doubled here for SQL), and room 3101 in it.
        ' The building filter has to cope with that quote.
        TestDb.Exec("insert into room_building values (3,'C''栋'); insert into rooms values ('3101','01',3,1,-1,-1,0,0)")
        Dim f = TorviRio.My.MyProject.Forms.frmRooms
        MsgBoxes.Answer(Sub() f.Show())
        f.RBdel.Checked = True
        ' Index 0 means no building filter, as the reset at the end of this test shows. Index 3 is
        ' C'栋.
        f.CBbnoq.SelectedIndex = 3 ' C'栋
        Assert.Equal("3101", Grid(f.DataGridView1))
        ' Building and floor filters apply together. C'栋 has no room on 二楼, so the grid empties.
        f.CBflnoq.SelectedIndex = 2 ' 二楼
        Assert.Equal("", Grid(f.DataGridView1))
        ' Delete chosen while rooms were listed, then none are left to pick.
        Assert.Equal({"请选择要删除的房间！"}, MsgBoxes.Answer(Sub() f.cmdOK.PerformClick()))
        ' With the building filter cleared and 二楼 still chosen, 1201 is the only room left.
        f.CBbnoq.SelectedIndex = 0
        Assert.Equal("1201", Grid(f.DataGridView1))
        f.Close()
    End Sub

    ' Picks the state in frmChangeState opened from the tile's right-click menu (OK or Cancel).
    Private Shared Function ChangeState(ByVal tile As RoomControl.RoomControl, ByVal rss_no As String, ByVal ok As Boolean, Optional ByVal seen As List(Of String) = Nothing) As List(Of String)
        ' Filled inside the lambda and read after OnShown returns, because Answer only runs within
        ' OnShown's action.
        Dim shown As List(Of String) = Nothing
        OnShown(Of frmChangeState)(Sub(d)
                                       ' Records the room, the current state label, the
                                       ' preselected state and the number of states offered, all
                                       ' before anything is changed.
                                       If seen IsNot Nothing Then seen.AddRange({d.txtRno.Text, d.lbState.Text, d.CBstate.Text, CStr(d.CBstate.Items.Count)})
                                       ' Selects by state number, e.g. "05".
                                       d.CBstate.SelectedValue = rss_no
                                       If ok Then d.cmdOK.PerformClick() Else d.cmdCancel.PerformClick()
                                   End Sub, Sub() shown = MsgBoxes.Answer(Sub() tile.ContextMenuStrip.Items("MenuItem_room_state").PerformClick()))
        Return shown
    End Function

    <Fact>
    Public Sub ChangeStateFromTheTileMenuEndsTheStayOfAnEmptiedRoom()
        ' Makes 1101 occupied (is_empty 0) with an open stay A1.
        TestDb.Exec("update rooms set is_empty=0 where r_no='1101'; insert into bill_psal_head (ono,r_no,begin_time,end_time) values ('A1','1101','2024-01-01 12:00:00','2024-01-02 12:00:00')")
        Dim m = Board()
        Dim tile = m.FindRoomControl("1101")
        Dim seen As New List(Of String)
        Assert.Empty(ChangeState(tile, "06", False, seen))
        ' The dialog preselects the room's current state and offers six states.
        Assert.Equal({"1101", "住净房", "住净房", "6"}, seen)
        ' Cancel saves nothing: "-1000" is clean -1, empty 0, repair 0, hire 0.
        Assert.Equal("-1000", Q("select is_clean||is_empty||is_repair||is_hire from rooms where r_no='1101'"))
        Assert.Equal({"设置成功！"}, ChangeState(tile, "05", True))
        ' State 05 gives "0-1-10", which is not clean, empty, under repair and not hired. The room
        ' becomes empty, so its stay A1 is ended.
        Assert.Equal("0-1-10", Q("select is_clean||is_empty||is_repair||is_hire from rooms where r_no='1101'"))
        Assert.Equal("True", Q("select is_end from bill_psal_head where ono='A1'"))
        Assert.Equal("维修房", tile.RoomState)
        Assert.False(tile.Menu_Enable)
    End Sub

    <Fact>
    Public Sub ChangeStateCopiesAllFourFlagsAndKeepsTheStayOfAnOccupiedRoom()
        ' 1101 is occupied and dirty, with an open stay A1.
        TestDb.Exec("update rooms set is_empty=0, is_clean=0 where r_no='1101'; insert into bill_psal_head (ono,r_no,begin_time,end_time) values ('A1','1101','2024-01-01 12:00:00','2024-01-02 12:00:00')")
        Dim m = Board()
        ChangeState(m.FindRoomControl("1101"), "06", True)
        ' "-100-1" is clean, not empty, not under repair and hired. All four flags come from state
        ' 06, and the room stays occupied.
        Assert.Equal("-100-1", Q("select is_clean||is_empty||is_repair||is_hire from rooms where r_no='1101'"))
        ' Because the room is still not empty, the stay stays open.
        Assert.Equal("False", Q("select is_end from bill_psal_head where ono='A1'"))
    End Sub

    <Fact>
    Public Sub BackupFromTheMenuAndTheNoAnswerOfTheExitQuestion()
        Dim m = Board()
        ' BakDatabase copies from the program's folder; under the test host that is the host's.
        Dim dir As String = Application.StartupPath
        Dim db As String = IO.Path.Combine(dir, "torvirio.mdb")
        Dim bak As String = IO.Path.Combine(dir, "bak")
        ' When no database sits in the host folder, one is copied there for the backup to read and
        ' is deleted afterwards.
        Dim own As Boolean = Not IO.File.Exists(db)
        Dim hadBak As Boolean = IO.Directory.Exists(bak)
        ' Files already in bak are noted so that only the files this test makes are checked and
        ' removed.
        Dim before As String() = If(hadBak, IO.Directory.GetFiles(bak), {})
        If own Then IO.File.Copy(IO.Path.Combine(TestDb.Folder, "torvirio.mdb"), db)
        Try
            Dim shown = MsgBoxes.Answer(Sub() m.MenuItem_bak.PerformClick())
            Dim made = IO.Directory.GetFiles(bak).Except(before).ToList()
            Assert.Single(made)
            ' The name is "torvirio_" followed by fourteen digits and the .mdb extension.
            Assert.Matches("^torvirio_\d{14}\.mdb$", IO.Path.GetFileName(made(0)))
            Assert.Equal(IO.File.ReadAllBytes(db), IO.File.ReadAllBytes(made(0)))
            Assert.StartsWith("备份成功！", shown.Single())
            Assert.EndsWith(IO.Path.GetFileName(made(0)), shown.Single())

            ' The handler is private, so it is called by reflection with new event arguments for
            ' each reply.
            Dim closing = GetType(frmMain).GetMethod("frmMain_FormClosing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            For Each reply In {"Yes", "Cancel", "No"}
                Dim e As New FormClosingEventArgs(CloseReason.UserClosing, False)
                MsgBoxes.Answer(Sub() closing.Invoke(m, {m, e}), reply)
                ' Only Cancel stops the close. Yes and No both leave e.Cancel False.
                Assert.Equal(reply = "Cancel", e.Cancel)
            Next
            ' One of the three replies makes another backup, which gives two new files together
            ' with the menu's.
            Assert.Equal(2, IO.Directory.GetFiles(bak).Except(before).Count())
        Finally
            ' Removes only the files this test created, then the folder and database if the test
            ' made them.
            For Each file In IO.Directory.GetFiles(bak).Except(before)
                IO.File.Delete(file)
            Next
            If Not hadBak Then IO.Directory.Delete(bak)
            If own Then IO.File.Delete(db)
            End Try
    End Sub

    ' An old dradatia.mdb: sorts, areas (buildings), floors and room numbers.
    Private Shared Function OldDatabase(ByVal rooms As String) As String
        Dim old As String = IO.Path.Combine(TestDb.Folder, "dradatia.mdb")
        ' The old file is removed first, so the create table statements do not meet tables left by
        ' an earlier test.
        If IO.File.Exists(old) Then IO.File.Delete(old)
        Using cn As New SqliteConnection("Data Source=" & old)
            cn.Open()
            ' The caller's rooms text is appended to the last insert as its values list, e.g.
            ' "('305','F3','5')".
            Using cmd As New SqliteCommand("create table RoomStyle (rs_code text, rs_name text, rs_price integer);" &
                                           "create table area (a_code integer, a_name text);" &
                                           "create table floor (f_code text, f_id integer, f_name text, a_code integer);" &
                                           "create table roomno (rn_code text, f_code text, rs_code text);" &
                                           "insert into RoomStyle values ('5','单人间',150),('123','豪华间',300);" &
                                           "insert into area values (12,'主楼');" &
                                           "insert into floor values ('F3',3,'三楼',12);" &
                                           "insert into roomno values " & rooms, cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Return old
    End Function

    <Fact>
    Public Sub ImportReplacesSortsBuildingsFloorsAndRooms()
        TestDb.Exec("insert into bill_psal_head (ono,r_no,begin_time,end_time) values ('A1','1101','2024-01-01 12:00:00','2024-01-02 12:00:00')")
        ' Room 305 has sort '5' and room 1306 has sort '23'. The only floor is F3 (number 3) in
        ' area 12.
        Dim old As String = OldDatabase("('305','F3','5'),('1306','F3','23')")
        Dim m = Board()
        Dim f = TorviRio.My.MyProject.Forms.frmImports
        f.Show()
        ' With an empty path the import stops at this prompt.
        Assert.Equal({"请选择数据库文件！"}, MsgBoxes.Answer(Sub() f.cmdImports.PerformClick()))
        f.txtDBpath.Text = IO.Path.Combine(TestDb.Folder, "missing.mdb")
        ' A missing file ends with this message. The four rooms are still there, so nothing was
        ' replaced.
        Assert.Equal("无法打开2010版数据库！", MsgBoxes.Answer(Sub() f.cmdImports.PerformClick(), "OK").Last())
        Assert.Equal("4", Q("select count(*) from rooms"))
        f.txtDBpath.Text = old
        f.CK34.Checked = True
        Assert.Equal("导入成功！", MsgBoxes.Answer(Sub() f.cmdImports.PerformClick(), "OK").Last())
        ' With CK34, "305" is stored as "2305" while the four-digit "1306" is kept. Sort '5'
        ' becomes "05", area 12 becomes the building, and floor F3 becomes floor 3.
        Assert.Equal("1306:23:12:3,2305:05:12:3", Q("select group_concat(r_no||':'||rs_no||':'||b_no||':'||fl_no) from (select * from rooms order by r_no)"))
        ' The import also empties the stays.
        Assert.Equal("0", Q("select count(*) from bill_psal_head"))
        ' Tiles follow the panel's order, not the room numbers.
        Assert.Equal("2305空净房,1306空净房", Tiles(m))
        Assert.Equal("单人间,豪华间", Nodes(m, "room_sort"))
        Assert.Equal("主楼", Nodes(m, "room_building"))
        Assert.Equal("三楼", Nodes(m, "room_floor"))
    End Sub

    <Fact>
    Public Sub ImportPadsSortCodesAndKeepsRoomNumbersWithoutCK34()
        Dim old As String = OldDatabase("('305','F3','7'),('306','F3','123')")
        Dim f = TorviRio.My.MyProject.Forms.frmImports
        f.Show()
        f.txtDBpath.Text = old
        f.CK34.Checked = False
        MsgBoxes.Answer(Sub() f.cmdImports.PerformClick(), "OK")
        ' Sort codes, the sorts' and the rooms' alike: padded to two digits, then the last two kept.
        Assert.Equal("05,23", Q("select group_concat(rs_no) from (select rs_no from room_sort order by rs_no)"))
        ' Without CK34 the numbers stay as "305" and "306". The room sorts "7" and "123" become
        ' "07" and "23".
        Assert.Equal("305:07,306:23", Q("select group_concat(r_no||':'||rs_no) from (select * from rooms order by r_no)"))
    End Sub
End Class
