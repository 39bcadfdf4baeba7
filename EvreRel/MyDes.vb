Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
''' <summary>
''' Wraps DES with a key and IV given as strings, turning text into Base64 ciphertext and files into
''' encrypted files, and back again. The same Key and IV must be set on both sides.
''' </summary>
Public Class MyDes
    ''' <summary>
    ''' DES needs exactly 8 bytes for the IV and for the key. The strings are turned into bytes with
    ''' Encoding.Default, so a value that doesn't encode to 8 bytes makes every method fail.
    ''' </summary>
    Private _iv As String = "DeepBlue" '初始化向量  
    Private _key As String = "DeepBlue" '密钥  

    '初始化向量  
    Public Property IV() As String
        Get
            Return _iv
        End Get
        Set(ByVal Value As String)
            _iv = Value
        End Set
    End Property

    '密钥  
    Public Property Key() As String
        Get
            Return _key
        End Get
        Set(ByVal Value As String)
            _key = Value
        End Set
    End Property

    ''' <summary>  
    ''' 对称加密算法类  
    ''' </summary>  
    ''' <param name="sourceString">待加密字符串</param>  
    ''' <returns>加密后字符串</returns>  
    Public Function Encrypt(ByVal sourceString As String) As String
        ' Encoding.Default is the machine's code page, so text with non-ASCII characters only
        ' round-trips between machines that share it.
        Dim btKey As Byte() = Encoding.Default.GetBytes(Key)
        Dim btIV As Byte() = Encoding.Default.GetBytes(IV)
        Dim des As New DESCryptoServiceProvider()
        Using ms As New MemoryStream()
            Dim inData As Byte() = Encoding.Default.GetBytes(sourceString)
            Try
                Using cs As New CryptoStream(ms, des.CreateEncryptor(btKey, btIV), CryptoStreamMode.Write)
                    cs.Write(inData, 0, inData.Length)
                    ' FlushFinalBlock pads the last block, so the output is always a multiple of 8
                    ' bytes. A 5-byte input gives 8 bytes and 12 Base64 characters; an 8-byte
                    ' input gives 16 bytes and 24 characters.
                    cs.FlushFinalBlock()
                End Using
                Return Convert.ToBase64String(ms.ToArray())
            Catch
                ' Any failure inside the Try, such as a bad key length, yields an empty string
                ' rather than an exception.
                Return ""
            End Try
        End Using
    End Function

    ''' <summary>  
    ''' 对称解密算法类  
    ''' </summary>  
    ''' <param name="encryptedString">待解密的字符串</param>  
    ''' <returns>解密后字符串</returns>  
    Public Function Decrypt(ByVal encryptedString As String) As String
        Dim btKey As Byte() = Encoding.Default.GetBytes(Key)
        Dim btIV As Byte() = Encoding.Default.GetBytes(IV)

        Dim des As New DESCryptoServiceProvider()
        Using ms As New MemoryStream()
            ' Decoding happens outside the Try, so text that isn't valid Base64 throws a
            ' FormatException instead of returning "".
            Dim inData As Byte() = Convert.FromBase64String(encryptedString)
            Try
                Using cs As New CryptoStream(ms, des.CreateDecryptor(btKey, btIV), CryptoStreamMode.Write)
                    cs.Write(inData, 0, inData.Length)
                    cs.FlushFinalBlock()
                End Using
                Return Encoding.Default.GetString(ms.ToArray())
            Catch
                ' A wrong key or IV usually surfaces as a padding error here, which gives "".
                Return ""
            End Try
        End Using
    End Function

    ''' <summary>  
    ''' 文件加密  
    ''' </summary>  
    ''' <param name="sourceFile">待加密文件</param>  
    ''' <param name="destFile">加密后存储路径</param>  
    Public Sub EncryptFile(ByVal sourceFile As String, ByVal destFile As String)
        If Not File.Exists(sourceFile) Then
            Throw New FileNotFoundException("指定的文件路径不存在！", sourceFile)
        End If

        Dim btKey As Byte() = Encoding.Default.GetBytes(Key)
        Dim btIV As Byte() = Encoding.Default.GetBytes(IV)

        Dim des As New DESCryptoServiceProvider()

        ' The whole source is read before the destination is opened, so encrypting a file onto
        ' itself works.
        Dim fileContent As Byte() = System.IO.File.ReadAllBytes(sourceFile)

        ' FileMode.Create empties the destination at once. If encryption then fails, the error is
        ' dropped and the destination may be left empty or partial.
        Using fs As New FileStream(destFile, FileMode.Create, FileAccess.Write)
            Try
                Using cs As New CryptoStream(fs, des.CreateEncryptor(btKey, btIV), CryptoStreamMode.Write)
                    cs.Write(fileContent, 0, fileContent.Length)
                    cs.FlushFinalBlock()
                End Using
            Catch
            Finally
                fs.Close()
            End Try
        End Using
    End Sub

    ''' <summary>  
    ''' 文件解密  
    ''' </summary>  
    ''' <param name="sourceFile">待解密文件</param>  
    ''' <param name="destFile">解密后存储路径</param>  
    Public Sub DecryptFile(ByVal sourceFile As String, ByVal destFile As String)
        If Not File.Exists(sourceFile) Then
            Throw New FileNotFoundException("指定的文件路径不存在！", sourceFile)
        End If

        Dim btKey As Byte() = Encoding.Default.GetBytes(Key)
        Dim btIV As Byte() = Encoding.Default.GetBytes(IV)

        Dim des As New DESCryptoServiceProvider()

        Dim fileContent As Byte() = System.IO.File.ReadAllBytes(sourceFile)
        ' Decrypted in memory and written only when that succeeds, so a wrong key or a corrupt file
        ' leaves the destination (the source itself when decrypting in place) as it was.
        Using fs As New MemoryStream()
            Try
                Using cs As New CryptoStream(fs, des.CreateDecryptor(btKey, btIV), CryptoStreamMode.Write)
                    cs.Write(fileContent, 0, fileContent.Length)
                    cs.FlushFinalBlock()
                End Using
                File.WriteAllBytes(destFile, fs.ToArray())
            Catch
            Finally
                fs.Close()
            End Try
        End Using
    End Sub

    ''' <summary>  
    ''' 文件解密  
    ''' </summary>  
    ''' <param name="sourceFile">待解密文件</param>  
    Public Sub DecryptFile(ByVal sourceFile As String)
        ' Decrypts in place, replacing the source file's contents with the plaintext.
        DecryptFile(sourceFile, sourceFile)
    End Sub
End Class
