' Builds and writes a cleaning card for a building and a range of floors. On load, the form fills
' the building and floor lists and sets default dates. On click, it checks CanWriteCard, then
' turns each selection into hex text. It joins the fields in the layout set by SysPara.card_id,
' writes them with COMWriteCard and, on success, logs the card with CardRecord. The click handler
' reads the combo boxes' SelectedValue, so the lists must be filled first.
Imports System.Drawing.Printing
Imports ValriTec
Imports EvreRel.MyFunctions

Public Class frmCard_clean

    Private Sub cmdCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCard.Click
        Dim CardrecordUName As String
        Dim IsLock, IsSame As Boolean
        Dim rl As BLL.rooms

        Dim usr As String, tpwd As String
        Dim rslt As Short = 0
        Dim bcdkey As String
        Dim icdev As Short
        Dim com_id, sector As Short

        Dim cardType As String
        Dim CardDat As String
        Dim hotel_id As String, MyCardNo As String
        Dim order_id As String = ""

        Dim bno As String, flno0 As String, flno1 As String, edate As String, stime As String, etime As String
        Dim rooms As Short

        Dim sh, sdate As String
        Dim last_index As String
        Dim IsOK As Boolean
        Dim bc As Byte
        Dim f() As String
        If Not CanWriteCard() Then Exit Sub
        CardrecordUName = MyUser.uname
        rslt = 0
        icdev = SysPara.card_id
        com_id = SysPara.com_id
        sector = SysPara.sector
        tpwd = SysPara.pwd

        cardType = "3"
        ' The type code goes through a Byte so MyHexToStr formats it the same way as the other
        ' one-byte fields.
        bc = cardType
        cardType = MyHexToStr(bc)

        hotel_id = RegModel.hotel_id

        sdate = Format(DTPSDate.Value, "yyMMddHHmm")
        edate = Format(DTPEDate.Value, "yyMMddHHmm")
        sh = Format(DTPSTime.Value, "HHmm")
        stime = sh
        etime = Format(DTPETime.Value, "HHmm")
        ' The floor span is the last floor minus the first, so floors 3 to 7 give 4. A reversed
        ' range is clamped to 0, and a span over 255 overflows when it is assigned to the Byte.
        rooms = CBflno1.SelectedValue - CBflno0.SelectedValue

        If rooms < 0 Then rooms = 0
        bc = rooms
        flno1 = MyHexToStr(bc)
        rooms = bc

        bno = CBbno.SelectedValue

        bc = bno
        bno = MyHexToStr(bc)

        flno0 = CBflno0.SelectedValue

        bc = flno0
        flno0 = MyHexToStr(bc)

        rl = New BLL.rooms

        ' The last index comes from the selected building and first floor and is sent as one hex
        ' byte.
        bc = rl.FloorCleanLastIndex(CBbno.SelectedValue, CBflno0.SelectedValue)
        last_index = MyHexToStr(bc)

        Select Case icdev
            Case 2, 7
                ' Interfaces 2, 7 and 4 use the same layout: type, hotel, building, first floor,
                ' 00, last index, 00, start and end dates as yyMMddHHmm, start and end times as
                ' HHmm, and the floor span.
                CardDat = cardType + hotel_id + bno + flno0 + "00" + last_index + "00" + sdate + edate + sh + etime + flno1

            Case 4
                CardDat = cardType + hotel_id + bno + flno0 + "00" + last_index + "00" + sdate + edate + sh + etime + flno1

            Case 6
                ' Only interface 6 scales the sector by 4 before the write.
                sector = sector * 4

                cardType = "0F"

                IsSame = CKsame.Checked
                IsLock = CKlock.Checked

                '锁线
                MyCardNo = GetControlNo(IsSame, IsLock)

                ' Here the third floor field carries the end floor itself, not the span computed
                ' above.
                flno1 = CBflno1.SelectedValue
                bc = flno1
                flno1 = MyHexToStr(bc)

                CardDat = cardType + MyCardNo + hotel_id + sh + etime + sdate + edate + "0000" + bno + flno0 + flno1 + "000000000000000000000000000000000000000000000000"


            Case Else
                ' Any other interface stops before anything is written.
                MsgBox("未知接口，无法继续！", vbInformation, "提示")
                Exit Sub
        End Select

        rslt = COMWriteCard(icdev, com_id, CardDat, sector, tpwd)

        If rslt = 1 Then
            MsgBox("清洁卡-写卡成功！", vbInformation, "提示")
            MyCardNo = COMGetCardNo(icdev, com_id, tpwd)
            ' If no card number can be read back, the last index is turned back from hex into a
            ' number and logged instead.
            If MyCardNo = "" Then MyCardNo = Val(MyStrToByte(last_index))

            ' The log takes the raw building and floor values, not their hex forms.
            CardRecord(MyCardNo, MyUser.uname, "清洁卡", "", CardrecordUName, "起始时间:" + sdate + "结束时间:" + edate, CBbno.SelectedValue, CBflno0.SelectedValue, 0)
        Else
            MsgBox("写卡失败！", vbInformation, "提示")
        End If
    End Sub


    Private Sub frmCard_clean_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rb As BLL.room_building
        Dim rf As BLL.room_floor

        DTPSDate.Value = Today
        ' The card is valid until 23:59:59 fifteen days from today by default.
        DTPEDate.Value = CDate(Format(Today.AddDays(15), "yyyy-MM-dd 23:59:59"))

        DTPSTime.Value = CDate(Format(Today(), "yyyy-MM-dd 00:00"))
        DTPETime.Value = CDate(Format(Today.AddDays(15), "yyyy-MM-dd 23:59:59"))

        rb = New BLL.room_building

        Dim bnos As IList(Of Model.room_building) = rb.SelectALL
        CBbno.DataSource = bnos
        CBbno.DisplayMember = "b_desc"
        CBbno.ValueMember = "b_no"
        ' Setting index 0 throws if there are no buildings.
        CBbno.SelectedIndex = 0

        rf = New BLL.room_floor

        Dim fls As IList(Of Model.room_floor) = rf.SelectALL
        CBflno0.DataSource = fls
        CBflno0.DisplayMember = "fl_desc"
        CBflno0.ValueMember = "fl_no"
        CBflno0.SelectedIndex = 0

        fls = rf.SelectALL
        CBflno1.DataSource = fls
        CBflno1.DisplayMember = "fl_desc"
        CBflno1.ValueMember = "fl_no"
        CBflno1.SelectedIndex = 0

        Select Case SysPara.card_id
            ' Interfaces 2 and 4 turn off the lock options, which only the interface 6 card data
            ' uses.
            Case 2, 4
                CKlock.Enabled = False
                CKsame.Enabled = False
            Case 6

        End Select

    End Sub
End Class
