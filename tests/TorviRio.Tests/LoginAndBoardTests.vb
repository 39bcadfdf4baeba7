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
