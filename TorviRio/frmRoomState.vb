' Loads all room states from the business layer into a grid and lets the user edit one state's
' description and two colours. Entering a row copies its number, description and colours into the
' edit boxes, and clicking a colour box opens a colour picker. OK fetches the record by number and
' writes the edited values back as "R,G,B" strings. When Update succeeds, it patches the bound
' DataSet row, recolours the grid and asks the main form to refill.
Imports BLL
Imports EvreRel
Public Class frmRoomState
    ''' <summary>
    ''' Shared by loading, lookup and update, so all three go through one business object.
    ''' </summary>
    Private bus As New room_state
    Private Sub frmRoomState_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bus.SelectALL(DataSet1.Tables(0))
        SetGridColor()
    End Sub
    ''' <summary>
    ''' Columns 6 and 7 hold the background and foreground colour values, and each cell is tinted
    ''' with its own colour. This runs after loading and after each successful edit.
    ''' </summary>
    Private Sub SetGridColor()
        Dim i As Int16
        For i = 0 To DataGridView1.Rows.Count - 1
            With DataGridView1.Rows(i)
                .Cells(6).Style.BackColor = GetRGBColor(DataGridView1.Item(6, i).Value)
                .Cells(7).Style.BackColor = GetRGBColor(DataGridView1.Item(7, i).Value)
            End With
        Next
    End Sub
    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        txtRssNo.Text = DataGridView1.Item(0, e.RowIndex).Value
        txtRssDesc.Text = DataGridView1.Item(1, e.RowIndex).Value

        txtBgColor.BackColor = GetRGBColor(DataGridView1.Item(6, e.RowIndex).Value)
        txtForeColor.BackColor = GetRGBColor(DataGridView1.Item(7, e.RowIndex).Value)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' A one-character number is zero-padded before lookup, so entering 3 looks up "03".
        If Len(txtRssNo.Text) = 1 Then
            txtRssNo.Text = "0" & txtRssNo.Text
        End If
        Dim m As Model.room_state = bus.SelectOne(txtRssNo.Text)


        m.rss_desc = txtRssDesc.Text
        ' Each colour is stored as its components joined by commas, so pure red becomes "255,0,0".
        m.bg_color = txtBgColor.BackColor.R & "," & txtBgColor.BackColor.G & "," & txtBgColor.BackColor.B
        m.fore_color = txtForeColor.BackColor.R & "," & txtForeColor.BackColor.G & "," & txtForeColor.BackColor.B

        If RBedit.Checked Then
            If bus.Update(m) Then
                ' Find depends on the table having a primary key that matches rss_no.
                ' AcceptChanges then marks the patched row as unchanged.
                Dim row As DataRow = Me.DataSet1.Tables(0).Rows.Find(m.rss_no)
                row("rss_desc") = m.rss_desc
                row("bg_color") = m.bg_color
                row("fore_color") = m.fore_color

                row.AcceptChanges()
                Me.DataSet1.AcceptChanges()
                SetGridColor()
                frmMain.FillTree("room_state")
                frmMain.FillRooms()
                MsgBox("编辑成功！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("编辑失败！", MsgBoxStyle.Information, "提示")
            End If
        Else
            MsgBox("请选择操作！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub RBedit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBedit.CheckedChanged
    End Sub

    ''' <summary>
    ''' The current colour seeds the dialog, so cancelling leaves the box as it was.
    ''' </summary>
    Private Sub txtBgColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBgColor.Click
        Dim dlg As New ColorDialog
        With dlg
            .Color = txtBgColor.BackColor
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtBgColor.BackColor = .Color
            End If
        End With
    End Sub

    Private Sub txtForeColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtForeColor.Click
        Dim dlg As New ColorDialog
        With dlg
            .Color = txtForeColor.BackColor
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtForeColor.BackColor = .Color
            End If
        End With
    End Sub
End Class
