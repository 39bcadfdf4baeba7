''' <summary>
''' One room state of room_state: its four flags and its tile colours.
''' </summary>
Public Class room_state
    Public Property rss_no As String
    Public Property rss_desc As String
    Public Property is_clean As Boolean
    Public Property is_empty As Boolean
    Public Property is_repair As Boolean
    Public Property is_hire As Boolean
    Public Property bg_color As String
    Public Property fore_color As String
End Class
