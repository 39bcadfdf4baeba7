Imports Jet.OleDb
''' <summary>
''' Reads and writes rooms, and picks the next card number to write for guest, cleaning, floor and
''' master cards. Reads go through the vi_rooms view, which adds columns that the rooms table lacks,
''' such as rs_desc, b_desc and bg_color. Writes touch only the rooms table's own eight columns.
''' Every method first sets MyCN.CommandText and then runs it through MyCN, so the text must be set
''' just before each run. Each index method takes the last card of its kind from card_record and
''' adds one, wrapping values above 255 to 1. It then steps past numbers that lost cards still
''' carry.
''' </summary>
Public Class rooms
    Inherits BLL.standard

    '获得一个实体
    Public Function SelectOne(ByVal r_no As String) As Model.rooms
        Dim dr As OleDbDataReader
        Dim md As New Model.rooms
        Try
            Dim ParaArr(0) As OleDbParameter
            ParaArr(0) = New OleDbParameter("@r_no", OleDbType.VarChar)
            ParaArr(0).Value = r_no
            ' The single parameter fills @r_no. Only the first matching row is read, so a
            ' duplicate r_no in the view yields just one room.
            MyCN.CommandText = "select * from vi_rooms where r_no=@r_no"
            dr = MyCN.GetDataReaderP(ParaArr)
            ' No row means no such room, and Nothing is returned instead of an empty model.
            If (dr.Read()) Then
                With md
                    .r_no = dr("r_no")
                    .rs_no = dr("rs_no")
                    .rs_desc = dr("rs_desc")
                    .rs_price = dr("rs_price")
                    .b_no = dr("b_no")
                    .b_desc = dr("b_desc")
                    .fl_no = dr("fl_no")
                    .fl_desc = dr("fl_desc")
                    .is_empty = dr("is_empty")
                    .is_clean = dr("is_clean")
                    .is_repair = dr("is_repair")
                    .is_hire = dr("is_hire")
                    .rss_desc = dr("rss_desc")
                    .bg_color = dr("bg_color")
                    .fore_color = dr("fore_color")
                    .child_count = dr("child_count")

                End With
            Else md = Nothing
            End If
            dr.Close()
            Return md
        Catch ex As Exception
            ' Callers receive a plain Exception holding only the message, without the original
            ' exception type or its stack trace. Every method here wraps its outer failures the
            ' same way.
            Throw New Exception(ex.Message)
        End Try
    End Function

    '获得列表
    Public Function SelectALL(ByVal SQLstr As String) As IList(Of Model.rooms)
        Dim dr As OleDbDataReader
        Dim IL As IList(Of Model.rooms)
        Try
            IL = New List(Of Model.rooms)
            ' SQLstr is appended after the view name as a whole clause. For example, "where
            ' fl_no=3 order by r_no" gives "select * from vi_rooms where fl_no=3 order by r_no ".
            ' An empty string returns every room.
            MyCN.CommandText = "select * from vi_rooms " + SQLstr + " "
            dr = MyCN.GetDataReaderP(Nothing)
            Dim md As Model.rooms
            ' Each row becomes a new model, so the list holds one entry per row in the order the
            ' query returns them. No rows give an empty list, not Nothing.
            While (dr.Read())
                md = New Model.rooms
                With md
                    .r_no = dr("r_no")
                    .rs_no = dr("rs_no")
                    .rs_desc = dr("rs_desc")
                    .rs_price = dr("rs_price")
                    .b_no = dr("b_no")
                    .b_desc = dr("b_desc")
                    .fl_no = dr("fl_no")
                    .fl_desc = dr("fl_desc")
                    .is_empty = dr("is_empty")
                    .is_clean = dr("is_clean")
                    .is_repair = dr("is_repair")
                    .is_hire = dr("is_hire")
                    .rss_desc = dr("rss_desc")
                    .bg_color = dr("bg_color")
                    .fore_color = dr("fore_color")
                    .child_count = dr("child_count")

                End With
                IL.Add(md)
            End While
            dr.Close()
            Return IL
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    Public Function SelectALL(ByRef TB As DataTable, ByVal SQLstr As String) As Boolean
        Try
            MyCN.CommandText = "select * from vi_rooms " + SQLstr + " "
            ' Runs the same query as the list overload, but the rows go into the caller's
            ' DataTable through FillTable, whose Boolean is passed back unchanged.
            Return MyCN.FillTable(TB, Nothing)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

#Region "增，删，改"
    Public Function Insert(ByVal MyMD As Model.rooms) As Boolean
        ' The eight parameters follow the order of the placeholders in the insert statement. Only
        ' the rooms table's own columns are written; view-only ones such as rs_desc are not.
        Dim ParaArr(7) As OleDbParameter
        ParaArr(0) = New OleDbParameter("@r_no", OleDbType.VarChar)
        ParaArr(0).Value = MyMD.r_no
        ParaArr(1) = New OleDbParameter("@rs_no", OleDbType.VarChar)
        ParaArr(1).Value = MyMD.rs_no
        ParaArr(2) = New OleDbParameter("@b_no", OleDbType.SmallInt)
        ParaArr(2).Value = MyMD.b_no
        ParaArr(3) = New OleDbParameter("@fl_no", OleDbType.SmallInt)
        ParaArr(3).Value = MyMD.fl_no
        ParaArr(4) = New OleDbParameter("@is_empty", OleDbType.Boolean)
        ParaArr(4).Value = MyMD.is_empty
        ParaArr(5) = New OleDbParameter("@is_clean", OleDbType.Boolean)
        ParaArr(5).Value = MyMD.is_clean
        ParaArr(6) = New OleDbParameter("@is_repair", OleDbType.Boolean)
        ParaArr(6).Value = MyMD.is_repair
        ParaArr(7) = New OleDbParameter("@is_hire", OleDbType.Boolean)
        ParaArr(7).Value = MyMD.is_hire
        Dim Result As Boolean
        Try
            MyCN.CommandText = "insert into rooms (r_no,rs_no,b_no,fl_no,is_empty,is_clean,is_repair,is_hire) values (@r_no,@rs_no,@b_no,@fl_no,@is_empty,@is_clean,@is_repair,@is_hire)"
            Result = MyCN.ExecuteNonQueryP(ParaArr)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return Result
    End Function

    Public Function Update(ByVal MyMD As Model.rooms) As Boolean
        Dim ParaArr(7) As OleDbParameter
        ParaArr(0) = New OleDbParameter("@rs_no", OleDbType.VarChar)
        ParaArr(0).Value = MyMD.rs_no
        ParaArr(1) = New OleDbParameter("@b_no", OleDbType.SmallInt)
        ParaArr(1).Value = MyMD.b_no
        ParaArr(2) = New OleDbParameter("@fl_no", OleDbType.SmallInt)
        ParaArr(2).Value = MyMD.fl_no
        ParaArr(3) = New OleDbParameter("@is_empty", OleDbType.Boolean)
        ParaArr(3).Value = MyMD.is_empty
        ParaArr(4) = New OleDbParameter("@is_clean", OleDbType.Boolean)
        ParaArr(4).Value = MyMD.is_clean
        ParaArr(5) = New OleDbParameter("@is_repair", OleDbType.Boolean)
        ParaArr(5).Value = MyMD.is_repair
        ParaArr(6) = New OleDbParameter("@is_hire", OleDbType.Boolean)
        ParaArr(6).Value = MyMD.is_hire
        ' @r_no comes last because its placeholder sits in the WHERE clause after the seven SET
        ' columns. Keep the array in the SQL's placeholder order when adding a column.
        ParaArr(7) = New OleDbParameter("@r_no", OleDbType.VarChar)
        ParaArr(7).Value = MyMD.r_no
        Dim Result As Boolean
        Try
            MyCN.CommandText = "update rooms set rs_no=@rs_no,b_no=@b_no,fl_no=@fl_no,is_empty=@is_empty,is_clean=@is_clean,is_repair=@is_repair,is_hire=@is_hire where r_no=@r_no"
            Result = MyCN.ExecuteNonQueryP(ParaArr)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return Result
    End Function

    Public Function Del(ByVal r_no As String) As Boolean
        Dim ParaArr(0) As OleDbParameter
        ParaArr(0) = New OleDbParameter("@r_no", OleDbType.VarChar)
        ParaArr(0).Value = r_no
        Try
            MyCN.CommandText = "delete from rooms where r_no=@r_no"
            Return MyCN.ExecuteNonQueryP(ParaArr)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    Public Function DelALL() As Boolean
        Try
            ' Removes every row of rooms, with no condition.
            MyCN.CommandText = "delete from rooms"
            Return MyCN.ExecuteNonQueryP(Nothing)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
#End Region

#Region "获得卡的序号"
    '获得客餐卡指定房间的最后序号
    Public Function RoomLastIndex(ByVal r_no As String) As Short
        Dim dr As OleDbDataReader
        Dim nGo As Short = 0
        Dim i As Short
        Try
            Dim ParaArr(0) As OleDbParameter
            ParaArr(0) = New OleDbParameter("@r_no", OleDbType.VarChar)
            ParaArr(0).Value = r_no
            ' Takes the guest card (宾客卡) written last for this room, judged by the highest idd, as
            ' the starting point.
            MyCN.CommandText = "select top 1 cardno from card_record where cardtype='宾客卡' and r_no=@r_no order by idd desc"
            dr = MyCN.GetDataReaderP(ParaArr)
            If (dr.Read()) Then
                Try
                    ' The stored cardno is text, so "12" gives 13. If a value can't be converted,
                    ' such as 40000, which overflows Short, the code falls back to 1.
                    nGo = Val(dr(0)) + 1
                Catch ex As Exception
                    nGo = 1
                End Try
                ' Numbers stop at 255, so a last card of 255 restarts the count at 1.
                If nGo > 255 Then nGo = 1
            Else
                ' A room with no earlier guest card starts at 1.
                nGo = 1
            End If
            dr.Close()

            ' i counts the tries, so the search ends after 256 steps even if every number is held
            ' by a lost card. In that case 1 is returned.
            i = 1
            Dim BLL_cr As New card_record
            ' Skips any number that a lost guest card of the same room still carries. For example,
            ' with last card 7 and a lost card 8, the loop tries 9. Apostrophes in the room number
            ' are doubled because it is pasted into a quoted literal.
            Do While BLL_cr.SelectALL("where cardtype='宾客卡' and cardno='" & nGo & "' and r_no='" & Replace(r_no, "'", "''") & "' and is_lost<>0").Count <> 0
                nGo = nGo + 1
                ' Wraps 256 back to 1, as the starting value does.
                If nGo >= 256 Then nGo = 1
                If i >= 256 Then
                    nGo = 1
                    Exit Do
                End If
                i = i + 1
            Loop

            Return nGo
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Function

    '获得楼层清洁卡指定楼层、楼层卡指定楼层最后序号
    Public Function FloorCleanLastIndex(ByVal b_no As Short, ByVal fl_no As Short) As Short
        Dim dr As OleDbDataReader
        Dim nGo As Short = 0
        Dim i As Short
        Try
            Dim ParaArr(1) As OleDbParameter
            ParaArr(0) = New OleDbParameter("@b_no", OleDbType.Integer)
            ParaArr(0).Value = b_no
            ParaArr(1) = New OleDbParameter("@fl_no", OleDbType.Integer)
            ParaArr(1).Value = fl_no
            ' Uses the same scheme as RoomLastIndex, keyed by building and floor for cleaning
            ' cards (清洁卡). Every matching row is fetched, but only the first one, with the highest
            ' idd, is read.
            MyCN.CommandText = "select cardno from card_record where cardtype='清洁卡' and b_no=@b_no and fl_no=@fl_no order by idd desc"
            dr = MyCN.GetDataReaderP(ParaArr)
            If (dr.Read()) Then
                Try
                    nGo = Val(dr(0)) + 1
                Catch ex As Exception
                    nGo = 1
                End Try
                If nGo > 255 Then nGo = 1
            Else
                nGo = 1
            End If
            dr.Close()

            i = 1
            Dim BLL_cr As New card_record
            ' b_no and fl_no are Short, so they go into the text unquoted, for example b_no=2 and
            ' fl_no=5.
            Do While BLL_cr.SelectALL("where cardtype='清洁卡' and cardno='" & nGo & "' and b_no=" & b_no & " and fl_no=" & fl_no & " and is_lost<>0").Count <> 0
                nGo = nGo + 1
                If nGo >= 256 Then nGo = 1
                If i >= 256 Then
                    nGo = 1
                    Exit Do
                End If
                i = i + 1
            Loop

            Return nGo
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    Public Function FloorLastIndex(ByVal b_no As Short, ByVal fl_no As Short) As Short
        Dim dr As OleDbDataReader
        Dim nGo As Short = 0
        Dim i As Short
        Try
            Dim ParaArr(1) As OleDbParameter
            ParaArr(0) = New OleDbParameter("@b_no", OleDbType.Integer)
            ParaArr(0).Value = b_no
            ParaArr(1) = New OleDbParameter("@fl_no", OleDbType.Integer)
            ParaArr(1).Value = fl_no
            ' Floor cards (楼层卡) use the same building-and-floor numbering, kept apart from
            ' cleaning cards by cardtype.
            MyCN.CommandText = "select cardno from card_record where cardtype='楼层卡' and b_no=@b_no and fl_no=@fl_no order by idd desc"
            dr = MyCN.GetDataReaderP(ParaArr)
            If (dr.Read()) Then
                Try
                    nGo = Val(dr(0)) + 1
                Catch ex As Exception
                    nGo = 1
                End Try
                If nGo > 255 Then nGo = 1
            Else
                nGo = 1
            End If
            dr.Close()

            i = 1
            Dim BLL_cr As New card_record
            Do While BLL_cr.SelectALL("where cardtype='楼层卡' and cardno='" & nGo & "' and b_no=" & b_no & " and fl_no=" & fl_no & " and is_lost<>0").Count <> 0
                nGo = nGo + 1
                If nGo >= 256 Then nGo = 1
                If i >= 256 Then
                    nGo = 1
                    Exit Do
                End If
                i = i + 1
            Loop

            Return nGo
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    '获得总管卡最后序号
    Public Function ManageLastIndex() As Short
        Dim dr As OleDbDataReader
        Dim nGo As Short = 0
        Dim i As Short
        Try
            ' Master cards (总管卡) share one sequence for the whole system, with no room, building
            ' or floor filter.
            MyCN.CommandText = "select cardno from card_record where cardtype='总管卡' order by idd desc"
            dr = MyCN.GetDataReaderP(Nothing)
            If (dr.Read()) Then
                Try
                    nGo = Val(dr(0)) + 1
                Catch ex As Exception
                    nGo = 1
                End Try
                If nGo > 255 Then nGo = 1
            Else
                nGo = 1
            End If
            dr.Close()

            i = 1
            Dim BLL_cr As New card_record
            ' Here only cardtype and cardno narrow the lost-card check.
            Do While BLL_cr.SelectALL("where cardtype='总管卡' and cardno='" & nGo & "' and is_lost<>0").Count <> 0
                nGo = nGo + 1
                If nGo >= 256 Then nGo = 1
                If i >= 256 Then
                    nGo = 1
                    Exit Do
                End If
                i = i + 1
            Loop

            Return nGo
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

#End Region

End Class
