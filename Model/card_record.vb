''' <summary>
''' One written card of card_record.
''' </summary>
Public Class card_record
    Public Property idd As String
    Public Property ddate As Date
    ''' <summary>
    ''' Held as text, though the rooms index methods build it from a number and compare it as a
    ''' quoted one, for example cardno='13'.
    ''' </summary>
    Public Property cardno As String
    Public Property createuser As String
    Public Property cardtype As String
    Public Property r_no As String
    Public Property cname As String
    Public Property cardcontent As String
    Public Property b_no As Short
    Public Property fl_no As Short
    Public Property child_no As Short
    Public Property is_lost As Boolean
End Class
