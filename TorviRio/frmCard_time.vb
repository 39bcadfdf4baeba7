' Builds and writes a time card. The time is the PC clock plus a chosen number of minutes, packed
' with the card type and hotel number into a hex data string whose layout depends on the
' configured card interface. The string is sent to the card writer on the configured serial port.
' After a successful write, the card number is read back and passed to CardRecord with the user
' name and card kind. TimeStr and GetTimeStr supply the time fields used by interface 6.
Imports EvreRel.MyFunctions

Public Class frmCard_time

    Private Sub frmCard_time_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The picker is disabled; it shows the PC time, taken again at each click.
        DTPTime.Value = Now
        Dim A As Int16
        For A = 0 To 30
            ComboBox1.Items.Add(A)
        Next
        ' Index 2 holds the value 2, so by default the card time is two minutes ahead of the PC
        ' clock.
        ComboBox1.SelectedIndex = 2
    End Sub

    Private Sub cmdCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCard.Click
        If CanWriteCard() = False Then
            Exit Sub
        End If
        DTPTime.Value = Now
        Dim sWork As String '操作员
        Dim CardNum As String '卡上已写入的数量
        sWork = MyUser.uname

        Dim pRet As Int16
        Dim db_ret As Int16
        Dim card_id As Int16 '卡接口
        Dim com_id As Short '串口号
        Dim card_area As Int16 '扇区数
        Dim pwd As String

        pRet = 0 '返回值

        card_id = SysPara.card_id
        com_id = SysPara.com_id

        card_area = SysPara.sector

        pwd = SysPara.pwd

        Dim card_type As String '卡类型
        Dim hotel_id As String '旅店号
        Dim card_no As String '卡片物理卡号

        Dim data As String '数据字串
        card_type = "8"
        Dim temp As Byte
        temp = CByte(card_type)
        card_type = MyHexToStr(temp)  ' 换成16进制后为 08 
        hotel_id = RegModel.hotel_id '旅店号
        Select Case card_id
            Case 2, 4, 7
                ' Layout for interfaces 2, 4 and 7 is type, hotel number, a fixed field, the
                ' shifted time as yyMMddHHmm, then a fixed tail ending in CC.
                data = card_type & hotel_id & "0000000100" & Format(DTPTime.Value.AddMinutes(ComboBox1.Text), "yyMMddHHmm") & "000000000000000000CC"
            Case 6
                ' Interface 6 is given the sector times four; for example, sector 3 becomes 12.
                card_area = card_area * 4
                card_type = "08"
                Dim sTime As String
                sTime = Format(DTPTime.Value.AddMinutes(ComboBox1.Text), "yyMMddHHmm")
                sTime = TimeStr(sTime)
                Dim sTime1, tm_s As String
                sTime1 = GetTimeStr()
                ' Interface 6 carries the current PC time as plain yyMMddHHmm, followed by the
                ' shifted time in the reordered form from TimeStr.
                data = card_type & "02" & hotel_id & "00000000" & sTime1 & sTime & "000000000000000000000000000000000000000000000000000000"
            Case Else
                MsgBox("未知接口，无法继续！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                Exit Sub
        End Select
        ' Only a return of 1 counts as success; any other value shows the failure message and
        ' nothing is recorded.
        db_ret = COMWriteCard(card_id, com_id, data, card_area, pwd)
        If db_ret = 1 Then
            MsgBox("时间卡-写卡成功！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
            Dim card_NO1 As String

            card_NO1 = COMGetCardNo(card_id, com_id, pwd)

            CardRecord(card_NO1, MyUser.uname, "时间卡", "", sWork)
        Else
            MsgBox("写卡失败！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
        End If
    End Sub
    ''' <summary>
    ''' Turns a yyMMddHHmm string into "00" + minutes + hours + day + two-digit weekday + month +
    ''' year. The weekday comes from a Date built with the first two digits of the current year as
    ''' century, numbered 1 for Sunday to 7 for Saturday, so "0" plus that digit gives two
    ''' characters.
    ''' </summary>
    Public Function TimeStr(ByVal sTime As String) As String
        Dim tm As Date
        Dim wk, tmS, tm_s As String
        tm_s = Year(Now)
        tm_s = Mid(tm_s, 1, 2)
        tm = tm_s & Mid(sTime, 1, 2) & "-" & Mid(sTime, 3, 2) & "-" & Mid(sTime, 5, 2) & " " & Mid(sTime, 7, 2) & ":" & Mid(sTime, 9, 2)

        wk = "0" & DatePart(DateInterval.Weekday, tm, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        tmS = "00" & Mid(sTime, 9, 2) & Mid(sTime, 7, 2) & Mid(sTime, 5, 2) & wk & Mid(sTime, 3, 2) & Mid(sTime, 1, 2)
        Return (tmS)
    End Function
    Public Function GetTimeStr() As String
        Return Format(Now, "yyMMddHHmm")
    End Function
End Class
