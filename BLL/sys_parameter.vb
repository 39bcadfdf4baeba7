Imports Jet.OleDb
''' <summary>
''' Reads and writes the settings kept in sys_parameter as one model. SelectOne takes the first row
''' the table returns. Update writes the model's seven values back with no WHERE clause, so it sets
''' every row of the table.
''' </summary>
Public Class sys_parameter
    Inherits BLL.standard

    '获得一个实体
    Public Function SelectOne() As Model.sys_parameter
        Dim dr As OleDbDataReader
        Dim md As New Model.sys_parameter
        Try
            MyCN.CommandText = "select * from sys_parameter"
            dr = MyCN.GetDataReaderP(Nothing)
            ' Only the first row is read; an empty table gives Nothing rather than a model with
            ' default values.
            If (dr.Read()) Then
                With md
                    .card_id = dr("card_id")
                    .com_id = dr("com_id")
                    .sector = dr("sector")
                    .pwd = dr("pwd")
                    .leave_time = dr("leave_time")
                    .clock_count = dr("clock_count")
                    .leave_clean = dr("leave_clean")
                End With
            Else md = Nothing
            End If
            dr.Close()
            Return md
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function


#Region "增，删，改"

    Public Function Update(ByVal MyMD As Model.sys_parameter) As Boolean
        Dim ParaArr(6) As OleDbParameter
        ' The parameters follow the order of the placeholders in the update statement. pwd and
        ' clock_count go as text, leave_time as a date and leave_clean as a Boolean.
        ParaArr(0) = New OleDbParameter("@card_id", OleDbType.Integer)
        ParaArr(0).Value = MyMD.card_id
        ParaArr(1) = New OleDbParameter("@com_id", OleDbType.Integer)
        ParaArr(1).Value = MyMD.com_id
        ParaArr(2) = New OleDbParameter("@sector", OleDbType.Integer)
        ParaArr(2).Value = MyMD.sector
        ParaArr(3) = New OleDbParameter("@pwd", OleDbType.VarChar)
        ParaArr(3).Value = MyMD.pwd
        ParaArr(4) = New OleDbParameter("@leave_time", OleDbType.Date)
        ParaArr(4).Value = MyMD.leave_time
        ParaArr(5) = New OleDbParameter("@clock_count", OleDbType.VarChar)
        ParaArr(5).Value = MyMD.clock_count
        ParaArr(6) = New OleDbParameter("@leave_clean", OleDbType.Boolean)
        ParaArr(6).Value = MyMD.leave_clean
        Dim Result As Boolean
        Try
            MyCN.CommandText = "update sys_parameter set card_id=@card_id,com_id=@com_id,sector=@sector,pwd=@pwd,leave_time=@leave_time,clock_count=@clock_count,leave_clean=@leave_clean"
            Result = MyCN.ExecuteNonQueryP(ParaArr)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        ' The Boolean comes straight from ExecuteNonQueryP; a failure inside it surfaces as a
        ' plain Exception instead.
        Return Result
    End Function
 
#End Region

End Class
