''' <summary>
''' One room sort of room_sort, with its price and number of sub-rooms.
''' </summary>
Public Class room_sort
    Public Property rs_no As String
    Public Property rs_desc As String
    Public Property rs_price As Integer
    Public Property child_count As Short
End Class
