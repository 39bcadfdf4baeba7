' Maps the room_sort table, keyed by the text column rs_no, to Model.room_sort objects with
' rs_desc, rs_price and child_count. Every method sets the inherited MyCN.CommandText and then
' runs it with one MyCN call, so the text must be assigned right before each call. GetNo reads the
' largest rs_no, adds one and pads single digits with a leading zero, so the keys it produces stay
' two characters wide up to 99. Errors inside a Try come back as a new plain Exception carrying
' only the message.
Imports EvreRel
Imports Jet.OleDb
Imports Model
Public Class room_sort
    Inherits standard
    ''' <summary>
    ''' 查询一个记录
    ''' </summary>
    ''' <param name="rs_no">主键</param>
    Public Function SelectOne(ByVal rs_no As String) As Model.room_sort
        ' Returned filled when a row matches, or replaced by Nothing when none does.
        Dim MyMD As New Model.room_sort
        Dim MyDR As OleDbDataReader

        Try
            Dim MyP(0) As Jet.OleDb.OleDbParameter
            ' The key is text here, bound as VarChar, so 1 and 01 are different keys.
            MyP(0) = New OleDbParameter("@rs_no", OleDbType.VarChar)
            MyP(0).Value = rs_no
            MyCN.CommandText = "select * from room_sort where rs_no=@rs_no"
            MyDR = MyCN.GetDataReaderP(MyP)
            If MyDR.Read Then
                MyMD.rs_no = MyDR("rs_no")
                MyMD.rs_desc = MyDR("rs_desc")
                MyMD.rs_price = MyDR("rs_price")
                MyMD.child_count = MyDR("child_count")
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
    Public Function SelectALL() As IList(Of Model.room_sort)
        Try
            Dim MyIL As New List(Of Model.room_sort)
            ' Rows come back in text order of rs_no, which matches numeric order only while keys
            ' share the same width, as the zero-padded ones from GetNo do.
            MyCN.CommandText = "select * from room_sort order by rs_no"
            Dim MyDR As OleDbDataReader
            MyDR = MyCN.GetDataReaderP()
            While MyDR.Read
                Dim MyMD As New Model.room_sort
                With MyMD
                    .rs_no = MyDR("rs_no")
                    .rs_desc = MyDR("rs_desc")
                    .rs_price = MyDR("rs_price")
                    .child_count = MyDR("child_count")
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
            MyCN.CommandText = "select * from room_sort order by rs_no"
            Return MyCN.FillTable(TB)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    '''  插入一个记录
    ''' </summary>
    Public Function Insert(ByVal MyMD As Model.room_sort) As Boolean
        Dim MyP(3) As Jet.OleDb.OleDbParameter
        Dim MyR As Boolean
        ' Four parameters in the column order of the insert: rs_no, rs_desc, rs_price as Integer,
        ' child_count as SmallInt.
        MyP(0) = New OleDbParameter("@rs_no", OleDbType.VarChar)
        MyP(0).Value = MyMD.rs_no
        MyP(1) = New OleDbParameter("@rs_desc", OleDbType.VarChar)
        MyP(1).Value = MyMD.rs_desc
        MyP(2) = New OleDbParameter("@rs_price", OleDbType.Integer)
        MyP(2).Value = MyMD.rs_price
        MyP(3) = New OleDbParameter("@child_count", OleDbType.SmallInt)
        MyP(3).Value = MyMD.child_count

        Try
            MyCN.CommandText = "insert into room_sort (rs_no,rs_desc,rs_price,child_count) values (@rs_no,@rs_desc,@rs_price,@child_count)"
            MyR = MyCN.ExecuteNonQueryP(MyP)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return MyR
    End Function

    ''' <summary>
    ''' 更新一个记录 通过主键
    ''' </summary>
    Public Function Update(ByVal MyMD As Model.room_sort) As Boolean
        Dim MyP(3) As Jet.OleDb.OleDbParameter
        Dim MyR As Boolean
        ' The key moves to the last slot because rs_no appears last, in the WHERE clause; the
        ' other three follow the SET order.
        MyP(0) = New OleDbParameter("@rs_desc", OleDbType.VarChar)
        MyP(0).Value = MyMD.rs_desc
        MyP(1) = New OleDbParameter("@rs_price", OleDbType.Integer)
        MyP(1).Value = MyMD.rs_price
        MyP(2) = New OleDbParameter("@child_count", OleDbType.SmallInt)
        MyP(2).Value = MyMD.child_count
        MyP(3) = New OleDbParameter("@rs_no", OleDbType.VarChar)
        MyP(3).Value = MyMD.rs_no
        Try
            MyCN.CommandText = "update room_sort set rs_desc=@rs_desc,rs_price=@rs_price,child_count=@child_count where rs_no=@rs_no"
            MyR = MyCN.ExecuteNonQueryP(MyP)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return MyR
    End Function

    ''' <summary>
    ''' 删除一个记录 通过主键
    ''' </summary>
    Public Function Del(ByVal rs_no As String) As Boolean
        Dim MyP(0) As Jet.OleDb.OleDbParameter
        MyP(0) = New OleDbParameter("@rs_no", OleDbType.VarChar)
        MyP(0).Value = rs_no
        Try
            MyCN.CommandText = "delete from room_sort where rs_no=@rs_no"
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
            ' Descending order on the text key returns the greatest rs_no by text comparison.
            MyCN.CommandText = "select top 1 rs_no from room_sort order by rs_no desc"
            GetNo = MyCN.ExecuteScalarP()
            If GetNo Is DBNull.Value Then
                ' No rows gives DBNull, so the first key is the padded 01.
                GetNo = "01"

            Else
                ' Val reads the numeric value: a largest key of 09 becomes 10, and 03 becomes 4.
                GetNo = Val(GetNo) + 1
                ' Single digits get a leading zero, so 4 becomes 04 while 10 stays as is.
                If Len(GetNo) = 1 Then GetNo = "0" & GetNo
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 删除所有数据
    ''' </summary>
    Public Function DelALL() As Boolean
        Try
            ' Removes every room_sort row, as the statement has no condition.
            MyCN.CommandText = "delete from room_sort"
            Return MyCN.ExecuteNonQueryP()
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
End Class
