' Edits the single system parameter record fetched from BLL.sys_parameter: leave time as hour and
' minute, clock count, and a clean flag. Load fills the controls from that record, and OK writes
' the edited values back into the same object before saving. Load must run first, since OK reuses
' its record.
Imports BLL
Imports Model

Public Class frmSysParameter2
    Dim bus As New BLL.sys_parameter
    Dim info As New Model.sys_parameter

    Private Sub frmSysParameter2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        info = bus.SelectOne
        ' DatePart splits leave_time, so 18:05 gives 18 and 5.
        Me.NUDhour.Value = DatePart(DateInterval.Hour, info.leave_time)
        Me.NUDminute.Value = DatePart(DateInterval.Minute, info.leave_time)
        Me.NUDClockCount.Value = CInt(info.clock_count)
        If info.leave_clean = True Then
            RBClean1.Checked = True
            RBClean0.Checked = False
        Else
            RBClean0.Checked = True
            RBClean1.Checked = False
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim strHour As String
        Dim strMinute As String
        ' A single digit gets a leading zero, so 7 becomes "07".
        If Me.NUDhour.Value > 9 Then
            strHour = Me.NUDhour.Value
        Else
            strHour = "0" & Me.NUDhour.Value
        End If

        If Me.NUDminute.Value > 9 Then
            strMinute = Me.NUDminute.Value
        Else
            strMinute = "0" & Me.NUDminute.Value
        End If
        ' The date part is fixed, and only the time matters, e.g. "1900-01-01 07:05".
        info.leave_time = "1900-01-01 " & strHour & ":" & strMinute
        info.clock_count = Convert.ToInt16(NUDClockCount.Value)
        If RBClean0.Checked Then
            info.leave_clean = False
        Else
            info.leave_clean = True
        End If

        bus.Update(info)
        ' SysPara gets the record just saved.
        SysPara = info
        MsgBox("保存成功！", MsgBoxStyle.Information, "提示")
        Me.Close()
    End Sub
End Class
