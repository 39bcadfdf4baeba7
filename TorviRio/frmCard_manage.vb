' Writes a master card valid between two picked times for the configured card interface, then logs
' it with its card number and validity window. The load handler sets a default window and adjusts
' the option checkboxes per interface. The click handler builds the interface-specific record,
' writes it, reads the card number back, and falls back to the room index when no number is
' returned.
Imports EvreRel.MyFunctions
Public Class frmCard_manage
    Private Sub cmdCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCard.Click
        '//写总管卡制卡程序st
        '//设置卡的功能码
        If CanWriteCard() = False Then Exit Sub

        Dim uname, st, et, CardDataString As String
        uname = MyUser.uname
        Dim result As Short = 0
        Dim card_id As Short = SysPara.card_id
        Dim com_id As Short = SysPara.com_id
        Dim sector As Short = SysPara.sector
        Dim pass_word As String = SysPara.pwd

        Dim Funid As String = "4" '//设置功能码为建立
        Funid = MyHexToStr(Funid)
        Dim dept As String = RegModel.hotel_id
        ' Both times are packed as ten digits (year, month, day, hour, minute, two digits each),
        ' so the start must be picked in the form before this runs.
        st = Format(DTPSTime.Value, "yyMMddHHmm")
        et = Format(DTPETime.Value, "yyMMddHHmm")
        Dim limit_b As String = "0000"
        Dim limit_e As String = "0000"
        Dim ss As String = "00"
        Dim room As New BLL.rooms
        ' The index comes from the rooms business layer and is embedded only in the records for
        ' interfaces 2, 4 and 7.
        Dim strindex As String = MyHexToStr(room.ManageLastIndex)
        Select Case card_id
            Case 2, 7
                CardDataString = Funid & dept & "000000" & strindex & "00" & st & et & limit_b & limit_e & "CC"
            Case 4
                CardDataString = Funid & dept & "000000" & strindex & "00" & st & et & limit_b & limit_e & "CC"
            Case 6
                ' Interface 6 addresses by block, so a configured sector of 3 becomes 12.
                sector = sector * 4
                Funid = "0D"
                ' The two checkbox states are combined into a control code.
                Dim ck As String = GetControlNo(CKsame.Checked, CKlock.Checked)
                CardDataString = Funid & ck & dept & "00000000" & st & et & "0000000000000000000000000000000000000000000000000000000000"
            Case Else
                MsgBox("未知接口，无法继续！", MsgBoxStyle.Information, "提示")
                Exit Sub

        End Select
        result = COMWriteCard(card_id, com_id, CardDataString, sector, pass_word)
        If result = 1 Then
            MsgBox("总管卡-写卡成功！", MsgBoxStyle.Information, "提示")
            Dim strCardNo As String = COMGetCardNo(card_id, com_id, pass_word)
            ' When the reader returns no number, the last manage index is logged as the card
            ' number instead.
            If strCardNo = "" Then
                strCardNo = room.ManageLastIndex
            End If
            CardRecord(strCardNo, MyUser.uname, "总管卡", "", uname, "起始时间:" & st & "结束时间:" & et, 0, 0, 0)
        Else
            MsgBox("写卡失败！", MsgBoxStyle.Information, "提示")

        End If
        '//写总管卡制卡程序st
    End Sub

    Private Sub frmCard_manage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DTPSTime.Value = Today
        ' The default window ends at 23:59:59 fifteen days from today; the formatted string is
        ' converted back to a date on assignment.
        DTPETime.Value = Format(Today.AddDays(15), "yyyy-MM-dd 23:59:59")
        Select Case SysPara.card_id
            ' Interfaces 2 and 4 get no control code, so their options are disabled.
            Case 2, 4
                CKlock.Enabled = False
                CKsame.Enabled = False
            Case 6
        End Select
    End Sub
End Class
