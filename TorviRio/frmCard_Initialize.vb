' Builds an initialization record for whichever card interface the system parameters select,
' writes it through the serial card writer, and on success reads back the card number and logs the
' operation. The data layout, sector and password depend on card_id.
Imports EvreRel.MyFunctions
Public Class frmCard_Initialize
    Private Sub cmdCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCard.Click
        '/*写初始化卡*/
        If CanWriteCard() = False Then Exit Sub

        Dim uname, CardDataString As String
        uname = MyUser.uname
        Dim result As Short = 0
        Dim card_id As Short = SysPara.card_id
        Dim com_id As Short = SysPara.com_id
        Dim sector As Short = SysPara.sector
        Dim pass_word As String = SysPara.pwd

        Dim Funid As String = "11" '//设置功能码为建立
        Funid = MyHexToStr(Funid)
        Dim dept As String = RegModel.hotel_id
        ' Taken from the configured password before case 6 overwrites pass_word, so the record
        ' still carries the original first twelve characters.
        Dim PWD_Left As String = Strings.Left(pass_word, 12)
        Select Case card_id
            Case 2, 7
                CardDataString = Funid & dept & "00000001000000000000000000000000000000CC"
            Case 4
                CardDataString = Funid & dept & "00000001000000000000000000000000000000CC"
            Case 6
                ' Saved before sector is reassigned, so the record holds the configured sector,
                ' while the write itself goes to sector 1*4 = 4.
                Dim sectorString As String = sector.ToString
                sector = 1
                sector = sector * 4
                Funid = "07"
                pass_word = "FFFFFFFFFFFFFFFFFFFFFFFF"
                CardDataString = Funid & "02" & dept _
                    & "00000000000000000000000000000000" _
                    & PWD_Left _
                    & MyHexToStr(sectorString) _
                    & "0000000000000000000000000000000000000000"

            Case Else
                MsgBox("未知接口，无法继续！", vbInformation, "提示")
                Exit Sub
        End Select

        ' A result of 1 counts as success; anything else is reported as a failed write.
        result = COMWriteCard(card_id, com_id, CardDataString, sector, pass_word)

        If result = 1 Then
            MsgBox("初始化卡-写卡成功！", vbInformation, "提示")
            ' For interface 6 this read uses the overwritten all-F password, not the configured
            ' one.
            Dim CardNo As String = COMGetCardNo(card_id, com_id, pass_word)
            CardRecord(CardNo, MyUser.uname, "初始化卡", "", uname, "", 1, 1, 0)

        Else
            MsgBox("写卡失败！", vbInformation, "提示")
        End If
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
End Class
