Imports TorviRio

''' <summary>Job 8: card records (frmCardRecord): query, delete, print preview, lost card.</summary>
Public Class CardRecordTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from a reset database with
    ''' rooms, an admin user and a registration model whose hotel id the form can read.
    ''' </summary>
    Public Sub New()
        TestDb.Reset()
        TestDb.AddRooms()
        MainModule.MyUser = New Model.users With {.uid = "admin", .uname = "管理员"}
        MainModule.RegModel = New Model.sys_reg_code With {.hotel_id = "000000"}
    End Sub

    ''' <summary>
    ''' Setting the default form instance to Nothing makes the next Open create a fresh
    ''' frmCardRecord instead of reusing the one a previous test showed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        MainModule.RegSucceed = False
        TorviRio.My.MyProject.Forms.frmCardRecord = Nothing
    End Sub

    ' One card_record row; ddate as the Jet stand-in stores it ("" = today 08:00).
    Private Shared Sub Add(ByVal idd As String, ByVal ddate As String, ByVal cardno As String, ByVal cardtype As String, ByVal r_no As String, Optional ByVal fl_no As Integer = 1, Optional ByVal lost As Integer = 0, Optional ByVal content As String = "")
        ' Today at 08:00 falls inside the range the form lists on opening, as the first grid check
        ' in the first test shows.
        If ddate = "" Then ddate = Format(Now, "yyyy-MM-dd 08:00:00")
        ' Values go in by position, so their order must follow card_record's columns; a quote
        ' inside an argument must already be doubled, as the "o''k" content below is.
        TestDb.Exec(String.Format("insert into card_record values ('{0}','{1}','{2}','admin','{3}','{4}','张三','{5}',1,{6},0,{7})", idd, ddate, cardno, cardtype, r_no, content, fl_no, lost))
    End Sub

    ' frmCardRecord opened with the encoder type given (sys_parameter.card_id), as frmMain loads it.
    Private Shared Function Open(ByVal cardId As Integer) As frmCardRecord
        ' The form reads MainModule.SysPara, so it is reloaded after the update; changing the
        ' table alone would leave the old card_id in use.
        TestDb.Exec("update sys_parameter set card_id=" & cardId)
        MainModule.SysPara = New BLL.sys_parameter().SelectOne()
        Dim f = TorviRio.My.MyProject.Forms.frmCardRecord
        ' Show runs the form's load, which fills the grid before any query is made.
        f.Show()
        Return f
    End Function

    Private Shared Function Shown(ByVal f As frmCardRecord) As String()
        Return f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("idd").Value)).ToArray()
    End Function

    ''' <summary>
    ''' All five filters are set on every call, so a filter left out is cleared to "" rather than
    ''' kept from the previous query.
    ''' </summary>
    Private Shared Function Query(ByVal f As frmCardRecord, ByVal fromDate As Date, ByVal toDate As Date, Optional ByVal r_no As String = "", Optional ByVal cardtype As String = "", Optional ByVal content As String = "") As String()
        f.DTPBeginTime.Value = fromDate
        f.DTPEndTime.Value = toDate
        f.CBrno.Text = r_no
        f.CBCardType.Text = cardtype
        f.txtContents.Text = content
        f.cmdQuery.PerformClick()
        Return Shown(f)
    End Function

    ''' <summary>
    ''' Read straight from the table, so these checks see deleted and marked rows whatever the grid
    ''' shows.
    ''' </summary>
    Private Shared Function Records() As IList(Of Model.card_record)
        Return New BLL.card_record().SelectALL("order by idd")
    End Function

    <Fact>
    Public Sub QueryByTimeRoomAndTypeThenDeleteRemovesWhatTheListShows()
        Add("1", "", "1", "宾客卡", "1101")
        Add("2", "2024-03-01 10:00:00", "2", "宾客卡", "1101")
        Add("3", "2024-03-02 10:00:00", "1", "楼层卡", "1101")
        Add("4", "2024-03-02 11:00:00", "3", "宾客卡", "1201")
        Dim f = Open(6)
        ' The grid sits under the filters and buttons, not over them.
        Assert.True(f.DataGridView1.Top >= f.cmdQuery.Bottom)
        Assert.Equal({"1"}, Shown(f))
        ' Record 1 is dated today, 3 is a floor card and 4 is room 1201, so only record 2 matches.
        Assert.Equal({"2"}, Query(f, #3/1/2024#, #3/2/2024 23:59:59#, "1101", "宾客卡"))
        MsgBoxes.Answer(Sub() f.cmdDel.PerformClick(), "Cancel")
        ' Cancel on the confirmation leaves all four rows.
        Assert.Equal(4, Records().Count)
        ' The delete takes the listed query, not filters edited since.
        f.CBrno.Text = ""
        Assert.Equal({"确定删除列表中制卡记录？！"}, MsgBoxes.Answer(Sub() f.cmdDel.PerformClick(), "OK"))
        Assert.Empty(Shown(f))
        ' Only record 2 goes, although the cleared room filter would now match records 3 and 4 as
        ' well.
        Assert.Equal({"1", "3", "4"}, Records().Select(Function(r) r.idd))
    End Sub

    <Fact>
    Public Sub EachFilterNarrowsTheQuery()
        Add("1", "2024-03-01 00:00:00", "1", "宾客卡", "1101", content:="起始时间:A")
        Add("2", "2024-03-01 23:59:59", "2", "楼层卡", "1102", content:="起始时间:B")
        ' The doubled quote is stored as o'k, and the content query below finds it with a single
        ' quote.
        Add("3", "2024-03-02 00:00:00", "3", "宾客卡", "1201", content:="o''k")
        Dim f = Open(6)
        Dim d1 = #3/1/2024#, d2 = #3/2/2024 23:59:59#
        ' Both ends of the time range count.
        Assert.Equal({"1", "2"}, Query(f, d1, #3/1/2024 23:59:59#))
        ' Room, type and content match any part of the text.
        Assert.Equal({"1", "2"}, Query(f, d1, d2, "110"))
        Assert.Equal({"2"}, Query(f, d1, d2, cardtype:="楼层"))
        Assert.Equal({"2"}, Query(f, d1, d2, content:="B"))
        Assert.Equal({"3"}, Query(f, d1, d2, content:="o'k"))
        ' Filters combine: room 1101 has only a guest card, so nothing matches both.
        Assert.Empty(Query(f, d1, d2, "1101", "楼层卡"))
    End Sub

    <Fact>
    Public Sub PrintPreviewListsTheQueriedRecords()
        Add("1", "", "1", "宾客卡", "1101")
        Add("2", Format(Now, "yyyy-MM-dd 09:00:00"), "1", "楼层卡", "1201")
        Add("3", "2024-03-02 10:00:00", "2", "宾客卡", "1101")
        Dim f = Open(6)
        Dim listed As String() = Nothing
        ' The preview is read from this timer because PerformClick returns only after the preview
        ' closes; if the preview never opened, listed would stay Nothing.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim p = TorviRio.My.MyProject.Forms.frmPrintPreview
                               If Not p.Visible Then Return
                               t.Stop()
                               ' Single fails unless the viewer holds exactly one grid.
                               Dim grid = p.CrystalReportViewer1.Controls.OfType(Of DataGridView).Single()
                               listed = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("idd").Value & r.Cells("cardtype").Value)).ToArray()
                               p.Close()
                           End Sub
        t.Start()
        f.cmdPrint.PerformClick()
        t.Dispose()
        ' Record 3 lies outside the form's opening range, so printing lists the current query, not
        ' the whole table.
        Assert.Equal({"1宾客卡", "2楼层卡"}, listed)
    End Sub

    ' The lost card (a stop card, 终止卡) on the T555703 encoder, read back: its card number, room, building, floor.
    <Theory>
    <InlineData("宾客卡", "1101", 1, "1101", "1", "1")>
    <InlineData("楼层卡", "", 2, "", "1", "2")>
    <InlineData("清洁卡", "", 2, "", "1", "2")>
    <InlineData("总管卡", "", 2, "", "0", "0")>
    Public Sub LostCardWritesTheStopCardMarksTheRecordAndLogsIt(ByVal cardtype As String, ByVal r_no As String, ByVal fl_no As Integer, ByVal room As String, ByVal b As String, ByVal fl As String)
        ' Grid row 0 is record 1, the row chosen below; record 2 has the same card type and must
        ' stay unmarked.
        Add("1", "", "5", cardtype, r_no, fl_no)
        Add("2", Format(Now, "yyyy-MM-dd 09:00:00"), "6", cardtype, r_no)
        Dim f = Open(7)
        MainModule.RegSucceed = True
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells("cardno")
        Assert.Equal({"确定制挂失卡？！", "挂失卡-写卡成功！"}, MsgBoxes.Answer(Sub() f.cmdLostCard.PerformClick(), "OK"))
        Dim rows = Records()
        ' A third row is added as the log entry. It keeps the lost card's number and room, while
        ' only the chosen record is marked lost.
        Assert.Equal({True, False, False}, rows.Select(Function(r) r.is_lost))
        Assert.Equal({"挂失卡", "5", r_no}, {rows(2).cardtype, rows(2).cardno, rows(2).r_no})
        Dim card = MainModule.GetCardInfo(7, MainModule.COMReadCard(7, 1, 3, MainModule.SysPara.pwd))
        ' Floor, cleaning and master cards read back an empty room. The master card reads building
        ' and floor 0 even though its record has floor 2.
        Assert.Equal({"终止卡", "05", room, b, fl}, {card(0), card(1), card(2), card(10), card(11)})
    End Sub

    <Fact>
    Public Sub LostCardAsksForARowRefusesOtherTypesAndType6AndWritesNothingWithoutACard()
        Add("1", "", "5", "宾客卡", "1101")
        Add("2", "", "1", "时间卡", "1101")
        ' With encoder type 6 the button is disabled, so a new form is needed to test type 7.
        Assert.False(Open(6).cmdLostCard.Enabled)
        TorviRio.My.MyProject.Forms.frmCardRecord = Nothing
        Dim f = Open(7)
        MainModule.RegSucceed = True
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells("cardno")
        Assert.Equal({"该卡类型暂时不支持挂失！"}, MsgBoxes.Answer(Sub() f.cmdLostCard.PerformClick()))
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells("cardno")
        ' With no card file to write to, the write fails: nothing is marked and no log row is
        ' added.
        IO.File.Delete(Environment.GetEnvironmentVariable("TORVIRIO_CARD"))
        Assert.Equal({"确定制挂失卡？！", "写卡失败！"}, MsgBoxes.Answer(Sub() f.cmdLostCard.PerformClick(), "OK"))
        Assert.Equal({False, False}, Records().Select(Function(r) r.is_lost))
        ' This range excludes today, so the grid is empty and no row is selected.
        Query(f, #3/1/2024#, #3/2/2024#)
        Assert.Equal({"请选择一条制卡记录！"}, MsgBoxes.Answer(Sub() f.cmdLostCard.PerformClick()))
    End Sub

    <Fact>
    Public Sub IsLostMarksOnlyItsRowAndNextNumbersSkipLostCards()
        Add("1", "", "3", "宾客卡", "1101")
        Add("2", "", "2", "宾客卡", "1101")
        Add("3", "", "5", "楼层卡", "", fl_no:=1)
        Add("4", "", "4", "楼层卡", "", fl_no:=1)
        Add("5", "", "255", "宾客卡", "1201")
        Dim cr As New BLL.card_record, rooms As New BLL.rooms
        ' Record 2 is the newer of the two, and its number 2 gives 3.
        Assert.Equal(3, rooms.RoomLastIndex("1101"))
        Assert.True(cr.IsLost("1"))
        Assert.Equal({True, False, False, False, False}, Records().Select(Function(r) r.is_lost))
        ' The next number after the newest card, past the numbers of lost cards; after 255 comes 1.
        Assert.Equal(4, rooms.RoomLastIndex("1101"))
        ' No records for room 2101 gives 1, as 255 wrapping does for 1201.
        Assert.Equal(1, rooms.RoomLastIndex("1201"))
        Assert.Equal(1, rooms.RoomLastIndex("2101"))
        ' The newest floor card is number 4. Once card 5 is marked lost, 5 is skipped and 6
        ' follows.
        Assert.Equal(5, rooms.FloorLastIndex(1, 1))
        cr.IsLost("3")
        Assert.Equal(6, rooms.FloorLastIndex(1, 1))
        Assert.Equal(1, rooms.FloorLastIndex(1, 2))
    End Sub
End Class
