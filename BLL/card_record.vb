Imports Jet.OleDb
''' <summary>
''' Reads and writes card_record, one row for each card written. The where clauses come from the
''' callers (frmCardRecord's filters, the last-index lookups in rooms).
''' </summary>
Public Class card_record
    Inherits BLL.standard

    ''' <summary>
    ''' The caller must already have moved the reader onto a row with Read. Each of the twelve
    ''' columns is assigned directly, so a NULL in any of them fails the conversion.
    ''' </summary>
    Private Function ReadModel(ByVal dr As OleDbDataReader) As Model.card_record
        Dim md As New Model.card_record
        With md
            .idd = dr("idd")
            .ddate = dr("ddate")
            .cardno = dr("cardno")
            .createuser = dr("createuser")
            .cardtype = dr("cardtype")
            .r_no = dr("r_no")
            .cname = dr("cname")
            .cardcontent = dr("cardcontent")
            .b_no = dr("b_no")
            .fl_no = dr("fl_no")
            .child_no = dr("child_no")
            .is_lost = dr("is_lost")
        End With
        Return md
    End Function

    '获得列表
    Public Function SelectALL(ByVal SQLstr As String) As IList(Of Model.card_record)
        Dim dr As OleDbDataReader
        Dim IL As IList(Of Model.card_record) = New List(Of Model.card_record)
        Try
            ' SQLstr is placed straight after the table name, so it must be empty or a complete
            ' clause that starts with its own keyword, such as a where clause. No sort is added
            ' here, so rows come back in whatever order the database returns them.
            MyCN.CommandText = "select * from card_record " + SQLstr + " "
            dr = MyCN.GetDataReaderP(Nothing)
            While (dr.Read())
                IL.Add(ReadModel(dr))
            End While
            dr.Close()
            Return IL
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' This version fills the table passed by reference and returns the result of FillTable,
    ''' instead of building model objects.
    ''' </summary>
    Public Function SelectALL(ByRef TB As DataTable, ByVal SQLstr As String) As Boolean
        Try
            ' "order by idd" is appended after SQLstr, so SQLstr must not contain its own order
            ' by.
            MyCN.CommandText = "select * from card_record " + SQLstr + " order by idd"
            Return MyCN.FillTable(TB, Nothing)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

#Region "增，删，改"
    Public Function Insert(ByVal MyMD As Model.card_record) As Boolean
        ' There are twelve entries, indexed 0 to 11, in the same order as the columns of the
        ' INSERT, because values are matched to placeholders by position.
        Dim ParaArr(11) As OleDbParameter
        ParaArr(0) = New OleDbParameter("@idd", OleDbType.VarChar)
        ParaArr(0).Value = MyMD.idd
        ParaArr(1) = New OleDbParameter("@ddate", OleDbType.Date)
        ParaArr(1).Value = MyMD.ddate
        ParaArr(2) = New OleDbParameter("@cardno", OleDbType.VarChar)
        ParaArr(2).Value = MyMD.cardno
        ParaArr(3) = New OleDbParameter("@createuser", OleDbType.VarChar)
        ParaArr(3).Value = MyMD.createuser
        ParaArr(4) = New OleDbParameter("@cardtype", OleDbType.VarChar)
        ParaArr(4).Value = MyMD.cardtype
        ParaArr(5) = New OleDbParameter("@r_no", OleDbType.VarChar)
        ParaArr(5).Value = MyMD.r_no
        ParaArr(6) = New OleDbParameter("@cname", OleDbType.VarChar)
        ParaArr(6).Value = MyMD.cname
        ParaArr(7) = New OleDbParameter("@cardcontent", OleDbType.VarChar)
        ParaArr(7).Value = MyMD.cardcontent
        ' b_no, fl_no and child_no are sent as SmallInt, so each value must fit a 16-bit integer.
        ParaArr(8) = New OleDbParameter("@b_no", OleDbType.SmallInt)
        ParaArr(8).Value = MyMD.b_no
        ParaArr(9) = New OleDbParameter("@fl_no", OleDbType.SmallInt)
        ParaArr(9).Value = MyMD.fl_no
        ParaArr(10) = New OleDbParameter("@child_no", OleDbType.SmallInt)
        ParaArr(10).Value = MyMD.child_no
        ParaArr(11) = New OleDbParameter("@is_lost", OleDbType.Boolean)
        ParaArr(11).Value = MyMD.is_lost
        Try
            MyCN.CommandText = "insert into card_record (idd,ddate,cardno,createuser,cardtype,r_no,cname,cardcontent,b_no,fl_no,child_no,is_lost) values (@idd,@ddate,@cardno,@createuser,@cardtype,@r_no,@cname,@cardcontent,@b_no,@fl_no,@child_no,@is_lost)"
            Return MyCN.ExecuteNonQueryP(ParaArr)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    '挂失：标记一条制卡记录
    Public Function IsLost(ByVal idd As String) As Boolean
        ' This method can only set is_lost to True; nothing in this class sets it back to False.
        Dim ParaArr(1) As OleDbParameter
        ParaArr(0) = New OleDbParameter("@is_lost", OleDbType.Boolean)
        ParaArr(0).Value = True
        ParaArr(1) = New OleDbParameter("@idd", OleDbType.VarChar)
        ParaArr(1).Value = idd
        Try
            ' idd picks the record. An idd with no match updates no row.
            MyCN.CommandText = "update card_record set is_lost=@is_lost where idd=@idd"
            Return MyCN.ExecuteNonQueryP(ParaArr)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    Public Function DelALL(ByVal SQLstr As String) As Boolean
        Try
            ' SQLstr is placed straight after the table name. With no clause, every card record is
            ' deleted.
            MyCN.CommandText = "delete from card_record " + SQLstr
            Return MyCN.ExecuteNonQueryP(Nothing)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
#End Region

End Class
