' Writes an emergency card valid between two picked times. Start and end are formatted as
' yyMMddHHmm and packed with the card type and hotel number into an interface-specific data
' string, which is written to the card on the configured serial port. After a successful write,
' the card number is read back and recorded together with the start and end times.
Imports EvreRel.MyFunctions

Public Class frmCard_urgent

    Private Sub cmdCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCard.Click
        If CanWriteCard() = False Then
            Exit Sub
        End If

        Dim sWork As String
        Dim CardNum As String '卡上已写入的数量
        sWork = MyUser.uname
        Dim pRet As Int16
        Dim db_ret As Int16
        Dim card_id As Int16
        Dim com_id As Int16 '串口号
        Dim card_area As Int16
        Dim pwd As String

        pRet = 0 '返回值

        card_id = SysPara.card_id
        com_id = SysPara.com_id

        card_area = SysPara.sector

        pwd = SysPara.pwd

        Dim card_type As String
        Dim hotel_id As String
        Dim card_no As String

        Dim data As String

        card_type = "5"

        Dim temp As Byte
        temp = CByte(card_type)
        card_type = MyHexToStr(temp)  ' 换成16进制后为 05 
        hotel_id = RegModel.hotel_id '旅店号
        Dim S_Time1, E_Time1, typeA, typeB, Reserved As String
        S_Time1 = Format(DTPSTime.Value, "yyMMddHHmm")
        E_Time1 = Format(DTPETime.Value, "yyMMddHHmm")
        ' typeA, typeB and Reserved appear only in the layout for interfaces 2, 4 and 7.
        typeA = "0000"
        typeB = "0000"
        Reserved = "CC"
        Select Case card_id
            Case 2, 4, 7
                data = card_type & hotel_id & "0000000100" & S_Time1 & E_Time1 & typeA & typeB & Reserved
            Case 6
                ' As on the time card, interface 6 gets the sector times four.
                card_area = card_area * 4
                ' Interface 6 uses type "06", while interfaces 2, 4 and 7 use "05".
                card_type = "06"
                ' Unlike the time card, interface 6 here takes both times unchanged as yyMMddHHmm,
                ' with no TimeStr reordering.
                data = card_type & "02" & hotel_id & "00000000" & S_Time1 & E_Time1 & "0000000000000000000000000000000000000000000000000000000000"
            Case Else
                MsgBox("未知接口，无法继续！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                Exit Sub
        End Select

        db_ret = COMWriteCard(card_id, com_id, data, card_area, pwd)
        If db_ret = 1 Then
            MsgBox("应急卡-写卡成功！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")

            Dim card_NO1 As String

            card_NO1 = COMGetCardNo(card_id, com_id, pwd)
            ' The note passed to CardRecord keeps the start and end times exactly as written to
            ' the card.
            CardRecord(card_NO1, MyUser.uname, "应急卡", "", sWork, "起始时间:" & S_Time1 & "结束时间:" & E_Time1)
        Else
            MsgBox("写卡失败！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
        End If
    End Sub


    Private Sub frmCard_urgent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DTPSTime.Value = Today
        ' The end defaults to fifteen days ahead at 23:59:59, since the string built by Format is
        ' converted back to a Date on assignment; the start is today at midnight.
        DTPETime.Value = Format(Today.AddDays(15), "yyyy-MM-dd 23:59:59")
    End Sub
End Class
