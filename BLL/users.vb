Imports Jet.OleDb
''' <summary>
''' Reads, adds, changes and removes rows of the users table, each holding uid, uname, pwd and
''' rights. Reads return a single model, a list or a filled DataTable, and both list forms are
''' ordered by uid. Writes pass each value as a parameter and return the Boolean from
''' ExecuteNonQueryP. Each method sets MyCN.CommandText right before running it.
''' </summary>
Public Class users
    Inherits BLL.standard

    '获得一个实体
    Public Function SelectOne(ByVal uid As String) As Model.users
        Dim dr As OleDbDataReader
        Dim md As New Model.users
        Try
            Dim ParaArr(0) As OleDbParameter
            ParaArr(0) = New OleDbParameter("@uid", OleDbType.VarChar)
            ParaArr(0).Value = uid
            MyCN.CommandText = "select * from users where uid=@uid"
            dr = MyCN.GetDataReaderP(ParaArr)
            ' An unknown uid gives Nothing; only the first matching row is used.
            If (dr.Read()) Then
                With md
                    .uid = dr("uid")
                    .uname = dr("uname")
                    .pwd = dr("pwd")
                    .rights = dr("rights")
                End With
            Else md = Nothing
            End If
            dr.Close()
            Return md
        Catch ex As Exception
            ' Closes the reader if it was opened before the failure, then rethrows a plain
            ' Exception with only the message.
            If dr IsNot Nothing Then dr.Close()
            Throw New Exception(ex.Message)
        End Try
    End Function

    '获得列表
    Public Function SelectALL() As IList(Of Model.users)
        Dim dr As OleDbDataReader
        Dim IL As IList(Of Model.users)
        Try
            IL = New List(Of Model.users)
            MyCN.CommandText = "select * from users order by uid" '按顺序依照ID排列(卡号)
            dr = MyCN.GetDataReaderP(Nothing)
            Dim md As Model.users
            ' An empty table gives an empty list.
            While (dr.Read())
                md = New Model.users
                With md
                    .uid = dr("uid")
                    .uname = dr("uname")
                    .pwd = dr("pwd")
                    ' rights is read as stored; Insert and Update pass it as text.
                    .rights = dr("rights")
                End With
                IL.Add(md)
            End While
            dr.Close()
            Return IL
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            Throw New Exception(ex.Message)
        End Try
    End Function
    Public Function SelectALL(ByRef TB As DataTable) As Boolean
        Try
            ' Selects the four columns by name in brackets, so the DataTable gets exactly these
            ' columns in this order, sorted by uid like the list.
            MyCN.CommandText = "select [uid],[uname],[pwd],[rights] from users order by [uid]"
            Return MyCN.FillTable(TB, Nothing)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function


#Region "增，删，改"
    Public Function Insert(ByVal MyMD As Model.users) As Boolean
        ' The array follows the order of the insert's placeholders; all four values go as text,
        ' rights included.
        Dim ParaArr(3) As OleDbParameter
        ParaArr(0) = New OleDbParameter("@uid", OleDbType.VarChar)
        ParaArr(0).Value = MyMD.uid
        ParaArr(1) = New OleDbParameter("@uname", OleDbType.VarChar)
        ParaArr(1).Value = MyMD.uname
        ParaArr(2) = New OleDbParameter("@pwd", OleDbType.VarChar)
        ParaArr(2).Value = MyMD.pwd
        ParaArr(3) = New OleDbParameter("@rights", OleDbType.VarChar)
        ParaArr(3).Value = MyMD.rights
        Dim Result As Boolean
        Try
            MyCN.CommandText = "insert into users (uid,uname,pwd,rights) values (@uid,@uname,@pwd,@rights)"
            Result = MyCN.ExecuteNonQueryP(ParaArr)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return Result
    End Function

    Public Function Update(ByVal MyMD As Model.users) As Boolean
        Dim ParaArr(3) As OleDbParameter
        ParaArr(0) = New OleDbParameter("@uname", OleDbType.VarChar)
        ParaArr(0).Value = MyMD.uname
        ParaArr(1) = New OleDbParameter("@pwd", OleDbType.VarChar)
        ParaArr(1).Value = MyMD.pwd
        ParaArr(2) = New OleDbParameter("@rights", OleDbType.VarChar)
        ParaArr(2).Value = MyMD.rights
        ' uid is last because it fills the WHERE clause. It picks the row and is never changed by
        ' Update.
        ParaArr(3) = New OleDbParameter("@uid", OleDbType.VarChar)
        ParaArr(3).Value = MyMD.uid
        Dim Result As Boolean
        Try
            MyCN.CommandText = "update users set uname=@uname,pwd=@pwd,rights=@rights where uid=@uid"
            Result = MyCN.ExecuteNonQueryP(ParaArr)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return Result
    End Function

    Public Function Del(ByVal uid As String) As Boolean
        Dim ParaArr(0) As OleDbParameter
        ParaArr(0) = New OleDbParameter("@uid", OleDbType.VarChar)
        ParaArr(0).Value = uid
        Try
            MyCN.CommandText = "delete from users where uid=@uid"
            ' Deletes by uid only; ExecuteNonQueryP's Boolean is returned as is.
            Return MyCN.ExecuteNonQueryP(ParaArr)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

#End Region

End Class
