' Reads and writes rows of the room_building table through the MyCN object inherited from
' standard. Each method sets MyCN.CommandText and then calls one MyCN method, so that text is
' shared state that must be set right before each call. Reads copy the b_no and b_desc columns
' into Model.room_building objects, and writes send the model's fields as parameters. GetNo
' derives the next key from the largest stored b_no. An exception raised inside a method's Try is
' caught and rethrown as a new plain Exception holding only the message.
Imports EvreRel
Imports Jet.OleDb
Imports Model
Public Class room_building
    Inherits standard
    ''' <summary>
    ''' 查询一个记录
    ''' </summary>
    ''' <param name="b_no">主键</param>
    Public Function SelectOne(ByVal b_no As Int16) As Model.room_building
        ' Replaced by Nothing when no row matches, so callers must test the result for Nothing.
        Dim MyMD As New Model.room_building
        Dim MyDR As OleDbDataReader

        Try
            Dim MyP(0) As Jet.OleDb.OleDbParameter
            MyP(0) = New OleDbParameter("@b_no", OleDbType.SmallInt)
            MyP(0).Value = b_no
            MyCN.CommandText = "select * from room_building where b_no=@b_no"
            MyDR = MyCN.GetDataReaderP(MyP)
            ' Only the first row is read; the filter is on the key, so at most one row is
            ' expected.
            If MyDR.Read Then
                MyMD.b_no = MyDR("b_no")
                MyMD.b_desc = MyDR("b_desc")
            Else
                MyMD = Nothing
            End If
            ' Closed on both the found and the not-found path before returning.
            MyDR.Close()
            Return MyMD
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 获取所有的记录 返回 IList对象集合
    ''' </summary>
    Public Function SelectALL() As IList(Of Model.room_building)
        Try
            Dim MyIL As New List(Of Model.room_building)
            MyCN.CommandText = "select * from room_building order by b_no"
            Dim MyDR As OleDbDataReader
            MyDR = MyCN.GetDataReaderP()
            ' Builds one model per row in b_no order; an empty table gives an empty list, not
            ' Nothing.
            While MyDR.Read
                Dim MyMD As New Model.room_building
                With MyMD
                    .b_no = MyDR("b_no")
                    .b_desc = MyDR("b_desc")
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
            MyCN.CommandText = "select * from room_building order by b_no"
            Return MyCN.FillTable(TB)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    '''  插入一个记录
    ''' </summary>
    Public Function Insert(ByVal MyMD As Model.room_building) As Boolean
        ' Built before the Try, so a Nothing MyMD raises its NullReferenceException here without
        ' being rewrapped.
        Dim MyP(1) As Jet.OleDb.OleDbParameter
        Dim MyR As Boolean
        MyP(0) = New OleDbParameter("@b_no", OleDbType.SmallInt)
        MyP(0).Value = MyMD.b_no
        MyP(1) = New OleDbParameter("@b_desc", OleDbType.VarChar)
        MyP(1).Value = MyMD.b_desc

        Try
            MyCN.CommandText = "insert into room_building (b_no,b_desc) values (@b_no,@b_desc)"
            MyR = MyCN.ExecuteNonQueryP(MyP)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return MyR
    End Function

    ''' <summary>
    ''' 更新一个记录 通过主键
    ''' </summary>
    Public Function Update(ByVal MyMD As Model.room_building) As Boolean
        Dim MyP(1) As Jet.OleDb.OleDbParameter
        Dim MyR As Boolean
        ' b_desc comes first and b_no last, the same order as the placeholders in the update text;
        ' keep the two in step when adding columns.
        MyP(0) = New OleDbParameter("@b_desc", OleDbType.VarChar)
        MyP(0).Value = MyMD.b_desc
        MyP(1) = New OleDbParameter("@b_no", OleDbType.SmallInt)
        MyP(1).Value = MyMD.b_no
        Try
            MyCN.CommandText = "update room_building set b_desc=@b_desc where b_no=@b_no"
            MyR = MyCN.ExecuteNonQueryP(MyP)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return MyR
    End Function

    ''' <summary>
    ''' 删除一个记录 通过主键
    ''' </summary>
    Public Function Del(ByVal b_no As Int16) As Boolean
        Dim MyP(0) As Jet.OleDb.OleDbParameter
        MyP(0) = New OleDbParameter("@b_no", OleDbType.SmallInt)
        MyP(0).Value = b_no
        Try
            MyCN.CommandText = "delete from room_building where b_no=@b_no"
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
            ' Sorting descending and taking the top row yields the largest existing b_no.
            MyCN.CommandText = "select top 1 b_no from room_building order by b_no desc"
            GetNo = MyCN.ExecuteScalarP()
            ' An empty table yields DBNull here, so numbering starts at 1.
            If GetNo Is DBNull.Value Then
                GetNo = "1"

            Else
                ' Val turns the stored key into a number before adding one: a largest b_no of 7
                ' gives 8, returned as the string 8.
                GetNo = Val(GetNo) + 1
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
            ' No WHERE clause: every row of room_building is removed.
            MyCN.CommandText = "delete from room_building"
            Return MyCN.ExecuteNonQueryP()
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
End Class
