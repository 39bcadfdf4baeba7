Imports System.Reflection
Imports TorviRio

''' <summary>Jobs 3 and 5 without cards: check in, edit and check out in frmPsal; team check-in and check-out.</summary>
Public Class StayTests
    ''' <summary>
    ''' Holds an exception thrown while driving a dialog in a timer tick. Run throws it again after
    ''' the action returns, so a failed assert inside a dialog fails the test.
    ''' </summary>
    Private dialogError As Exception

    Public Sub New()
        TestDb.Reset()
        TestDb.AddRooms()
        ' The user is built in memory rather than read from the database. One test later changes
        ' rights to take front-desk access away.
        MainModule.MyUser = New Model.users With {.uid = "admin", .uname = "admin", .rights = "111"}
        ' Read once per test. A test that changes sys_parameter has to read it again.
        MainModule.SysPara = New BLL.sys_parameter().SelectOne()
    End Sub

    ''' <summary>A stay from 2030-05-01 14:00 to 2030-05-03 12:00 for guest Li; an open one occupies the room.</summary>
    Private Shared Sub Stay(ByVal ono As String, ByVal r_no As String, Optional ByVal teams As String = "", Optional ByVal is_end As Integer = 0)
        ' Inserts a stay with a count of 2. Only an open stay (is_end 0) also marks its room as
        ' not empty.
        TestDb.Exec(String.Format("insert into bill_psal_head (ono,r_no,begin_time,end_time,t_count,teams,clients,is_end) values ('{0}','{1}','2030-05-01 14:00:00','2030-05-03 12:00:00',2,'{2}','Li',{3});", ono, r_no, teams, is_end) &
                    If(is_end = 0, "update rooms set is_empty=0 where r_no='" & r_no & "';", ""))
    End Sub

    Private Shared Function Board() As frmMain
        Dim main = TorviRio.My.MyProject.Forms.frmMain
        For Each branch In {"room_state", "room_sort", "room_building", "room_floor"}
            main.FillTree(branch)
        Next
        main.FillRooms()
        Return main
    End Function

    Private Shared Sub Invoke(ByVal target As Object, ByVal handler As String)
        ' Calls a private event handler by name, passing the target itself as sender.
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {target, EventArgs.Empty})
    End Sub

    Private Shared Sub DoubleClickTile(ByVal main As frmMain, ByVal r_no As String)
        ' Runs the tile's double-click handler on its number label, which is what opens frmPsal
        ' for that room.
        Invoke(main.FindRoomControl(r_no), "lbNo_DoubleClick")
    End Sub

    ''' <summary>Once a dialog of type T shows, does what the user does in it, then closes it if still open.</summary>
    Private Sub WhenShown(Of T As Form)(ByVal act As Action(Of T))
        ' This WinForms Timer ticks on the UI thread from the modal loop of the dialog that the
        ' action opens.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                   If f Is Nothing Then Exit Sub
                                   ' The timer is stopped and disposed before act runs. Modal
                                   ' boxes that act opens would otherwise let it tick again on the
                                   ' same form, and a nested WhenShown starts its own timer.
                                   timer.Stop()
                                   timer.Dispose()
                                   Try
                                       act(f)
                                   Catch ex As Exception
                                       dialogError = ex
                                   End Try
                                   ' Closing the form lets its ShowDialog return so the action can
                                   ' go on.
                                   If f.Visible Then f.Close()
                               End Sub
        timer.Start()
    End Sub

    Private Function Run(ByVal action As Action, ByVal ParamArray buttons() As String) As List(Of String)
        dialogError = Nothing
        Dim shown = MsgBoxes.Answer(action, buttons)
        If dialogError IsNot Nothing Then Throw dialogError
        Return shown
    End Function

    <Fact>
    Public Sub CheckInFromTileSavesStayAndTileTurnsOccupied()
        Dim main = Board()
        Dim loaded As String = ""
        WhenShown(Of frmPsal)(Sub(f)
                                  ' Records the state, sort and price loaded for 1102, along with
                                  ' the number of CBChild entries.
                                  loaded = f.txtState.Text & "/" & f.txtSort.Text & "/" & f.txtSalPrice.Text & "/" & f.CBChild.Items.Count
                                  f.txtClients.Text = "Wang"
                                  f.cmdOK.PerformClick()
                              End Sub)
        Assert.Equal({"保存成功！"}, Run(Sub() DoubleClickTile(main, "1102")))
        Assert.Equal("空净房/套房/500/3", loaded)
        Dim stay = New BLL.bill_psal_head().SelectByRno("1102")
        Assert.Equal("Wang", stay.clients)
        ' The order number is generated with fifteen characters.
        Assert.Equal(15, stay.ono.Length)
        Assert.Equal("住净房", main.FindRoomControl("1102").RoomState)
    End Sub

    <Fact>
    Public Sub CheckInAsksForRoomAndRefusesLeaveBeforeCheckIn()
        Dim main = Board()
        Dim begin, leave As Date
        WhenShown(Of frmPsal)(Sub(f)
                                  f.cmdOK.PerformClick()
                                  f.txtRno.Text = "9999"
                                  f.cmdOK.PerformClick()
                                  f.DTPLeaveTime.Value = f.DTPBeginTime.Value.AddHours(-1)
                                  begin = f.DTPBeginTime.Value
                                  leave = f.DTPLeaveTime.Value
                              End Sub)
        ' OK with no room gives two boxes, and room 9999 gives two more. A leave time earlier than
        ' check-in is refused and then reset.
        Assert.Equal({"请确定房号！", "保存失败！", "该房间不存在！", "保存失败！", "离开日期必须大于入住时间！"}, Run(Sub() main.tool_psal.PerformClick()))
        ' Put back to the next day at sys_parameter.leave_time.
        Assert.Equal(begin.Date.AddDays(1).AddHours(12), leave)
        ' None of the tries saved a stay.
        Assert.Equal(0, CInt(Query("select count(*) from bill_psal_head")))
    End Sub

    <Fact>
    Public Sub EditFillsTheOpenStayAndKeepsItsOrderNumber()
        ' 1101 has an ended stay 100 and an open stay 200. Editing has to load 200.
        Stay("100", "1101", "", -1)
        Stay("200", "1101")
        Dim main = Board()
        Dim loaded As String = ""
        WhenShown(Of frmPsal)(Sub(f)
                                  ' The room number is locked while a stay is edited.
                                  loaded = f.txtOno.Text & "/" & f.txtClients.Text & "/" & f.NUDtcount.Value & "/" & f.txtRno.Enabled
                                  f.txtRemark.Text = "late"
                                  f.cmdOK.PerformClick()
                              End Sub)
        Assert.Equal({"保存成功！"}, Run(Sub() DoubleClickTile(main, "1101")))
        Assert.Equal("200/Li/2/False", loaded)
        ' Saving an edit adds no row.
        Assert.Equal(2, CInt(Query("select count(*) from bill_psal_head")))
        Assert.Equal("late", Query("select remark from bill_psal_head where ono='200'"))
    End Sub

    <Fact>
    Public Sub CheckOutWithoutCardEndsStayAndEmptiesRoomButRefusesRoomWithoutStay()
        ' leave_clean is changed after the constructor has read SysPara, so SysPara is read again.
        TestDb.Exec("update sys_parameter set leave_clean=-1")
        MainModule.SysPara = New BLL.sys_parameter().SelectOne()
        Stay("200", "1101")
        Dim main = Board()
        WhenShown(Of frmPsal)(Sub(f) f.cmdPsalEndNoCard.PerformClick())
        Assert.Equal({"退房成功！"}, Run(Sub() DoubleClickTile(main, "1101")))
        Assert.True(CBool(Query("select is_end from bill_psal_head where ono='200'")))
        ' The end time becomes the time of check-out.
        Assert.InRange(CDate(Query("select end_time from bill_psal_head where ono='200'")), Now.AddMinutes(-1), Now)
        Assert.Equal("空净房", main.FindRoomControl("1101").RoomState)

        ' 1102 has no open stay, so check-out from the toolbar is refused.
        WhenShown(Of frmPsal)(Sub(f)
                                  f.txtRno.Text = "1102"
                                  f.cmdPsalEndNoCard.PerformClick()
                              End Sub)
        Assert.Equal({"该房间没有入住信息！"}, Run(Sub() main.tool_psal_end.PerformClick()))
    End Sub

    <Fact>
    Public Sub RepairAndHiredTilesAndUserWithoutFrontDeskRightsAreRefused()
        ' 1201 is under repair, and 2101 is occupied and hired.
        TestDb.Exec("update rooms set is_clean=0, is_repair=-1 where r_no='1201'; update rooms set is_empty=0, is_hire=-1 where r_no='2101'")
        Dim main = Board()
        Assert.Equal({"该房间不能入住操作！", "该房间不能入住操作！"}, Run(Sub()
                                                                      DoubleClickTile(main, "1201")
                                                                      DoubleClickTile(main, "2101")
                                                                  End Sub))
        ' With the first right at 0, the tile double-click, team check-in and team check-out are
        ' each refused.
        MainModule.MyUser.rights = "011"
        Assert.Equal({"无权限！", "无权限！", "无权限！"}, Run(Sub()
                                                          DoubleClickTile(main, "1101")
                                                          main.tool_psal_team.PerformClick()
                                                          main.tool_psal_team_end.PerformClick()
                                                      End Sub))
    End Sub

    <Fact>
    Public Sub TeamCheckInSavesOneStayPerListedRoomUnderTheTeam()
        ' 1201 is occupied, so it is not offered to the team.
        Stay("200", "1201")
        Dim main = Board()
        Dim offered As String = "", doors As String = ""
        WhenShown(Of frmTeams)(Sub(f)
                                   ' Lists each sort with its free rooms, e.g. "标准间:1101 2101".
                                   offered = String.Join(",", f.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(s) s.Text & ":" & String.Join(" ", s.Nodes.Cast(Of TreeNode).Select(Function(r) r.Text))))
                                   For Each r_no In {"1101", "1102"}
                                       f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find(r_no, True)(0)
                                       Invoke(f, "TreeView1_DoubleClick")
                                   Next
                                   ' Registered before cmdSelect opens frmRoomSelect. CBChild
                                   ' index 2 gives 2101 the suffix "-02".
                                   WhenShown(Of frmRoomSelect)(Sub(s)
                                                                   s.TreeView1.Nodes.Find("2101", True)(0).Checked = True
                                                                   s.CBChild.SelectedIndex = 2
                                                                   s.cmdOK.PerformClick()
                                                               End Sub)
                                   f.cmdSelect.PerformClick()
                                   doors = f.txtRno2.Text
                                   f.txtTeams.Text = "TourA"
                                   f.DataGridView1.CurrentCell = f.DataGridView1(0, 0)
                                   f.cmdOK.PerformClick()
                               End Sub)
        Assert.Equal({"您选择的房间是：2101-02！", "确定入住列表中的房间？！", "保存成功！"}, Run(Sub() main.tool_psal_team.PerformClick()))
        Assert.Equal("标准间:1101 2101,套房:1102", offered)
        Assert.Equal("2101-02", doors)
        ' Only the two rooms in the list were saved under TourA. The room picked through
        ' frmRoomSelect went into txtRno2.
        Assert.Equal("1101,1102", Query("select group_concat(r_no) from (select r_no from bill_psal_head where teams='TourA' and is_end=0 order by r_no)"))
        Assert.Equal("住净房", main.FindRoomControl("1101").RoomState)
        Assert.Equal("住净房", main.FindRoomControl("1102").RoomState)
    End Sub

    <Fact>
    Public Sub TeamCheckInAndCheckOutNameTheRoomsThatFail()
        Stay("201", "1101", "TourA")
        Stay("202", "2101", "TourA")
        ' These triggers make the insert for 1102 and the update for 2101 fail.
        TestDb.Exec("create trigger no_1102 before insert on bill_psal_head when new.r_no='1102' begin select raise(abort,'locked'); end;" &
                    "create trigger no_2101 before update on bill_psal_head when new.r_no='2101' begin select raise(abort,'locked'); end;")
        Dim main = Board()
        WhenShown(Of frmTeams)(Sub(f)
                                   For Each r_no In {"1102", "1201"}
                                       f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find(r_no, True)(0)
                                       Invoke(f, "TreeView1_DoubleClick")
                                   Next
                                   f.txtTeams.Text = "TourB"
                                   f.DataGridView1.CurrentCell = f.DataGridView1(0, 0)
                                   f.cmdOK.PerformClick()
                               End Sub)
        Assert.Equal({"确定入住列表中的房间？！", "房间：1102入住失败！", "保存失败！"}, Run(Sub() main.tool_psal_team.PerformClick()))
        WhenShown(Of frmTeamEnd)(Sub(f)
                                     ' Index 0 is an empty entry, so index 1 is the first team,
                                     ' TourA.
                                     f.CBteam.SelectedIndex = 1
                                     f.cmdOK.PerformClick()
                                 End Sub)
        Assert.Equal({"以下房间退房失败： 2101"}, Run(Sub() main.tool_psal_team_end.PerformClick()))
        ' 1101 is ended and left empty and dirty. 2101's update was blocked, so it stays occupied.
        Assert.Equal("空脏房", main.FindRoomControl("1101").RoomState)
        Assert.Equal("住净房", main.FindRoomControl("2101").RoomState)
    End Sub

    <Fact>
    Public Sub TeamCheckOutEndsThatTeamsStaysAndEmptiesItsRooms()
        Stay("201", "1101", "TourA")
        Stay("202", "2101", "TourA")
        Stay("203", "1201")
        Stay("204", "1102", "TourB")
        Dim main = Board()
        Dim teams As String = "", rows As String = ""
        WhenShown(Of frmTeamEnd)(Sub(f)
                                     teams = String.Join(",", f.CBteam.Items.Cast(Of String))
                                     f.CBteam.SelectedIndex = 1
                                     rows = String.Join(",", f.DataSet1.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("r_no") & "/" & r("rs_desc") & "/" & r("teams")))
                                     f.cmdOK.PerformClick()
                                 End Sub)
        Assert.Equal({"团队退房成功！"}, Run(Sub() main.tool_psal_team_end.PerformClick()))
        ' The team list starts with an empty entry.
        Assert.Equal(",TourA,TourB", teams)
        Assert.Equal("1101/标准间/TourA,2101/标准间/TourA", rows)
        ' Only TourA's stays end. Stay 203 (no team) and TourB's 204 stay open.
        Assert.Equal("201,202", Query("select group_concat(ono) from (select ono from bill_psal_head where is_end<>0 order by ono)"))
        Assert.Equal("空脏房", main.FindRoomControl("1101").RoomState)
        Assert.Equal("空脏房", main.FindRoomControl("2101").RoomState)
        Assert.Equal("住净房", main.FindRoomControl("1102").RoomState)
    End Sub

    <Fact>
    Public Sub TeamCheckOutRefusesNoTeamAndTeamWithoutRooms()
        Stay("204", "1102", "TourB")
        Dim main = Board()
        WhenShown(Of frmTeamEnd)(Sub(f)
                                     ' OK before a team is chosen is refused.
                                     f.cmdOK.PerformClick()
                                     ' The team's last room was checked out after the list was read.
                                     Call New BLL.bill_psal_head().EndOne("1102")
                                     f.CBteam.SelectedIndex = 1
                                     f.cmdOK.PerformClick()
                                 End Sub)
        Assert.Equal({"请选择团队！", "列表中房间为0不能继续！"}, Run(Sub() main.tool_psal_team_end.PerformClick()))
    End Sub

    <Fact>
    Public Sub SelectByRnoFindsOnlyTheOpenStayAndEndOneEndsOnlyThatRoom()
        Stay("300", "1101", "", -1)
        Stay("200", "1101")
        Stay("201", "2101")
        Dim bll As New BLL.bill_psal_head
        Assert.Equal("200", bll.SelectByRno("1101").ono)
        Assert.Null(bll.SelectByRno("1102"))
        ' Ends the open stay of 1101 only. Stay 300 was already ended and keeps its end time.
        Assert.True(bll.EndOne("1101"))
        Assert.Null(bll.SelectByRno("1101"))
        Assert.Equal("201", bll.SelectByRno("2101").ono)
        Assert.Equal(#5/3/2030 12:00:00 PM#, CDate(Query("select end_time from bill_psal_head where ono='300'")))
    End Sub

    <Fact>
    Public Sub TeamListHoldsEachOpenTeamOnce()
        Stay("201", "1101", "TourB")
        Stay("202", "2101", "TourB")
        Stay("203", "1201", "TourA")
        Stay("204", "1102", "TourC", -1)
        Stay("205", "1102")
        ' TourB's two stays give one entry. TourC's only stay is ended, so TourC is left out.
        Assert.Equal({"TourA", "TourB"}, New BLL.bill_psal_head().SelectTeam())
    End Sub

    <Fact>
    Public Sub DayAndHourCountsGiveLeaveTimeAndBack()
        Using f As New frmPsal
            ' A begin at 15:30 with a count of 2 gives a leave two days later at 12:00, the leave
            ' time. A leave five days later at 08:00 gives a count of 5.
            f.DTPBeginTime.Value = #5/1/2030 3:30:00 PM#
            f.NUDtcount.Value = 2
            Assert.Equal(#5/3/2030 12:00:00 PM#, f.DTPLeaveTime.Value)
            f.DTPLeaveTime.Value = #5/6/2030 8:00:00 AM#
            Assert.Equal(5D, f.NUDtcount.Value)
            ' Hour billing starts at sys_parameter.clock_count hours.
            f.RBisclock1.Checked = True
            ' With hour billing the count becomes 4, so the leave time is 15:30 plus 4 hours,
            ' which is 19:30.
            Assert.Equal(4D, f.NUDtcount.Value)
            Assert.Equal(#5/1/2030 7:30:00 PM#, f.DTPLeaveTime.Value)
            f.DTPLeaveTime.Value = #5/2/2030 1:30:00 AM#
            ' From 15:30 to 01:30 the next day is ten hours.
            Assert.Equal(10D, f.NUDtcount.Value)
        End Using
    End Sub
End Class
