''' <summary>
''' Writes an alarm card for a chosen start and end time, then logs the write. On load, the form
''' sets the start to today and the end to the last second fifteen days later, and enables the write
''' button only for card interface 6. The click handler checks CanWriteCard, builds a hex string
''' from the hotel id and both times, and writes it with COMWriteCard. On success it reads the card
''' number back and records it with CardRecord.
''' </summary>
Public Class frmCard_alert

    Private Sub cmdCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCard.Click

        '原理就是把启用报警的日期信息+报警功能参数写到报警卡，提交到二代锁
        '二代锁解析此卡片后，在启用报警的日期内有效，结束报警时失效

        If Not CanWriteCard() Then : Return : End If

        Dim v_OperatorName As String = MyUser.uname
        Dim t_result As Short = 0
        Dim t_card_id, t_com_id, t_sector As Short
        Dim t_pwd As String


        t_card_id = SysPara.card_id : t_com_id = SysPara.com_id
        t_sector = SysPara.sector : t_pwd = SysPara.pwd
        Dim t_cardtype As String = "4"

        t_cardtype = EvreRel.MyFunctions.MyHexToStr(t_cardtype)
        Dim t_hotelid As String = RegModel.hotel_id
        ' Each time becomes ten digits, two each for year, month, day, hour and minute.
        Dim t_st As String = Format(Me.DTPSTime.Value, "yyMMddHHmm")
        Dim t_et As String = Format(Me.DTPETime.Value, "yyMMddHHmm")
        Dim t_notuse1 As String = "0000"

        Dim MyNotUse2 As String = "0000"
        Dim MyNotUse3 As String = "00"

        Dim t_cards As String
        Select Case t_card_id
            Case 6
                ' For interface 6 the sector is multiplied by 4 (sector 2 becomes 8), and the
                ' converted card type is replaced by "03".
                t_sector *= 4 : t_cardtype = "03"
                t_cards = t_cardtype & "02" & t_hotelid & "00000000" & t_st & t_et & _
                "0000000000000000000000000000000000000000000000000000000000"

                '8051/2/4卡类标准
                '7  01 02  宾馆代码  00 00 00 00  设置时间 16 校验

            Case Else
                ' Any other interface stops here, before anything is written.
                MsgBox("未知接口，无法继续！", vbInformation, "提示")
                Exit Sub
        End Select

        t_result = COMWriteCard(t_card_id, t_com_id, t_cards, t_sector, t_pwd)
        If t_result = 1 Then
            MsgBox("报警卡-写卡成功！", vbInformation, "提示")
            ' The card number is read only after a successful write, so failed writes leave no
            ' record.
            Dim t_cardno As String = COMGetCardNo(t_card_id, t_com_id, t_pwd)
            '写卡记录
            CardRecord(t_cardno, MyUser.uname, "报警卡", "", _
                   v_OperatorName, "起始时间:" & t_st & "结束时间:" & t_et, 0, 0, 0)
        Else
            MsgBox("写卡失败！", vbInformation, "提示")
        End If

    End Sub

    Private Sub frmCard_alert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The end time is built as text ending in 23:59:59 and converted back when assigned.
        Me.DTPSTime.Value = Today : Me.DTPETime.Value = Format(Today.AddDays(15), "yyyy-MM-dd 23:59:59")
        Select Case SysPara.card_id
            Case 6 : Me.cmdCard.Enabled = True
            Case Else
                Me.cmdCard.Enabled = False
        End Select
    End Sub
End Class
