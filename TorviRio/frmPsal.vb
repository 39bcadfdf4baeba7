' Edits a room's check-in record and writes, reads and clears the guest door card for it. A stay
' is counted either in days or in hours, and two handlers that share the CaseChange flag keep the
' leave time and the count box in step. Saving checks the room, then inserts a new record with a
' time-based order number or updates the existing one, and marks the room occupied. Writing a card
' builds a hex payload laid out by the configured card type and saves the stay only after a
' successful write. Clearing a card reads it first and then checks the room out through EndRoom.
Imports BLL
Imports EvreRel
Imports System.Drawing.Printing
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports System.Runtime.InteropServices
Imports CrystalDecisions.Shared

Public Class frmPsal
    ''' <summary>
    ''' Re-entrancy guard: while one of the leave-time or count handlers adjusts the other control,
    ''' this is False, so the handler fired by that change does nothing and the two don't bounce
    ''' values back and forth.
    ''' </summary>
    Public CaseChange As Boolean = True
    ''' <summary>
    ''' Result of the last SaveData call. cmdOK_Click reads it instead of SaveData's return value,
    ''' and EndRoom sets it on a successful checkout.
    ''' </summary>
    Public SaveOK As Boolean = False

    ''' <summary>
    ''' Recomputes the count from the leave time. A leave time not after the begin time is first
    ''' replaced with a default.
    ''' </summary>
    Private Sub DTPLeaveTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTPLeaveTime.ValueChanged
        If CaseChange Then
            CaseChange = False
            If RBisclock0.Checked Then
                If DTPLeaveTime.Value <= DTPBeginTime.Value Then
                    MsgBox("离开日期必须大于入住时间！", MsgBoxStyle.Information, "提示")
                    ' Day mode falls back to the next day at the configured leave time. The value
                    ' is built as a "yyyy-MM-dd HH:mm" string and converted back to a date on
                    ' assignment.
                    DTPLeaveTime.Value = Format(DTPBeginTime.Value.AddDays(1), "yyyy-MM-dd") & " " & GetSysHM()
                End If
                ' Only the date parts are compared, so begin 14:30 and leave 12:00 two days later
                ' give 2.
                NUDtcount.Value = DateDiff(DateInterval.Day, DateValue(Format(DTPBeginTime.Value, "yyyy-MM-dd")), DateValue(Format(DTPLeaveTime.Value, "yyyy-MM-dd")))
            Else
                If DTPLeaveTime.Value <= DTPBeginTime.Value Then
                    MsgBox("离开日期必须大于入住时间！", MsgBoxStyle.Information, "提示")
                    ' Hour mode falls back to the begin time plus the configured default hour
                    ' count.
                    DTPLeaveTime.Value = DTPBeginTime.Value.AddHours(SysPara.clock_count)
                End If
                ' Counts hours between the two times, e.g. 14:00 to 17:00 gives 3.
                NUDtcount.Value = DateDiff(DateInterval.Hour, DTPBeginTime.Value, DTPLeaveTime.Value)
            End If
            CaseChange = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the configured leave time as "HH:mm", padding one-digit parts with a zero, e.g. hour
    ''' 9 and minute 5 give "09:05".
    ''' </summary>
    Private Function GetSysHM() As String
        Dim h As String
        Dim m As String
        h = SysPara.leave_time.Hour
        If Len(h) = 1 Then h = "0" & h
        m = SysPara.leave_time.Minute
        If Len(m) = 1 Then m = "0" & m
        Return h & ":" & m
    End Function

    ''' <summary>
    ''' Does the reverse of DTPLeaveTime_ValueChanged and derives the leave time from the count.
    ''' </summary>
    Private Sub NUDtcount_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDtcount.ValueChanged
        If CaseChange Then
            CaseChange = False
            Dim d As Date
            If RBisclock0.Checked Then
                ' Formatting to a date drops the begin time of day. So with begin 14:30, count 2
                ' and a configured leave time of 12:00, the leave time becomes 12:00 two days
                ' later.
                d = Format(DTPBeginTime.Value, "yyyy-MM-dd")
                DTPLeaveTime.Value = Format(DateAdd(DateInterval.Day, NUDtcount.Value, d), "yyyy-MM-dd") & " " & GetSysHM()
            Else
                ' Hour mode keeps the minutes, e.g. begin 14:20 with count 3 gives 17:20.
                DTPLeaveTime.Value = DateAdd(DateInterval.Hour, NUDtcount.Value, DTPBeginTime.Value)
            End If
            CaseChange = True
        End If
    End Sub

    Private Sub frmPsal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A room number already present at load means an existing room or stay is shown. Otherwise
        ' new-check-in defaults are set, and a change of the count goes through
        ' NUDtcount_ValueChanged to derive the leave time.
        If txtRno.Text <> "" Then
            FillData()
        Else
            DTPBeginTime.Value = Now
            NUDtcount.Value = 1
            CBsex.SelectedIndex = 0
        End If
        CBChild.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Runs whenever RBisclock0 gains or loses the check, so it covers both mode buttons. The count
    ''' reset (1 day, or the configured hour count) fires NUDtcount_ValueChanged, which recomputes
    ''' the leave time in the new mode.
    ''' </summary>
    Private Sub RBisclock0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBisclock0.CheckedChanged
        If RBisclock0.Checked Then
            lbTcount.Text = "预住天数"
            NUDtcount.Value = 1
        Else
            lbTcount.Text = "预住小时"
            NUDtcount.Value = SysPara.clock_count
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        SaveData()
        If SaveOK Then
            MsgBox("保存成功！", MsgBoxStyle.Information, "提示")
            Close()
        Else
            MsgBox("保存失败！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    ''' <summary>
    ''' Stores the form as a stay record. Nothing is written when the trimmed room number is empty
    ''' or rooms.SelectOne doesn't find it.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim psal As bill_psal_head
        Dim mod_psal As Model.bill_psal_head
        Dim r As rooms
        Dim md_r As Model.rooms
        txtRno.Text = txtRno.Text.Trim
        If txtRno.Text = "" Then
            MsgBox("请确定房号！", MsgBoxStyle.Information, "提示")
            Exit Function
        End If
        If New rooms().SelectOne(txtRno.Text) Is Nothing Then
            MsgBox("该房间不存在！", MsgBoxStyle.Information, "提示")
            Exit Function
        End If

        psal = New bill_psal_head
        mod_psal = New Model.bill_psal_head()
        With mod_psal
            .r_no = txtRno.Text
            ' is_clock is True for hour mode, and sex is True for the first CBsex entry.
            .is_clock = RBisclock1.Checked
            .begin_time = DTPBeginTime.Value
            .end_time = DTPLeaveTime.Value
            .t_count = NUDtcount.Value
            .teams = txtTeams.Text
            .clients = txtClients.Text
            .cc_number = txtCCNumber.Text
            If CBsex.SelectedIndex = 0 Then
                .sex = True
            Else
                .sex = False
            End If
            ' Val turns non-numeric text into 0 rather than failing, so blank deposit or price
            ' fields save as 0.
            .foregift = Val(txtForegift.Text)
            .sal_price = Val(txtSalPrice.Text)
            .remark = txtRemark.Text
            .is_end = False
            ' An empty order number means the stay has not been saved yet. The new number is the
            ' current time to the millisecond as 15 digits. After a successful insert it goes back
            ' into txtOno, so the next save updates the same record instead of inserting another.
            If txtOno.Text = "" Then
                .ono = Format(Now, "yyMMddHHmmssfff")
                SaveOK = psal.Insert(mod_psal)
                If SaveOK Then txtOno.Text = .ono
            Else
                .ono = txtOno.Text
                SaveOK = psal.Update(mod_psal)
            End If
        End With
        ' The room is flagged as occupied only after the stay is stored; EndRoom reverses this.
        If SaveOK Then
            r = New rooms
            md_r = r.SelectOne(txtRno.Text)
            md_r.is_empty = False
            r.Update(md_r)
        End If
    End Function

    ''' <summary>
    ''' Builds and writes a guest card for the room shown. CanWriteCard must allow it, the room must
    ''' exist, and the user may go on with times that don't cover the current moment.
    ''' </summary>
    Private Sub cmdCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCard.Click
        If Not CanWriteCard() Then Exit Sub

        Dim b1 As String, b4 As String  'cmdtype
        Dim g1 As String, g2 As String, g3 As String, g4 As String, g5 As String
        Dim r1 As String, r2 As String, r3 As String, r4 As String, r5 As String, r6 As String
        Dim c2 As String, c3 As String, c4 As String, c5 As String
        Dim rid2 As String, ck_count As String
        Dim s_time As String, _
            e_time As String, _
            ct1 As String, _
            ct2 As String, ct5 As String, ct6 As String, ct7 As String

        Dim CardS As String, tCardSno As String
        Dim d As String = ""
        Dim r As Short = 0
        Dim hid As String, sid As Short, cid As Short, sec As Short, pwd As String
        Dim room As Model.rooms
        Dim rok As rooms
        Dim listche() As String
        Dim listche2 As String
        Dim Fno As Short
        Dim Lno As String
        Dim Rnotmp As String

        rok = New rooms
        room = rok.SelectOne(txtRno.Text)
        If room Is Nothing Then
            MsgBox("该房间不存在，无法制卡！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If DTPBeginTime.Value > Now Or DTPLeaveTime.Value < Now Then
            If MsgBox("当前时间不在卡片的有效时间内，可能会导致卡片无法卡门！，是否继续？！", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "提示") = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        ' Client names are kept for the card record.
        Lno = txtClients.Text

        b1 = MyFunctions.MyHexToStr("1")
        g1 = MyFunctions.MyHexToStr(room.b_no)
        r1 = MyFunctions.MyHexToStr(room.fl_no)
        ' The room part uses only the last two characters of the room number; building and floor
        ' come from the room record.
        r3 = MyFunctions.MyHexToStr(Microsoft.VisualBasic.Right(txtRno.Text, 2))
        ' Two-character room index: "0" plus the CBChild position. FillData puts the main room at
        ' 0 and the sub-rooms from 1 on.
        rid2 = "0" & CBChild.SelectedIndex

        ' The card start is one hour before the check-in time. The card record written after a
        ' successful write keeps the unshifted times.
        s_time = Format(DTPBeginTime.Value.AddHours(-1), "yyMMddHHmm")
        e_time = Format(DTPLeaveTime.Value, "yyMMddHHmm")
        ct1 = "0000"
        ct2 = "0000"

        ' The serial from rooms.RoomLastIndex is shown in txtCardSno and is used as the card
        ' number when the reader reports none.
        txtCardSno.Text = rok.RoomLastIndex(txtRno.Text)
        CardS = MyFunctions.MyHexToStr(Val(txtCardSno.Text))

        hid = MainModule.RegModel.hotel_id
        sid = MainModule.SysPara.card_id
        cid = MainModule.SysPara.com_id
        sec = MainModule.SysPara.sector
        pwd = MainModule.SysPara.pwd
        ' Types 2, 7 and 4 share one layout and type 6 has its own. Any other type stops before
        ' anything is written.
        Select Case sid
            Case 2, 7                                                   'TimeCodeRF
                d = b1 & hid & g1 & r1 & _
                    r3 & CardS & "00" & s_time & e_time & ct1 & ct2 & rid2
            Case 4                                                      'HaiKang
                d = b1 & hid & g1 & r1 & _
                    r3 & CardS & "00" & s_time & e_time & ct1 & ct2 & rid2
            Case 6    '辰崎 
                ' Scales the sector by 4, the same way cmdReadCard_Click and the clearing code do
                ' for this type.
                sec = sec * 4
                b1 = "12"
                b4 = ""
                ' The second command byte is picked from the four combinations of CKsame and
                ' CKlock.
                If CKsame.Checked Then
                    If CKlock.Checked Then
                        b4 = "0A"
                    Else
                        b4 = "02"
                    End If
                Else
                    If CKlock.Checked Then
                        b4 = "0B"
                    Else
                        b4 = "03"
                    End If
                End If
                ' Every extra-room slot starts as "00". A slot stays zero when there is no entry
                ' for it or the room is not found.
                g5 = "00"
                r4 = "00"
                ct6 = "00"
                ct7 = "00"
                r2 = "00"
                ct5 = "00"
                r5 = "00"
                r6 = "00"
                g2 = "00"
                g3 = "00"
                g4 = "00"
                ck_count = "00"
                c2 = "00"
                c3 = "00"
                c4 = "00"
                c5 = "00"
                ' txtRno2 holds extra rooms as "room-value+room-value". Each item must contain a
                ' hyphen, and the part after it is copied as it is. Items past the fourth are
                ' skipped because the Select has no case for them.
                listche = txtRno2.Text.Split("+")
                If txtRno2.Text <> "" Then
                    For Fno = 0 To listche.Length - 1
                        Rnotmp = listche(Fno).Split("-")(0)
                        listche2 = listche(Fno).Split("-")(1)
                        room = rok.SelectOne(Rnotmp)
                        If Not room Is Nothing Then
                            ' Each position fills its own fixed group of slots (room suffix,
                            ' building, floor, value), which the payload below places in a set
                            ' order.
                            Select Case Fno
                                Case 0
                                    g2 = MyFunctions.MyHexToStr(Microsoft.VisualBasic.Right(room.r_no, 2))
                                    g5 = MyFunctions.MyHexToStr(room.b_no)
                                    r2 = MyFunctions.MyHexToStr(room.fl_no)
                                    c2 = listche2

                                Case 1
                                    g3 = MyFunctions.MyHexToStr(Microsoft.VisualBasic.Right(room.r_no, 2))
                                    r4 = MyFunctions.MyHexToStr(room.b_no)
                                    ct5 = MyFunctions.MyHexToStr(room.fl_no)
                                    c3 = listche2
                                Case 2
                                    g4 = MyFunctions.MyHexToStr(Microsoft.VisualBasic.Right(room.r_no, 2))
                                    ct6 = MyFunctions.MyHexToStr(room.b_no)
                                    r5 = MyFunctions.MyHexToStr(room.fl_no)
                                    c4 = listche2
                                Case 3
                                    ck_count = MyFunctions.MyHexToStr(Microsoft.VisualBasic.Right(room.r_no, 2))
                                    ct7 = MyFunctions.MyHexToStr(room.b_no)
                                    r6 = MyFunctions.MyHexToStr(room.fl_no)
                                    c5 = listche2
                            End Select
                        End If
                    Next
                End If
                d = b1 & b4 & hid & "00000000" & s_time & e_time & "0000" & g1 & r1 & r3 & rid2 & _
                    g5 & r2 & g2 & c2 & r4 & ct5 & g3 & c3 & ct6 & r5 & g4 & c4 & ct7 & r6 & ck_count & c5 & "00000000000000"
            Case Else
                MsgBox("暂时未做该供应商的接口！", MsgBoxStyle.Information, "提示")
                Exit Sub
        End Select
        r = COMWriteCard(sid, cid, d, sec, pwd)
        ' Writing counts as success only when the result is exactly 1. Clearing in
        ' cmdPsalEndWithCard_Click treats any non-zero result as success.
        If r = 1 Then
            MsgBox("宾客卡-写卡成功！", MsgBoxStyle.Information, "提示")
            '=1.取得实际卡号 2.记录写卡record下来 3.save入住信息-同时赋值 

            tCardSno = COMGetCardNo(sid, cid, pwd)
            ' The reader's card number is preferred, and an empty result falls back to the
            ' computed serial.
            If tCardSno = "" Then tCardSno = txtCardSno.Text
            '记录写卡record下来（记录下来的扇区序号和房间序号都是实际的）
            Rnotmp = txtRno.Text
            ' The logged room list joins the main room and the extra-room text with "+", the
            ' separator txtRno2 uses.
            If txtRno2.Text <> "" Then
                Rnotmp = Rnotmp + "+" + txtRno2.Text
            End If
            CardRecord(tCardSno, MyUser.uname, "宾客卡", Rnotmp, Lno, "起始时间：" & Format(DTPBeginTime.Value, "yyyy-MM-dd HH:mm") & "结束时间：" & Format(DTPLeaveTime.Value, "yyyy-MM-dd HH:mm"), Val(g1), Val(r1), Val(rid2))
            ' The stay is saved only after a successful write, so a failed write leaves the stored
            ' stay as it was.
            SaveData()
        Else
            MsgBox("写卡失败！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    ''' <summary>
    ''' Loads the room named in txtRno into the form; an unknown room leaves every field unchanged.
    ''' The room's rate fills the price, and a stored stay overwrites it.
    ''' </summary>
    Private Sub FillData()
        Dim rok As New BLL.rooms
        Dim room As Model.rooms
        room = rok.SelectOne(txtRno.Text)
        If room Is Nothing Then
            Exit Sub
        End If

        With room
            txtState.Text = .rss_desc
            txtSort.Text = .rs_desc
            txtSalPrice.Text = .rs_price
            Dim childcount As Short
            childcount = room.child_count

            Dim i As Short
            ' Rebuilt from child_count: item 0 is the main room, then one item per sub-room, so
            ' child_count 2 gives three items.
            CBChild.Items.Clear()
            CBChild.Items.Add("母房")
            For i = 1 To childcount
                CBChild.Items.Add("子房" & CType(i, String))
            Next
            CBChild.SelectedIndex = 0
        End With

        ' Only an occupied room can have an open stay to show. An empty room, or an occupied one
        ' with no stay found, gets the new-check-in defaults.
        If Not room.is_empty Then
            Dim p As New bill_psal_head
            Dim mp As Model.bill_psal_head
            mp = p.SelectByRno(txtRno.Text)
            If Not mp Is Nothing Then
                With mp
                    ' The mode is set before the times because its handler resets the count and so
                    ' the leave time. The stored times assigned afterwards win, and
                    ' DTPLeaveTime_ValueChanged recomputes the count from them.
                    If .is_clock Then
                        RBisclock1.Checked = True
                    Else
                        RBisclock0.Checked = True
                    End If
                    txtOno.Text = .ono
                    ' Locking the room number keeps later saves on this stay's room.
                    txtRno.Enabled = False
                    txtSalPrice.Text = .sal_price
                    txtForegift.Text = .foregift
                    DTPBeginTime.Value = .begin_time
                    DTPLeaveTime.Value = .end_time
                    txtTeams.Text = .teams
                    txtClients.Text = .clients
                    txtCCNumber.Text = .cc_number
                    If .sex Then
                        CBsex.Text = "男"
                    Else
                        CBsex.Text = "女"
                    End If
                    txtRemark.Text = .remark
                End With
            Else
                DTPBeginTime.Value = Now
                NUDtcount.Value = 1
                CBsex.SelectedIndex = 0
            End If
        Else
            DTPBeginTime.Value = Now
            NUDtcount.Value = 1
            CBsex.SelectedIndex = 0
        End If

    End Sub

    Private Sub cmdReadCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCard.Click
        ' Reads the card on the reader and loads the room it was written for. Registration must be
        ' valid, and an empty read result counts as failure.
        If Not RegSucceed Then
            MsgBox("系统未注册或已过期！请联系供应商！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim Cinfo As Array
        Dim CardMSG As String, sid As Short, cid As Short, sec As Short, pwd As String
        CardMSG = "" '读2&15&6-No+2&15&7-No+3&15&8-No+...... 房号区分以+号
        sid = MainModule.SysPara.card_id
        cid = MainModule.SysPara.com_id
        sec = MainModule.SysPara.sector
        pwd = MainModule.SysPara.pwd
        ' Same sector scaling for type 6 as when writing, so the read targets the sector that was
        ' written.
        If sid = 6 Then sec = sec * 4


        CardMSG = COMReadCard(sid, cid, sec, pwd)
        If CardMSG = "" Then
            MsgBox("读卡失败！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Cinfo = GetCardInfo(sid, CardMSG)
        'cinfo(0)=card type,cinfo(1)=card field,cinfo(2)=r_no,cinfo(3)=b_desc,
        'cinfo(4)=fl_desc,cinfo(5)=sub-room or extra rooms (room-suffix+...),
        'cinfo(6),cinfo(7)=dates,last=hotel_id
        txtRno.Text = Cinfo.GetValue(2) '房
        ' Extra rooms from the card go back into txtRno2, so a rewrite carries them again.
        ' FillData then loads the room and its open stay.
        txtRno2.Text = Cinfo.GetValue(5)

        FillData()
    End Sub

    Private Sub cmdPsalEndWithCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPsalEndWithCard.Click
        If MsgBox("确定清除卡片退房？！", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "提示") = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        ' Reads the card first so txtRno and the other fields describe the room on the card.
        ' EndRoom then closes that room. A read that fails (or is refused) leaves txtRno empty:
        ' the room shown is put back and neither the card nor the room is touched.
        Dim shownRno As String = txtRno.Text
        txtRno.Text = ""
        cmdReadCard_Click(cmdReadCard, New System.EventArgs)
        If txtRno.Text = "" Then txtRno.Text = shownRno : Exit Sub

        Dim b1 As String
        Dim d As String
        Dim hid As String
        Dim r As Short
        Dim sid As Short
        Dim cid As Short
        Dim sec As Short
        Dim pwd As String

        b1 = MyFunctions.MyHexToStr("12")
        d = ""
        r = 0
        hid = MainModule.RegModel.hotel_id
        sid = MainModule.SysPara.card_id
        cid = MainModule.SysPara.com_id
        sec = MainModule.SysPara.sector
        pwd = MainModule.SysPara.pwd
        ' Each clearing payload is the hotel id padded with fixed fill; types 2 and 7 also replace
        ' the first byte.
        Select Case sid
            Case 2, 7 '针对宁波九华系列
                b1 = "FF"
                d = b1 & hid & "00000000000000000000000000000000000000CC"
            Case 4                                                   'HaiKang
                d = b1 & hid & "00000000000000000000000000000000000000CC"
            Case 6    '辰崎 
                ' Sector scaled as in cmdCard_Click for this type.
                sec = sec * 4
                d = b1 & "02" & hid & "00000000000000000000000000000000000000000000000000000000000000000000000000000000000000"
            Case Else
                d = ""
        End Select

        r = COMWriteCard(sid, cid, d, sec, pwd)
        If r = 0 Then
            MsgBox("清除卡片失败！", MsgBoxStyle.Information, "提示")
        Else
            MsgBox("清除卡片成功！", MsgBoxStyle.Information, "提示")
            ' b1 is reused for the cleared card's number. The record logs zero for building, floor
            ' and room index.
            b1 = COMGetCardNo(sid, cid, pwd)
            CardRecord(b1, MyUser.uname, "清除卡", txtRno.Text, txtClients.Text, "起始时间：" & Format(DTPBeginTime.Value, "yyyy-MM-dd HH:mm") & "结束时间：" & Format(DTPLeaveTime.Value, "yyyy-MM-dd HH:mm"), 0, 0, 0)
            EndRoom()
        End If
    End Sub

    ''' <summary>
    ''' Closes the open stay for txtRno by setting the end time to now and is_end to True. Only if
    ''' that update succeeds is the room marked empty, with its clean flag taken from
    ''' SysPara.leave_clean. Both checkout buttons use it; the card path reaches it only after the
    ''' card is cleared.
    ''' </summary>
    Private Sub EndRoom()
        Dim psal As bill_psal_head
        Dim p As Model.bill_psal_head
        Dim room As rooms
        Dim r As Model.rooms

        If txtRno.Text = "" Then
            MsgBox("请读卡或输入房间！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        psal = New bill_psal_head
        p = psal.SelectByRno(txtRno.Text)
        If p Is Nothing Then
            MsgBox("该房间没有入住信息！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        p.end_time = Now
        p.is_end = True
        If psal.Update(p) Then
            room = New rooms
            r = room.SelectOne(txtRno.Text)
            r.is_empty = True
            r.is_clean = SysPara.leave_clean
            room.Update(r)
            ' SaveOK reports success for a checkout too, just before the form closes.
            SaveOK = True
            MsgBox("退房成功！", MsgBoxStyle.Information, "提示")
            Close()
        Else
            MsgBox("退房失败！", MsgBoxStyle.Information, "提示")
        End If
    End Sub
    Private Sub cmdPsalEndNoCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPsalEndNoCard.Click
        EndRoom()
    End Sub

    ''' <summary>
    ''' Opens the room picker modally and copies its selection into txtRno2 only when SelectOK is
    ''' set, so cancelling keeps the old text. cmdCard_Click later splits this text on "+" and "-".
    ''' </summary>
    Private Sub txtRno2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRno2.DoubleClick
        frmRoomSelect.ShowDialog()
        If frmRoomSelect.SelectOK Then
            txtRno2.Text = frmRoomSelect.SelectStr
        End If
        ' Disposing the default instance means the next open creates a fresh picker form.
        frmRoomSelect.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the same room picker from a button.
    ''' </summary>
    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        txtRno2_DoubleClick(cmdSelect, New System.EventArgs)
    End Sub
End Class
