Imports Jet.OleDb
''' <summary>
''' Reads and writes bill_psal_head, one row for each stay. A stay is open until is_end is set
''' (check-out, team check-out, or a change of state that empties the room).
''' </summary>
Public Class bill_psal_head
    Inherits BLL.standard

    '获得房间未结束的入住单
    Public Function SelectByRno(ByVal r_no As String) As Model.bill_psal_head
        Dim dr As OleDbDataReader
        Dim md As New Model.bill_psal_head
        Try
            Dim ParaArr(1) As OleDbParameter
            ParaArr(0) = New OleDbParameter("@r_no", OleDbType.VarChar)
            ParaArr(0).Value = r_no
            ParaArr(1) = New OleDbParameter("@is_end", OleDbType.Boolean)
            ParaArr(1).Value = False
            ' When more than one open stay exists for the room, sorting by ono descending puts the
            ' row with the greatest ono first, and only that first row is read into the model.
            MyCN.CommandText = "select * from bill_psal_head where r_no=@r_no and is_end=@is_end order by ono desc"
            dr = MyCN.GetDataReaderP(ParaArr)
            ' If the room has no open stay, the caller gets Nothing rather than an empty model and
            ' must check for it.
            If (dr.Read()) Then
                With md
                    ' Each column is assigned straight into the model, so a NULL in any of these
                    ' fourteen columns would fail the conversion and end up as the rethrown
                    ' exception below.
                    .ono = dr("ono")
                    .r_no = dr("r_no")
                    .is_clock = dr("is_clock")
                    .begin_time = dr("begin_time")
                    .end_time = dr("end_time")
                    .t_count = dr("t_count")
                    .teams = dr("teams")
                    .clients = dr("clients")
                    .cc_number = dr("cc_number")
                    .sex = dr("sex")
                    .foregift = dr("foregift")
                    .sal_price = dr("sal_price")
                    .remark = dr("remark")
                    .is_end = dr("is_end")
                End With
            Else md = Nothing
            End If
            ' The reader is closed only on this success path, after the model has been filled.
            dr.Close()
            Return md
        Catch ex As Exception
            ' Only the message is passed on, so callers never see the original exception type.
            Throw New Exception(ex.Message)
        End Try
    End Function

    '获得未结束的团队
    Public Function SelectTeam() As IList(Of String)
        Dim dr As OleDbDataReader
        Dim IL As IList(Of String) = New List(Of String)
        Try
            Dim ParaArr(0) As OleDbParameter
            ParaArr(0) = New OleDbParameter("@is_end", OleDbType.Boolean)
            ParaArr(0).Value = False
            ' Distinct gives each open team name once, in name order. The teams<>'' test drops
            ' stays with no team, and rows whose teams is NULL are also left out because a
            ' comparison with NULL is never true.
            MyCN.CommandText = "select distinct teams from bill_psal_head where is_end=@is_end and teams<>'' order by teams"
            dr = MyCN.GetDataReaderP(ParaArr)
            While (dr.Read())
                IL.Add(dr("teams"))
            End While
            dr.Close()
            Return IL
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    '获得团队未结束的房间
    Public Function SelectTeam(ByRef TB As DataTable, ByVal teams As String) As Boolean
        Dim ParaArr(1) As OleDbParameter
        ParaArr(0) = New OleDbParameter("@teams", OleDbType.VarChar)
        ParaArr(0).Value = teams
        ParaArr(1) = New OleDbParameter("@is_end", OleDbType.Boolean)
        ParaArr(1).Value = False
        Try
            ' The inner join keeps only stays whose r_no also appears in vi_rooms. Each returned
            ' row pairs a room number with its rs_desc, ordered by room.
            MyCN.CommandText = "select h.r_no,r.rs_desc,h.teams from bill_psal_head h inner join vi_rooms r on h.r_no=r.r_no where h.teams=@teams and h.is_end=@is_end order by h.r_no"
            ' The rows are loaded into the table passed by reference, and the Boolean from
            ' FillTable is returned unchanged.
            Return MyCN.FillTable(TB, ParaArr)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

#Region "增，删，改"
    ''' <summary>
    ''' Insert and Update share this one array. This works only because both statements list their
    ''' placeholders in the same order, with ono last: it is the final INSERT column and the WHERE
    ''' key of the UPDATE.
    ''' </summary>
    Private Function Params(ByVal MyMD As Model.bill_psal_head) As OleDbParameter()
        ' There are fourteen entries, indexed 0 to 13, one for each column of the table.
        Dim ParaArr(13) As OleDbParameter
        ParaArr(0) = New OleDbParameter("@r_no", OleDbType.VarChar)
        ParaArr(0).Value = MyMD.r_no
        ParaArr(1) = New OleDbParameter("@is_clock", OleDbType.Boolean)
        ParaArr(1).Value = MyMD.is_clock
        ParaArr(2) = New OleDbParameter("@begin_time", OleDbType.Date)
        ParaArr(2).Value = MyMD.begin_time
        ParaArr(3) = New OleDbParameter("@end_time", OleDbType.Date)
        ParaArr(3).Value = MyMD.end_time
        ParaArr(4) = New OleDbParameter("@t_count", OleDbType.Integer)
        ParaArr(4).Value = MyMD.t_count
        ParaArr(5) = New OleDbParameter("@teams", OleDbType.VarChar)
        ParaArr(5).Value = MyMD.teams
        ParaArr(6) = New OleDbParameter("@clients", OleDbType.VarChar)
        ParaArr(6).Value = MyMD.clients
        ParaArr(7) = New OleDbParameter("@cc_number", OleDbType.VarChar)
        ParaArr(7).Value = MyMD.cc_number
        ParaArr(8) = New OleDbParameter("@sex", OleDbType.Boolean)
        ParaArr(8).Value = MyMD.sex
        ParaArr(9) = New OleDbParameter("@foregift", OleDbType.Double)
        ParaArr(9).Value = MyMD.foregift
        ParaArr(10) = New OleDbParameter("@sal_price", OleDbType.Double)
        ParaArr(10).Value = MyMD.sal_price
        ParaArr(11) = New OleDbParameter("@remark", OleDbType.VarChar)
        ParaArr(11).Value = MyMD.remark
        ParaArr(12) = New OleDbParameter("@is_end", OleDbType.Boolean)
        ParaArr(12).Value = MyMD.is_end
        ' ono must stay last. Moving it would shift every later value onto the wrong placeholder
        ' in both statements.
        ParaArr(13) = New OleDbParameter("@ono", OleDbType.VarChar)
        ParaArr(13).Value = MyMD.ono
        Return ParaArr
    End Function

    Public Function Insert(ByVal MyMD As Model.bill_psal_head) As Boolean
        Try
            ' The column list must stay in the same order as the array built by Params.
            MyCN.CommandText = "insert into bill_psal_head (r_no,is_clock,begin_time,end_time,t_count,teams,clients,cc_number,sex,foregift,sal_price,remark,is_end,ono) values (@r_no,@is_clock,@begin_time,@end_time,@t_count,@teams,@clients,@cc_number,@sex,@foregift,@sal_price,@remark,@is_end,@ono)"
            Return MyCN.ExecuteNonQueryP(Params(MyMD))
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    Public Function Update(ByVal MyMD As Model.bill_psal_head) As Boolean
        Try
            ' r_no is among the columns SET here, so an update can move a stay to another room.
            ' Only ono identifies the row, and an ono with no match changes nothing.
            MyCN.CommandText = "update bill_psal_head set r_no=@r_no,is_clock=@is_clock,begin_time=@begin_time,end_time=@end_time,t_count=@t_count,teams=@teams,clients=@clients,cc_number=@cc_number,sex=@sex,foregift=@foregift,sal_price=@sal_price,remark=@remark,is_end=@is_end where ono=@ono"
            Return MyCN.ExecuteNonQueryP(Params(MyMD))
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    '结束房间未结束的入住单
    Public Function EndOne(ByVal r_no As String) As Boolean
        ' The order of these four entries follows the SQL: two SET values first, then the room and
        ' the open flag used in the WHERE.
        Dim ParaArr(3) As OleDbParameter
        ParaArr(0) = New OleDbParameter("@end_time", OleDbType.Date)
        ' The end time is the machine's local clock at the moment of the call, not a value
        ' supplied by the caller.
        ParaArr(0).Value = Now
        ParaArr(1) = New OleDbParameter("@is_end", OleDbType.Boolean)
        ParaArr(1).Value = True
        ParaArr(2) = New OleDbParameter("@r_no", OleDbType.VarChar)
        ParaArr(2).Value = r_no
        ParaArr(3) = New OleDbParameter("@open", OleDbType.Boolean)
        ParaArr(3).Value = False
        Try
            ' Every open row for the room is closed, not only the newest one that SelectByRno
            ' returns. A room with no open stay is left unchanged.
            MyCN.CommandText = "update bill_psal_head set end_time=@end_time,is_end=@is_end where r_no=@r_no and is_end=@open"
            Return MyCN.ExecuteNonQueryP(ParaArr)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    Public Function DelALL() As Boolean
        Try
            ' There is no WHERE clause, so every stay, open or ended, is removed.
            MyCN.CommandText = "delete from bill_psal_head"
            Return MyCN.ExecuteNonQueryP(Nothing)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
#End Region

End Class
