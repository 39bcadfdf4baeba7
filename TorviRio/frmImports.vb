' Lets the user pick an older Access database and replace this system's room setup with the data
' in it. The select button only fills the path box. The import button checks the path, asks for
' confirmation and opens a Jet OleDb connection. It clears bill heads, then deletes and re-imports
' room types, buildings, floors and rooms in that order, all through one shared command. When
' done, it refreshes the main form's trees and room view and closes.
Imports BLL
Imports Model

Public Class frmImports

    Private Sub frmImports_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        ' The filter only accepts files named dradatia.mdb. If the dialog is cancelled, FileName
        ' is empty, so the path box is cleared and the import button stops at its empty check.
        Dim opendia As New OpenFileDialog
        opendia.Filter = "摩德隆数据库文件(dradatia.mdb)|dradatia.mdb"
        opendia.ShowDialog()
        txtDBpath.Text = opendia.FileName()
    End Sub

    Private Sub cmdImports_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImports.Click
        If txtDBpath.Text = "" Then
            MsgBox("请选择数据库文件！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If MsgBox("确定删除现有数据再导入旧版本数据？！", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "提示") = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        ' One command is reused for every table by changing CommandText. Each reader is closed
        ' before the next ExecuteReader runs on the same connection.
        Dim mdbcn As New OleDb.OleDbConnection
        Dim mdbcmd As New OleDb.OleDbCommand
        Dim adapter As New OleDb.OleDbDataAdapter
        mdbcmd.Connection = mdbcn
        mdbcmd.CommandType = CommandType.Text
        adapter.SelectCommand = mdbcmd
        mdbcn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtDBpath.Text

        Try
            ' If the file cannot be opened, the method returns before any delete, so existing data
            ' is kept.
            mdbcn.Open()
        Catch ex As Exception
            MsgBox("无法打开2010版数据库！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End Try
        ' Points relative paths resolved later in this method at the application folder.
        System.IO.Directory.SetCurrentDirectory(Application.StartupPath)


        '清空房间状态现有数据
        Dim billheadBLL_v2 As New BLL.bill_psal_head
        ' Bill heads are only cleared; nothing is imported back into them.
        billheadBLL_v2.DelALL()


        '*************************导入房间类型
        Dim rtypeBLL_v2 As New BLL.room_sort
        rtypeBLL_v2.DelALL()
        Dim rtypeMOD_v2 As New Model.room_sort
        mdbcmd.CommandText = "select * from RoomStyle"
        Dim mdbread As OleDb.OleDbDataReader
        mdbread = mdbcmd.ExecuteReader(CommandBehavior.SingleResult)

        Dim rsno As String
        While mdbread.Read
            rsno = mdbread("rs_code")
            ' Codes are left-padded with zeros to two characters and then cut to the last two,
            ' e.g. "7" becomes "07" and "123" becomes "23".
            Do While Len(rsno) < 2
                rsno = "0" & rsno
            Loop
            rsno = Microsoft.VisualBasic.Right(rsno, 2)
            ' The same model object is reused for every row. Each field is overwritten before
            ' every Insert.
            rtypeMOD_v2.rs_no = rsno
            rtypeMOD_v2.rs_desc = mdbread("rs_name")
            rtypeMOD_v2.rs_price = mdbread("rs_price")
            rtypeBLL_v2.Insert(rtypeMOD_v2)
        End While
        mdbread.Close()

        '*********************导入楼栋
        Dim roombuildBLL_v2 As New BLL.room_building
        roombuildBLL_v2.DelALL()

        Dim roombuildMOD_v2 As New Model.room_building
        mdbcmd.CommandText = "select * from [area]"
        mdbread = mdbcmd.ExecuteReader(CommandBehavior.SingleResult)
        While mdbread.Read
            roombuildMOD_v2.b_no = mdbread("a_code")
            roombuildMOD_v2.b_desc = mdbread("a_name")
            roombuildBLL_v2.Insert(roombuildMOD_v2)
        End While
        mdbread.Close()

        '*********************导入楼层
        Dim floorBLL_v2 As New BLL.room_floor
        floorBLL_v2.DelALL()

        Dim floorMOD_v2 As New Model.room_floor
        mdbcmd.CommandText = "select * from floor"
        mdbread = mdbcmd.ExecuteReader(CommandBehavior.SingleResult)
        While mdbread.Read
            floorMOD_v2.fl_no = mdbread("f_id")
            floorMOD_v2.fl_desc = mdbread("f_name")
            floorBLL_v2.Insert(floorMOD_v2)
        End While
        mdbread.Close()
        '**********************导入房间
        Dim roomBLL_v2 As New BLL.rooms
        roomBLL_v2.DelALL()

        Dim roomMod_v2 As New Model.rooms
        ' The join supplies each room's building code and floor number from the floor table,
        ' matched on f_code.
        mdbcmd.CommandText = "select a.*,b.f_id,b.a_code from roomno as a left join floor as b on a.f_code=b.f_code"
        mdbread = mdbcmd.ExecuteReader(CommandBehavior.SingleResult)
        Dim rsno_v2 As String

        While mdbread.Read
            ' With CK34 checked, a three-character room code gets the last digit of its building
            ' code in front. For example, building 12 and room "305" give 2 & "305" = "2305".
            ' Other lengths are kept as they are.
            If Not CK34.Checked Then
                roomMod_v2.r_no = mdbread("rn_code")
            Else
                If Len(mdbread("rn_code")) = 3 Then
                    roomMod_v2.r_no = mdbread("a_code") Mod 10 & mdbread("rn_code")
                Else
                    roomMod_v2.r_no = mdbread("rn_code")
                End If
            End If

            roomMod_v2.b_no = mdbread("a_code")
            roomMod_v2.fl_no = mdbread("f_id")
            ' Every imported room starts clean, empty, not hired and not under repair.
            roomMod_v2.is_clean = True
            roomMod_v2.is_empty = True
            roomMod_v2.is_hire = False
            roomMod_v2.is_repair = False

            ' Padded and cut as the room types were above, e.g. "7" becomes "07" and "123" "23".
            rsno_v2 = mdbread("rs_code")
            Do While Len(rsno_v2) < 2
                rsno_v2 = "0" & rsno_v2
            Loop
            rsno_v2 = Microsoft.VisualBasic.Right(rsno_v2, 2)
            roomMod_v2.rs_no = rsno_v2
            roomBLL_v2.Insert(roomMod_v2)
        End While
        mdbread.Close()
        mdbcn.Close()
        ' The main form's trees and room view are rebuilt so they show the newly imported data.
        frmMain.FillTree("room_sort")
        frmMain.FillTree("room_building")
        frmMain.FillTree("room_floor")
        frmMain.FillRooms()
        MsgBox("导入成功！", MsgBoxStyle.Information, "提示")
        Me.Close()
    End Sub
End Class
