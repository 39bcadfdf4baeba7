' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString (the VB6 compatibility
' library is not on this machine and no registry serves it): a string kept at a fixed length,
' padded with spaces or cut.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Class FixedLengthString
        Private ReadOnly _length As Integer
        Private _value As String

        Public Sub New(ByVal length As Integer)
            _length = length
            _value = New String(" "c, length)
        End Sub

        Public Property Value() As String
            Get
                Return _value
            End Get
            Set(ByVal v As String)
                If v Is Nothing Then v = ""
                _value = If(v.Length >= _length, v.Substring(0, _length), v.PadRight(_length))
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return _value
        End Function
    End Class
End Namespace
