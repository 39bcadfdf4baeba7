''' <summary>
''' Maintains the room list. It loads building, floor and room-sort lookups into combo boxes and
''' shows the rooms that match the building and floor filters in a grid bound to DataSet1. It lets
''' the user add, edit, delete or copy rooms through the BLL.rooms object held in bus. The shared
''' info model carries the values being saved; after each successful insert or update it is reloaded
''' from bus.SelectOne and copied into the grid's DataTable by FillDR, so the grid changes without a
''' full requery. RBnew, RBedit and RBdel choose what cmdOK does, FillData pushes the selected grid
''' row into the edit controls, and each successful change calls frmMain.FillRooms.
''' </summary>
Public Class frmRooms
    Dim bus As New BLL.rooms
    ''' <summary>
    ''' Working room model shared by cmdOK, cmdCopy and FillDR; FillDR reads whatever it currently
    ''' holds.
    ''' </summary>
    Dim info As New Model.rooms

    ''' <summary>
    ''' Binds the three lookup lists to the edit combos, with codes as values and descriptions as
    ''' display text. It then fills the two filter combos by hand and runs the first query.
    ''' </summary>
    Private Sub frmRooms_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim busbuild As New BLL.room_building
        Dim infobuild As IList(Of Model.room_building) = busbuild.SelectALL
        CBbno.DataSource = infobuild
        CBbno.DisplayMember = "b_desc"
        CBbno.ValueMember = "b_no"
        ' The empty item comes first, and choosing it clears the building filter in QueryData.
        CBbnoq.Items.Add("")
        For index As Short = 0 To infobuild.Count - 1
            CBbnoq.Items.Add(infobuild(index).b_desc)
        Next

        Dim busfloor As New BLL.room_floor
        Dim infofloor As IList(Of Model.room_floor) = busfloor.SelectALL
        CBflno.DataSource = infofloor
        CBflno.DisplayMember = "fl_desc"
        CBflno.ValueMember = "fl_no"
        CBflnoq.Items.Add("")
        For index As Short = 0 To infofloor.Count - 1
            CBflnoq.Items.Add(infofloor(index).fl_desc)
        Next

        Dim bussort As New BLL.room_sort
        Dim infosort As IList(Of Model.room_sort) = bussort.SelectALL
        CBrsno.DataSource = infosort
        CBrsno.DisplayMember = "rs_desc"
        CBrsno.ValueMember = "rs_no"

        QueryData()

    End Sub

    ''' <summary>
    ''' Builds a WHERE clause that matches on the building and floor descriptions rather than codes,
    ''' and lets bus.SelectALL reload DataSet1's first table. Single quotes are doubled so a
    ''' description containing one stays inside its SQL literal. Example: building A and floor 3
    ''' give " where b_desc='A' and fl_desc='3'". Both filters empty give an empty string.
    ''' </summary>
    Private Sub QueryData()
        Dim strQuery As String = ""
        If CBbnoq.Text <> "" Then
            strQuery = " where b_desc='" & CBbnoq.Text.Replace("'", "''") & "'"
        End If
        If CBflnoq.Text <> "" Then
            If strQuery = "" Then
                strQuery = " where fl_desc='" & CBflnoq.Text.Replace("'", "''") & "'"
            Else
                strQuery = strQuery & " and fl_desc='" & CBflnoq.Text.Replace("'", "''") & "'"
            End If
        End If
        bus.SelectALL(DataSet1.Tables(0), strQuery)
    End Sub

    ''' <summary>
    ''' Each row the grid enters is copied into the edit controls, which also switches them to
    ''' single-room display.
    ''' </summary>
    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        FillData(DataGridView1.Rows(e.RowIndex))
    End Sub

    ''' <summary>
    ''' Copies every field of info into a DataTable row whose column names must match DataSet1's
    ''' first table. info must already hold a full record, such as one from SelectOne, so the
    ''' description and price columns are filled.
    ''' </summary>
    Private Sub FillDR(ByRef DR As DataRow)
        DR("r_no") = info.r_no
        DR("rs_no") = info.rs_no
        DR("rs_desc") = info.rs_desc
        DR("b_no") = info.b_no
        DR("b_desc") = info.b_desc
        DR("fl_no") = info.fl_no
        DR("fl_desc") = info.fl_desc
        DR("is_empty") = info.is_empty
        DR("is_clean") = info.is_clean
        DR("is_repair") = info.is_repair
        DR("is_hire") = info.is_hire
        DR("rss_desc") = info.rss_desc
        DR("rs_price") = info.rs_price
        DR("bg_color") = info.bg_color
        DR("fore_color") = info.fore_color
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        info.r_no = txtRno.Text
        ' Val parses the leading number of the text, so an empty or non-numeric entry gives 0 and
        ' is rejected along with anything below 100.
        If Val(info.r_no) < 100 Then
            MsgBox("房间编号至少为三位数！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' An empty or non-numeric end number gives 0, which means only one room is added. A
        ' nonzero end must not be less than the start.
        Dim rnoend As Integer = Int(Val(txtRnoEnd.Text))
        If rnoend <> 0 Then
            If rnoend < Val(info.r_no) Then
                MsgBox("起始编号必须小于终止编号！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
        End If
        ' SelectedValue returns the codes set as ValueMember in the Load handler.
        info.rs_no = CBrsno.SelectedValue
        info.b_no = CBbno.SelectedValue
        info.fl_no = CBflno.SelectedValue
        ' Each flag is true when its "1" radio button is checked.
        info.is_clean = RBIsClean1.Checked
        info.is_empty = RBIsEmpty1.Checked
        info.is_repair = RBIsRepair1.Checked
        info.is_hire = RBIsHire1.Checked

        If RBnew.Checked Then
            If rnoend = 0 Then
                If bus.Insert(info) Then
                    ' Reloading fills the description and price fields that the form did not set,
                    ' so FillDR can add a complete row.
                    info = bus.SelectOne(info.r_no)
                    Dim DR As DataRow = DataSet1.Tables(0).NewRow
                    FillDR(DR)
                    DataSet1.Tables(0).Rows.Add(DR)
                    ' AcceptChanges marks the added row unchanged, because the database already
                    ' holds it.
                    DataSet1.AcceptChanges()
                    ' Calling the handler directly resets the inputs to new-room defaults for the
                    ' next entry.
                    RBnew_CheckedChanged(RBnew, New EventArgs)
                    frmMain.FillRooms()
                    MsgBox("新增成功！", MsgBoxStyle.Information, "提示")
                Else
                    MsgBox("新增失败！", MsgBoxStyle.Information, "提示")
                End If
            Else
                ' Adds one room per number from start to end inclusive. With CKRno checked,
                ' numbers containing the digit 4 are skipped by advancing the loop variable, so
                ' start 102 and end 106 insert 102, 103, 105 and 106. If skipping passes the end,
                ' the loop stops.
                For index As Integer = Val(info.r_no) To rnoend
                    Dim str As String
                    If CKRno.Checked Then
                        str = index
                        While str.IndexOf("4") <> -1
                            index = index + 1
                            str = index
                            If index > rnoend Then
                                Exit For
                            End If
                        End While
                    End If
                    info.r_no = index
                    ' A failed insert is reported for that number, and the loop goes on with the
                    ' next one.
                    If bus.Insert(info) Then
                        info = bus.SelectOne(info.r_no)
                        Dim DR As DataRow = DataSet1.Tables(0).NewRow
                        FillDR(DR)
                        DataSet1.Tables(0).Rows.Add(DR)
                    Else
                        MsgBox("新增房间：" & info.r_no & "失败！", MsgBoxStyle.Information, "提示")
                    End If
                Next
                DataSet1.AcceptChanges()
                RBnew_CheckedChanged(RBnew, New EventArgs)
                frmMain.FillRooms()
                MsgBox("新增完成！", MsgBoxStyle.Information, "提示")
            End If
        ElseIf RBedit.Checked Then
            ' Update keys on r_no, which cannot change in edit mode because FillData disables
            ' txtRno.
            If bus.Update(info) Then
                info = bus.SelectOne(info.r_no)
                Dim DR As DataRow
                ' Rows.Find needs a primary key on the table. It locates the row by room number so
                ' it can be overwritten in place.
                DR = DataSet1.Tables(0).Rows.Find(info.r_no)
                FillDR(DR)
                DR.AcceptChanges()
                DataSet1.AcceptChanges()
                frmMain.FillRooms()
                MsgBox("编辑成功！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("编辑失败！", MsgBoxStyle.Information, "提示")
            End If

        ElseIf RBdel.Checked Then
            ' Deletion takes the room number from the first cell of the grid's current row, not
            ' from txtRno.
            If DataGridView1.CurrentRow Is Nothing Then
                MsgBox("请选择要删除的房间！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            If MsgBox("确定删除当前房间：" & DataGridView1.CurrentRow.Cells(0).Value & "？！", vbOKCancel + vbQuestion, "提示") = vbCancel Then Exit Sub

            If bus.Del(DataGridView1.CurrentRow.Cells(0).Value) Then
                ' Once the database delete succeeds, the same room number finds the DataTable row
                ' to remove.
                DataSet1.Tables(0).Rows.Remove(DataSet1.Tables(0).Rows.Find(DataGridView1.CurrentRow.Cells(0).Value))
                frmMain.FillRooms()
                MsgBox("删除成功！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("删除失败！", MsgBoxStyle.Information, "提示")
            End If
        Else
            MsgBox("请选择操作！", MsgBoxStyle.Information, "提示")
        End If

    End Sub

    ''' <summary>
    ''' Resets the form for adding. The end-number box appears for ranges, the combos return to
    ''' their first entries, clean and empty are set, and under-repair and hired are cleared.
    ''' </summary>
    Private Sub RBnew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBnew.CheckedChanged
        If RBnew.Checked Then
            lbRno.Text = "起始编号"
            lbRnoEnd.Visible = True
            txtRnoEnd.Text = ""
            txtRnoEnd.Visible = True
            txtRno.Enabled = True
            txtRno.Text = ""
            CBrsno.SelectedIndex = 0
            CBbno.SelectedIndex = 0
            CBflno.SelectedIndex = 0
            RBIsClean1.Checked = True
            RBIsEmpty1.Checked = True
            RBIsRepair0.Checked = True
            RBIsHire0.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Shows a grid row in the edit controls and locks the room number. The cells are read in this
    ''' order: room number, sort, building, floor, then the clean, empty, repair and hire flags.
    ''' Combos are set by Text, so cells 1 to 3 must hold descriptions matching each DisplayMember.
    ''' </summary>
    Private Sub FillData(ByVal DR As DataGridViewRow)
        With DR
            If DR Is Nothing Then Exit Sub

            lbRno.Text = "房间编号"
            lbRnoEnd.Visible = False
            txtRnoEnd.Visible = False
            txtRnoEnd.Text = ""
            txtRno.Enabled = False
            txtRno.Text = .Cells(0).Value
            CBrsno.Text = .Cells(1).Value
            CBbno.Text = .Cells(2).Value
            CBflno.Text = .Cells(3).Value
            If .Cells(4).Value Then
                RBIsClean1.Checked = True
            Else
                RBIsClean0.Checked = True
            End If

            If .Cells(5).Value Then
                RBIsEmpty1.Checked = True
            Else
                RBIsEmpty0.Checked = True
            End If

            If .Cells(6).Value Then
                RBIsRepair1.Checked = True
            Else
                RBIsRepair0.Checked = True
            End If

            If .Cells(7).Value Then
                RBIsHire1.Checked = True
            Else
                RBIsHire0.Checked = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Switching to edit reloads the current row into the controls, which RBnew's handler may have
    ''' cleared.
    ''' </summary>
    Private Sub RBedit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBedit.CheckedChanged
        If RBedit.Checked Then
            FillData(DataGridView1.CurrentRow)
        End If
    End Sub

    ''' <summary>
    ''' Only warns when no row is selected; cmdOK checks again before deleting.
    ''' </summary>
    Private Sub RBdel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBdel.CheckedChanged
        If RBdel.Checked Then
            With DataGridView1
                If .CurrentRow Is Nothing Then
                    MsgBox("请先选择！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Creates new rooms with the selected room's sort, building, floor and flags. The source room
    ''' is reloaded into info, and the user enters comma-separated numbers. Only r_no changes per
    ''' insert, so FillDR reuses the same record for every new grid row.
    ''' </summary>
    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        If DataGridView1.CurrentRow Is Nothing Then
            MsgBox("请选择！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim rno As String = DataGridView1.CurrentRow.Cells(0).Value
        info = bus.SelectOne(rno)
        rno = InputBox("请输入需要复制的房间号码，用英文的逗号隔开，比如：1001,1002,1003", "复制房间：" & rno)
        If rno = "" Then Exit Sub
        ' Entries are trimmed in place and rejoined only for the confirmation text, so " 1001,
        ' 1002" is shown as "1001,1002".
        Dim ss() As String = rno.Split(",")
        rno = ""

        For index As Short = 0 To ss.Length - 1
            ss(index) = ss(index).Trim()
            If rno = "" Then
                rno = ss(index)
            Else
                rno = rno & "," & ss(index)
            End If
        Next

        If MsgBox("确定复制房间：" & rno & "？！", vbOKCancel + vbQuestion, "提示") = vbCancel Then Exit Sub

        For index As Short = 0 To ss.Length - 1
            info.r_no = ss(index)
            ' Numbers that fail to insert are reported one by one, and the rest are still added.
            If bus.Insert(info) Then
                Dim DR As DataRow = DataSet1.Tables(0).NewRow
                FillDR(DR)
                DataSet1.Tables(0).Rows.Add(DR)
            Else
                MsgBox("添加房间：" & ss(index) & "失败！", MsgBoxStyle.Information, "提示")
            End If
        Next

        DataSet1.AcceptChanges()
        frmMain.FillRooms()
        MsgBox("添加完成！", MsgBoxStyle.Information, "提示")
    End Sub

    ''' <summary>
    ''' Keeps the grid filling the width left of the right-hand panel; any error while sizing is
    ''' ignored.
    ''' </summary>
    Private Sub frmRooms_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            DataGridView1.Width = Me.ClientSize.Width - PanelRight.Width - 5
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Changing either filter re-queries at once.
    ''' </summary>
    Private Sub CBbnoq_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBbnoq.SelectedIndexChanged
        QueryData()
    End Sub

    Private Sub CBflnoq_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBflnoq.SelectedIndexChanged
        QueryData()
    End Sub
End Class
