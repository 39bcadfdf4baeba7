' Collects a group booking and its room cards, then checks in each listed room. On load, a tree of
' room categories is filled with the free rooms in each. Double-clicking a room adds it to a
' grid-bound table, and the current grid row chooses the room for card writing or removal. The
' arrival time, departure time and night count are kept in step through a shared guard flag.
' Saving writes one bill head per listed room and marks that room occupied, and a card write
' records the card and flags its grid row as done.
Imports EvreRel.MyFunctions

Public Class frmTeams
    ''' <summary>
    ''' Guard shared by the departure and night-count handlers: each clears it while it sets the
    ''' other control, so the change events it causes return at once instead of looping.
    ''' </summary>
    Public CaseChange As Boolean = True
    ''' <summary>
    ''' Result of the last SaveData run: set True before the room loop and cleared by any failed
    ''' insert, so one bad room makes the whole save report failure.
    ''' </summary>
    Public SaveOK As Boolean = False

#Region "GetSysHM"
    ''' <summary>
    ''' Keeps departure after arrival and recomputes the night count.
    ''' </summary>
    Private Sub DTPLeaveTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTPLeaveTime.ValueChanged
        If CaseChange Then
            CaseChange = False
            ' An invalid departure is replaced by the day after arrival at the configured leave
            ' time.
            If DTPLeaveTime.Value <= DTPBeginTime.Value Then
                MsgBox("离开日期必须大于入住时间！", MsgBoxStyle.Information, "提示")
                DTPLeaveTime.Value = Format(DTPBeginTime.Value.AddDays(1), "yyyy-MM-dd") & " " & GetSysHM()
            End If
            ' Nights are counted on calendar dates only, with times of day ignored: arrival at
            ' 23:00 and departure at 08:00 the next day gives 1.
            NUDtcount.Value = DateDiff(DateInterval.Day, DateValue(Format(DTPBeginTime.Value, "yyyy-MM-dd")), DateValue(Format(DTPLeaveTime.Value, "yyyy-MM-dd")))
            CaseChange = True
        End If
    End Sub
    ''' <summary>
    ''' Builds the configured leave time as "HH:mm", padding each part to two digits: hour 9 and
    ''' minute 5 give "09:05".
    ''' </summary>
    Private Function GetSysHM() As String
        Dim shour As String
        Dim smin As String
        shour = SysPara.leave_time.Hour
        If Len(shour) = 1 Then shour = "0" & shour
        smin = SysPara.leave_time.Minute
        If Len(smin) = 1 Then smin = "0" & smin
        Return shour & ":" & smin
    End Function
#End Region

#Region "NUDtcount"
    ''' <summary>
    ''' Moves the departure to arrival date plus the night count, at the configured leave time; the
    ''' guard stops the departure handler from recounting.
    ''' </summary>
    Private Sub NUDtcount_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUDtcount.ValueChanged
        If CaseChange Then
            CaseChange = False
            Dim stime As Date = Format(DTPBeginTime.Value, "yyyy-MM-dd")
            DTPLeaveTime.Value = Format(DateAdd(DateInterval.Day, NUDtcount.Value, stime), "yyyy-MM-dd") & " " & GetSysHM()
            CaseChange = True
        End If
    End Sub
#End Region

#Region "Load"
    ''' <summary>
    ''' Node 0 of the tree is taken as the root; category nodes are keyed by rs_no and room nodes by
    ''' r_no, which the double-click and AddRoom depend on.
    ''' </summary>
    Private Sub frmTeams_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bll_rs As New BLL.room_sort
        Dim list_rs As IList(Of Model.room_sort) = bll_rs.SelectALL
        Dim bll_r As New BLL.rooms
        Dim list_r As IList(Of Model.rooms)
        Dim node As TreeNode
        For i As Int16 = 0 To list_rs.Count - 1
            node = New TreeNode
            node = TreeView1.Nodes(0).Nodes.Add(list_rs(i).rs_no, list_rs(i).rs_desc)
            ' Single quotes in the category key are doubled before being placed in the filter.
            ' Only rooms flagged empty (-1) and not under repair or hire are listed.
            list_r = bll_r.SelectALL(" where rs_no='" & node.Name.Replace("'", "''") & "' and is_empty=-1 and is_repair=0 and is_hire=0")
            For j As Int16 = 0 To list_r.Count - 1
                node.Nodes.Add(list_r(j).r_no, list_r(j).r_no)
            Next
        Next
        TreeView1.Nodes(0).Expand()
        '初始化数据
        DTPBeginTime.Value = Now
        ' If this changes the value, it fires NUDtcount_ValueChanged, which sets the departure to
        ' the next day at the leave time.
        NUDtcount.Value = 1
        CBsex.SelectedIndex = 0
        CBChild.SelectedIndex = 0
    End Sub
#End Region

#Region "选房管理"
    ''' <summary>
    ''' Only third-level nodes, which are rooms, are added; the root and category nodes are ignored.
    ''' The room goes in with its category text.
    ''' </summary>
    Private Sub TreeView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick
        If TreeView1.SelectedNode Is Nothing Then Exit Sub
        Dim node As TreeNode = TreeView1.SelectedNode
        If node.Name = "rootnode" Then Exit Sub
        If node.Parent.Name = "rootnode" Then Exit Sub
        AddRoom(node.Name, node.Parent.Text)
    End Sub
    Private Sub AddRoom(ByVal r_no As String, ByVal rs_desc As String)
        Dim dt As DataTable = DataSet1.Tables(0)
        ' Rows.Find searches the table's primary key with the room number, so a room appears in
        ' the list at most once.
        Dim dr As DataRow = dt.Rows.Find(r_no)
        If dr Is Nothing Then
            dr = dt.NewRow
            dr("r_no") = r_no
            dr("rs_desc") = rs_desc
            ' State 0 marks a room with no card written yet; a successful card write sets it True.
            dr("state") = 0
            dt.Rows.Add(dr)
        Else
            MsgBox("列表中已经存在该房间！", MsgBoxStyle.Information, "提示")
        End If
        dt = Nothing
    End Sub
    ''' <summary>
    ''' Removes the room that the current grid row placed in txtRno, after the user confirms.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        If txtRno.Text = "" Then
            Exit Sub
        End If
        If MsgBox("确定删除房间：" & txtRno.Text & "？！", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "提示") = MsgBoxResult.Cancel Then
            Exit Sub
        Else
            Dim dr As DataRow = DataSet1.Tables(0).Rows.Find(txtRno.Text)
            If dr IsNot Nothing Then DataSet1.Tables(0).Rows.Remove(dr)
            DataSet1.AcceptChanges()
        End If
    End Sub
    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        ' The first grid column holds the room number; this text box is what card writing, removal
        ' and SaveData act on.
        txtRno.Text = DataGridView1.Item(0, e.RowIndex).Value
    End Sub
#End Region

#Region "写卡管理"
    ''' <summary>
    ''' Builds the card payload for the selected room from its building and floor codes, the last
    ''' two characters of its room number, the stay times and the system card settings. It then
    ''' writes the card, records it and marks the grid row.
    ''' </summary>
    Private Sub cmdCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCard.Click
        If CanWriteCard() = False Then Exit Sub
        '定义信息
        Dim b_no As String
        Dim card_id As Int16
        Dim fl_no As String
        Dim t_no As String
        Dim com_id As Int16
        Dim sector As Int16

        Dim dis As String
        Dim hotel_id As String
        Dim card_msg As String
        Dim pwd As String
        Dim teams As String

        Dim r_no As String
        Dim begin_time As String
        Dim end_time As String
        Dim last_begin As String
        Dim last_end As String
        Dim card_code As String
        Dim card_ver As String
        Dim tmp_is As String
        Dim share_card As Int16
        '获取房间基本资料
        Dim bll_r As New BLL.rooms
        Dim model_r As Model.rooms = bll_r.SelectOne(txtRno.Text)
        If model_r Is Nothing Then
            MsgBox("该房间不存在，无法制卡！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        '获取控件信息
        teams = txtTeams.Text  '获取登记人

        '分析信息
        dis = MyHexToStr("1")   '制卡
        b_no = MyHexToStr(model_r.b_no)
        fl_no = MyHexToStr(model_r.fl_no)
        r_no = MyHexToStr(Microsoft.VisualBasic.Right(txtRno.Text, 2))
        ' The selected child index is turned into a two-character field: index 1 gives "01".
        t_no = "0" & CBChild.SelectedIndex

        ' Each time is a 10-digit field, year to minute.
        begin_time = Format(DTPBeginTime.Value, "yyMMddHHmm")
        end_time = Format(DTPLeaveTime.Value, "yyMMddHHmm")
        last_begin = "0000"
        last_end = "0000"
        card_code = "CC"
        card_ver = "01"

        tmp_is = ""
        share_card = 0

        hotel_id = RegModel.hotel_id
        card_id = SysPara.card_id
        com_id = SysPara.com_id
        sector = SysPara.sector
        pwd = SysPara.pwd

        ' The card type picks the field layout; types 2, 7 and 4 share one layout, and any other
        ' type stops without writing.
        Select Case card_id
            Case 2, 7
                card_msg = dis & hotel_id & b_no & fl_no & r_no & card_ver & "00" & begin_time & end_time & last_begin & last_end & t_no
            Case 4
                card_msg = dis & hotel_id & b_no & fl_no & r_no & card_ver & "00" & begin_time & end_time & last_begin & last_end & t_no
            Case 6
                ' Type 6 carries the main room plus up to four extra doors from txtRno2. Each door
                ' entry is "room-code" and entries are joined by "+". Entries after the fourth are
                ' ignored, and unknown rooms leave their slot at "00"; an empty txtRno2 gives none.
                sector = sector * 4
                ' The sector number is scaled by four, and the operation and version fields are
                ' replaced for this layout.
                dis = "12"
                card_ver = "03"
                Dim rn1 As String = "00"
                Dim bn1 As String = "00"
                Dim fn1 As String = "00"
                Dim tn1 As String = "00"
                Dim rn2 As String = "00"
                Dim bn2 As String = "00"
                Dim fn2 As String = "00"
                Dim tn2 As String = "00"
                Dim rn3 As String = "00"
                Dim bn3 As String = "00"
                Dim fn3 As String = "00"
                Dim tn3 As String = "00"
                Dim rn4 As String = "00"
                Dim bn4 As String = "00"
                Dim fn4 As String = "00"
                Dim tn4 As String = "00"
                '多卡处理
                Dim tmp() As String = txtRno2.Text.Split(New Char() {"+"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim tmpno As String
                Dim tmpt As String
                For i As Int16 = 0 To tmp.Length - 1
                    tmpno = tmp(i).Split("-")(0)
                    tmpt = tmp(i).Split("-")(1)
                    model_r = bll_r.SelectOne(tmpno)
                    If Not model_r Is Nothing Then
                        Select Case i
                            Case 0
                                rn1 = MyHexToStr(Microsoft.VisualBasic.Right(model_r.r_no, 2))
                                bn1 = MyHexToStr(model_r.b_no)
                                fn1 = MyHexToStr(model_r.fl_no)
                                tn1 = tmpt
                            Case 1
                                rn2 = MyHexToStr(Microsoft.VisualBasic.Right(model_r.r_no, 2))
                                bn2 = MyHexToStr(model_r.b_no)
                                fn2 = MyHexToStr(model_r.fl_no)
                                tn2 = tmpt
                            Case 2
                                rn3 = MyHexToStr(Microsoft.VisualBasic.Right(model_r.r_no, 2))
                                bn3 = MyHexToStr(model_r.b_no)
                                fn3 = MyHexToStr(model_r.fl_no)
                                tn3 = tmpt
                            Case 3
                                rn4 = MyHexToStr(Microsoft.VisualBasic.Right(model_r.r_no, 2))
                                bn4 = MyHexToStr(model_r.b_no)
                                fn4 = MyHexToStr(model_r.fl_no)
                                tn4 = tmpt
                        End Select
                    End If
                Next
                ' Field order differs from the other types: operation, version and hotel id come
                ' first, then the times, then the main room and the four extra-door slots, with
                ' zero padding between.
                card_msg = dis & card_ver & hotel_id & "00000000" & begin_time & end_time & "0000" & b_no & fl_no & r_no & t_no & bn1 & fn1 & rn1 & tn1 & bn2 & fn2 & rn2 & tn2 & bn3 & fn3 & rn3 & tn3 & bn4 & fn4 & rn4 & tn4 & "00000000000000"
            Case Else
                MsgBox("暂时未做该供应商的接口！", MsgBoxStyle.Information, "提示")
                Exit Sub
        End Select
        '写入卡片
        Dim rslt As Int16 = COMWriteCard(card_id, com_id, card_msg, sector, pwd)
        If rslt = 1 Then
            MsgBox("写卡成功！", MsgBoxStyle.Information, "提示")
            ' After a successful write, the card number is read back from the reader so the record
            ' holds the real card code.
            card_code = COMGetCardNo(card_id, com_id, pwd)
            r_no = txtRno.Text
            ' The record lists the main room with any extra doors, joined by "+".
            If txtRno2.Text <> "" Then r_no = r_no & "+" & txtRno2.Text
            CardRecord(card_code, MyUser.uname, "宾客卡", r_no, teams, "起始时间：" & Format(DTPBeginTime.Value, "yyyy-MM-dd HH:mm") & "结束时间：" & Format(DTPLeaveTime.Value, "yyyy-MM-dd HH:mm"), Val(b_no), Val(fl_no), Val(t_no))

            Dim dr As DataRow = DataSet1.Tables(0).Rows.Find(txtRno.Text)
            ' The grid row is flagged as carded, and its changes are accepted so that the flag is
            ' not left pending.
            dr("state") = True
            dr.AcceptChanges()
            DataSet1.AcceptChanges()
        Else
            MsgBox("写卡失败！", MsgBoxStyle.Information, "提示")
        End If
    End Sub
#End Region

#Region "保存管理"
    ''' <summary>
    ''' Requires a group name and at least one listed room before SaveData runs, then closes the
    ''' form only when every room was saved.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If txtTeams.Text = "" Then
            MsgBox("团队不能为空！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If DataSet1.Tables(0).Rows.Count = 0 Then
            MsgBox("房间数量不能为0！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If MsgBox("确定入住列表中的房间？！", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "提示") = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        SaveData()
        If SaveOK Then
            MsgBox("保存成功！", MsgBoxStyle.Information, "提示")
            Me.Close()
        Else
            MsgBox("保存失败！", MsgBoxStyle.Information, "提示")
        End If
    End Sub
    ''' <summary>
    ''' If no grid row has set a room number, the save stops before SaveOK is touched, and
    ''' cmdOK_Click reports the value left from before.
    ''' </summary>
    Private Function SaveData() As Boolean
        '获取上层信息进行保存

        txtRno.Text = txtRno.Text.Trim
        If txtRno.Text = "" Then
            MsgBox("请确定房号！", MsgBoxStyle.Information, "提示")
            Exit Function
        End If
        '保存头血并添加到房态信息中
        Dim bll_h As New BLL.bill_psal_head
        ' One head object is filled once and reused for every room; only the room number and order
        ' number change on each pass.
        Dim model_h As New Model.bill_psal_head
        With model_h
            .is_clock = False
            .begin_time = DTPBeginTime.Value
            .end_time = DTPLeaveTime.Value
            .t_count = NUDtcount.Value
            .teams = txtTeams.Text
            .clients = ""
            .cc_number = txtCCNumber.Text '证件
            'sex
            If CBsex.SelectedIndex = 0 Then
                .sex = True
            Else
                .sex = False
            End If
            .foregift = 0 '保证金
            .sal_price = 0 '优惠金额
            .remark = txtRemark.Text
            .is_end = False
        End With
        Dim bll_r As BLL.rooms
        Dim model_r As Model.rooms
        SaveOK = True
        For i As Int16 = 0 To DataSet1.Tables(0).Rows.Count - 1
            model_h.r_no = DataSet1.Tables(0).Rows(i).Item("r_no")
            ' Order number is the current time down to the millisecond, 15 digits; the loop waits
            ' for the next millisecond so that no two rooms get the same one.
            Do While Format(Now, "yyMMddHHmmssfff") = model_h.ono
            Loop
            model_h.ono = Format(Now, "yyMMddHHmmssfff")
            ' A room is marked occupied only after its bill head is inserted; a failed insert is
            ' reported and the loop moves on to the next room.
            If bll_h.Insert(model_h) Then
                '更新房态信息
                bll_r = New BLL.rooms
                model_r = bll_r.SelectOne(model_h.r_no)
                model_r.is_empty = False
                bll_r.Update(model_r)
            Else
                SaveOK = False
                MsgBox("房间：" & model_h.r_no & "入住失败！", MsgBoxStyle.Information, "提示")
            End If
        Next
    End Function
#End Region

    Private Sub txtRno2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRno2.DoubleClick
        ' Opens the room selector modally and copies its selection string into txtRno2 only when
        ' the selection was confirmed. Disposing afterwards gives a fresh default instance on the
        ' next open.
        frmRoomSelect.ShowDialog()
        If frmRoomSelect.SelectOK Then
            txtRno2.Text = frmRoomSelect.SelectStr
        End If
        frmRoomSelect.Dispose()
    End Sub

    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        ' The button reuses the text box's double-click handler, so both open the same selector.
        txtRno2_DoubleClick(cmdSelect, New EventArgs)
    End Sub
End Class
