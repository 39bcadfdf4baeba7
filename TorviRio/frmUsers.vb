Imports Model
Public Class frmUsers
    ''' <summary>
    ''' Business object for the user table: SelectALL fills the grid's table on load, and Insert,
    ''' Update and Del report success as a Boolean.
    ''' </summary>
    Dim bus As New BLL.users()
    Private Sub frmUsers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the first table of DataSet1; the Rows.Find calls in cmdOK_Click need this table to
        ' have uid as its primary key.
        bus.SelectALL(DataSet1.Tables(0))
    End Sub

    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        ' Grid columns are read by position in the order uid, uname, pwd, rights, so moving a
        ' column would load the wrong editor.
        txtUid.Text = DataGridView1.Item(0, e.RowIndex).Value
        txtUname.Text = DataGridView1.Item(1, e.RowIndex).Value
        txtPWD.Text = DataGridView1.Item(2, e.RowIndex).Value
        ' Rights is a three-character flag string, one position per checkbox, where "1" checks it;
        ' for example "101" checks CK1 and CK3 and clears CK2. If the string is shorter, Mid
        ' returns an empty piece and that box is cleared.
        Dim strright As String = Mid(DataGridView1.Item(3, e.RowIndex).Value, 1, 1)
        If strright = "1" Then
            CK1.Checked = True
        Else
            CK1.Checked = False
        End If

        strright = Mid(DataGridView1.Item(3, e.RowIndex).Value, 2, 1)
        If strright = "1" Then
            CK2.Checked = True
        Else
            CK2.Checked = False
        End If

        strright = Mid(DataGridView1.Item(3, e.RowIndex).Value, 3, 1)
        If strright = "1" Then
            CK3.Checked = True
        Else
            CK3.Checked = False
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' This is Model.users, the data record, not the BLL.users business object held in bus.
        Dim m As New users
        m.uid = txtUid.Text.Trim()
        m.uname = txtUname.Text.Trim()
        m.pwd = txtPWD.Text.Trim

        Dim strrights As String
        ' Rights are encoded in the same CK1, CK2, CK3 order that RowEnter decodes, so CK1 and CK3
        ' checked gives "101".
        If CK1.Checked Then strrights = "1" Else strrights = "0"
        If CK2.Checked Then strrights = strrights & "1" Else strrights = strrights & "0"
        If CK3.Checked Then strrights = strrights & "1" Else strrights = strrights & "0"

        ' The admin account is always saved with all three rights, whatever the checkboxes say.
        If m.uid = "admin" Then
            m.rights = "111"
        Else
            m.rights = strrights
        End If
        ' The empty-id check runs before any database call, so no branch below receives a blank
        ' uid.
        If m.uid = "" Then
            MsgBox("请确定用户编号！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' The checked radio button picks the operation; if none is checked, the final branch asks
        ' the user to choose one.
        If RBnew.Checked = True Then

            Dim blret As Boolean = bus.Insert(m)

            If blret = True Then
                ' After a successful insert, the row is added to the local table instead of
                ' reloading it, and AcceptChanges leaves no pending changes behind.
                Dim newRow As DataRow = DataSet1.Tables(0).NewRow()
                newRow("uid") = m.uid
                newRow("uname") = m.uname
                newRow("pwd") = m.pwd
                newRow("rights") = m.rights
                DataSet1.Tables(0).Rows.Add(newRow)
                DataSet1.AcceptChanges()
                MsgBox("新增成功！", MsgBoxStyle.Information, "提示")
                ' Calling the handler directly clears the editors for the next entry, because
                ' RBnew is still checked and will not raise CheckedChanged again.
                RBnew_CheckedChanged(RBnew, New EventArgs())
            Else
                MsgBox("新增失败！", MsgBoxStyle.Information, "提示")
            End If


        ElseIf RBedit.Checked = True Then '编辑
            Dim blret As Boolean = bus.Update(m)
            If blret = True Then
                ' The uid box is disabled in edit mode, so m.uid is the selected row's key; Find
                ' returns Nothing when no row has that key.
                Dim myRow As DataRow = DataSet1.Tables(0).Rows.Find(m.uid)
                myRow("uid") = m.uid
                myRow("uname") = m.uname
                myRow("pwd") = m.pwd
                myRow("rights") = m.rights
                myRow.AcceptChanges()
                DataSet1.AcceptChanges()
                ' When the saved account's uid matches MyUser.uid, MyUser is replaced by the saved
                ' record, so its password and rights match the saved values.
                If m.uid = MyUser.uid Then MyUser = m

                MsgBox("编辑成功！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("编辑失败！", MsgBoxStyle.Information, "提示")
            End If

        ElseIf RBdel.Checked = True Then '删除
            If txtUid.Text = "admin" Then
                MsgBox("系统保留用户，不能删除！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            ' Only Cancel aborts; pressing OK goes on to the delete.
            If MsgBox("确定删除用户：" & txtUid.Text & " " & txtUname.Text & "？慎重操作！", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "提示") = MsgBoxResult.Cancel Then
                Exit Sub
            End If

            Dim blret As Boolean = bus.Del(txtUid.Text)
            If blret = True Then
                Dim myRow As DataRow = DataSet1.Tables(0).Rows.Find(m.uid)
                DataSet1.Tables(0).Rows.Remove(myRow)
                DataSet1.AcceptChanges()
                MsgBox("删除成功！", MsgBoxStyle.Information, "提示")
                ' Re-running the delete-mode handler loads whichever row is now current into the
                ' editors, or shows a message when the grid is empty.
                RBdel_CheckedChanged(RBdel, New EventArgs())
            Else
                MsgBox("删除失败！", MsgBoxStyle.Information, "提示")
            End If
        Else
            MsgBox("请选择操作！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub RBnew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBnew.CheckedChanged
        ' New mode clears the editors, allows a uid to be typed, and defaults all three rights to
        ' granted.
        If RBnew.Checked = True Then
            txtUid.Text = ""
            txtUname.Text = ""
            txtPWD.Text = ""
            txtUid.Enabled = True
            CK1.Checked = True
            CK2.Checked = True
            CK3.Checked = True

        End If

    End Sub

    Private Sub RBedit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBedit.CheckedChanged
        If RBedit.Checked = True Then
            With DataGridView1
                If .CurrentRow Is Nothing Then
                    MsgBox("请先选择！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                txtUid.Text = .CurrentRow.Cells(0).Value
                txtUname.Text = .CurrentRow.Cells(1).Value
                txtPWD.Text = .CurrentRow.Cells(2).Value
                ' The uid is locked because it is the key that Update and Rows.Find use to locate
                ' the record.
                txtUid.Enabled = False
                Dim strright As String = Mid(.CurrentRow.Cells(3).Value, 1, 1)
                If strright = "1" Then
                    CK1.Checked = True
                Else
                    CK1.Checked = False
                End If

                strright = Mid(.CurrentRow.Cells(3).Value, 2, 1)
                If strright = "1" Then
                    CK2.Checked = True
                Else
                    CK2.Checked = False
                End If

                strright = Mid(.CurrentRow.Cells(3).Value, 3, 1)
                If strright = "1" Then
                    CK3.Checked = True
                Else
                    CK3.Checked = False
                End If

            End With

        End If
    End Sub

    Private Sub RBdel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBdel.CheckedChanged
        If RBdel.Checked = True Then
            With DataGridView1
                ' With no current row, a message is shown and the editors keep their previous
                ' contents, while the radio button stays checked.
                If .CurrentRow Is Nothing Then
                    MsgBox("请先选择！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                txtUid.Text = .CurrentRow.Cells(0).Value
                txtUname.Text = .CurrentRow.Cells(1).Value
                txtPWD.Text = .CurrentRow.Cells(2).Value
                txtUid.Enabled = False
                ' In delete mode the checkboxes are all set rather than decoded from the row,
                ' because deletion does not use them.
                CK1.Checked = True
                CK2.Checked = True
                CK3.Checked = True
            End With

        End If
    End Sub

    Private Sub CKshowpwd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CKshowpwd.CheckedChanged
        If CKshowpwd.Checked = True Then
            ' An empty string converts to the null character, which turns off masking so the
            ' password is shown.
            txtPWD.PasswordChar = ""
        Else
            txtPWD.PasswordChar = "*"
        End If
    End Sub
End Class
