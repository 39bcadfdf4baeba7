' Writes a fixed project-card payload through a serial card reader, and only reader type 6 is
' supported. On click, CanWriteCard validates first, then port and key settings come from SysPara
' and COMWriteCard writes. Only after a successful write is the card number read and logged
' through CardRecord. Load disables the button for other reader types.
Imports EvreRel

Public Class frmCard_project

    Private Sub cmdCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCard.Click
        '第一步：数据校验
        If CanWriteCard() = False Then Exit Sub
        '第二步：卡数据结构组织
        Dim str_OperatorCode As String
        str_OperatorCode = MyUser.uname
        Dim intRet As Int16
        intRet = 0
        Dim card_id As Int16
        Dim com_id As Int16
        Dim Sector As Int16
        Dim SectorPWD As String

        card_id = SysPara.card_id
        com_id = SysPara.com_id 'Com1
        Sector = SysPara.Sector 'Sector
        SectorPWD = SysPara.pwd

        Dim byteTemp As Byte
        Dim strTemp As String
        strTemp = "11"
        byteTemp = strTemp
        strTemp = MyFunctions.MyHexToStr(byteTemp)

        Dim hotel_id As String
        hotel_id = RegModel.hotel_id

        Dim sectorBlock As String

        Dim strData As String

        If card_id = 6 Then
            sectorBlock = Sector.ToString
            Sector = 1
            ' Sector is reset to 1 and multiplied by 4, so the write always targets 4 whatever
            ' SysPara.Sector holds.
            Sector = Sector * 4
            strTemp = "59"
            SectorPWD = "FFFFFFFFFFFFFFFFFFFFFFFF"
            strData = "590100092C0000235913010100000059233100121337424D580000000000000000000000000000000000000000003E10"
        Else
            ' Guards the click even though Load disables the button for other reader types.
            MsgBox("未知接口，无法继续！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        intRet = COMWriteCard(card_id, com_id, strData, Sector, SectorPWD)
        ' Only a return of 1 counts as success, so a failed write creates no card record.
        If intRet = 1 Then
            MsgBox("工程卡-写卡成功！", MsgBoxStyle.Information, "提示")


            '卡号生成
            Dim cardNum As String
            ' Uses the key overridden above, not SysPara.pwd.
            cardNum = COMGetCardNo(card_id, com_id, SectorPWD)
            '写入卡制作记录表
            CardRecord(cardNum, MyUser.uname, "工程卡", "", str_OperatorCode, "", 1, 1, 0)
        Else
            MsgBox("写卡失败！", MsgBoxStyle.Information, "提示")
        End If

    End Sub

    Private Sub frmCard_project_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim card_id As Int16
        card_id = SysPara.card_id
        If card_id = 6 Then
            cmdCard.Enabled = True
        Else
            cmdCard.Enabled = False
        End If
    End Sub
End Class
