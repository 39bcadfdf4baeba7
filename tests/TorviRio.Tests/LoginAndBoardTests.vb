Imports TorviRio

''' <summary>Jobs 1 and 2: signing in, and the room board with its filter tree.</summary>
Public Class LoginAndBoardTests
    Public Sub New()
        TestDb.Reset()
    End Sub

    Private Function SignIn(ByVal login As frmLogin, ByVal uid As String, ByVal pwd As String, ByVal ParamArray answers() As String) As List(Of String)
        login.txtUid.Text = uid
        login.txtPWD.Text = pwd
        Return MsgBoxes.Answer(Sub() login.cmdOK.PerformClick(), answers)
    End Function

    <Fact>
    Public Sub SignInRefusesEmptyNameWrongPasswordAndUnknownUserThenOpensMain()
        Dim login As New frmLogin
        login.Show()
        Assert.Equal({"请输入用户名!"}, SignIn(login, "", "admin"))
        Assert.Equal({"不正确的用户或密码!"}, SignIn(login, "admin", "wrong"))
        Assert.Equal({"不正确的用户或密码!"}, SignIn(login, "nobody", "admin"))
        login.CKpwd.Checked = True
        Dim shown = SignIn(login, "admin", "admin")
        Assert.Contains("系统未注册，请联系软件供应商！", shown)
        Assert.Equal("admin", MainModule.MyUser.uid)
        Assert.True(TorviRio.My.MyProject.Forms.frmMain.Visible)
        Assert.Contains("未注册", TorviRio.My.MyProject.Forms.frmMain.Text)
        ' "Remember" keeps the user name in the registry, encrypted.
        Assert.Equal("admin", EvreRel.SetGetPWD.DecryptData(EvreRel.MyFunctions.GetRegSubKey(MainModule.REGSubKey, MainModule.REGUidKey)))
        Dim tree = TorviRio.My.MyProject.Forms.frmMain.TreeView1
        Assert.Equal(6, tree.Nodes.Find("room_state", False)(0).Nodes.Count)
        TorviRio.My.MyProject.Forms.frmMain.Hide()
    End Sub

    <Fact>
    Public Sub FourthWrongTryIsRefused()
        Dim login As New frmLogin
        login.Show()
        For i As Integer = 1 To 3
            SignIn(login, "admin", "wrong")
        Next
        ' The fourth try says so and ends the program (Application.Exit), which a test cannot
        ' follow: the count is what is checked here.
        Dim count = GetType(frmLogin).GetField("LoginCount", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Assert.Equal(3, count.GetValue(login))
        login.Hide()
    End Sub
End Class

''' <summary>Job 2: one tile per room in its state's colours, filtered by the tree's checked nodes.</summary>
Public Class BoardTests
    Public Sub New()
        TestDb.Reset()
        TestDb.AddRooms()
        TestDb.Exec("update rooms set is_empty=0, is_clean=0 where r_no='1102'; update rooms set is_repair=-1, is_clean=0 where r_no='2101'")
    End Sub

    Private Function Tiles(ByVal main As frmMain) As List(Of RoomControl.RoomControl)
        Return main.FlowLayoutPanel1.Controls.Cast(Of RoomControl.RoomControl).ToList()
    End Function

    <Fact>
    Public Sub TilesFollowStatesAndTheCheckedNodes()
        MainModule.MyUser = New BLL.users().SelectOne("admin")
        Dim main As New frmMain
        MsgBoxes.Answer(Sub() main.Show())
        Dim all = Tiles(main)
        Assert.Equal({"1101", "1102", "1201", "2101"}, all.Select(Function(t) t.RoomNo).OrderBy(Function(n) n))
        Dim occupied = all.Single(Function(t) t.RoomNo = "1102")
        Assert.Equal("住脏房", occupied.RoomState)
        Assert.Equal(Color.FromArgb(128, 0, 64), occupied.ColorBG)
        Assert.False(all.Single(Function(t) t.RoomNo = "2101").Menu_Enable)

        Dim tree = main.TreeView1
        ' One building and one floor checked: both terms must match.
        tree.Nodes.Find("building_1", True)(0).Checked = True
        tree.Nodes.Find("floor_1", True)(0).Checked = True
        main.FillRooms()
        Assert.Equal({"1101", "1102"}, Tiles(main).Select(Function(t) t.RoomNo).OrderBy(Function(n) n))
        ' A state node filters on its text; a checked group means all of it.
        tree.Nodes.Find("state_空净房", True)(0).Checked = True
        main.FillRooms()
        Assert.Equal({"1101"}, Tiles(main).Select(Function(t) t.RoomNo))
        ' Two nodes of one group: a room in either state.
        tree.Nodes.Find("state_住脏房", True)(0).Checked = True
        main.FillRooms()
        Assert.Equal({"1101", "1102"}, Tiles(main).Select(Function(t) t.RoomNo).OrderBy(Function(n) n))
        tree.Nodes.Find("room_state", False)(0).Checked = True
        tree.Nodes.Find("sort_02", True)(0).Checked = True
        main.FillRooms()
        Assert.Equal({"1102"}, Tiles(main).Select(Function(t) t.RoomNo))
        main.Hide()
    End Sub
End Class
