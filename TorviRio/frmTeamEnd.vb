' Ends a team's stay at once and can also blank a card. On load, a team drop-down is filled with a
' blank first entry and then the names from bus_s.SelectTeam. Choosing a team loads its rooms into
' DataSet1's first table through another SelectTeam overload. OK runs EndOne for each listed room,
' sets SelectOK and closes the form. The card button builds a data string whose layout depends on
' SysPara.card_id, writes it with COMWriteCard, and logs success through CardRecord.
Imports EvreRel
Imports EvreRel.MyFunctions
Imports EvreRel.CrystalReportHelper
Imports Model
Imports BLL

Public Class frmTeamEnd
    Dim bus_s As New BLL.bill_psal_head
    Public SelectOK As Boolean = False

    Private Sub frmTeamEnd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The blank entry at index 0 means "no team", which cmdOK_Click checks; setting
        ' SelectedIndex raises SelectedIndexChanged, so SelectTeam runs once with an empty name
        ' before the list is filled.
        CBteam.Items.Add("")
        CBteam.SelectedIndex = 0
        Dim list = bus_s.SelectTeam
        For i As Int16 = 0 To list.Count - 1
            CBteam.Items.Add(list(i))
        Next
    End Sub

    Private Sub CBteam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBteam.SelectedIndexChanged
        bus_s.SelectTeam(DataSet1.Tables(0), CBteam.Text)
    End Sub
    Private Sub cmdClearCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearCard.Click
        Dim Ret As String
        If MsgBox("确定清除卡片？！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "提示") = MsgBoxResult.Cancel Then Exit Sub

        ' Card types 4 and 6 use this value as the prefix; types 2 and 7 replace it with "FF".
        Ret = MyHexToStr(CByte("12"))
        Dim writedata As String = ""
        Dim rt As Int16 = 0
        Dim hid As String = RegModel.hotel_id
        Dim bty As Int16 = SysPara.card_id
        Dim ncom_id As Int16 = SysPara.com_id
        Dim scr As Int16 = SysPara.sector
        Dim use_pwd As String = SysPara.pwd
        ' Any other card type leaves writedata empty, and that empty string is still passed to
        ' COMWriteCard.
        Select Case bty
            Case 2, 7
                Ret = "FF"
                writedata = Ret & hid & "00000000000000000000000000000000000000" & "CC"
            Case 4 '此时的class=1 
                writedata = Ret & hid & "00000000000000000000000000000000000000" & "CC"
            Case 6
                ' For type 6 the sector is multiplied by 4, so sector 3 is passed on as 12.
                scr = scr * 4
                writedata = Ret & "02" & hid & _
                "00000000000000000000000000000000000000" & "00000000000000000000000000000000000000"
            Case Else
                writedata = ""
        End Select
        ' A return of 0 is treated as failure; any other value counts as success.
        rt = COMWriteCard(bty, ncom_id, writedata, scr, use_pwd)
        If rt = 0 Then
            MsgBox("清除卡片失败！", MsgBoxStyle.Information, "提示")
        Else
            MsgBox("清除卡片成功！", MsgBoxStyle.Information, "提示")
            ' The card number is read back only after a successful write, so the log entry names
            ' the blanked card.
            Dim m_cardno As String = COMGetCardNo(bty, ncom_id, use_pwd)
            CardRecord(m_cardno, MyUser.uname, "清除卡", "", "", "起始时间：结束时间：", 0, 0, 0)
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If CBteam.SelectedIndex = 0 Then
            MsgBox("请选择团队！", MsgBoxStyle.Information, "提示")
        ElseIf DataSet1.Tables(0).Rows.Count = 0 Then
            MsgBox("列表中房间为0不能继续！", MsgBoxStyle.Information, "提示")
        Else
            Dim bre As New BLL.rooms
            Dim mre As Model.rooms
            Dim rno As String
            Dim failed As String = ""
            ' failed collects space-prefixed room numbers, so if rooms 101 and 203 fail it holds "
            ' 101 203".
            For i As Int16 = 0 To DataSet1.Tables(0).Rows.Count - 1

                rno = DataSet1.Tables(0).Rows(i).Item("r_no")
                ' A room is marked empty and given its cleaning status only when EndOne succeeds
                ' for it. Other rooms are left unchanged and named in the message.
                If bus_s.EndOne(rno) Then
                    mre = bre.SelectOne(rno)
                    mre.is_empty = True
                    mre.is_clean = SysPara.leave_clean
                    bre.Update(mre)
                Else
                    failed = failed & " " & rno
                End If
            Next
            ' SelectOK is set even if some rooms failed.
            SelectOK = True
            If failed = "" Then
                MsgBox("团队退房成功！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("以下房间退房失败：" & failed, MsgBoxStyle.Information, "提示")
            End If
            Me.Close()
        End If

    End Sub
End Class
