Imports BLL
Imports Model

''' <summary>
''' Changes the signed-in user's own password: the old one must match, and the new one typed twice
''' must agree.
''' </summary>
Public Class frmChangePWD

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If txtOldPwd.Text <> MyUser.pwd Then
            MsgBox("原密码不正确！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If txtNewPwd.Text <> txtNewPwd2.Text Then
            MsgBox("两次输入的新密码不一致！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim bus As New BLL.users
        Dim info As Model.users = bus.SelectOne(MyUser.uid)
        info.pwd = txtNewPwd.Text
        If bus.Update(info) Then
            MyUser.pwd = info.pwd
            MsgBox("修改成功！", MsgBoxStyle.Information, "提示")
            Me.Close()
        Else
            MsgBox("修改失败！", MsgBoxStyle.Information, "提示")
        End If
    End Sub
End Class
