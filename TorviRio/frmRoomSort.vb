' Maintains room sort records through a grid and a set of editor fields. On load, the business
' object fills DataSet1's first table, which the grid shows. The New, Edit and Delete radio
' buttons set the mode and prefill the editors. cmdOK builds a Model.room_sort from the editors
' and sends it to the business layer. Only when that call succeeds does it mirror the change into
' the local table, accept changes and refresh frmMain's tree.
Imports BLL
Imports Model
Public Class frmRoomSort

    ''' <summary>
    ''' One business object is shared by every handler for loading, numbering, inserting, updating
    ''' and deleting.
    ''' </summary>
    Private bus As New BLL.room_sort

    Private Sub frmRoomSort_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        bus.SelectALL(Me.DataSet1.Tables(0))
    End Sub

    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        ' Grid columns 0 to 3 are read by position, so the grid must keep the order number,
        ' description, price, child count.
        Me.txtRsNo.Text = Me.DataGridView1.Item(0, e.RowIndex).Value
        Me.txtRsDesc.Text = Me.DataGridView1.Item(1, e.RowIndex).Value
        Me.txtRsPrice.Text = Me.DataGridView1.Item(2, e.RowIndex).Value
        Me.NUDChildCount.Text = Me.DataGridView1.Item(3, e.RowIndex).Value
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Only a one-character number is padded, so "5" becomes "05"; an empty or longer value is
        ' left as typed.
        If Len(txtRsNo.Text) = 1 Then txtRsNo.Text = "0" & txtRsNo.Text

        Dim r As New Model.room_sort
        r.rs_no = txtRsNo.Text
        r.rs_desc = txtRsDesc.Text
        ' Val reads the leading numeric part and Int drops the fraction, so "99.7" is stored as
        ' 99.
        r.rs_price = Int(Val(txtRsPrice.Text))
        r.child_count = NUDChildCount.Value
        If RBnew.Checked Then
            If bus.Insert(r) Then
                Dim dr As DataRow

                dr = DataSet1.Tables(0).NewRow
                dr.Item("rs_no") = r.rs_no
                dr.Item("rs_desc") = r.rs_desc
                dr.Item("rs_price") = r.rs_price
                dr.Item("child_count") = r.child_count

                DataSet1.Tables(0).Rows.Add(dr)

                ' The database write has already succeeded, so accepting here leaves the local
                ' table with no pending changes.
                DataSet1.AcceptChanges()
                frmMain.FillTree("room_sort")
                MsgBox("新增成功！", MsgBoxStyle.Information, "提示")
                ' Calling the New handler directly fetches a fresh number and clears the fields
                ' for the next entry.
                RBnew_CheckedChanged(RBnew, New EventArgs)
            Else
                MsgBox("新增失败！", MsgBoxStyle.Information, "提示")
            End If
        ElseIf RBedit.Checked Then
            If bus.Update(r) Then
                Dim dr As DataRow
                ' Find looks the row up by the table's primary key, so that key must be set on
                ' rs_no.
                dr = DataSet1.Tables(0).Rows.Find(r.rs_no)
                dr.Item("rs_no") = r.rs_no
                dr.Item("rs_desc") = r.rs_desc
                dr.Item("rs_price") = r.rs_price
                dr.Item("child_count") = r.child_count
                dr.AcceptChanges()
                DataSet1.AcceptChanges()
                frmMain.FillTree("room_sort")
                MsgBox("编辑成功！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("编辑失败！", MsgBoxStyle.Information, "提示")
            End If
        ElseIf RBdel.Checked Then
            ' Choosing Cancel leaves before anything is deleted.
            If MsgBox("确定删除类别：" & txtRsNo.Text & " " & txtRsDesc.Text & "？慎重操作！", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "提示") = MsgBoxResult.Cancel Then Exit Sub
            If bus.Del(txtRsNo.Text) Then
                Dim dr As DataRow
                dr = DataSet1.Tables(0).Rows.Find(r.rs_no)
                DataSet1.Tables(0).Rows.Remove(dr)
                DataSet1.AcceptChanges()
                MsgBox("删除成功！", MsgBoxStyle.Information, "提示")
                frmMain.FillTree("room_sort")
                ' Rerunning the Delete handler loads whichever row is now current into the fields.
                RBdel_CheckedChanged(RBdel, New EventArgs)
            Else
                MsgBox("删除失败！", MsgBoxStyle.Information, "提示")
            End If
        Else
            MsgBox("请选择操作！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub RBnew_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBnew.CheckedChanged
        If RBnew.Checked Then
            ' GetNo proposes the next number; the field stays editable so it can be changed.
            txtRsNo.Text = bus.GetNo
            Me.txtRsDesc.Text = ""
            Me.txtRsPrice.Text = 0
            Me.NUDChildCount.Value = 0
            txtRsNo.Enabled = True
        End If
    End Sub

    Private Sub RBedit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBedit.CheckedChanged
        If RBedit.Checked Then
            With DataGridView1
                ' With no current row, the mode is selected but the fields are not filled.
                If .CurrentRow Is Nothing Then MsgBox("请先选择！", MsgBoxStyle.Information, "提示") : Exit Sub
                Me.txtRsNo.Text = .CurrentRow.Cells(0).Value
                Me.txtRsDesc.Text = .CurrentRow.Cells(1).Value
                Me.txtRsPrice.Text = .CurrentRow.Cells(2).Value
                Me.NUDChildCount.Value = .CurrentRow.Cells(3).Value
                ' The number is locked because edit and delete identify the record by it.
                txtRsNo.Enabled = False
            End With
        End If
    End Sub

    Private Sub RBdel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBdel.CheckedChanged
        If RBdel.Checked Then
            With DataGridView1
                If .CurrentRow Is Nothing Then MsgBox("请先选择！", MsgBoxStyle.Information, "提示") : Exit Sub
                Me.txtRsNo.Text = .CurrentRow.Cells(0).Value
                Me.txtRsDesc.Text = .CurrentRow.Cells(1).Value
                ' Delete mode does not load the child count, since deleting needs only the number.
                Me.txtRsPrice.Text = .CurrentRow.Cells(2).Value
                txtRsNo.Enabled = False
            End With
        End If
    End Sub
End Class
