Imports System.IO
Imports TorviRio

''' <summary>
''' Jobs 3, 5, 6, 7 and 9 on the seeded encoder type 6 (MIF103, sector 3) of the encoder stand-in:
''' each card a form writes is read back in frmTest and logged in card_record; then the layout
''' rules the reading rests on (GetCardInfo, GetCardInfo103), CanWriteCard's window and
''' RoomLastIndex. Writing needs CanWriteCard and reading RegSucceed: the tests set RegSucceed.
''' </summary>
Public Class CardTests
    Implements IDisposable
    Private Const Hotel As String = "12AB34"
    Private ReadOnly Card As String

    Public Sub New()
        TestDb.Reset()
        TestDb.AddRooms()
        Card = Environment.GetEnvironmentVariable("TORVIRIO_CARD")
        MainModule.SysPara = New BLL.sys_parameter().SelectOne()
        MainModule.RegModel = New Model.sys_reg_code With {.hotel_id = Hotel}
        MainModule.MyUser = New BLL.users().SelectOne("admin")
        MainModule.RegSucceed = True
    End Sub

    ''' <summary>Later tests find the program unregistered, as it starts.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        MainModule.RegSucceed = False
    End Sub

    ''' <summary>What frmTest shows for the card on the encoder (type, card field, room, building,
    ''' floor, sub-room or second floor, two dates), then the messages it gave.</summary>
    Private Function ReadInTest(Optional ByVal clear As Boolean = False) As String()
        Dim f As New frmTest
        Dim shown = MsgBoxes.Answer(Sub() f.Show())
        If clear Then shown.AddRange(MsgBoxes.Answer(Sub() f.cmdClearCard.PerformClick()))
        Dim r = {f.txtCardType.Text, f.txtCardID.Text, f.txtRno.Text, f.txtBuilding.Text, f.txtFloors0.Text, f.txtFloors1.Text, f.txtSDate.Text, f.txtEDate.Text, String.Join("/", shown)}
        f.Close()
        Return r
    End Function

    Private Function MakeAndRead(ByVal f As Form, ByVal button As Button) As String()
        If Not f.Visible Then f.Show()
        Dim shown = MsgBoxes.Answer(Sub() button.PerformClick())
        Assert.Contains("-写卡成功！", shown(0))
        Return ReadInTest()
    End Function

    ''' <summary>card_record as "type room" pairs, oldest first.</summary>
    Private Function Records() As String()
        Return New BLL.card_record().SelectALL("order by idd").Select(Function(c) c.cardtype & " " & c.r_no).ToArray()
    End Function

    <Fact>
    Public Sub StartTestPassesWithTheEncoderAndWarnsWithoutIt()
        Assert.Equal(1S, MainModule.COMTest(6, 1))
        Environment.SetEnvironmentVariable("TORVIRIO_ENCODER", "off")
        Try
            Dim main As New frmMain
            Dim shown = MsgBoxes.Answer(Sub() main.Show())
            main.Hide()
            Assert.Contains("连接发卡器失败！", shown)
            Assert.Equal("", MainModule.COMReadCard(6, 1, 12, "FFFFFFFFFFFF"))
        Finally
            Environment.SetEnvironmentVariable("TORVIRIO_ENCODER", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub CheckInCardReadsBackAndCheckOutWithCardClearsItAndEndsTheStay()
        File.WriteAllText(Card, "serial 5A1F03C2" & vbLf)
        Dim psal As New frmPsal
        psal.txtRno.Text = "1101"
        psal.Show()
        psal.txtRno2.Text = "1201-01"
        Assert.Equal({"宾客卡-写卡成功！"}, MsgBoxes.Answer(Sub() psal.cmdCard.PerformClick()))
        Dim start = Format(psal.DTPBeginTime.Value.AddHours(-1), "yyyy-MM-dd HH:mm")
        Dim leave = Format(psal.DTPLeaveTime.Value, "yyyy-MM-dd HH:mm")
        ' 确定 after 制卡 saves the same stay again.
        Assert.Equal({"保存成功！"}, MsgBoxes.Answer(Sub() psal.cmdOK.PerformClick()))
        Assert.Equal(1, CInt(TestDb.Query("select count(*) from bill_psal_head where r_no='1101'")))
        Assert.False(New BLL.rooms().SelectOne("1101").is_empty)
        ' The guest card opens 1101 and, as its second door, 1201 (sub-room 01).
        Assert.Equal({"宾客卡", "3", "1101", "A栋", "一楼", "1201-01", start, leave, ""}, ReadInTest())

        ' Unregistered, the card is not read: neither the card nor the room shown is touched.
        Dim shown As New frmPsal
        shown.txtRno.Text = "1101"
        shown.Show()
        MainModule.RegSucceed = False
        Assert.Equal({"确定清除卡片退房？！", "系统未注册或已过期！请联系供应商！"}, MsgBoxes.Answer(Sub() shown.cmdPsalEndWithCard.PerformClick()))
        MainModule.RegSucceed = True
        Assert.Equal("1101", shown.txtRno.Text)
        Assert.NotNull(New BLL.bill_psal_head().SelectByRno("1101"))
        shown.Close()

        Dim out As New frmPsal
        out.Show()
        Assert.Equal({"确定清除卡片退房？！", "清除卡片成功！", "退房成功！"}, MsgBoxes.Answer(Sub() out.cmdPsalEndWithCard.PerformClick()))
        Assert.True(New BLL.rooms().SelectOne("1101").is_empty)
        Assert.Null(New BLL.bill_psal_head().SelectByRno("1101"))
        Assert.Equal("空白卡", ReadInTest()(0))
        Assert.Equal({"宾客卡 1101+1201-01", "清除卡 1101"}, Records())
        ' The encoder gives the card's number (&H5A1F03C2) as a number.
        Assert.Equal("1511982018", TestDb.Query("select cardno from card_record where cardtype='宾客卡'"))
    End Sub

    <Fact>
    Public Sub TeamCheckInWritesACardPerRoomAndTeamEndClearsACardAndEmptiesTheRooms()
        Dim team As New frmTeams
        team.Show()
        team.txtTeams.Text = "旅行团"
        Dim dblClick = GetType(frmTeams).GetMethod("TreeView1_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each rno In {"1102", "2101"}
            team.TreeView1.SelectedNode = team.TreeView1.Nodes.Find(rno, True)(0)
            dblClick.Invoke(team, {team.TreeView1, EventArgs.Empty})
            team.txtRno.Text = rno
            Assert.Equal({"写卡成功！"}, MsgBoxes.Answer(Sub() team.cmdCard.PerformClick()))
            Assert.Equal(rno, ReadInTest()(2))
        Next
        Assert.Equal(New Object() {True, True}, team.DataSet1.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("state")).ToArray())
        Assert.Equal({"确定入住列表中的房间？！", "保存成功！"}, MsgBoxes.Answer(Sub() team.cmdOK.PerformClick()))

        Dim teamEnd As New frmTeamEnd
        teamEnd.Show()
        teamEnd.CBteam.SelectedIndex = 1
        Assert.Equal({"确定清除卡片？！", "清除卡片成功！"}, MsgBoxes.Answer(Sub() teamEnd.cmdClearCard.PerformClick()))
        Assert.Equal("空白卡", ReadInTest()(0))
        Assert.Equal({"团队退房成功！"}, MsgBoxes.Answer(Sub() teamEnd.cmdOK.PerformClick()))
        Assert.True(New BLL.rooms().SelectOne("1102").is_empty And New BLL.rooms().SelectOne("2101").is_empty)
        Assert.Equal({"宾客卡 1102", "宾客卡 2101", "清除卡 "}, Records())
    End Sub

    <Fact>
    Public Sub TestFormShowsTheCardDecodedAndClearsIt()
        ' An address card for sub-room 2 of 1102, from frmCard_room.
        Dim room As New frmCard_room
        room.Show()
        room.DataGridView1.CurrentCell = room.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value = "1102").Cells(0)
        room.CBChild.SelectedIndex = 2
        Assert.Equal({"地址卡", "2", "1102", "A栋", "一楼", "子房02"}, MakeAndRead(room, room.cmdCardRoom).Take(6))
        room.Close()

        Dim cleared = ReadInTest(clear:=True)
        Assert.Equal({"空白卡", "", "", "", "", ""}, cleared.Take(6))
        Assert.Equal("确定清除卡片？！/清除卡片成功！", cleared(8))
        Assert.Equal({"空白卡", "2", "", "", "", ""}, ReadInTest().Take(6))
        Assert.Equal({"地址卡 1102", "清除卡 1102"}, Records())

        File.Delete(Card)
        Assert.Equal("读卡失败！", ReadInTest()(8))
        MainModule.RegSucceed = False
        Assert.Equal("系统未注册或已过期！请联系供应商！", ReadInTest()(8))
    End Sub

    <Fact>
    Public Sub EverySpecialCardFormWritesItsCardAndLogsIt()
        Dim room As New frmCard_room, floor As New frmCard_floor, clean As New frmCard_clean, time As New frmCard_time
        Dim manage As New frmCard_manage, urgent As New frmCard_urgent, alert As New frmCard_alert
        Dim init As New frmCard_Initialize, project As New frmCard_project
        Assert.Equal("终止卡", MakeAndRead(room, room.cmdCardStop)(0))
        Assert.Equal("封闭卡", MakeAndRead(room, room.cmdCardResume)(0))
        Assert.Equal("常开卡", MakeAndRead(room, room.cmdCardOpen)(0))
        ' The time card sets the lock's clock: the time of the click plus the minutes chosen (2),
        ' however long the form has been open.
        time.Show()
        time.DTPTime.Value = Now.AddHours(-1)
        Dim timeCard = MakeAndRead(time, time.cmdCard)
        Assert.InRange(time.DTPTime.Value, Now.AddMinutes(-1), Now)
        Assert.Equal({"时间卡", Format(time.DTPTime.Value.AddMinutes(2), "yyyy-MM-dd HH:mm:00")}, timeCard.Where(Function(s, i) i = 0 Or i = 7))
        Assert.Equal("总管卡", MakeAndRead(manage, manage.cmdCard)(0))
        floor.Show()
        floor.CBflno1.SelectedIndex = 1
        Assert.Equal({"楼层卡", "A栋", "一楼", "二楼"}, MakeAndRead(floor, floor.cmdCard).Where(Function(s, i) i = 0 Or i >= 3 And i <= 5))
        clean.Show()
        clean.CBflno1.SelectedIndex = 1
        Assert.Equal({"清洁卡", "A栋", "一楼", "二楼"}, MakeAndRead(clean, clean.cmdCard).Where(Function(s, i) i = 0 Or i >= 3 And i <= 5))
        Assert.Equal("应急卡", MakeAndRead(urgent, urgent.cmdCard)(0))
        Assert.Equal("报警卡", MakeAndRead(alert, alert.cmdCard)(0))
        ' The initialisation and project cards go to sector 1 whatever the setting: frmTest reads
        ' them when sector 1 is set.
        MainModule.SysPara.sector = 1
        Assert.Equal("初始化卡", MakeAndRead(init, init.cmdCard)(0))
        Assert.Equal("工程卡", MakeAndRead(project, project.cmdCard)(0))
        For Each f As Form In {room, floor, clean, time, manage, urgent, alert, init, project}
            f.Close()
        Next
        Assert.Equal({"终止卡 1101", "封闭卡 1101", "常开卡 1101", "时间卡 ", "总管卡 ", "楼层卡 ", "清洁卡 ", "应急卡 ", "报警卡 ", "初始化卡 ", "工程卡 "}, Records())
    End Sub

    <Fact>
    Public Sub TimeAndUrgentCardsKeepTheirTimesOnT5557Mif1AndT555703()
        For Each encoder In {2S, 4S, 7S}
            MainModule.SysPara.card_id = encoder
            File.WriteAllText(Card, "")
            Dim time As New frmCard_time, urgent As New frmCard_urgent
            time.Show()
            Assert.Equal({"时间卡", Format(time.DTPTime.Value.AddMinutes(2), "yyyy-MM-dd HH:mm")}, MakeAndRead(time, time.cmdCard).Where(Function(s, i) i = 0 Or i = 6))
            ' The urgent card runs from midnight today to 23:59 fifteen days on.
            Assert.Equal({"应急卡", Format(Today, "yyyy-MM-dd 00:00"), Format(Today.AddDays(15), "yyyy-MM-dd 23:59")}, MakeAndRead(urgent, urgent.cmdCard).Where(Function(s, i) i = 0 Or i >= 6 And i <= 7))
            time.Close()
            urgent.Close()
        Next
        Assert.Equal({"时间卡 ", "应急卡 ", "时间卡 ", "应急卡 ", "时间卡 ", "应急卡 "}, Records())
    End Sub

    <Fact>
    Public Sub CardDataFormClearsS50InitsAndReadsS70AndWritesAndReads4150()
        Dim data As New frmCardData
        data.Show()
        ' The S50 and S70 buttons stay above the progress bar and the text box.
        Assert.True(data.ProgressBar1.Top >= data.cmdInitCard50.Bottom)
        File.WriteAllText(Card, "kind S50" & vbLf & "block 8 11111111111111111111111111111111" & vbLf & "block 62 22222222222222222222222222222222" & vbLf)
        Assert.Equal("全部扇区，写卡成功，操作完毕！", MsgBoxes.Answer(Sub() data.cmdInitCard50.PerformClick())(2))
        Assert.Equal(New String("0"c, 96), MainModule.COMReadCard(6, 1, 60, "FFFFFFFFFFFF"))
        Assert.Equal(New String("0"c, 96), MainModule.COMReadCard(6, 1, 8, "FFFFFFFFFFFF"))

        ' An S70 record card as a lock leaves it: a guest card opened the door at 25-12-15 18:30.
        File.WriteAllText(Card, "block 8 12251215183000123456780000000000" & vbLf)
        Assert.Equal("读卡成功！", MsgBoxes.Answer(Sub() data.cmdReadCard70.PerformClick())(1))
        Assert.Contains("第1条开门记录，卡类型：宾客卡   开门时间：25-12-15 18:30:00   开门卡号：12345678", data.txtData.Text)
        Assert.Equal("初始化成功！", MsgBoxes.Answer(Sub() data.cmdInitCard70.PerformClick())(2))
        MsgBoxes.Answer(Sub() data.cmdReadCard70.PerformClick())
        Assert.Contains("第1条开门记录，卡类型：机械钥匙   开门时间：00-00-00 00:00:00", data.txtData.Text)

        MainModule.SysPara.card_id = 7
        data.CBCardIndex.SelectedIndex = 2
        Assert.Equal({"制4150数据卡成功！"}, MsgBoxes.Answer(Sub() data.cmdWrite4150.PerformClick()))
        ' Data card 3 is lock number 27 (1B) in block 15.
        Assert.Contains("block 15 0A00111B", File.ReadAllText(Card))
        Assert.Equal({"读4150数据卡成功！"}, MsgBoxes.Answer(Sub() data.cmdRead4150.PerformClick()))
        Assert.StartsWith("楼栋编号:0 楼层编号:0 房间编号:0", data.txtData.Text)
        data.Close()
    End Sub

    <Fact>
    Public Sub T5557AndMif1EncodersWriteAGuestCardThatReadsBackAndFailWithoutACard()
        For Each encoder In {2S, 4S}
            MainModule.SysPara.card_id = encoder
            File.WriteAllText(Card, "")
            Dim psal As New frmPsal
            psal.txtRno.Text = "1102"
            psal.Show()
            Assert.Equal({"宾客卡-写卡成功！"}, MsgBoxes.Answer(Sub() psal.cmdCard.PerformClick()))
            Assert.Equal({"宾客卡", "1102", "A栋", "一楼"}, ReadInTest().Where(Function(s, i) i = 0 Or i >= 2 And i <= 4))
            File.Delete(Card)
            Assert.Equal({"写卡失败！"}, MsgBoxes.Answer(Sub() psal.cmdCard.PerformClick()))
            psal.Close()
        Next
    End Sub

    <Fact>
    Public Sub T5557DataCardTakesItsNumberAndListsTheDoorRecordsALockLeft()
        MainModule.SysPara.card_id = 2
        ' 4-byte blocks: 3 ends with the building (2), 4 begins with floor 1 and room 5, and 5 and 6
        ' hold a record: guest card 7 opened the door at 25-12-15 18:30:00.
        File.WriteAllText(Card, "block 0 00000000000000000000000000000002" & vbLf & "block 1 01050000010725121518300000000000" & vbLf)
        Dim data As New frmCardData
        data.Show()
        Assert.Equal({"读4150数据卡成功！"}, MsgBoxes.Answer(Sub() data.cmdRead4150.PerformClick()))
        Assert.StartsWith("楼栋编号:2 楼层编号:1 房间编号:5" & vbCrLf & "7     宾客卡    25-12-15 18:30:00" & vbCrLf, data.txtData.Text)
        data.CBCardIndex.SelectedIndex = 2
        Assert.Equal({"制4150数据卡成功！"}, MsgBoxes.Answer(Sub() data.cmdWrite4150.PerformClick()))
        ' Data card 3 is lock number 27 (1B) in block 15.
        Assert.Contains("block 3 0000000000000000000000000A00111B", File.ReadAllText(Card))
        File.Delete(Card)
        Assert.Equal({"读4150数据卡失败！"}, MsgBoxes.Answer(Sub() data.cmdRead4150.PerformClick()))
        data.Close()
    End Sub

    ''' <summary>A 96-character MIF103 card: kind, hotel, two dates, building, floor, room, sub-room
    ''' and the extra doors, padded with zeros.</summary>
    Private Shared Function Card103(ByVal kind As String, ByVal hotelNo As String, ByVal rest As String) As String
        Return (kind & "02" & hotelNo & "00000000" & "2512151830" & "2512161200" & "0000" & rest).PadRight(96, "0"c)
    End Function

    <Fact>
    Public Sub GetCardInfo103FollowsTheMif103Layout()
        Dim info = Function(data As String) CType(MainModule.GetCardInfo(6, data), Object()).Cast(Of String).ToArray()
        Dim guest = Card103("12", Hotel, "01010203" & "01020101" & "00000000" & "01010201")
        Assert.Equal({"非法卡", ""}, info(Left(guest, 95)).Take(2))
        Assert.Equal(13, info(Left(guest, 95)).Length)
        Assert.Equal({"非法卡", "654321"}, info(Card103("12", "654321", "01010203")).Where(Function(s, i) i = 0 Or i = 12))
        Assert.Equal("工程卡", info(Card103("59", "654321", ""))(0))
        ' Extra doors: 1201 sub-room 01, an empty slot, 1102 sub-room 01; a slot whose room is not
        ' in the database (building 9) is left out.
        Assert.Equal({"宾客卡", "2", "1102", "A栋", "一楼", "1201-01+1102-01", "2025-12-15 18:30", "2025-12-16 12:00"}, info(guest).Take(8))
        Assert.Equal("1201-01", info(Card103("12", Hotel, "01010203" & "01020101" & "09010201"))(5))
        Assert.Equal({"地址卡", "1102", "子房03"}, info(Card103("09", Hotel, "01010203")).Where(Function(s, i) i = 0 Or i = 2 Or i = 5))
        Assert.Equal("", info(Card103("09", Hotel, "0101020A"))(5))
        Assert.Equal({"", "", ""}, info(Card103("12", Hotel, "09010200")).Skip(2).Take(3))
        ' The floor card's last floor is its own byte, not an offset.
        Assert.Equal({"楼层卡", "A栋", "一楼", "二楼"}, info(Card103("10", Hotel, "010102")).Where(Function(s, i) i = 0 Or i >= 3 And i <= 5))
    End Sub

    <Fact>
    Public Sub GetCardInfoFollowsThe48CharacterLayout()
        Dim info = Function(data As String) CType(MainModule.GetCardInfo(7, data), Object()).Cast(Of String).ToArray()
        ' Kind, hotel, building, floor, room, card field, 00, two dates, two times, sub-room or floor offset.
        Dim card48 = Function(kind As String, hotelNo As String, last As String) kind & hotelNo & "010102" & "0300" & "2512151830" & "2512161200" & "08001800" & last
        Assert.Equal(13, info(Left(card48("01", Hotel, "03"), 47)).Length)
        Assert.Equal({"非法卡", "654321"}, info(card48("01", "654321", "03")).Where(Function(s, i) i = 0 Or i = 12))
        Assert.Equal({"空白卡", "空白卡"}, {info(card48("0C", "654321", "00"))(0), info(card48("FF", "654321", "00"))(0)})
        Assert.Equal({"宾客卡", "03", "1102", "A栋", "一楼", "子房3", "2025-12-15 18:30", "2025-12-16 12:00", "08:00", "18:00", "1", "1", Hotel},
                     info(card48("01", Hotel, "03")))
        Assert.Equal("", info(card48("01", Hotel, "0A"))(5))
        ' The floor card's floor offset: floor 1 with offset 1 reaches floor 2.
        Assert.Equal({"一楼", "二楼"}, info(card48("02", Hotel, "01")).Skip(4).Take(2))
        Assert.Equal({"一楼", "一楼"}, info(card48("02", Hotel, "00")).Skip(4).Take(2))
        ' A floor or cleaning card for a floor not in the database (9) names no floors.
        For Each kind In {"02", "03"}
            Assert.Equal({"", ""}, info(card48(kind, Hotel, "01").Remove(10, 2).Insert(10, "09")).Skip(4).Take(2))
        Next
        Assert.Equal({Hotel}, info(card48("0D", Hotel, "00")))
        Assert.Equal(Enumerable.Repeat("", 14), CType(MainModule.GetCardInfo(5, card48("01", Hotel, "03")), Object()).Cast(Of String))
    End Sub

    <Fact>
    Public Sub CanWriteCardIsOpenWhenRegisteredAndSevenDaysAfterInstall()
        Assert.Empty(MsgBoxes.Answer(Sub() Assert.True(MainModule.CanWriteCard())))
        MainModule.RegSucceed = False
        ' The window runs from the startup folder's creation time, which Mono takes as the
        ' earlier of its change and modification times.
        Dim folder As New DirectoryInfo(Application.StartupPath)
        Dim was = folder.LastWriteTime
        Dim result As Boolean
        Try
            folder.LastWriteTime = Now
            Assert.Equal({"系统未注册或已过期！" & vbCr & "新安装系统的七天内，允许制卡 ！" & vbCr & "请及时联系软件供应商！"}, MsgBoxes.Answer(Sub() result = MainModule.CanWriteCard()))
            Assert.True(result)
            folder.LastWriteTime = Now.AddDays(-8)
            Dim shown = MsgBoxes.Answer(Sub() result = MainModule.CanWriteCard())
            If MainModule.IsMyHoliDay() Then
                Assert.True(result)
                Assert.Contains("今天是系统的假期日", shown(0))
            Else
                Assert.False(result)
                Assert.Equal({"系统未注册或已过期！请联系软件供应商！"}, shown)
            End If
        Finally
            folder.LastWriteTime = was
        End Try
    End Sub

    <Fact>
    Public Sub RoomLastIndexCountsOnWrapsAfter255AndSkipsLostCards()
        Dim rooms As New BLL.rooms
        Assert.Equal(1S, rooms.RoomLastIndex("1101"))
        Dim add = Sub(idd As String, cardno As String, lost As Integer) TestDb.Exec("insert into card_record values ('" & idd & "','2025-01-01 00:00:00','" & cardno & "','admin','宾客卡','1101','','',1,1,0," & lost & ")")
        add("1", "254", 0)
        Assert.Equal(255S, rooms.RoomLastIndex("1101"))
        add("2", "255", 0)
        Assert.Equal(1S, rooms.RoomLastIndex("1101"))
        add("0", "1", -1)
        Assert.Equal(2S, rooms.RoomLastIndex("1101"))
    End Sub
End Class
