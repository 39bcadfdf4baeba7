Imports BLL
Imports Model

''' <summary>
''' The encoder settings of sys_parameter: encoder type (from sys_door_card_sort), port, sector and
''' sector password. The rest of the row is kept as it is (frmSysParameter2 edits it).
''' </summary>
Public Class frmSysParameter
    Dim bus As New BLL.sys_parameter
    Dim info As New Model.sys_parameter

    Private Sub frmSysParameter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cards As New BLL.sys_door_card_sort
        CBcard.DisplayMember = "card_name"
        CBcard.ValueMember = "card_id"
        CBcard.DataSource = cards.SelectALL()
        ' The whole row is loaded and kept in info, so cmdOK writes leave_time, clock_count and
        ' leave_clean back exactly as they were read.
        info = bus.SelectOne
        CBcard.SelectedValue = info.card_id
        NUDcom.Value = info.com_id
        NUDsector.Value = info.sector
        txtPwd.Text = info.pwd
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If CBcard.SelectedValue Is Nothing Then
            MsgBox("请选择发卡器类型！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' SelectedValue is the card_id of the chosen sys_door_card_sort row, because ValueMember
        ' was set to card_id on load.
        info.card_id = CBcard.SelectedValue
        info.com_id = NUDcom.Value
        info.sector = NUDsector.Value
        ' The password is trimmed before saving, so spaces typed before or after it never reach
        ' the card writers.
        info.pwd = txtPwd.Text.Trim
        If bus.Update(info) Then
            ' SysPara is replaced only after a successful update, so the card forms use the new
            ' encoder, port, sector and password at their next write.
            SysPara = info
            MsgBox("保存成功！", MsgBoxStyle.Information, "提示")
            Me.Close()
        Else
            MsgBox("保存失败！", MsgBoxStyle.Information, "提示")
        End If
    End Sub
End Class
