' Every method loads its SQL into the inherited MyCN.CommandText and immediately runs it through a
' MyCN method, so the statement set just before a call is the one that runs. Rows are copied
' between the fl_no and fl_desc columns and Model.room_floor objects. SelectALL offers the data
' either as a list or as a filled DataTable. GetNo proposes the next fl_no as one more than the
' current maximum, and failures inside a Try surface as a new plain Exception with the original
' message only.
Imports EvreRel
Imports Jet.OleDb
Imports Model
Public Class room_floor
    Inherits standard
    ''' <summary>
    ''' 查询一个记录
    ''' </summary>
    ''' <param name="fl_no">主键</param>
    Public Function SelectOne(ByVal fl_no As Int16) As Model.room_floor
        ' Kept as the result when a row is found; set to Nothing otherwise, which is the only
        ' not-found signal.
        Dim MyMD As New Model.room_floor
        Dim MyDR As OleDbDataReader

        Try
            Dim MyP(0) As Jet.OleDb.OleDbParameter
            MyP(0) = New OleDbParameter("@fl_no", OleDbType.SmallInt)
            ' The Int16 key is bound as SmallInt, matching the parameter's declared type.
            MyP(0).Value = fl_no
            MyCN.CommandText = "select * from room_floor where fl_no=@fl_no"
            MyDR = MyCN.GetDataReaderP(MyP)
            If MyDR.Read Then
                MyMD.fl_no = MyDR("fl_no")
                MyMD.fl_desc = MyDR("fl_desc")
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
    Public Function SelectALL() As IList(Of Model.room_floor)
        Try
            Dim MyIL As New List(Of Model.room_floor)
            MyCN.CommandText = "select * from room_floor order by fl_no"
            Dim MyDR As OleDbDataReader
            ' No parameters are passed; the statement has no placeholders.
            MyDR = MyCN.GetDataReaderP()
            While MyDR.Read
                Dim MyMD As New Model.room_floor
                With MyMD
                    .fl_no = MyDR("fl_no")
                    .fl_desc = MyDR("fl_desc")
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
            MyCN.CommandText = "select * from room_floor order by fl_no"
            ' Whatever FillTable returns is passed back as the success flag.
            Return MyCN.FillTable(TB)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    '''  插入一个记录
    ''' </summary>
    Public Function Insert(ByVal MyMD As Model.room_floor) As Boolean
        Dim MyP(1) As Jet.OleDb.OleDbParameter
        Dim MyR As Boolean
        ' fl_no then fl_desc, the order in which the placeholders appear in the insert.
        MyP(0) = New OleDbParameter("@fl_no", OleDbType.SmallInt)
        MyP(0).Value = MyMD.fl_no
        MyP(1) = New OleDbParameter("@fl_desc", OleDbType.VarChar)
        MyP(1).Value = MyMD.fl_desc

        Try
            MyCN.CommandText = "insert into room_floor (fl_no,fl_desc) values (@fl_no,@fl_desc)"
            MyR = MyCN.ExecuteNonQueryP(MyP)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return MyR
    End Function

    ''' <summary>
    ''' 更新一个记录 通过主键
    ''' </summary>
    Public Function Update(ByVal MyMD As Model.room_floor) As Boolean
        Dim MyP(1) As Jet.OleDb.OleDbParameter
        Dim MyR As Boolean
        ' The update text names fl_desc before the key, so fl_desc is bound first and fl_no last.
        MyP(0) = New OleDbParameter("@fl_desc", OleDbType.VarChar)
        MyP(0).Value = MyMD.fl_desc
        MyP(1) = New OleDbParameter("@fl_no", OleDbType.SmallInt)
        MyP(1).Value = MyMD.fl_no
        Try
            MyCN.CommandText = "update room_floor set fl_desc=@fl_desc where fl_no=@fl_no"
            MyR = MyCN.ExecuteNonQueryP(MyP)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return MyR
    End Function

    ''' <summary>
    ''' 删除一个记录 通过主键
    ''' </summary>
    Public Function Del(ByVal fl_no As Int16) As Boolean
        Dim MyP(0) As Jet.OleDb.OleDbParameter
        MyP(0) = New OleDbParameter("@fl_no", OleDbType.SmallInt)
        MyP(0).Value = fl_no
        Try
            MyCN.CommandText = "delete from room_floor where fl_no=@fl_no"
            ' The Boolean from ExecuteNonQueryP is returned as is; a missing fl_no is not turned
            ' into an exception here.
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
            MyCN.CommandText = "select top 1 fl_no from room_floor order by fl_no desc"
            GetNo = MyCN.ExecuteScalarP()
            ' DBNull means the table holds no floors yet, so the first number is 1.
            If GetNo Is DBNull.Value Then
                GetNo = "1"

            Else
                ' Val parses the largest fl_no and one is added: with floors 1 to 5 stored, the
                ' result is 6.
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
            MyCN.CommandText = "delete from room_floor"
            Return MyCN.ExecuteNonQueryP()
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
End Class
