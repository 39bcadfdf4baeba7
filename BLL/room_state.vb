' Moves rows of the room_state table, keyed by the text column rss_no, between the database and
' Model.room_state objects. Besides the key and rss_desc, each row carries four Boolean flags
' (is_clean, is_empty, is_repair, is_hire) and the two colour columns bg_color and fore_color, all
' read and written together. Every method sets the inherited MyCN.CommandText and then runs it
' through one MyCN call, so the text must be assigned immediately before that call. GetNo produces
' the next zero-padded key from the largest stored rss_no, and any failure inside a Try is
' rethrown as a new plain Exception holding only the message.
Imports EvreRel
Imports Jet.OleDb
Imports Model
Public Class room_state
    Inherits standard
    ''' <summary>
    ''' 查询一个记录
    ''' </summary>
    ''' <param name="rss_no">主键</param>
    Public Function SelectOne(ByVal rss_no As String) As Model.room_state
        ' Becomes Nothing if the reader finds no row, which is how a missing rss_no is reported.
        Dim MyMD As New Model.room_state
        Dim MyDR As OleDbDataReader

        Try
            Dim MyP(0) As Jet.OleDb.OleDbParameter
            MyP(0) = New OleDbParameter("@rss_no", OleDbType.VarChar)
            MyP(0).Value = rss_no
            MyCN.CommandText = "select * from room_state where rss_no=@rss_no"
            MyDR = MyCN.GetDataReaderP(MyP)
            If MyDR.Read Then
                ' The same eight column assignments appear in SelectALL; a column added to the
                ' table has to be added in both places, and in Insert and Update.
                With MyMD
                    .rss_no = MyDR("rss_no")
                    .rss_desc = MyDR("rss_desc")
                    .is_clean = MyDR("is_clean")
                    .is_empty = MyDR("is_empty")
                    .is_repair = MyDR("is_repair")
                    .is_hire = MyDR("is_hire")
                    .bg_color = MyDR("bg_color")
                    .fore_color = MyDR("fore_color")
                End With
            Else
                MyMD = Nothing
            End If
            MyDR.Close()
            Return MyMD
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 获取所有的记录 返回 IList对象集合
    ''' </summary>
    Public Function SelectALL() As IList(Of Model.room_state)
        Try
            Dim MyIL As New List(Of Model.room_state)
            MyCN.CommandText = "select * from room_state order by rss_no"
            Dim MyDR As OleDbDataReader
            MyDR = MyCN.GetDataReaderP()
            While MyDR.Read
                ' Each row becomes its own new model; with no rows the list is returned empty.
                Dim MyMD As New Model.room_state
                With MyMD
                    .rss_no = MyDR("rss_no")
                    .rss_desc = MyDR("rss_desc")
                    .is_clean = MyDR("is_clean")
                    .is_empty = MyDR("is_empty")
                    .is_repair = MyDR("is_repair")
                    .is_hire = MyDR("is_hire")
                    .bg_color = MyDR("bg_color")
                    .fore_color = MyDR("fore_color")
                End With
                MyIL.Add(MyMD)
            End While
            MyDR.Close()
            Return MyIL
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 获取所有的记录 返回数据表DataTable
    ''' </summary>
    ''' <param name="TB">ref DataTable实例</param>
    Public Function SelectALL(ByRef TB As DataTable) As Boolean
        Try
            MyCN.CommandText = "select * from room_state order by rss_no"
            ' Same rows as the list form, loaded into the caller's DataTable by FillTable, whose
            ' flag is returned.
            Return MyCN.FillTable(TB)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    '''  插入一个记录
    ''' </summary>
    Public Function Insert(ByVal MyMD As Model.room_state) As Boolean
        ' Eight parameters, one per column, in the exact order in which the insert lists its
        ' placeholders.
        Dim MyP(7) As Jet.OleDb.OleDbParameter
        Dim MyR As Boolean
        MyP(0) = New OleDbParameter("@rss_no", OleDbType.VarChar)
        MyP(0).Value = MyMD.rss_no
        MyP(1) = New OleDbParameter("@rss_desc", OleDbType.VarChar)
        MyP(1).Value = MyMD.rss_desc
        ' The four flags are bound as Boolean, the colours as text.
        MyP(2) = New OleDbParameter("@is_clean", OleDbType.Boolean)
        MyP(2).Value = MyMD.is_clean
        MyP(3) = New OleDbParameter("@is_empty", OleDbType.Boolean)
        MyP(3).Value = MyMD.is_empty
        MyP(4) = New OleDbParameter("@is_repair", OleDbType.Boolean)
        MyP(4).Value = MyMD.is_repair
        MyP(5) = New OleDbParameter("@is_hire", OleDbType.Boolean)
        MyP(5).Value = MyMD.is_hire
        MyP(6) = New OleDbParameter("@bg_color", OleDbType.VarChar)
        MyP(6).Value = MyMD.bg_color
        MyP(7) = New OleDbParameter("@fore_color", OleDbType.VarChar)
        MyP(7).Value = MyMD.fore_color

        Try
            MyCN.CommandText = "insert into room_state (rss_no,rss_desc,is_clean,is_empty,is_repair,is_hire,bg_color,fore_color) values (@rss_no,@rss_desc,@is_clean,@is_empty,@is_repair,@is_hire,@bg_color,@fore_color)"
            MyR = MyCN.ExecuteNonQueryP(MyP)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return MyR
    End Function

    ''' <summary>
    ''' 更新一个记录 通过主键
    ''' </summary>
    Public Function Update(ByVal MyMD As Model.room_state) As Boolean
        Dim MyP(7) As Jet.OleDb.OleDbParameter
        Dim MyR As Boolean
        ' The seven SET values come first, in the order the update names them, and the key takes
        ' the last slot to match the WHERE clause.
        MyP(0) = New OleDbParameter("@rss_desc", OleDbType.VarChar)
        MyP(0).Value = MyMD.rss_desc
        MyP(1) = New OleDbParameter("@is_clean", OleDbType.Boolean)
        MyP(1).Value = MyMD.is_clean
        MyP(2) = New OleDbParameter("@is_empty", OleDbType.Boolean)
        MyP(2).Value = MyMD.is_empty
        MyP(3) = New OleDbParameter("@is_repair", OleDbType.Boolean)
        MyP(3).Value = MyMD.is_repair
        MyP(4) = New OleDbParameter("@is_hire", OleDbType.Boolean)
        MyP(4).Value = MyMD.is_hire
        MyP(5) = New OleDbParameter("@bg_color", OleDbType.VarChar)
        MyP(5).Value = MyMD.bg_color
        MyP(6) = New OleDbParameter("@fore_color", OleDbType.VarChar)
        MyP(6).Value = MyMD.fore_color
        MyP(7) = New OleDbParameter("@rss_no", OleDbType.VarChar)
        MyP(7).Value = MyMD.rss_no
        Try
            MyCN.CommandText = "update room_state set rss_desc=@rss_desc,is_clean=@is_clean,is_empty=@is_empty,is_repair=@is_repair,is_hire=@is_hire,bg_color=@bg_color,fore_color=@fore_color where rss_no=@rss_no"
            ' Any database error here is wrapped by the Catch; the Boolean is returned only if the
            ' call completes.
            MyR = MyCN.ExecuteNonQueryP(MyP)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return MyR
    End Function

    ''' <summary>
    ''' 删除一个记录 通过主键
    ''' </summary>
    Public Function Del(ByVal rss_no As String) As Boolean
        Dim MyP(0) As Jet.OleDb.OleDbParameter
        MyP(0) = New OleDbParameter("@rss_no", OleDbType.VarChar)
        MyP(0).Value = rss_no
        Try
            ' Returns ExecuteNonQueryP's flag unchanged.
            MyCN.CommandText = "delete from room_state where rss_no=@rss_no"
            Return MyCN.ExecuteNonQueryP(MyP)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 获取自动增加列的下一个序列号
    ''' </summary>
    Public Function GetNo() As String
        Try
            ' The top row of a descending sort on rss_no is the greatest key by text comparison.
            MyCN.CommandText = "select top 1 rss_no from room_state order by rss_no desc"
            GetNo = MyCN.ExecuteScalarP()
            If GetNo Is DBNull.Value Then
                ' An empty table returns DBNull, so the first state key is 01.
                GetNo = "01"

            Else
                ' Val parses the key and one is added: a largest rss_no of 05 gives 6, padded
                ' below to 06, while 12 gives 13, left unpadded.
                GetNo = Val(GetNo) + 1
                If Len(GetNo) = 1 Then GetNo = "0" & GetNo
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

End Class
