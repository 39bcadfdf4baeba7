''' <summary>
''' Manages building records. On load it fills the first table of DataSet1 through the BLL object.
''' Three radio buttons choose add, edit or delete, and OK applies that choice through the same
''' object. After each successful call, the in-memory table is changed to match, its changes are
''' accepted and the main form's tree is refilled. The combo box index is always the building number
''' minus one.
''' </summary>
Public Class frmBuilding
    Dim bus As New BLL.room_building
    Private Sub frmBuilding_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Later handlers add, change and remove rows in this same table instead of reloading it.
        bus.SelectALL(DataSet1.Tables(0))
    End Sub

    Private Sub DataGridView1_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        ' Building number 3 selects combo index 2.
        CBbno.SelectedIndex = DataGridView1.Item(0, e.RowIndex).Value - 1
        txtBdesc.Text = DataGridView1.Item(1, e.RowIndex).Value
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim m As New Model.room_building
        Dim rowTemp, rowX As DataRow
        Dim questionParts As String()
        m.b_no = CBbno.Text
        m.b_desc = txtBdesc.Text
        If RBnew.Checked Then
            ' The local table is touched only when the BLL call reports success, so a failed
            ' insert leaves the grid unchanged.
            If bus.Insert(m) Then
                rowTemp = DataSet1.Tables(0).NewRow() '实例化一行（注意）
                rowTemp("b_no") = m.b_no
                rowTemp("b_desc") = m.b_desc
                DataSet1.Tables(0).Rows.Add(rowTemp)
                ' Accepting changes leaves the new row Unchanged.
                DataSet1.AcceptChanges()              '写入 DATASET
                frmMain.FillTree("room_building") '更新左边的树形列表
                MsgBox("新增成功！", MsgBoxStyle.Information, "提示")
                ' Re-running the add-mode setup loads the next number and clears the description
                ' for another entry.
                RBnew_CheckedChanged(RBnew, New System.EventArgs())
            Else
                MsgBox("新增失败！", MsgBoxStyle.Information, "提示")
            End If
        ElseIf RBedit.Checked Then
            If bus.Update(m) Then
                ' Rows.Find searches by the table's primary key, so the table must have one
                ' defined on the number column.
                rowX = DataSet1.Tables(0).Rows.Find(m.b_no)
                rowX("b_no") = m.b_no
                rowX("b_desc") = m.b_desc
                rowX.AcceptChanges()
                DataSet1.AcceptChanges()
                frmMain.FillTree("room_building") '更新左边的树形列表
                MsgBox("编辑成功！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("编辑失败！", MsgBoxStyle.Information, "提示")
            End If
        ElseIf RBdel.Checked Then
            questionParts = New String() {"确定删除楼栋：", CBbno.Text, " ", txtBdesc.Text, "？慎重操作！"}
            ' Cancel returns before the BLL call, so nothing is deleted.
            If MsgBox(String.Concat(questionParts), (MsgBoxStyle.OkCancel Or MsgBoxStyle.Question), "提示") = MsgBoxResult.Cancel Then
                Return
            End If
            ' The number is read from CBbno.Text, the same value already copied into m.b_no for
            ' the lookup below.
            If bus.Del(CBbno.Text) Then
                rowX = DataSet1.Tables(0).Rows.Find(m.b_no)
                DataSet1.Tables(0).Rows.Remove(rowX)
                DataSet1.AcceptChanges()
                frmMain.FillTree("room_building") '更新左边的树形列表
                MsgBox("删除成功！", MsgBoxStyle.Information, "提示")
                RBdel_CheckedChanged(RBdel, New System.EventArgs())
            Else
                MsgBox("删除失败！", MsgBoxStyle.Information, "提示")
            End If
        Else
            MsgBox("请选择操作！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub RBnew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBnew.CheckedChanged
        If (Me.RBnew.Checked) Then
            ' The GetNo result is converted with CDbl and shifted down by one, so a returned 4
            ' selects index 3.
            CBbno.SelectedIndex = CDbl(bus.GetNo) - 1
            Me.txtBdesc.Text = ""
            CBbno.Enabled = True
        End If
    End Sub

    Private Sub RBedit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBedit.CheckedChanged
        If Me.RBedit.Checked Then
            With Me.DataGridView1
                ' Without a selected grid row, only a message is shown and the fields keep their
                ' old values.
                If Me.DataGridView1.CurrentRow Is Nothing Then
                    MsgBox("请先选择！", MsgBoxStyle.Information, "提示")
                Else
                    Me.CBbno.SelectedIndex = Me.DataGridView1.CurrentRow.Cells(0).Value - 1
                    Me.txtBdesc.Text = Me.DataGridView1.CurrentRow.Cells(1).Value
                    ' Locking the number keeps the key the user edits equal to the row that
                    ' Rows.Find locates.
                    CBbno.Enabled = False
                End If
            End With
        End If
    End Sub

    Private Sub RBdel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBdel.CheckedChanged
        If Me.RBdel.Checked Then
            With Me.DataGridView1
                If Me.DataGridView1.CurrentRow Is Nothing Then
                    MsgBox("请先选择！", MsgBoxStyle.Information, "提示")
                Else
                    Me.CBbno.SelectedIndex = Me.DataGridView1.CurrentRow.Cells(0).Value - 1
                    Me.txtBdesc.Text = Me.DataGridView1.CurrentRow.Cells(1).Value
                    ' The number is locked so the row deleted is the one shown in the grid.
                    CBbno.Enabled = False
                End If
            End With
        End If
    End Sub
End Class
