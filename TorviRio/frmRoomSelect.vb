''' <summary>
''' Dialog that lists room categories as tree branches with their rooms beneath, lets the user check
''' up to four rooms plus a CBChild option, and on OK stores the result in SelectStr and sets
''' SelectOK before closing. Callers read both fields after the form closes.
''' </summary>
Public Class frmRoomSelect

    ''' <summary>
    ''' Becomes True only after the OK confirmation succeeds, so any other way of closing leaves it
    ''' False.
    ''' </summary>
    Public SelectOK As Boolean = False
    Public SelectStr As String = ""

    Private Sub frmRoomSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rs_list As IList(Of Model.room_sort)
        Dim sort_bll As New BLL.room_sort
        Dim room_list As IList(Of Model.rooms)
        Dim r_bll As New BLL.rooms

        '由于RoomControl控件的Bug，只有房间号在其所属的房间分类中唯一时才可正常使用，所以只能在此处动态添加树
        rs_list = sort_bll.SelectALL
        Dim i, j As Int16

        For i = 0 To rs_list.Count - 1
            Dim ShowNode As New TreeNode
            ShowNode = TreeView1.Nodes(0).Nodes.Add(rs_list(i).rs_no, rs_list(i).rs_desc)
            ' Single quotes are doubled so the category number can sit inside the SQL string
            ' literal.
            room_list = r_bll.SelectALL(" where rs_no='" & Replace(rs_list(i).rs_no, "'", "''") & "'")
            For j = 0 To room_list.Count - 1
                ShowNode.Nodes.Add(room_list(j).r_no, room_list(j).r_no)
            Next
        Next
        TreeView1.Nodes(0).Expand()

        ' Preselects the first option, so the suffix defaults to "-00".
        CBChild.SelectedIndex = 0
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim i, j As Int16
        SelectStr = ""
        ' Only rooms under each category are read, so checking a category node alone adds nothing.
        For i = 0 To TreeView1.Nodes(0).Nodes.Count - 1
            For j = 0 To TreeView1.Nodes(0).Nodes(i).Nodes.Count - 1
                If TreeView1.Nodes(0).Nodes(i).Nodes(j).Checked = True Then
                    If SelectStr = "" Then
                        ' With index 1, checked rooms 101 and 102 give "101-01+102-01".
                        SelectStr = TreeView1.Nodes(0).Nodes(i).Nodes(j).Text & "-0" & CBChild.SelectedIndex
                    Else
                        SelectStr = SelectStr & "+" & TreeView1.Nodes(0).Nodes(i).Nodes(j).Text & "-0" & CBChild.SelectedIndex
                    End If

                End If
            Next j
        Next i

        If SelectStr = "" Then
            If MsgBox("您没有选择房间，确定继续？！", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "提示") = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        Else
            ' Five or more parts means more than four rooms, so the result is discarded and the
            ' dialog stays open.
            If SelectStr.Split("+"c).Length >= 5 Then
                SelectStr = ""
                MsgBox("至多选择4个房间！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            If MsgBox("您选择的房间是：" & SelectStr & "！", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "提示") = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        SelectOK = True

        Me.Close()

    End Sub

End Class
