''' <summary>
''' One row of users: the sign-in name, display name, password and the rights flags string.
''' </summary>
Public Class users
    Public Property uid As String
    Public Property uname As String
    Public Property pwd As String
    Public Property rights As String
End Class
