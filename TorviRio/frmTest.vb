' Reads a card through the COM card routines when the form opens and shows its decoded fields, and
' lets the user wipe the card with a blank payload built for the configured card type. Both
' handlers take card type, port, sector and password from SysPara. After a successful wipe the
' card is logged and the fields are emptied.
Imports EvreRel

Public Class frmTest

    Private Sub frmTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reuses the read button's handler, including its registration check, so the form opens
        ' showing the current card.
        cmdReadCard_Click(cmdReadCard, New System.EventArgs())
    End Sub

    Private Sub cmdClearCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearCard.Click
        If MsgBox("确定清除卡片？！", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "提示") = MsgBoxResult.Cancel Then Exit Sub
        Dim hexHead2 As String = MyHexToStr(CByte("12"))
        Dim StrToWrite As String = ""
        Dim result As Short = 0
        Dim hotel_id As String = RegModel.hotel_id '旅店代码
        Dim card_id As Short, com_id As Short, Sector As Short, Pwd As String
        card_id = SysPara.card_id
        com_id = SysPara.com_id
        Sector = SysPara.sector
        Pwd = SysPara.pwd
        ' Each payload is a head, then the hotel code, then zero padding. Type 6 puts "02" after
        ' the head and pads further.
        Select Case card_id
            Case 2, 7 'T80/T80B EM4305
                ' Types 2 and 7 replace the head with "FF"; types 4 and 6 keep the head built above.
                hexHead2 = "FF" : StrToWrite = hexHead2 & hotel_id & "00000000000000000000000000000000000000CC"
            Case 4 'T80C EM4305
                StrToWrite = hexHead2 & hotel_id & "00000000000000000000000000000000000000CC"
            Case 6 'A4424
                ' Type 6 multiplies the configured sector by four, as the read handler does, so a
                ' setting of 3 addresses 12.
                Sector = Sector * 4
                StrToWrite = hexHead2 & "02" & hotel_id & "00000000000000000000000000000000000000000000000000000000000000000000000000000000000000"
            Case Else : StrToWrite = ""
        End Select
        result = COMWriteCard(card_id, com_id, StrToWrite, Sector, Pwd)
        ' COMWriteCard returning 0 is treated as failure; any other value counts as success.
        If result = 0 Then
            MsgBox("清除卡片失败！", MsgBoxStyle.Information, "提示")
        Else
            MsgBox("清除卡片成功！", MsgBoxStyle.Information, "提示")
            Dim cardno As String = COMGetCardNo(card_id, com_id, Pwd)
            ' The log must be written before the boxes below are blanked, since it records the
            ' room number and dates still shown from the last read.
            CardRecord(cardno, MyUser.uname, "清除卡", txtRno.Text, "", "起始时间：" & txtSDate.Text & "结束时间：" & txtEDate.Text, 0, 0, 0)
            Me.txtCardType.Text = "空白卡"
            Me.txtCardID.Text = ""
            Me.txtRno.Text = ""
            Me.txtBuilding.Text = ""
            Me.txtFloors0.Text = ""
            Me.txtFloors1.Text = ""
            Me.txtSDate.Text = ""
            Me.txtEDate.Text = ""
            Me.txtSTime.Text = ""
            Me.txtETime.Text = ""
        End If
    End Sub

    Private Sub cmdReadCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCard.Click
        If RegSucceed = False Then MsgBox("系统未注册或已过期！请联系供应商！", MsgBoxStyle.Information, "提示") : Exit Sub

        Dim CardPara As Array
        Dim Pwd As String, card_id As Short, com_id As Short, Sector As Short, CardValue As String
        CardValue = ""
        card_id = SysPara.card_id : com_id = SysPara.com_id : Sector = SysPara.sector : Pwd = SysPara.pwd
        If card_id = 6 Then Sector = Sector * 4
        CardValue = COMReadCard(card_id, com_id, Sector, Pwd)
        ' An empty string from COMReadCard is treated as a failed read.
        If CardValue = "" Then MsgBox("读卡失败！", MsgBoxStyle.Information, "提示") : Exit Sub
        CardPara = GetCardInfo(card_id, CardValue)

        ' The array from GetCardInfo must hold at least ten items, since GetValue throws for an
        ' index past its end. Positions 0 to 9 fill these boxes in order.
        Me.txtCardType.Text = CardPara.GetValue(0)
        Me.txtCardID.Text = CardPara.GetValue(1)
        Me.txtRno.Text = CardPara.GetValue(2)
        Me.txtBuilding.Text = CardPara.GetValue(3)
        Me.txtFloors0.Text = CardPara.GetValue(4)
        Me.txtFloors1.Text = CardPara.GetValue(5)
        Me.txtSDate.Text = CardPara.GetValue(6)
        Me.txtEDate.Text = CardPara.GetValue(7)
        Me.txtSTime.Text = CardPara.GetValue(8)
        Me.txtETime.Text = CardPara.GetValue(9)
    End Sub

End Class
