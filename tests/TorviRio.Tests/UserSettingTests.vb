Imports TorviRio
Imports EvreRel

''' <summary>
''' Jobs 11, 12 and 13: users and passwords, the two settings forms, registration and about.
''' The registry values the tests touch are put back afterwards (the registry is the user's own).
''' </summary>
Public Class UserSettingTests
    Implements IDisposable

    ''' <summary>
    ''' Holds the registry values of the three keys as they were before New blanked them; Dispose
    ''' writes each one back, empty or not, so the user's own registration data outlives the tests.
    ''' </summary>
    Private ReadOnly Kept As New Dictionary(Of String, String)
    ''' <summary>
    ''' Field initializers run before the body of New, so these capture the shared MainModule state
    ''' before New replaces the user and parameters. RegModel is never replaced in New, but several
    ''' tests assign it, so it is put back as well.
    ''' </summary>
    Private ReadOnly KeptUser As Model.users = MainModule.MyUser
    Private ReadOnly KeptPara As Model.sys_parameter = MainModule.SysPara
    Private ReadOnly KeptReg As Model.sys_reg_code = MainModule.RegModel

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test. The database is
    ''' reset first so that the SelectOne calls below read the fresh tables. Blanking the keys makes
    ''' each test start with no stored code, hotel code or redo flag.
    ''' </summary>
    Public Sub New()
        TestDb.Reset()
        For Each k In {MainModule.REGSNKey, MainModule.REGHotelID, MainModule.REGReDo}
            Kept(k) = MyFunctions.GetRegSubKey(MainModule.REGSubKey, k)
            MyFunctions.SetRegSubKey(MainModule.REGSubKey, k, "")
        Next
        ' The fresh database's admin has the password admin, which the password test relies on.
        MainModule.MyUser = New BLL.users().SelectOne("admin")
        MainModule.SysPara = New BLL.sys_parameter().SelectOne()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each k In Kept
            MyFunctions.SetRegSubKey(MainModule.REGSubKey, k.Key, k.Value)
        Next
        MainModule.MyUser = KeptUser
        MainModule.SysPara = KeptPara
        MainModule.RegModel = KeptReg
    End Sub

    ''' <summary>
    ''' Reads one value under the program's registry subkey.
    ''' </summary>
    Private Function Reg(ByVal name As String) As String
        Return MyFunctions.GetRegSubKey(MainModule.REGSubKey, name)
    End Function

    ''' <summary>
    ''' Clicks b while MsgBoxes answers each box with the next given text, then OK, and returns the
    ''' texts shown.
    ''' </summary>
    Private Function Click(ByVal b As Button, ByVal ParamArray answers() As String) As List(Of String)
        Return MsgBoxes.Answer(Sub() b.PerformClick(), answers)
    End Function

    ''' <summary>Runs action (message boxes answered OK); the first visible form titled title goes to handle.</summary>
    Private Sub OnDialog(ByVal action As Action, ByVal title As String, ByVal handle As Action(Of Form))
        ' Polls every 50 ms on the UI thread; ticks still fire while a modal dialog pumps
        ' messages. The timer stops before handle runs, so handle is called at most once, and not
        ' at all if no such form appears.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.Text = title)
                                   If f IsNot Nothing Then timer.Stop() : handle(f)
                               End Sub
        timer.Start()
        Try
            MsgBoxes.Answer(action)
        Finally
            timer.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Depth first: each child, then all its descendants, so controls inside containers are found
    ''' too.
    ''' </summary>
    Private Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    <Fact>
    Public Sub UsersAreAddedEditedAndDeletedWithTheirRights()
        ' Assumes admin fills the grid's first row, so the new user is row 1 below.
        Dim f As New frmUsers
        f.Show()
        f.RBnew.Checked = True
        f.txtUid.Text = "clerk" : f.txtUname.Text = "前台" : f.txtPWD.Text = "p1"
        ' With CK1 cleared the stored rights are 011, so each check box gives one character, CK1
        ' first.
        f.CK1.Checked = False
        Assert.Equal({"新增成功！"}, Click(f.cmdOK))
        Assert.Equal("011", New BLL.users().SelectOne("clerk").rights)
        ' The new row, chosen for editing, shows its rights as stored (a leading 0 included).
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(0)
        f.RBedit.Checked = True
        Assert.Equal({False, True, True}, {f.CK1.Checked, f.CK2.Checked, f.CK3.Checked})
        f.txtUname.Text = "前台二"
        Assert.Equal({"编辑成功！"}, Click(f.cmdOK))
        Assert.Equal("前台二", New BLL.users().SelectOne("clerk").uname)
        Assert.Equal("011", New BLL.users().SelectOne("clerk").rights)
        f.RBdel.Checked = True
        ' The confirmation is answered OK; only then is the row removed.
        Assert.Equal({"确定删除用户：clerk 前台二？慎重操作！", "删除成功！"}, Click(f.cmdOK, "OK"))
        Assert.Null(New BLL.users().SelectOne("clerk"))
        ' Only admin is left, and it stays.
        Assert.Equal({"系统保留用户，不能删除！"}, Click(f.cmdOK))
        f.Close()
    End Sub

    <Fact>
    Public Sub RightsGateTheMenusAndOnlyAdminManagesUsers()
        ' A non-admin whose rights 010 leave only the system menu enabled, as the next assertion
        ' shows.
        MainModule.MyUser = New Model.users With {.uid = "clerk", .uname = "前台", .pwd = "p1", .rights = "010"}
        Dim main As New frmMain
        ' Show runs inside Answer because loading the main form can raise boxes.
        MsgBoxes.Answer(Sub() main.Show())
        Assert.Equal({False, True, False, False}, {main.MenuItem_frontdesk.Enabled, main.MenuItem_system.Enabled, main.MenuItem_manage.Enabled, main.MenuItem_help.Enabled})
        Assert.Equal({"只能管理员设置！"}, MsgBoxes.Answer(Sub() main.MenuItem_users.PerformClick()))
        main.Hide()
    End Sub

    <Fact>
    Public Sub OwnPasswordChangesOnlyWithTheOldOneAndTwoEqualNewOnes()
        ' Works on MyUser, which New set to admin with password admin.
        Dim f As New frmChangePWD
        f.Show()
        f.txtOldPwd.Text = "wrong" : f.txtNewPwd.Text = "n1" : f.txtNewPwd2.Text = "n1"
        Assert.Equal({"原密码不正确！"}, Click(f.cmdOK))
        f.txtOldPwd.Text = "admin" : f.txtNewPwd2.Text = "n2"
        Assert.Equal({"两次输入的新密码不一致！"}, Click(f.cmdOK))
        ' A failed attempt leaves the stored password untouched.
        Assert.Equal("admin", New BLL.users().SelectOne("admin").pwd)
        f.txtNewPwd2.Text = "n1"
        Assert.Equal({"修改成功！"}, Click(f.cmdOK))
        Assert.Equal("n1", New BLL.users().SelectOne("admin").pwd)
        ' A success updates the signed-in user in memory as well as the row.
        Assert.Equal("n1", MainModule.MyUser.pwd)
    End Sub

    <Fact>
    Public Sub EncoderSettingsAreShownSavedAndTakenAtOnce()
        Dim f As New frmSysParameter
        f.Show()
        ' Card 6, port 1 and sector 3 are the values the fresh database holds.
        Assert.Equal({6, 1, 3}, {CInt(f.CBcard.SelectedValue), CInt(f.NUDcom.Value), CInt(f.NUDsector.Value)})
        f.CBcard.SelectedValue = 7 : f.NUDcom.Value = 2 : f.NUDsector.Value = 5 : f.txtPwd.Text = "A1B2C3D4E5F6"
        Assert.Equal({"保存成功！"}, Click(f.cmdOK))
        Dim p = New BLL.sys_parameter().SelectOne()
        ' The leave time, not on this form, stays at 12:00.
        Assert.Equal({"7", "2", "5", "A1B2C3D4E5F6", "12:00"}, {CStr(p.card_id), CStr(p.com_id), CStr(p.sector), p.pwd, Format(p.leave_time, "HH:mm")})
        ' MainModule.SysPara is refreshed by the save, with no reload.
        Assert.Equal(7, MainModule.SysPara.card_id)
    End Sub

    <Fact>
    Public Sub LeaveTimeHourCountAndCleanAfterLeaveAreSavedAndUsedByCheckInAndOut()
        TestDb.AddRooms()
        ' Room 1101 is made dirty so that the clean-after-leave setting shows on checkout.
        TestDb.Exec("update rooms set is_clean=0 where r_no='1101'")
        Dim f As New frmSysParameter2
        f.Show()
        f.NUDhour.Value = 14 : f.NUDminute.Value = 30 : f.NUDClockCount.Value = 5 : f.RBClean1.Checked = True
        Assert.Equal({"保存成功！"}, Click(f.cmdOK))
        Dim p = New BLL.sys_parameter().SelectOne()
        Assert.Equal({"14:30", "5", "True"}, {Format(p.leave_time, "HH:mm"), p.clock_count, CStr(p.leave_clean)})

        Dim psal As New frmPsal
        psal.txtRno.Text = "1101"
        MsgBoxes.Answer(Sub() psal.Show())
        ' Leave time is the check-in date plus one day at 14:30: a 9:00 check-in on day D gives
        ' D+1 14:30.
        Assert.Equal(psal.DTPBeginTime.Value.Date.AddDays(1).AddHours(14.5), psal.DTPLeaveTime.Value)
        ' Switching to hourly stay takes the saved count 5 and sets leave to check-in plus 5
        ' hours.
        psal.RBisclock1.Checked = True
        Assert.Equal(5, CInt(psal.NUDtcount.Value))
        Assert.Equal(psal.DTPBeginTime.Value.AddHours(5), psal.DTPLeaveTime.Value)
        Assert.Equal({"保存成功！"}, Click(psal.cmdOK))

        ' A second form on the now occupied room checks out without a card.
        Dim out As New frmPsal
        out.txtRno.Text = "1101"
        MsgBoxes.Answer(Sub() out.Show())
        Assert.Equal({"退房成功！"}, Click(out.cmdPsalEndNoCard))
        Dim room = New BLL.rooms().SelectOne("1101")
        Assert.True(room.is_empty)
        ' Clean again because leave_clean was saved as True.
        Assert.True(room.is_clean)
    End Sub

    <Fact>
    Public Sub RegistrationRefusesAMadeUpCodeAndEditsTheHotelCodeWhileNoneIsStored()
        Dim f As New frmReg
        ' With the keys blanked, the form falls back to hotel code 000000 and the unregistered
        ' label.
        MsgBoxes.Answer(Sub() f.Show())
        Assert.Equal({"000000", "未注册，请联系供应商！"}, {f.txtHotelID.Text, f.lbRegFlag.Text})
        f.txtRegCode.Text = "MADEUPCODE0123456789"
        ' Contains, not Equal, since other boxes may appear around the refusal.
        Assert.Contains("无效的注册码！", Click(f.cmdOK))
        ' A refused code leaves both the stored code and the redo flag empty.
        Assert.Equal({"", ""}, {Reg(MainModule.REGSNKey), Reg(MainModule.REGReDo)})
        OnDialog(Sub() f.cmdEditHotelID.PerformClick(), "酒店代码编辑",
                 Sub(box)
                     ' The dialog's first text box takes the new hotel code; OK closes it.
                     AllControls(box).OfType(Of TextBox).First().Text = "654321"
                     AllControls(box).OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                 End Sub)
        ' The edit is shown on the form and stored in the registry at once.
        Assert.Equal({"654321", "654321"}, {f.txtHotelID.Text, Reg(MainModule.REGHotelID)})
        f.Close()
        ' Once a code is stored, the hotel code is no longer edited by hand.
        MyFunctions.SetRegSubKey(MainModule.REGSubKey, MainModule.REGSNKey, "MADEUPCODE0123456789")
        Dim g As New frmReg
        MsgBoxes.Answer(Sub() g.Show())
        Assert.False(g.cmdEditHotelID.Enabled)
        g.Close()
    End Sub

    <Fact>
    Public Sub QueryShowsDiskAndHotelCodeAndReadsTheHotelCodeFromACard()
        ' With nothing stored, the decoded model gives hotel code 000000; Answer absorbs the box
        ' this call shows.
        MsgBoxes.Answer(Sub() MainModule.RegModel = MainModule.RegStrToModel(""))
        Dim f As New frmQueryReg
        f.Show()
        Assert.Equal({MyFunctions.GetDiskSerialNumber(), "000000"}, {f.txtDiskCode.Text, f.txtHotelID.Text})
        ' A card of another hotel (123456) on the encoder, in sector 3 where the settings read.
        IO.File.AppendAllText(Environment.GetEnvironmentVariable("TORVIRIO_CARD"), "block 12 01001234560000000000000000000000" & vbLf)
        Assert.Equal({"读卡成功！"}, Click(f.cmdCardHotelID))
        Assert.Equal("123456", f.txtHotelID.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub AboutShowsTheMainTitle()
        ' The main form is not shown; the about dialog is modal, so handle closes it through cmdOK
        ' to let the click return.
        Dim main As New frmMain
        Dim shown As String = Nothing
        OnDialog(Sub() main.MenuItem_about.PerformClick(), "关于",
                 Sub(about)
                     shown = CType(about, frmAbout).lbTitle.Text
                     CType(about, frmAbout).cmdOK.PerformClick()
                 End Sub)
        ' The suffix comes from the blanked registration.
        Assert.Equal("示范智能门锁系统V2015---未注册", shown)
    End Sub

    <Fact>
    Public Sub UndecodableCodeFallsBackToTheStoredHotelCodeOr000000AndEndsYesterday()
        Dim m As Model.sys_reg_code = Nothing
        ' An undecodable string shows this notice and gives no disk code.
        Assert.Equal({"系统允许修改默认酒店代码，以方便升级等操作！"}, MsgBoxes.Answer(Sub() m = MainModule.RegStrToModel("not a code")))
        Assert.Equal({"000000", ""}, {m.hotel_id, m.diskcode})
        Assert.Equal(Today.AddDays(-1), m.end_date.Date)
        ' Once a hotel code is stored, the fallback uses it instead of 000000.
        MyFunctions.SetRegSubKey(MainModule.REGSubKey, MainModule.REGHotelID, "654321")
        MsgBoxes.Answer(Sub() m = MainModule.RegStrToModel(""))
        Assert.Equal("654321", m.hotel_id)
    End Sub

    ''' <summary>
    ''' No key is made, so the registered outcome is not reached. The flag frmReg writes on success
    ''' (redo) with the model an undecodable code gives (no disk code, as this disk gives none here)
    ''' is expired; the same flag with that model set to another disk is unregistered. Both clear
    ''' the flag.
    ''' </summary>
    <Fact>
    Public Sub CheckRegPutsUnregisteredOrExpiredOnTheTitle()
        Dim main As New frmMain
        ' Starts from the model an empty code gives, with no redo flag stored.
        MsgBoxes.Answer(Sub() MainModule.RegModel = MainModule.RegStrToModel(""))
        Assert.Equal({"系统未注册，请联系软件供应商！"}, MsgBoxes.Answer(Sub() main.CheckReg()))
        Assert.Equal("示范智能门锁系统V2015---未注册", main.Text)

        ' EncryptData of admin is the redo flag that frmReg writes on success.
        MyFunctions.SetRegSubKey(MainModule.REGSubKey, MainModule.REGReDo, SetGetPWD.EncryptData("admin"))
        Assert.Equal({"系统已过期，请联系软件供应商！"}, MsgBoxes.Answer(Sub() main.CheckReg()))
        Assert.Equal("示范智能门锁系统V2015---已过期", main.Text)
        Assert.Equal("", Reg(MainModule.REGReDo))

        MyFunctions.SetRegSubKey(MainModule.REGSubKey, MainModule.REGReDo, SetGetPWD.EncryptData("admin"))
        ' A disk code other than this disk's turns the same flag into unregistered instead of
        ' expired.
        MainModule.RegModel.diskcode = "4077261139"
        Assert.Equal({"系统未注册，请联系软件供应商！"}, MsgBoxes.Answer(Sub() main.CheckReg()))
        Assert.Equal("示范智能门锁系统V2015---未注册", main.Text)
        Assert.Equal("", Reg(MainModule.REGReDo))
        ' Neither outcome counts as registered.
        Assert.False(MainModule.RegSucceed)
    End Sub
End Class
