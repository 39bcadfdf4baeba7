' Lists card-making records filtered by date range, room, card type and content, and lets the
' operator delete the listed records, print them, or write a lost card for the selected record.
' The query handler builds a WHERE clause into SQLstr, and delete and refresh reuse that stored
' clause. The lost-card handler runs in order: check the selection, map the card type, confirm,
' check the card writer, build the card content, write it, mark the record lost, then log the
' write.
Imports BLL
Imports Model
Imports EvreRel
Imports TorviRio.MainModule

Public Class frmCardRecord
    ''' <summary>
    ''' A single business object for the form, used for select, delete and mark-lost calls.
    ''' </summary>
    Dim bus As New BLL.card_record

    ''' <summary>
    ''' Holds the filter from the last query. Load runs a query first, so it is set before any
    ''' button can use it.
    ''' </summary>
    Dim SQLstr As String = ""


    Private Sub frmCardRecord_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DTPBeginTime.Value = Today()
        ' The date is formatted with a fixed 23:59:59 and parsed back, so the range ends at the
        ' last second of today whatever the current time is.
        DTPEndTime.Value = CDate(Format(Now(), "yyyy-MM-dd 23:59:59"))

        ' This runs before the room list is filled, so the room filter is empty and is skipped on
        ' the first load.
        cmdQuery_Click(cmdQuery, New EventArgs)

        '绑定房间
        Dim brn As New BLL.rooms
        Dim rooms As IList(Of Model.rooms) = brn.SelectALL("")
        Dim i As Short
        For i = 0 To rooms.Count - 1
            CBrno.Items.Add(rooms(i).r_no)
        Next

        ' Resize ran while the form was scaled to its font, before its buttons were: size the grid again.
        frmCardRecord_Resize(Me, e)

        ' The lost card has no layout for interface 6, so its button is off there.
        Select Case SysPara.card_id
            Case 6
                cmdLostCard.Enabled = False
            Case Else

        End Select
    End Sub

    Private Sub cmdQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuery.Click
        ' The # delimiters are date literals and BETWEEN includes both ends. Seconds are formatted
        ' so the 23:59:59 end time is kept.
        SQLstr = "where (ddate between #" & Format(DTPBeginTime.Value, "yyyy-MM-dd HH:mm:ss") & "# and #" & Format(DTPEndTime.Value, "yyyy-MM-dd HH:mm:ss") & "#)"
        If Not CBrno.Text = "" Then
            ' LIKE '%…%' is a substring match, so room "10" also matches "101" and "210".
            SQLstr &= " and r_no like '%" & MySQLs.MSQL(CBrno.Text) & "%'"
        End If
        If Not CBCardType.Text = "" Then
            SQLstr &= " and cardtype like '%" & MySQLs.MSQL(CBCardType.Text) & "%'"
        End If
        If Not txtContents.Text = "" Then
            SQLstr &= " and cardcontent like '%" & MySQLs.MSQL(txtContents.Text) & "%'"
        End If
        ' Refills the first table of DataSet1, which the print report also reads from.
        bus.SelectALL(DataSet1.Tables(0), SQLstr)
    End Sub

    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        If MsgBox("确定删除列表中制卡记录？！", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "提示") = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        ' Deletes by the stored filter of the last query, not by the current control values. The
        ' list is refreshed only if the delete succeeds.
        If bus.DelALL(SQLstr) Then
            bus.SelectALL(DataSet1.Tables(0), SQLstr)
        End If
    End Sub

    Private Sub frmCardRecord_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Stretches the grid to fill the space below the query button, leaving a 10-pixel
            ' margin. Any exception from the resize is swallowed.
            DataGridView1.Height = Me.ClientSize.Height - cmdQuery.Top - cmdQuery.Height - 10
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim crxds As New CRCardRecord

        ' The report takes the whole DataSet1, so the printout matches the last query.
        crxds.SetDataSource(DataSet1)

        frmPrintPreview.CrystalReportViewer1.ReportSource = crxds
        frmPrintPreview.ShowDialog()

        ' Disposing after the modal preview lets the next print start with a new preview form.
        frmPrintPreview.Dispose()
    End Sub

    Private Sub cmdLostCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLostCard.Click
        If DataGridView1.CurrentRow Is Nothing Then
            MsgBox("请选择一条制卡记录！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        '判断{挂失适用的卡类型}
        Dim CardTypeCode As String = "01"
        ' Maps the card type text to a two-digit code. The "01" default is always replaced, or the
        ' handler exits.
        Select Case Me.DataGridView1.CurrentRow.Cells("cardtype").Value
            Case "宾客卡"
                CardTypeCode = "01"
            Case "楼层卡"
                CardTypeCode = "02"
            Case "清洁卡"
                CardTypeCode = "03"
            Case "总管卡"
                CardTypeCode = "04"
            Case Else
                MsgBox("该卡类型暂时不支持挂失！", MsgBoxStyle.Information, "提示")
                Exit Sub

        End Select

        If MsgBox("确定制挂失卡？！", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "提示") = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        '检测发卡器
        If CanWriteCard() = False Then
            Exit Sub
        End If


        '写卡
        Dim operator_user As String = MyUser.uname                        '操作员
        Dim result As Short = 0
        Dim card_id As Short = SysPara.card_id
        Dim com_id As Short = SysPara.com_id                              '发卡器号
        Dim sector As Short = SysPara.sector                              '锁扇区
        Dim lockpwd As String = SysPara.pwd                               '锁扇区密码

        Dim head As String = "6"
        head = MyFunctions.MyHexToStr(head)                              '卡头

        Dim hotel_id As String = RegModel.hotel_id                        '酒店代码

        ' The lost card writes zeroed in and out times and zeroed date fields.
        Dim Intime As String = "0000000000"

        Dim outtime As String = "0000000000"

        Dim adddate As String = "0000"
        Dim card_addate As String = "0000"

        Dim hex_b_no As String = Me.DataGridView1.CurrentRow.Cells("b_no").Value        '栋号
        hex_b_no = MyFunctions.MyHexToStr(hex_b_no)

        Dim hex_fl_no As String = Me.DataGridView1.CurrentRow.Cells("fl_no").Value      '层号
        hex_fl_no = MyFunctions.MyHexToStr(hex_fl_no)

        Dim hex_child_no As String = Me.DataGridView1.CurrentRow.Cells("child_no").Value  '房间号
        hex_child_no = MyFunctions.MyHexToStr(hex_child_no)

        ' Takes the last two characters of r_no as a number. For example, "1205" gives "05", then
        ' 5, then MyHexToStr(5). A non-numeric value becomes 0.
        Dim hex_room_no As String = MyFunctions.MyHexToStr(Val(Strings.Right(Me.DataGridView1.CurrentRow.Cells("r_no").Value, 2)))
        Dim hex_card As String = MyFunctions.MyHexToStr(Val(Me.DataGridView1.CurrentRow.Cells("cardno").Value))

        Dim cardcontents As String = ""

        ' Only interfaces 2, 4 and 7 have a content layout here; any other interface stops with a
        ' message.
        Select Case card_id
            Case 2, 4, 7
                Select Case CardTypeCode
                    Case "01"
                        '宾客卡[AG]
                        cardcontents = head & hotel_id & hex_b_no & hex_fl_no & hex_room_no & hex_card _
                        & "00" & CardTypeCode & "00000000" & outtime & adddate & card_addate & hex_child_no
                    Case "02"
                        '楼层卡[BG]
                        cardcontents = head & hotel_id & hex_b_no & hex_fl_no & "00" & hex_card _
                        & "00" & CardTypeCode & "00000000" & outtime & adddate & card_addate & "00"
                    Case "03"
                        '清洁卡[CG]
                        cardcontents = head & hotel_id & hex_b_no & hex_fl_no & "00" & hex_card _
                        & "00" & CardTypeCode & "00000000" & outtime & adddate & card_addate & "00"
                    Case "04"
                        '总管卡[DG]
                        cardcontents = head & hotel_id & "000000" & hex_card _
                        & "00" & CardTypeCode & "00000000" & outtime & adddate & card_addate & "00"
                    Case Else
                        '字典没有匹配
                        Exit Sub
                End Select

            Case Else
                MsgBox("未知接口，无法继续！", MsgBoxStyle.Information, "提示")
                Exit Sub
        End Select

        ' Only a return of 1 counts as success.
        result = COMWriteCard(card_id, com_id, cardcontents, sector, lockpwd)
        If result = 1 Then
            ' Marks the record lost by idd only after a successful write. The grid is not
            ' re-queried, so the change appears only on the next query.
            bus.IsLost(Me.DataGridView1.CurrentRow.Cells("idd").Value)

            MsgBox("挂失卡-写卡成功！", MsgBoxStyle.Information, "提示")

            '记录写卡记录
            Dim cardno As String = Val(Me.DataGridView1.CurrentRow.Cells("cardno").Value)
            CardRecord(cardno, MyUser.uname, "挂失卡", Me.DataGridView1.CurrentRow.Cells("r_no").Value, operator_user, "起始时间:" & Intime & "结束时间:" & outtime, DataGridView1.CurrentRow.Cells("b_no").Value, Me.DataGridView1.CurrentRow.Cells("fl_no").Value, DataGridView1.CurrentRow.Cells("child_no").Value)

        Else
            MsgBox("写卡失败！", MsgBoxStyle.Information, "提示")
        End If

    End Sub
End Class
