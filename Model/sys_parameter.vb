''' <summary>
''' The one row of sys_parameter: encoder type, port, sector and password, leave time, hour count and clean-after-leave.
''' </summary>
Public Class sys_parameter
    Public Property card_id As Integer
    Public Property com_id As Integer
    Public Property sector As Integer
    Public Property pwd As String
    Public Property leave_time As Date
    Public Property clock_count As String
    Public Property leave_clean As Boolean
End Class
