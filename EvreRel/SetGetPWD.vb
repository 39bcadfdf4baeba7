Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

''' <summary>
''' Shared helpers that turn a string into Base64 DES ciphertext and back, using sKey's bytes as
''' both key and IV.
''' </summary>
Public Class SetGetPWD

    Public Shared sKey As String = "ValdaLor"

    ' 加密方法
    Public Shared Function EncryptData(ByVal dataStr As String) As String
        Try
            ' 判断是否为空，如果为空则直接返回
            If dataStr = "" Then
                Return ""
            End If

            Dim objDESProvider As DESCryptoServiceProvider = New DESCryptoServiceProvider()
            ' DES needs exactly 8 key bytes, so sKey must encode to 8 bytes under
            ' Encoding.Default; otherwise CreateEncryptor throws and the Catch returns "".
            Dim byteKey() As Byte = System.Text.Encoding.Default.GetBytes(sKey)
            Dim objStream As MemoryStream = New MemoryStream()
            Dim objCryptoStream As CryptoStream = New CryptoStream(objStream, objDESProvider.CreateEncryptor(byteKey, byteKey), CryptoStreamMode.Write)

            ' The plaintext is taken as UTF-16 bytes, so DecryptData must decode with
            ' Encoding.Unicode to get the same string back.
            Dim byteText() As Byte = System.Text.Encoding.Unicode.GetBytes(dataStr)
            objCryptoStream.Write(byteText, 0, byteText.Length)
            ' Pads and writes the last block; without it, the output would lack the final block.
            objCryptoStream.FlushFinalBlock()

            Return Convert.ToBase64String(objStream.ToArray())
        Catch
            ' Any failure gives "", the same result as empty input.
            Return ""
        End Try
    End Function

    ' 解密方法
    Public Shared Function DecryptData(ByVal dataStr As String) As String
        Try
            ' 判断是否为空，如果为空则直接返回
            If dataStr = "" Then
                Return ""
            End If

            Dim objDESProvider As DESCryptoServiceProvider = New DESCryptoServiceProvider()
            Dim byteKey() As Byte = System.Text.Encoding.Default.GetBytes(sKey)
            Dim objStream As MemoryStream = New MemoryStream()
            Dim objCryptoStream As CryptoStream = New CryptoStream(objStream, objDESProvider.CreateDecryptor(byteKey, byteKey), CryptoStreamMode.Write)

            ' Invalid Base64 throws FormatException, and a wrong key or corrupt padding throws
            ' CryptographicException; both end in the Catch.
            Dim byteText() As Byte = Convert.FromBase64String(dataStr)
            objCryptoStream.Write(byteText, 0, byteText.Length)
            objCryptoStream.FlushFinalBlock()

            Return System.Text.Encoding.Unicode.GetString(objStream.ToArray())
        Catch
            Return ""
        End Try
    End Function
End Class
