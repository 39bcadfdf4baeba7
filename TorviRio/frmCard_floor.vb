' Builds a floor access card from the building, floor range and validity window chosen on the
' form, and writes it to the card. The click handler turns each selection into a byte and passes
' it through MyFunctions.MyHexToStr. It then joins the pieces into one data string whose field
' order depends on SysPara.card_id. After a successful COMWriteCard, it reads the card number back
' and logs the issue through CardRecord. The load handler binds the combo boxes whose
' SelectedValue the click handler reads.
Imports EvreRel

Public Class frmCard_floor

    Private Sub cmdCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCard.Click
        If CanWriteCard() = False Then Exit Sub

        Dim username As String = MyUser.uname
        Dim rtn As Short = 0
        Dim card_id As Short = SysPara.card_id
        Dim com_id As Short = SysPara.com_id
        Dim sector As Short = SysPara.sector
        Dim pwd As String = SysPara.pwd

        Dim DTPSD As String
        Dim DTPED As String
        Dim DTPST As String
        Dim DTPET As String
        Dim fl_start As String
        Dim fl_end As String
        Dim hoID As String
        Dim sno As String
        Dim room_num As String
        Dim cno As String
        Dim i As Short
        Dim bno As String

        ' The card type goes through the same byte-to-string conversion as the other fields. The
        ' card 6 layout replaces it with the literal "10".
        Dim cardtype As String = "2"
        Dim bytCB As Byte
        bytCB = CType(cardtype, Byte)
        cardtype = MyFunctions.MyHexToStr(bytCB)

        hoID = RegModel.hotel_id
        ' Dates keep hours and minutes, while the time pickers contribute only HHmm, a daily
        ' window inside the date range.
        DTPSD = Format(DTPSDate.Value, "yyMMddHHmm")
        DTPED = Format(DTPEDate.Value, "yyMMddHHmm")
        DTPST = Format(DTPSTime.Value, "HHmm")
        DTPET = Format(DTPETime.Value, "HHmm")

        ' The floor count is end minus start, so floors 3 to 8 give 5. A reversed range such as 5
        ' to 2 gives -3, which is clamped to 0.
        i = CType(CBflno1.SelectedValue - CBflno0.SelectedValue, Short)
        If i < 0 Then
            i = 0
        End If
        bytCB = CType(i, Byte)
        room_num = MyFunctions.MyHexToStr(bytCB)
        i = CType(bytCB, Short)

        bno = CType(CBbno.SelectedValue, String)
        bytCB = CType(bno, Byte)
        bno = MyFunctions.MyHexToStr(bytCB)

        fl_start = CType(CBflno0.SelectedValue, String)
        bytCB = CType(fl_start, Byte)
        fl_start = MyFunctions.MyHexToStr(bytCB)


        Dim oRooms As New BLL.rooms()
        ' The rooms layer supplies this last index for the chosen building and start floor. It is
        ' also the fallback card number below.
        bytCB = CType(oRooms.FloorLastIndex(CType(CBbno.SelectedValue, Short), CType(CBflno0.SelectedValue, Short)), Byte)
        fl_end = MyFunctions.MyHexToStr(bytCB)
        ' Cases 2, 7 and 4 build the same layout: type, hotel, building, start floor, end index,
        ' dates, times, then floor count.
        Select Case card_id
            Case Is = 2, Is = 7 'iCard360
                sno = cardtype & hoID & bno & fl_start & "00" & fl_end & "00" & DTPSD & DTPED & DTPST & DTPET & room_num
            Case Is = 4
                sno = cardtype & hoID & bno & fl_start & "00" & fl_end & "00" & DTPSD & DTPED & DTPST & DTPET & room_num
            Case Is = 6 'iCard310
                ' This layout multiplies the sector by 4 and places a control number from the two
                ' checkboxes after the type. It also encodes the selected end floor itself rather
                ' than the count, so floors 3 to 8 encode 8.
                sector = sector * 4
                cardtype = "10"
                cno = GetControlNo(CKsame.Checked, CKlock.Checked)
                room_num = CType(CBflno1.SelectedValue, String)
                bytCB = CType(room_num, Byte)
                room_num = MyFunctions.MyHexToStr(bytCB)
                sno = cardtype & cno & hoID & DTPST & DTPET & DTPSD & DTPED & _
                      "0000" & bno & fl_start & room_num & "000000000000000000000000000000000000000000000000"
            Case Else
                MsgBox("未知接口，无法继续！", MsgBoxStyle.Information, "提示")
                Exit Sub
        End Select

        '制卡
        rtn = COMWriteCard(card_id, com_id, sno, sector, pwd)

        If rtn = 1 Then
            MsgBox("楼层卡-写卡成功！", MsgBoxStyle.Information, "提示")
            Dim ocardno As String = COMGetCardNo(card_id, com_id, pwd)
            ' When no card number is read back, the end-floor index is converted back to a number
            ' and used instead.
            If ocardno = "" Then
                ocardno = Val(MyFunctions.MyStrToByte(fl_end))
            End If

            CardRecord(ocardno, MyUser.uname, "楼层卡", "", username, "起始时间:" & DTPSD & "结束时间:" & DTPED, CType(CBbno.SelectedValue, Short), CType(CBflno0.SelectedValue, Short), 0)
        Else
            MsgBox("写卡失败！", MsgBoxStyle.Information, "提示")
        End If

    End Sub

    Private Sub frmCard_floor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        DTPSDate.Value = Today()
        ' Validity defaults to today through 23:59:59 fifteen days ahead.
        DTPEDate.Value = CType(Format(Today().AddDays(+15), "yyyy-MM-dd 23:59:59"), Date)
        DTPSTime.Value = CType(Format(Today(), "yyyy-MM-dd 00:00"), Date)
        DTPETime.Value = CType(Format(Today().AddDays(+15), "yyyy-MM-dd 23:59:59"), Date)

        Dim oBuilding As New BLL.room_building()
        Dim oFloor As BLL.room_floor
        Dim ar As IList(Of Model.room_building)
        Dim fl As IList(Of Model.room_floor)

        ar = oBuilding.SelectALL()
        Me.CBbno.DataSource = ar
        Me.CBbno.DisplayMember = "b_desc"
        Me.CBbno.ValueMember = "b_no"
        Me.CBbno.SelectedIndex = 0

        oFloor = New BLL.room_floor()
        fl = oFloor.SelectALL()
        Me.CBflno0.DataSource = fl
        Me.CBflno0.DisplayMember = "fl_desc"
        Me.CBflno0.ValueMember = "fl_no"
        Me.CBflno0.SelectedIndex = 0

        ' Each floor combo gets its own list, so binding them does not tie their selections
        ' together.
        fl = oFloor.SelectALL()
        Me.CBflno1.DataSource = fl
        Me.CBflno1.DisplayMember = "fl_desc"
        Me.CBflno1.ValueMember = "fl_no"
        Me.CBflno1.SelectedIndex = 0

        ' The checkboxes feed only the card 6 control number, so card types 2 and 4 disable them.
        Select Case SysPara.card_id
            Case 2, 4   'IC360
                Me.CKlock.Enabled = False
                Me.CKsame.Enabled = False
            Case 6
        End Select
    End Sub

End Class
