''' <summary>
''' One encoder type of sys_door_card_sort.
''' </summary>
Public Class sys_door_card_sort
    Public Property card_id As Integer
    Public Property card_name As String
    Public Property card_ordinary As String
    Public Property card_data As String
End Class
