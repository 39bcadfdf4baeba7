''' <summary>
''' Maintains the floor list. On load, the floor-number combo gets entries 1 to 100 and the business
''' layer fills the local table, and the three radio buttons decide whether OK inserts, updates or
''' deletes. Each successful database call is mirrored into the local table and accepted so no
''' pending change remains, and the main form's tree is refreshed. In edit and delete modes the
''' number combo is locked, so the row found by number is the one being shown.
''' </summary>
Public Class frmFloor
    Dim bus As New BLL.room_floor

    Private Sub frmFloor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Items are added in order, so floor number n sits at index n - 1; every SelectedIndex
        ' assignment below relies on this.
        For no As Short = 1 To 100
            CBflno.Items.Add(no)
        Next

        bus.SelectALL(DataSet1.Tables(0))
    End Sub
    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        ' Cell 0 holds the floor number, so floor 3 selects index 2, which displays 3.
        CBflno.SelectedIndex = DataGridView1.Item(0, e.RowIndex).Value - 1
        txtFlDesc.Text = DataGridView1.Item(1, e.RowIndex).Value
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim floor As New Model.room_floor
        floor.fl_no = CBflno.Text
        floor.fl_desc = txtFlDesc.Text

        If RBnew.Checked Then
            If bus.Insert(floor) Then
                Dim dr As DataRow = DataSet1.Tables(0).NewRow '新建DATATABLE的一行
                dr("fl_no") = floor.fl_no
                dr("fl_desc") = floor.fl_desc
                DataSet1.Tables(0).Rows.Add(dr) '附加到表上
                DataSet1.AcceptChanges()

                frmMain.FillTree("room_floor")
                MsgBox("新增成功！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
                ' RBnew is still checked, so its CheckedChanged event will not fire again. Calling
                ' the handler directly loads the next number and clears the description for
                ' another insert.
                RBnew_CheckedChanged(RBnew, New System.EventArgs())
            Else
                MsgBox("新增失败！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
            End If
        ElseIf RBedit.Checked Then
            If bus.Update(floor) Then
                ' Rows.Find searches by the table's primary key, which it requires, and uses the
                ' floor number that the locked combo kept unchanged.
                Dim dr As DataRow = DataSet1.Tables(0).Rows.Find(floor.fl_no)
                dr("fl_no") = floor.fl_no
                dr("fl_desc") = floor.fl_desc
                dr.AcceptChanges()
                DataSet1.AcceptChanges()

                frmMain.FillTree("room_floor")
                MsgBox("编辑成功！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
            Else
                MsgBox("编辑失败！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
            End If
        ElseIf RBdel.Checked Then
            ' Choosing Cancel leaves both the database and the local table untouched.
            If MsgBox("确定删除楼层：" & CBflno.Text & " " & txtFlDesc.Text & "？慎重操作！", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "提示") = MsgBoxResult.Cancel Then
                Exit Sub
            End If

            If bus.Del(CBflno.Text) Then
                Dim dr As DataRow = DataSet1.Tables(0).Rows.Find(floor.fl_no)
                DataSet1.Tables(0).Rows.Remove(dr)
                DataSet1.AcceptChanges()
                MsgBox("删除成功！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
                frmMain.FillTree("room_floor")
                ' Reloads the fields from whichever row the grid now treats as current after the
                ' removal.
                RBdel_CheckedChanged(RBdel, New System.EventArgs())
            Else
                MsgBox("删除失败！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
            End If
        Else
            MsgBox("请选择操作！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub RBnew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBnew.CheckedChanged
        If RBnew.Checked Then
            ' GetNo's result is treated as a floor number, so a result of 5 selects index 4, which
            ' shows 5.
            CBflno.SelectedIndex = bus.GetNo() - 1
            txtFlDesc.Text = ""
            CBflno.Enabled = True
        End If
    End Sub

    Private Sub RBedit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBedit.CheckedChanged
        If RBedit.Checked Then
            With DataGridView1
                ' Edit mode needs a selected grid row to preload. Without one, the fields keep
                ' their previous values and the combo stays as it was.
                If .CurrentRow Is Nothing Then
                    MsgBox("请先选择！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If

                CBflno.SelectedIndex = .CurrentRow.Cells(0).Value - 1
                txtFlDesc.Text = .CurrentRow.Cells(1).Value
                CBflno.Enabled = False
            End With
        End If
    End Sub

    Private Sub RBdel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBdel.CheckedChanged
        If RBdel.Checked Then
            With DataGridView1
                If .CurrentRow Is Nothing Then
                    MsgBox("请先选择！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If

                CBflno.SelectedIndex = .CurrentRow.Cells(0).Value - 1
                txtFlDesc.Text = .CurrentRow.Cells(1).Value
                CBflno.Enabled = False
            End With
        End If
    End Sub


End Class
