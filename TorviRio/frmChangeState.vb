Imports BLL
Imports Model

''' <summary>
''' Picks a new room state for one room. frmMain presets txtRno and lbState, and after the dialog
''' reads SelectOK and CBstate.SelectedValue (the chosen rss_no).
''' </summary>
Public Class frmChangeState
    Public SelectOK As Boolean = False

    Private Sub frmChangeState_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bus As New BLL.room_state
        CBstate.DisplayMember = "rss_desc"
        CBstate.ValueMember = "rss_no"
        CBstate.DataSource = bus.SelectALL()
        CBstate.Text = lbState.Text
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If CBstate.SelectedValue Is Nothing Then
            MsgBox("请选择房态！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        SelectOK = True
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        SelectOK = False
        Me.Close()
    End Sub
End Class
