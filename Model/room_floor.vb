''' <summary>
''' One floor of room_floor.
''' </summary>
Public Class room_floor
    Public Property fl_no As Short
    Public Property fl_desc As String
End Class
