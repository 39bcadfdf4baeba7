''' <summary>
''' One stay of bill_psal_head; is_end marks a stay that has been checked out.
''' </summary>
Public Class bill_psal_head
    Public Property ono As String
    Public Property r_no As String
    Public Property is_clock As Boolean
    Public Property begin_time As Date
    Public Property end_time As Date
    Public Property t_count As Integer
    Public Property teams As String
    Public Property clients As String
    Public Property cc_number As String
    Public Property sex As Boolean
    Public Property foregift As Double
    Public Property sal_price As Double
    Public Property remark As String
    Public Property is_end As Boolean
End Class
