' Makes room-level door cards from the room chosen in a grid and writes them with the card writer.
' On load, the building and floor combos are filled, the validity window defaults to a span from
' now to eight hours later, and QueryData fills the grid; changing either combo runs the query
' again. Entering a grid row copies the room number and lists the mother room plus its child
' rooms. Each of the four card buttons follows one order: check the writer, reload the room into
' the shared info field, build a card string whose layout depends on SysPara.card_id, write it,
' and log it only when the write returns 1.
Imports EvreRel

''' <summary>
''' 功能：制房间卡
''' </summary>
Public Class frmCard_room
    ''' <summary>
    ''' Room data access, used by QueryData to fill the grid and by every card button to reload the
    ''' chosen room.
    ''' </summary>
    Dim bus As New BLL.rooms
    ''' <summary>
    ''' Holds the room record of the most recent button click; each handler overwrites it through
    ''' SelectOne before using its b_no, fl_no and r_no.
    ''' </summary>
    Dim info As New Model.rooms

    Private Sub frmCard_room_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim busb As New BLL.room_building
        Dim listb As IList(Of Model.room_building)
        listb = busb.SelectALL
        ' The leading empty entry means "no building filter", because QueryData skips a filter
        ' whose text is empty.
        CBbnoq.Items.Add("")
        For i As Short = 0 To listb.Count - 1
            CBbnoq.Items.Add(listb(i).b_desc)
        Next
        CBChild.SelectedIndex = 0

        Dim busf As New BLL.room_floor
        Dim listf As IList(Of Model.room_floor)
        listf = busf.SelectALL
        ' Same empty first entry as the building list, so no floor filter applies.
        CBflnoq.Items.Add("")
        For i As Short = 0 To listf.Count - 1
            CBflnoq.Items.Add(listf(i).fl_desc)
        Next

        DTPSTime.Value = Now()
        ' 24 - 16 gives 8, so with a start of 09:00 the default end is 17:00 on the same day.
        DTPETime.Value = Now().AddHours((24 - 16))  '起始时间+8小时


        ' Only the caption of the resume button changes here; for other interface values it keeps
        ' its designer text.
        Select Case SysPara.card_id
            Case 2, 4
                cmdCardResume.Text = "制恢复卡"
            Case 6
                cmdCardResume.Text = "制封闭卡"
            Case 3, 5, 8

        End Select

        ' Runs after both combos and the dates are set, so the first grid load uses the empty
        ' filters and shows every room.
        QueryData()
    End Sub

    '查询数据  BLL.rooms  
    Private Sub QueryData()
        ' Builds an optional where clause from the two combos. Single quotes in a name are
        ' doubled. With both combos set to B1 and F2, the result is " where b_desc='B1' and
        ' fl_desc='F2'". With both empty, the string stays empty.
        Dim strwhere1 As String = ""
        If CBbnoq.Text <> "" Then
            strwhere1 = " where b_desc='" & Replace(CBbnoq.Text, "'", "''") & "'"
        End If
        If CBflnoq.Text <> "" Then
            If strwhere1 = "" Then
                strwhere1 = " where fl_desc='" & Replace(CBflnoq.Text, "'", "''") & "'"
            Else
                strwhere1 = strwhere1 & " and fl_desc='" & Replace(CBflnoq.Text, "'", "''") & "'"
            End If
        End If
        ' Fills the first table of DataSet1, which the grid displays; the shared bus instance is
        ' reused on every call.
        bus.SelectALL(DataSet1.Tables(0), strwhere1)
    End Sub

    Private Sub CBbnoq_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBbnoq.SelectedIndexChanged
        QueryData()
    End Sub

    Private Sub CBflnoq_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBflnoq.SelectedIndexChanged
        QueryData()
    End Sub

    Private Sub frmCard_room_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Keeps the grid filling the space to the left of the right-hand panel with a 5-pixel
            ' gap. Errors, such as a negative width while minimising, are swallowed.
            DataGridView1.Width = Me.ClientSize.Width - PanelRight.Width - 5
        Catch ex As Exception

        End Try
    End Sub
    

    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        Try
            ' Column 0 is read as the room number and column 4 as the number of child rooms.
            txtRno.Text = DataGridView1.Rows(e.RowIndex).Cells(0).Value
            Dim child_count As Short = DataGridView1.Rows(e.RowIndex).Cells(4).Value
            CBChild.Items.Clear()
            CBChild.Items.Add("母房")
            ' With a child count of 3, the list becomes 母房, 子房1, 子房2, 子房3, so a list index equals
            ' the child number and 0 is the mother room.
            For i As Short = 1 To child_count
                CBChild.Items.Add("子房" & CStr(i))
            Next
            CBChild.SelectedIndex = 0
        Catch ex As Exception
            ' Any failure reading the row clears the room number, which makes the address-card
            ' button refuse to write.
            txtRno.Text = ""
        End Try
    End Sub

    Private Sub cmdCardRoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCardRoom.Click
        If Not CanWriteCard() Then Exit Sub
        If txtRno.Text = "" Then
            MsgBox("请选择房间！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim uno As String = MyUser.uname
        Dim rcode As Short = 0

        Dim card_id As Short = SysPara.card_id
        Dim com_id As Short = SysPara.com_id

        Dim sector As Short = SysPara.sector
        Dim pwd As String = SysPara.pwd
        Dim card_type As String = "9"
        card_type = MyHexToStr(card_type)

        Dim hotel_id As String = RegModel.hotel_id
        ' Prefixes the list index with "0": index 0 (the mother room) gives "00" and index 2 gives
        ' "02". An index of 10 or more would give three characters.
        Dim child_id As String = "0" & CBChild.SelectedIndex        '母房主鍵=0

        Dim room_no As String = txtRno.Text
        info = bus.SelectOne(room_no)
        ' An unknown room ends the click with no message.
        If info Is Nothing Then
            Exit Sub
        End If
        ' Only the last two characters of the room number go on the card, so "1205" becomes "05";
        ' building and floor come from the stored record instead.
        room_no = Microsoft.VisualBasic.Right(room_no, 2)
        Dim b_no As String = MyHexToStr(info.b_no)
        Dim fl_no As String = MyHexToStr(info.fl_no)
        room_no = MyHexToStr(room_no)

        Dim begin_date As String = Format(DTPSTime.Value, "yyMMddHHmm")

        Dim ci As String
        Select Case card_id
            Case 2, 7
                ci = card_type & hotel_id & b_no & fl_no & room_no & "01000000000000000000000000000000" & child_id
            Case 4
                ci = card_type & hotel_id & b_no & fl_no & room_no & "01000000000000000000000000000000" & child_id
            Case 6
                ' For interface 6 the sector from SysPara is multiplied by four before writing, so
                ' 3 becomes 12.
                sector *= 4
                ' For interface 6 the card type is this literal, replacing the value produced by
                ' MyHexToStr above.
                card_type = "09"
                ci = card_type & "02" & hotel_id & "00000000" & begin_date & "00000000000000" & b_no & fl_no & room_no & child_id & "0000000000000000000000000000000000000000000000"

            Case Else
                MsgBox("未知接口，无法继续！", MsgBoxStyle.Information, "提示")
                Exit Sub
        End Select
        ' A return of 1 is the only value treated as success.
        rcode = COMWriteCard(card_id, com_id, ci, sector, pwd)
        If rcode = 1 Then
            MsgBox("地址卡-写卡成功！", MsgBoxStyle.Information, "提示")
            ' The card number is read after a successful write and is logged with the room,
            ' building, floor and child number; Val turns "02" into 2.
            Dim uid As String = COMGetCardNo(card_id, com_id, pwd)
            CardRecord(uid, MyUser.uname, "地址卡", info.r_no, uno, "", info.b_no, info.fl_no, Val(child_id))
        Else
            MsgBox("写卡失败！", MsgBoxStyle.Information, "提示")
        End If

    End Sub

    Private Sub cmdCardStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCardStop.Click
        If Not CanWriteCard() Then Exit Sub

        Dim uno As String = MyUser.uname
        Dim rcode As Short = 0

        Dim card_id As Short = SysPara.card_id
        Dim com_id As Short = SysPara.com_id

        Dim sector As Short = SysPara.sector
        Dim pwd As String = SysPara.pwd
        Dim card_type As String = "6"
        card_type = MyHexToStr(card_type)

        Dim hotel_id As String = RegModel.hotel_id

        Dim room_no As String = txtRno.Text
        info = bus.SelectOne(room_no)
        If info Is Nothing Then
            Exit Sub
        End If
        room_no = Microsoft.VisualBasic.Right(room_no, 2)
        Dim b_no As String = MyHexToStr(info.b_no)
        Dim fl_no As String = MyHexToStr(info.fl_no)
        room_no = MyHexToStr(room_no)
        Dim begin_date As String = Format(DTPSTime.Value, "yyMMddHHmm")
        Dim end_date As String = Format(DTPETime.Value, "yyMMddHHmm")

        Dim ci As String
        Select Case card_id
            Case 2, 7
                ' Unlike the address card, these layouts carry no child number, and the log line
                ' stores child 0.
                ci = card_type & hotel_id & b_no & fl_no & room_no & "0101CCCCCCCCCCCCCCCCCCCCCCCCCCCC00"
            Case 4
                ci = card_type & hotel_id & b_no & fl_no & room_no & "0101CCCCCCCCCCCCCCCCCCCCCCCCCCCC00"
            Case 6
                sector *= 4
                card_type = "02"
                ' For interface 6 no room fields are written; the card holds only the hotel id and
                ' the start and end times.
                ci = card_type & "02" & hotel_id & "00000000" & begin_date & end_date & "0000000000000000000000000000000000000000000000000000000000"
            Case Else
                MsgBox("未知接口，无法继续！", MsgBoxStyle.Information, "提示")
                Exit Sub
        End Select
        rcode = COMWriteCard(card_id, com_id, ci, sector, pwd)
        If rcode = 1 Then
            MsgBox("终止卡-写卡成功！", MsgBoxStyle.Information, "提示")
            Dim uid As String = COMGetCardNo(card_id, com_id, pwd)
            CardRecord(uid, MyUser.uname, "终止卡", info.r_no, uno, "", info.b_no, info.fl_no, 0)
        Else
            MsgBox("写卡失败！", MsgBoxStyle.Information, "提示")
        End If
    End Sub


    Private Sub cmdCardResume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCardResume.Click
        If Not CanWriteCard() Then Exit Sub

        Dim uno As String = MyUser.uname
        Dim rcode As Short = 0

        Dim card_id As Short = SysPara.card_id
        Dim com_id As Short = SysPara.com_id

        Dim sector As Short = SysPara.sector
        Dim pwd As String = SysPara.pwd
        Dim card_type As String = "7"
        card_type = MyHexToStr(card_type)

        Dim hotel_id As String = RegModel.hotel_id

        Dim room_no As String = txtRno.Text
        info = bus.SelectOne(room_no)
        If info Is Nothing Then
            Exit Sub
        End If
        room_no = Microsoft.VisualBasic.Right(room_no, 2)
        Dim b_no As String = MyHexToStr(info.b_no)
        Dim fl_no As String = MyHexToStr(info.fl_no)
        room_no = MyHexToStr(room_no)

        Dim begin_date As String = Format(DTPSTime.Value, "yyMMddHHmm")
        Dim end_date As String = Format(DTPETime.Value, "yyMMddHHmm")
        ' term_cnt and custom_no are fixed zero strings and only appear in the interface-6 layout.
        Dim term_cnt As String = "0000"
        Dim custom_no As String = "0000"

        Dim ci As String
        Select Case card_id
            Case 2, 7
                ci = card_type & hotel_id & b_no & fl_no & room_no & "0101CCCCCCCCCCCCCCCCCCCCCCCCCCCC00"
            Case 4
                ci = card_type & hotel_id & b_no & fl_no & room_no & "0101CCCCCCCCCCCCCCCCCCCCCCCCCCCC00"
            Case 6
                sector *= 4
                card_type = "01"
                ci = card_type & "02" & hotel_id & term_cnt & custom_no & begin_date & end_date & "0000000000000000000000000000000000000000000000000000000000"
            Case Else
                MsgBox("未知接口，无法继续！", MsgBoxStyle.Information, "提示")
                Exit Sub
        End Select

        rcode = COMWriteCard(card_id, com_id, ci, sector, pwd)
        If rcode = 1 Then
            Dim strcardname As String
            ' The name shown and logged follows the interface, matching the caption set on load:
            ' 恢复卡 for 2, 4 and 7, and 封闭卡 for 6.
            Select Case card_id
                Case 2, 4, 7
                    strcardname = "恢复卡"
                Case 6
                    strcardname = "封闭卡"
                Case Else
                    strcardname = "未知卡"
            End Select
            MsgBox(strcardname & "-写卡成功！", MsgBoxStyle.Information, "提示")
            Dim uid As String = COMGetCardNo(card_id, com_id, pwd)
            CardRecord(uid, MyUser.uname, strcardname, info.r_no, uno, "", info.b_no, info.fl_no, 0)
        Else
            MsgBox("写卡失败！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub cmdCardOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCardOpen.Click
        If Not CanWriteCard() Then Exit Sub

        Dim uno As String = MyUser.uname
        Dim rcode As Short = 0

        Dim card_id As Short = SysPara.card_id
        Dim com_id As Short = SysPara.com_id

        Dim sector As Short = SysPara.sector
        Dim pwd As String = SysPara.pwd
        Dim card_type As String = "0"
        card_type = MyHexToStr(card_type)

        Dim hotel_id As String = RegModel.hotel_id

        Dim room_no As String = txtRno.Text
        info = bus.SelectOne(room_no)
        If info Is Nothing Then
            Exit Sub
        End If
        room_no = Microsoft.VisualBasic.Right(room_no, 2)
        Dim b_no As String = MyHexToStr(info.b_no)
        Dim fl_no As String = MyHexToStr(info.fl_no)
        room_no = MyHexToStr(room_no)
        Dim begin_date As String = Format(DTPSTime.Value, "yyMMddHHmm")
        Dim end_date As String = Format(DTPETime.Value, "yyMMddHHmm")
        Dim custom_no As String = "0000"
        Dim term_cnt As String = "0000"
        ' In the interface 2, 4 and 7 layout, the fields after the room are "0100", the start and
        ' end times at 10 digits each, the two four-digit zero fields, and this key.
        Dim delivery_key As String = "CC"
        Dim ci As String
        Select Case card_id
            Case 2, 7
                ci = card_type & hotel_id & b_no & fl_no & room_no & "0100" & begin_date & end_date & custom_no & term_cnt & delivery_key
            Case 4
                ci = card_type & hotel_id & b_no & fl_no & room_no & "0100" & begin_date & end_date & custom_no & term_cnt & delivery_key
            Case 6
                sector *= 4
                card_type = "05"
                ' Note that custom_no comes before term_cnt here, while the resume card uses the
                ' reverse order; both are "0000", so the written string is the same either way.
                ci = card_type & "02" & hotel_id & custom_no & term_cnt & begin_date & end_date & "0000000000000000000000000000000000000000000000000000000000"
            Case Else
                MsgBox("未知接口，无法继续！", MsgBoxStyle.Information, "提示")
                Exit Sub
        End Select
        ' Uses the same success rule and logging as the other buttons, under the name 常开卡.
        rcode = COMWriteCard(card_id, com_id, ci, sector, pwd)
        If rcode = 1 Then
            MsgBox("常开卡-写卡成功！", MsgBoxStyle.Information, "提示")
            Dim uid As String = COMGetCardNo(card_id, com_id, pwd)
            CardRecord(uid, MyUser.uname, "常开卡", info.r_no, uno, "", info.b_no, info.fl_no, 0)
        Else
            MsgBox("写卡失败！", MsgBoxStyle.Information, "提示")
        End If
    End Sub


End Class
