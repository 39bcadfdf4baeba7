''' <summary>
''' The registration read from the stored code (RegStrToModel); end_date is a Date, so a code that gives no date fails to convert.
''' </summary>
Public Class sys_reg_code
    Public Property hotel_id As String
    Public Property contact_man As String
    Public Property mobile As String
    Public Property begin_date As Date
    Public Property end_date As Date
    Public Property users_count As Integer
    Public Property diskcode As String
End Class
