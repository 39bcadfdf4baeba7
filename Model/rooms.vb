''' <summary>
''' One room as vi_rooms gives it: the room with its sort, building, floor and state.
''' </summary>
Public Class rooms
    Public Property r_no As String
    Public Property rs_no As String
    Public Property rs_desc As String
    Public Property rs_price As Integer
    Public Property b_no As Short
    Public Property b_desc As String
    Public Property fl_no As Short
    Public Property fl_desc As String
    Public Property is_empty As Boolean
    Public Property is_clean As Boolean
    Public Property is_repair As Boolean
    Public Property is_hire As Boolean
    Public Property rss_desc As String
    Public Property bg_color As String
    Public Property fore_color As String
    Public Property child_count As Short
End Class
