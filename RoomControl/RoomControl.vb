' Shows one room as a tile: three text labels for number, sort and state on a background label, up
' to three status pictures, and a context menu. Colors are set on the background label, and its
' change handlers copy each new color to the three text labels. A double-click on the control
' surface, any of the three text labels or any of the three pictures raises the one
' Control_DoubleClick event. Each menu item raises its own event, and every event passes the
' control itself, so a host form can tell which room was used. SetMenu switches three menu items
' together, and Menu_Enable reads that shared state back.
Partial Public Class RoomControl

    Public Event Control_DoubleClick(ByVal RoomControl As RoomControl)
    Public Event Menu_psal_Click(ByVal RoomControl As RoomControl)
    Public Event Menu_psal_edit_Click(ByVal RoomControl As RoomControl)
    Public Event Menu_psal_end_Click(ByVal RoomControl As RoomControl)
    Public Event Menu_room_state_Click(ByVal RoomControl As RoomControl)

    ''' <summary>
    ''' Only lbBG is set here; the text labels follow through lbBG_BackColorChanged.
    ''' </summary>
    Public Property ColorBG() As Color
        Get
            Return Me.lbBG.BackColor
        End Get
        Set(ByVal Value As Color)
            Me.lbBG.BackColor = Value
        End Set
    End Property
    ''' <summary>
    ''' Works like ColorBG, with the text labels following through lbBG_ForeColorChanged.
    ''' </summary>
    Public Property ColorFore() As Color
        Get
            Return Me.lbBG.ForeColor
        End Get
        Set(ByVal Value As Color)
            Me.lbBG.ForeColor = Value
        End Set
    End Property
    Public Property RoomSort() As String
        Get
            Return Me.lbSort.Text
        End Get
        Set(ByVal Value As String)
            Me.lbSort.Text = Value
        End Set
    End Property
    Public Property RoomState() As String
        Get
            Return Me.lbState.Text
        End Get
        Set(ByVal Value As String)
            Me.lbState.Text = Value
        End Set
    End Property
    Public Property RoomNo() As String
        Get
            Return Me.lbNo.Text
        End Get
        Set(ByVal Value As String)
            Me.lbNo.Text = Value
            ' A number longer than four characters switches lbNo to 14-point Arial. Shorter values
            ' never set the font back, so a label that once held a long number keeps that font.
            If Len(Value) > 4 Then
                Me.lbNo.Font = New Font("Arial", 14)
            End If
        End Set
    End Property
    ''' <summary>
    ''' pb selects pb1 to pb3, and any other value returns with nothing changed. An img below 5 is
    ''' used as an index into ImageList1, and 5 or more clears the picture, so SetPB(2, 7) empties
    ''' pb2.
    ''' </summary>
    Public Sub SetPB(ByVal pb As Short, ByVal img As Short)
        Dim PB2Set As PictureBox
        Select Case pb
            Case 1
                PB2Set = Me.pb1
            Case 2
                PB2Set = Me.pb2
            Case 3
                PB2Set = Me.pb3
            Case Else
                Exit Sub
        End Select

        If img < 5 Then
            PB2Set.Image = Me.ImageList1.Images.Item(img)
        Else
            PB2Set.Image = Nothing
        End If

    End Sub

    ''' <summary>
    ''' MenuItem_room_state is not touched and stays as it is.
    ''' </summary>
    Public Sub SetMenu(ByVal vBool As Boolean)
        Me.MenuItem_psal.Enabled = vBool
        Me.MenuItem_psal_edit.Enabled = vBool
        Me.MenuItem_psal_end.Enabled = vBool
    End Sub
    ''' <summary>
    ''' Reads only MenuItem_psal. It matches the other two items as long as they are changed only
    ''' through SetMenu.
    ''' </summary>
    Public ReadOnly Property Menu_Enable() As Boolean
        Get
            Return Me.MenuItem_psal.Enabled
        End Get
    End Property

    Private Sub lbBG_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbBG.BackColorChanged
        ' This copy keeps the text labels' background the same as lbBG's.
        Me.lbSort.BackColor = Me.lbBG.BackColor
        Me.lbState.BackColor = Me.lbBG.BackColor
        Me.lbNo.BackColor = Me.lbBG.BackColor
    End Sub

    Private Sub lbBG_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbBG.ForeColorChanged
        Me.lbSort.ForeColor = Me.lbBG.ForeColor
        Me.lbState.ForeColor = Me.lbBG.ForeColor
        Me.lbNo.ForeColor = Me.lbBG.ForeColor
    End Sub
    ''' <summary>
    ''' The menu handlers pass Me, so one host handler can serve many room controls.
    ''' </summary>
    Private Sub MenuItem_psal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_psal.Click
        RaiseEvent Menu_psal_Click(Me)
    End Sub
    Private Sub MenuItem_room_state_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_room_state.Click
        RaiseEvent Menu_room_state_Click(Me)
    End Sub
    Private Sub MenuItem_psal_edit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_psal_edit.Click
        RaiseEvent Menu_psal_edit_Click(Me)
    End Sub
    Private Sub MenuItem_psal_end_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_psal_end.Click
        RaiseEvent Menu_psal_end_Click(Me)
    End Sub
    ''' <summary>
    ''' This handler and the six below it raise the same event, so a double-click anywhere on the
    ''' tile except lbBG reaches the host the same way.
    ''' </summary>
    Private Sub lbSort_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbSort.DoubleClick
        RaiseEvent Control_DoubleClick(Me)
    End Sub

    Private Sub lbState_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbState.DoubleClick
        RaiseEvent Control_DoubleClick(Me)
    End Sub

    Private Sub lbNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbNo.DoubleClick
        RaiseEvent Control_DoubleClick(Me)
    End Sub

    Private Sub RoomControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        RaiseEvent Control_DoubleClick(Me)
    End Sub

    Private Sub pb1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pb1.DoubleClick
        RaiseEvent Control_DoubleClick(Me)
    End Sub

    Private Sub pb2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pb2.DoubleClick
        RaiseEvent Control_DoubleClick(Me)
    End Sub

    Private Sub pb3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pb3.DoubleClick
        RaiseEvent Control_DoubleClick(Me)
    End Sub
End Class
