''' <summary>
''' One building of room_building.
''' </summary>
Public Class room_building
    Public Property b_no As Short
    Public Property b_desc As String
End Class
