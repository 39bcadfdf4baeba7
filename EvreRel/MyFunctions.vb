Imports Microsoft.Win32
Imports System.Net
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Management
Imports System.Runtime.InteropServices

''' <summary>
''' Shared helpers used across the program: null-safe conversion of database values, keystroke
''' filtering for numeric text boxes, packing a DataSet into bytes with BinaryFormatter over a
''' DataSetSurrogate (optionally inside a one-entry zip), WMI hardware identifiers, per-user
''' registry settings, and text formatting such as pinyin initials, Code 128 strings, Chinese money
''' amounts and hex. No state is kept between calls; each method works only on its arguments and on
''' the system it queries. The byte packers come in pairs: output of DataSetToByte_BF must be read
''' by ByteToDataSet_BF, and zipped output by ByteToDataSet_BF_ZIP. Many methods swallow exceptions
''' and return "", Nothing, zero or a default instead.
''' </summary>
Public Class MyFunctions

    ''' <summary>
    '''   检查并返回string字符串。
    '''   检查DBNull None 和 ""
    '''   返回""
    '''   否则返回 Str
    ''' </summary>
    ''' <param name="sValue"></param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Shared Function ConvertNull(ByVal sValue As Object) As String
        ' DBNull.Value and Nothing both become ""; any other value goes through CStr, so 3.5
        ' becomes "3.5" under the current culture, and an object CStr cannot convert throws to the
        ' caller.
        If IsDBNull(sValue) OrElse sValue Is Nothing Then
            Return ""
        Else
            Return CStr(sValue)
        End If
    End Function

    ''' <summary>
    ''' 检查并返回Double数值。
    '''   检查DBNull None 和 ""
    '''   返回0
    '''   否则返回 Num
    ''' </summary>
    ''' <param name="nValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ConvertNullN(ByVal nValue As Object) As Double

        ' Unlike ConvertNull, an empty string also counts as missing, so "" gives 0.0 instead of
        ' failing in CDbl; text such as "abc" still throws from CDbl.
        If IsDBNull(nValue) OrElse nValue Is Nothing OrElse CStr(nValue) = "" Then
            Return 0.0
        Else
            Return CDbl(nValue)
        End If

    End Function


    ''' <summary>
    ''' 按键是否不合法（非数字），返回True或False，可作KeyPress的e.Handled
    ''' Function Name   : KeyNumber
    ''' </summary>
    ''' <param name="txt"></param>
    ''' <param name="Key_Ascii"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function KeyNumber(ByVal txt As TextBox, ByVal Key_Ascii As Short) As Boolean
 
        ' True means reject the key (usable as e.Handled) and False lets it through; Enter, Back
        ' and Escape are compared as Keys values because their codes 13, 8 and 27 equal the
        ' characters KeyPress delivers.
        Select Case Key_Ascii
            Case Keys.Enter
                ' Enter is replaced by a Tab keystroke so focus moves to the next control, and
                ' True swallows the original Enter.
                SendKeys.Send("{tab}")
                Return True
            Case Keys.Back, Keys.Escape
                Return False
            Case Else
        End Select

        '对负数小数点的处理
        If (Key_Ascii = 45) Then '键入负号，若已有负号、或输在开头处，或其它，不合法
            ' A minus (45) is allowed only with the caret at position 0, and only if the text has
            ' no minus yet or the whole text is selected and will be replaced. Example: "12" with
            ' caret at 0 accepts it, giving "-12"; "-12" with caret at 0 and nothing selected
            ' rejects it.
            If txt.SelectionStart = 0 Then
                If InStr(txt.Text, "-") <> 0 And txt.SelectionLength <> Len(txt.Text) Then Return True
                Return False
            Else
                Return True
            End If
        End If

        If (Key_Ascii = 46) Then '键入小数点，若已有小数点、不合法
            ' A dot (46) is accepted anywhere, but only once: "1.5" rejects a second dot unless
            ' the whole text is selected.
            If InStr(txt.Text, ".") <> 0 And txt.SelectionLength <> Len(txt.Text) Then Return True
            Return False
        End If

        ' Anything outside '0'..'9' (48 to 57) that reaches here is rejected, including other
        ' control characters such as those produced by Ctrl+C or Ctrl+V.
        If (Key_Ascii < 48 Or Key_Ascii > 57) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Shared Function CutZero(ByVal sStr As String) As String

        ' Val reads the leading number and the Double is turned back into a String, dropping
        ' surplus zeros: "12.500" gives "12.5", "007" gives "7", and text with no leading number
        ' gives "0".
        Return Val(sStr)

    End Function

    Public Shared Function ConvertBool(ByVal bValue As Object) As Short
        ' DBNull maps to 0; any other value is compared with True through late binding, so True
        ' gives 1 and False gives 0.
        If IsDBNull(bValue) Then
            Return 0
        ElseIf bValue = True Then
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' 取DNS解析到的第一个IP
    ''' </summary>
    ''' <param name="DnsStr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DnsToIP(ByVal DnsStr As String) As String
        Try
            ' The name or address is resolved and the first entry of AddressList is taken; its
            ' order comes from the resolver, so it can be IPv4 or IPv6. Any failure, including an
            ' empty list, yields "".
            Dim IpInfo As IPHostEntry = Dns.GetHostEntry(DnsStr)
            Dim ip As IPAddress = IpInfo.AddressList(0)
            Return ip.ToString()
        Catch
            Return ""
        End Try
    End Function

    ' Subroutine to kill a process
    Public Shared Sub KillProcess(ByVal pn As String)
        Dim pname As Process()
        Dim Cnt As Integer

        ' pn is the name of the process
        ' GetProcessesByName gives every process of that name; those without a main window are killed
        pname = Process.GetProcessesByName(pn)
        For Cnt = 0 To pname.Length - 1 Step 1
            ' Already exited processes are skipped, and only instances whose MainWindowTitle is
            ' empty are killed, so a copy showing a titled window is left running.
            If Not pname(Cnt).HasExited Then
                If pname(Cnt).MainWindowTitle = "" Then
                    ' DoEvents lets the calling UI process pending messages before each kill.
                    Application.DoEvents()
                    pname(Cnt).Kill()
                End If
            End If
        Next
    End Sub


    Public Shared Function DataSetToByte_BF(ByVal DataSet As DataSet) As Byte()


        Try

            ' Nothing is returned both for a null DataSet and when serialization throws, so
            ' callers cannot tell the two cases apart.
            If DataSet Is Nothing Then Return Nothing

            ' BinaryFormatter writes the DataSetSurrogate wrapper, not the DataSet itself; the
            ' reading side must cast back to DataSetSurrogate and call ConvertToDataSet.
            Dim surrogate As New DataSetSurrogate(DataSet)
            Dim ms As New MemoryStream
            Dim binFormat As New BinaryFormatter

            binFormat.Serialize(ms, surrogate)
            Dim ret As Byte() = ms.ToArray()

            ms.Close()
            surrogate = Nothing
            ms = Nothing
            binFormat = Nothing

            Return ret

        Catch
            Return Nothing
        End Try
    End Function


    Public Shared Function DataSetToByte_BF_ZIP(ByVal DataSet As DataSet) As Byte()


        Try

            If DataSet Is Nothing Then Return Nothing

            Dim ms As New MemoryStream
            ' The formatter writes into a zip stream layered on the memory stream, as one entry
            ' with a fixed name; ByteToDataSet_BF_ZIP reads only the first entry back.
            Dim z As New ZipOutputStream(ms)
            z.PutNextEntry(New ZipEntry("fennovex"))

            Dim binFormat As New BinaryFormatter
            Dim surrogate As New DataSetSurrogate(DataSet)

            binFormat.Serialize(z, surrogate)
            z.CloseEntry()
            ' Closing the zip stream finishes the entry and the archive; the bytes are taken from
            ' ms only after this, so the result holds the complete archive.
            z.Close()

            Dim ret As Byte() = ms.ToArray()

            ms.Close()
            ms = Nothing
            z = Nothing
            binFormat = Nothing
            surrogate = Nothing

            Return ret

        Catch
            Return Nothing
        End Try
    End Function


    Public Shared Function ByteToDataSet_BF(ByVal myData As Byte()) As DataSet


        Try

            ' Nothing in gives Nothing out; corrupt bytes, zipped input or a payload that is not a
            ' DataSetSurrogate also end in the Catch and return Nothing.
            If myData Is Nothing Then Return Nothing

            Dim ms As MemoryStream = New MemoryStream(myData)
            Dim binFormat As BinaryFormatter = New BinaryFormatter
            ' BinaryFormatter consults its Binder when mapping type names found in the stream to
            ' types, so it has to be set before Deserialize.
            binFormat.Binder = New DataSetSurrogateBinder
            Dim surrogate As DataSetSurrogate = CType(binFormat.Deserialize(ms), DataSetSurrogate)
            ' ConvertToDataSet rebuilds a DataSet from the surrogate; only the rebuilt DataSet is
            ' returned.
            Dim ret As DataSet = surrogate.ConvertToDataSet()

            ms.Close()
            surrogate = Nothing
            ms = Nothing
            binFormat = Nothing

            Return ret
        Catch
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' 字节型转dataset
    ''' </summary>
    ''' <param name="myData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ByteToDataSet_BF_ZIP(ByVal myData As Byte()) As DataSet


        Try

            If myData Is Nothing Then Return Nothing

            Dim ms As MemoryStream = New MemoryStream(myData)
            Dim binFormat As BinaryFormatter = New BinaryFormatter
            binFormat.Binder = New DataSetSurrogateBinder

            ' Input must come from DataSetToByte_BF_ZIP; GetNextEntry positions the zip stream at
            ' the first entry's data, so Deserialize reads the surrogate rather than zip headers.
            Dim z As ZipInputStream = New ZipInputStream(ms)
            z.GetNextEntry()
            Dim surrogate As DataSetSurrogate = CType(binFormat.Deserialize(z), DataSetSurrogate)
            Dim ret As DataSet = surrogate.ConvertToDataSet()

            ms.Close()
            surrogate = Nothing
            ms = Nothing
            binFormat = Nothing

            Return ret

        Catch
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' 获取硬盘序列号C盘
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetDiskSerialNumber() As String
        Dim sn As UInteger
        Dim dsearcher As ManagementObjectSearcher
        Dim diskobj As ManagementObject
        Try
            ' WMI query for the disk drive with Index 0, reading its signature into an unsigned
            ' integer. The loop keeps the last match; when no drive matches, sn stays 0 and the
            ' result is "0", not "". Query or conversion errors give "".
            dsearcher = New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive where index=0")
            For Each diskobj In dsearcher.Get()
                sn = diskobj("signature")
            Next
            GetDiskSerialNumber = sn.ToString
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' 获取CPU序列号
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetCPUSerialNumber() As String
        Dim dsearcher As ManagementObjectSearcher
        Dim dobj As ManagementObject
        Dim sn As String
        Try
            ' Reads ProcessorId of the processor whose DeviceID is CPU0; no match leaves "" and
            ' any error returns "".
            dsearcher = New ManagementObjectSearcher("SELECT * FROM Win32_Processor where DeviceID='CPU0'")
            sn = ""
            For Each dobj In dsearcher.Get()
                sn = dobj("ProcessorId")
            Next
            GetCPUSerialNumber = sn
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' 获取某项注册表值
    ''' </summary>
    ''' <param name="key"></param>
    ''' <param name="keyName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetRegSubKey(ByVal key As String, ByVal keyName As String) As String

        Dim KeyHand As RegistryKey
        Dim KeyValue As String

        Try
            ' Reading has side effects: under HKEY_CURRENT_USER the key is opened writable and,
            ' when the key or the value is missing, it is created with an empty string value so
            ' later reads find it. Because write access is requested, a key the user can only read
            ' makes the call return "".
            KeyHand = Registry.CurrentUser.OpenSubKey(key, True)
            If (KeyHand Is Nothing) Then
                '不存在则建立，默认值为空
                KeyHand = Registry.CurrentUser.CreateSubKey(key)
                KeyHand.SetValue(keyName, "")
                KeyValue = ""
            Else
                If (KeyHand.GetValue(keyName) Is Nothing) Then
                    KeyHand.SetValue(keyName, "")
                    KeyValue = ""
                Else
                    ' GetValue returns Object and the assignment converts it to String, so a DWORD
                    ' value comes back as its decimal text; a value that cannot convert ends in
                    ' the Catch with "".
                    KeyValue = KeyHand.GetValue(keyName)
                End If
            End If
            KeyHand.Close()
            Return KeyValue
        Catch
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' 写某项注册表值
    ''' </summary>
    ''' <param name="key"></param>
    ''' <param name="keyName"></param>
    ''' <param name="keyValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function SetRegSubKey(ByVal key As String, ByVal keyName As String, ByVal keyValue As String) As Boolean
        Dim KeyHand As RegistryKey

        Try
            ' Same creation rule as GetRegSubKey; True is returned after SetValue succeeds, and
            ' False if opening, creating or writing throws.
            KeyHand = Registry.CurrentUser.OpenSubKey(key, True)
            If (KeyHand Is Nothing) Then
                KeyHand = Registry.CurrentUser.CreateSubKey(key)
            End If
            KeyHand.SetValue(keyName, keyValue)
            SetRegSubKey = True
            KeyHand.Close()
        Catch
            Return False
        End Try

    End Function


    ''' <summary>
    ''' 是否可以连接数据库
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ConnectServer() As Boolean
        Dim mh As MySQLHelper
        mh = New MySQLHelper()
        ' The result is whatever MySQLHelper.OpenNoMsg reports; Close is then called on the same
        ' helper.
        ConnectServer = mh.OpenNoMsg()
        mh.Close()
    End Function


    Public Shared Function Spells(ByVal Word As String) As String
        Spells = ""
        ' Input is trimmed and each character is mapped through SpellHead; vbNullChar is stripped
        ' because characters without an initial come back as the empty Char. Example: "ab 1c"
        ' gives "ABC".
        Word = Trim(Word)
        For c As Integer = 1 To Len(Word)
            Spells = Replace(Spells & SpellHead(CChar(Mid(Word, c, 1))), vbNullChar, "")
        Next
    End Function

    Public Shared Function SpellHead(ByVal Word As Char) As Char
        Dim p As Integer
        ' Asc uses the system ANSI code page and can return negative codes for double-byte
        ' characters; only those reach the table. Each branch compares against a reference
        ' character, and the letter whose range holds the code is returned. No range gives I, U or
        ' V, and codes below the first reference give the empty Char.
        If Asc(Word) < 0 Then
            p = Asc(Word)
            If p < Asc("啊") Then
                SpellHead = ""
            ElseIf p >= Asc("啊") And p < Asc("芭") Then
                SpellHead = "A"
            ElseIf p >= Asc("芭") And p < Asc("擦") Then
                SpellHead = "B"
            ElseIf p >= Asc("擦") And p < Asc("搭") Then
                SpellHead = "C"
            ElseIf p >= Asc("搭") And p < Asc("蛾") Then
                SpellHead = "D"
            ElseIf p >= Asc("蛾") And p < Asc("发") Then
                SpellHead = "E"
            ElseIf p >= Asc("发") And p < Asc("噶") Then
                SpellHead = "F"
            ElseIf p >= Asc("噶") And p < Asc("哈") Then
                SpellHead = "G"
            ElseIf p >= Asc("哈") And p < Asc("击") Then
                SpellHead = "H"
            ElseIf p >= Asc("击") And p < Asc("喀") Then
                SpellHead = "J"
            ElseIf p >= Asc("喀") And p < Asc("垃") Then
                SpellHead = "K"
            ElseIf p >= Asc("垃") And p < Asc("妈") Then
                SpellHead = "L"
            ElseIf p >= Asc("妈") And p < Asc("拿") Then
                SpellHead = "M"
            ElseIf p >= Asc("拿") And p < Asc("哦") Then
                SpellHead = "N"
            ElseIf p >= Asc("哦") And p < Asc("啪") Then
                SpellHead = "O"
            ElseIf p >= Asc("啪") And p < Asc("期") Then
                SpellHead = "P"
            ElseIf p >= Asc("期") And p < Asc("然") Then
                SpellHead = "Q"
            ElseIf p >= Asc("然") And p < Asc("撒") Then
                SpellHead = "R"
            ElseIf p >= Asc("撒") And p < Asc("塌") Then
                SpellHead = "S"
            ElseIf p >= Asc("塌") And p < Asc("挖") Then
                SpellHead = "T"
            ElseIf p >= Asc("挖") And p < Asc("昔") Then
                SpellHead = "W"
            ElseIf p >= Asc("昔") And p < Asc("压") Then
                SpellHead = "X"
            ElseIf p >= Asc("压") And p < Asc("匝") Then
                SpellHead = "Y"
            ElseIf p >= Asc("匝") Then
                SpellHead = "Z"
            End If
        Else
            ' Single-byte letters are upper-cased; digits, spaces and punctuation match no branch
            ' and leave the default Char, which Spells removes.
            If UCase(Word) <= "Z" And UCase(Word) >= "A" Then SpellHead = UCase(Word)
        End If
    End Function


    Public Shared Function GetRGBColor(ByVal strRGB As String) As System.Drawing.Color
        Try
            ' Parses "r,g,b" around the first and last comma. Example "255,128,0": first comma at
            ' 3 gives r = "255"; Mid from 5 for 7-3-1 = 3 chars gives g = "128"; Mid from 9 gives
            ' b = "0". Missing commas, non-numbers or components outside 0 to 255 throw, and White
            ' is returned.
            Dim r As Integer = CInt(Left(strRGB, strRGB.IndexOf(",")))

            Dim g As Integer = CInt(Mid(strRGB, strRGB.IndexOf(",") + 2, strRGB.LastIndexOf(",") - strRGB.IndexOf(",") - 1))

            Dim b As Integer = CInt(Mid(strRGB, strRGB.LastIndexOf(",") + 2))
            Return Color.FromArgb(r, g, b)
        Catch
            Return Color.White
        End Try
    End Function

    Public Shared Function StringToCode128(ByVal input As String) As String
        Dim output As String
        Dim checkSum As Char
        Try
            Dim checkSumTotal As Int64, valueIn As Object
            Dim inputPos As Short, inputAscii As Integer
            ' Code 128 style weighted checksum: start at 104, add each character's value (ASCII
            ' minus 32, or plus 64 for control characters) times its 1-based position, then take
            ' modulo 103. Example "AB": 104 + 33×1 + 34×2 = 205, 205 mod 103 = 102, which lands in
            ' the Select below; "1": 104 + 17 = 121, mod 103 = 18, plus 32 gives "2".
            checkSumTotal = 104
            For inputPos = CShort(1) To CShort(input.Length)
                inputAscii = Asc(input.Substring(inputPos - CShort(1), 1))
                If inputAscii >= 32 Then
                    checkSumTotal = checkSumTotal + ((inputAscii - 32) * inputPos)
                Else
                    checkSumTotal = checkSumTotal + ((inputAscii + 64) * inputPos)
                End If
            Next
            valueIn = (checkSumTotal Mod 103)
            ' Checksums 95 to 102 map to fixed characters above printable ASCII; lower values
            ' become Chr(value + 32).
            If valueIn >= 95 Then
                Select Case valueIn
                    Case 95
                        checkSum = "Ã"
                    Case 96
                        checkSum = "Ä"
                    Case 97
                        checkSum = "Å"
                    Case 98
                        checkSum = "Æ"
                    Case 99
                        checkSum = "Ç"
                    Case 100
                        checkSum = "È"
                    Case 101
                        checkSum = "É"
                    Case 102
                        checkSum = "Ê"
                End Select
            Else
                valueIn += 32
                checkSum = Chr(valueIn)
            End If
            ' The input and checksum are wrapped in a fixed leading and trailing character. An
            ' empty input still gets a checksum: 104 mod 103 = 1, which gives "!". Errors show a
            ' message box and return "".
            output = "Ì" & input & checkSum.ToString & "Î"
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.NewLine & ex.StackTrace)
            output = String.Empty
        Finally
        End Try
        Return output
    End Function

    Public Shared Function xx_to_dx(ByVal xx As Double) As String

        Dim bNeg As Boolean

        ' The sign is recorded, the amount made positive, and the negative marker is prefixed at
        ' the end.
        If xx >= 0 Then bNeg = False Else bNeg = True

        xx = Math.Abs(xx)
        Dim sNum As String = "角元拾佰仟万拾佰仟亿拾佰仟"
        Dim sYuan As String = "壹贰叁肆伍陆柒捌玖"
        Dim s As String
        Dim s1 As String
        Dim i As Short, k As Integer, m As Integer

        ' The amount is rounded to whole fen. Fourteen digits is the length of sNum plus the fen
        ' digit; longer values only trigger a warning, and the conversion then continues.
        s = Format(xx * 100, "0")
        If Len(s) > 14 Then
            MsgBox("数位超过千亿,不能转为大写.")
        End If

        ' The last digit is fen; nonzero gives its numeral plus 分, zero gives the 正 ending.
        If Right(s, 1) <> "0" Then
            s1 = Mid(sYuan, Val(Right(s, 1)), 1) & "分"
        Else
            s1 = "正"
        End If

        s = Left(s, Len(s) - 1)

        ' i indexes sNum from 角 upward as digits are consumed right to left. Example 12.5: s =
        ' "1250", the 0 gives "正", then 5 gives "伍角正", 2 gives "贰元伍角正" and 1 gives "壹拾贰元伍角正".
        i = 1
        Do While s <> ""
            k = Val(Right(s, 1))
            s = Left(s, Len(s) - 1)
            ' A run of zeros collapses into one 零, while the units at positions 2, 6 and 10 (元, 万,
            ' 亿) are still emitted during the skip so group boundaries survive. Example 100: s =
            ' "10000" gives "壹佰元零正", which the line after the loop turns into "壹佰元正"; 1.05 gives
            ' "壹元零伍分".
            If k = 0 Then
                s1 = "零" & s1
                Do
                    If i = 2 Or i = 6 Or i = 10 Then
                        s1 = Mid(sNum, i, 1) & s1
                    End If
                    i = i + 1
                    k = Val(Right(s, 1))
                    s = Left(s, Len(s) - 1)

                Loop Until k <> 0

            End If
            s1 = Mid(sYuan, k, 1) & Mid(sNum, i, 1) & s1
            i = i + 1
        Loop

        ' When nothing but zeros follows the last nonzero digit, the dangling 零 before 正 is
        ' removed.
        If Right(s1, 2) = "零正" Then s1 = Left(s1, Len(s1) - 2) & "正"

        If bNeg = True Then
            s1 = "负" & s1
        End If

        xx_to_dx = s1

    End Function


    ''' <summary>
    ''' 用于打印时将规格和材质连接起来
    ''' </summary>
    ''' <param name="p_spec">规格</param>
    ''' <param name="material">材质</param>
    ''' <param name="open_way">开窗方式</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AppendStr(ByVal p_spec As String, ByVal material As String, ByVal open_way As String) As String
        ' Each non-empty part is appended after a "/": ("A","B","") gives "A/B" and ("A","","C")
        ' gives "A/C".
        If Not material = "" Then
            p_spec = p_spec & "/" & material
        End If
        If Not open_way = "" Then
            p_spec = p_spec & "/" & open_way
        End If

        Return p_spec

    End Function

    ''' <summary>
    ''' 将金额转为语音字符串
    ''' </summary>
    ''' <param name="total"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function TotalToWavString(ByVal total As Decimal) As String

        Dim bai As Int16
        Dim shi As Int16
        Dim ge As Int16
        Dim jiao As Int16
        Dim fen As Int16
        Dim voice As String
        Dim qian As Int16

        voice = ""

        ' Format rounds to two decimals and the text converts back to Decimal; amounts above 9999
        ' return "".
        total = Format(total, "#0.00")

        If total > 9999 Then
            Return ""
        End If

        ' Working in cents, each digit is peeled off by subtracting its place value before the
        ' next. Example 1234.56 gives 123456, then qian 1, bai 2, shi 3, ge 4, jiao 5, fen 6.
        total = total * 100
        qian = ((total - total Mod 100000) / 100000)
        total = total - (qian * 100000)

        bai = ((total - total Mod 10000) / 10000)
        total = total - (bai * 10000)

        shi = ((total - total Mod 1000) / 1000)
        total = total - (shi * 1000)

        ge = ((total - total Mod 100) / 100)
        total = total - (ge * 100)

        jiao = ((total - total Mod 10) / 10)
        total = total - (jiao * 10)
        fen = total

        ' Each clip path is preceded by a line break, so the result starts with one. Zero digits
        ' add no clip, while the yuan clip is always added. Example 1005 gives the clips 1, qian,
        ' 5, yuan.
        If qian <> 0 Then
            voice = voice & "" & ControlChars.NewLine & "/sound/" & qian.ToString & ".wav"
            voice = voice & "" & ControlChars.NewLine & "/sound/qian.wav"
        End If

        If bai <> 0 Then
            voice = voice & "" & ControlChars.NewLine & "/sound/" & bai.ToString & ".wav"
            voice = voice & "" & ControlChars.NewLine & "/sound/bai.wav"
        End If

        If shi <> 0 Then
            voice = voice & "" & ControlChars.NewLine & "/sound/" & shi.ToString & ".wav"
            voice = voice & "" & ControlChars.NewLine & "/sound/shi.wav"
        End If

        If ge <> 0 Then
            voice = voice & "" & ControlChars.NewLine & "/sound/" & ge.ToString & ".wav"
        End If

        voice = voice & "" & ControlChars.NewLine & "/sound/yuan.wav"

        If jiao <> 0 Then
            voice = voice & "" & ControlChars.NewLine & "/sound/" & jiao.ToString & ".wav"
            voice = voice & "" & ControlChars.NewLine & "/sound/jiao.wav"
        End If

        If fen <> 0 Then
            voice = voice & "" & ControlChars.NewLine & "/sound/" & fen.ToString & ".wav"
            voice = voice & "" & ControlChars.NewLine & "/sound/fen.wav"
        End If

        Return voice

    End Function

    ''' <summary>
    ''' 获取自定义页面大小的常量
    ''' </summary>
    ''' <param name="pName"></param>
    ''' <returns></returns> 
    ''' <remarks></remarks>
    Public Shared Function GetMyPageSize(ByVal pName As String) As Short
        ' A new PrintDocument carries the default printer's settings; the RawKind of the last
        ' paper size whose name matches exactly is returned, or 1 when none matches.
        Dim p As New Printing.PrintDocument '定义一个printDocument的实例
        Dim i As Integer
        GetMyPageSize = 1
        For i = 0 To p.PrinterSettings.PaperSizes.Count - 1
            If p.PrinterSettings.PaperSizes.Item(i).PaperName = pName Then
                GetMyPageSize = p.PrinterSettings.PaperSizes.Item(i).RawKind
            End If
        Next
    End Function

    ''' <summary>
    ''' 格式化DateStr，并返回时间字符串
    ''' </summary>
    ''' <param name="DateStr">yyMMddHHmm</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function FormatDateStr(ByRef DateStr As String) As String
        ' Mid returns "" past the end instead of failing, so short input still gets every
        ' separator. Example "0102030405" gives "01-02-03 04:05". DateStr is ByRef but not
        ' modified.
        Return (Mid(DateStr, 1, 2) & "-" & Mid(DateStr, 3, 2) & "-" & Mid(DateStr, 5, 2) & " " & Mid(DateStr, 7, 2) & ":" & Mid(DateStr, 9, 2))
    End Function

    ''' <summary>
    ''' 格式化DateStr，并返回时间字符串
    ''' </summary>
    ''' <param name="DateStr">HHmm</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function FormatTimeStr(ByRef DateStr As String) As String
        ' "0930" gives "09:30"; input shorter than four characters still gets the colon.
        Return (Mid(DateStr, 1, 2) & ":" & Mid(DateStr, 3, 2))
    End Function

    ''' <summary>
    ''' 将字节型转换为Hex字符串+0x
    ''' </summary>
    ''' <param name="Source"></param>
    ''' <param name="wrlen"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function MyHexToStr(ByRef Source() As Byte, ByVal wrlen As Long) As String
        MyHexToStr = ""
        Dim i As Long
        Dim TmpByte As Byte
        ' Covers the first wrlen bytes and emits two upper-case hex digits per byte with no prefix
        ' or separator; wrlen beyond the array throws. Fix(b/16) gives the high nibble and Mod 16
        ' the low one, and values above 9 become Chr(n + 55), i.e. A to F. Example 171 gives "AB".
        For i = 0 To (wrlen - 1)
            TmpByte = Fix((Source(i) / 16))
            If TmpByte > 9 Then
                MyHexToStr = MyHexToStr & Chr(TmpByte + 64 - 9)
            Else
                MyHexToStr = MyHexToStr & Chr(TmpByte + 48)
            End If
            TmpByte = Source(i) Mod 16
            If TmpByte > 9 Then
                MyHexToStr = MyHexToStr & Chr(TmpByte + 64 - 9)
            Else
                MyHexToStr = MyHexToStr & Chr(TmpByte + 48)
            End If
        Next i
    End Function

    ''' <summary>
    ''' 将字节型转换为Hex字符串+0x
    ''' </summary>
    ''' <param name="Source"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function MyHexToStr(ByRef Source As Byte) As String
        Dim TmpByte As Byte
        MyHexToStr = ""
        ' Single-byte form of the same conversion: 10 gives "0A".
        TmpByte = Fix((Source / 16))
        If TmpByte > 9 Then
            MyHexToStr = MyHexToStr & Chr(TmpByte + 64 - 9)
        Else
            MyHexToStr = MyHexToStr & Chr(TmpByte + 48)
        End If
        TmpByte = Source Mod 16
        If TmpByte > 9 Then
            MyHexToStr = MyHexToStr & Chr(TmpByte + 64 - 9)
        Else
            MyHexToStr = MyHexToStr & Chr(TmpByte + 48)
        End If
    End Function

    ''' <summary>
    ''' 将字符串转换为字节型
    ''' </summary>
    ''' <param name="NumStr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function MyStrToByte(ByRef NumStr As String) As Byte
        Dim TmpByte As Byte
        ' NumStr is ByRef, so the left padding is written back: a caller passing "5" is left
        ' holding "05". Only the first two characters count, and only 0-9 and upper-case A-F add
        ' value. Example "1F" gives 31, while "1f" gives 16.
        Do While Len(NumStr) < 2
            NumStr = "0" & NumStr
        Loop
        TmpByte = Asc(Mid(NumStr, 1, 1))
        If TmpByte - Asc("A") >= 0 And TmpByte - Asc("A") < 6 Then MyStrToByte = (TmpByte - Asc("A") + 10) * 16
        If TmpByte - Asc("0") >= 0 And TmpByte - Asc("0") <= 9 Then MyStrToByte = (TmpByte - Asc("0")) * 16
        TmpByte = Asc(Mid(NumStr, 2, 1))
        If TmpByte - Asc("A") >= 0 And TmpByte - Asc("A") < 6 Then MyStrToByte = MyStrToByte + (TmpByte - Asc("A") + 10)
        If TmpByte - Asc("0") >= 0 And TmpByte - Asc("0") <= 9 Then MyStrToByte = MyStrToByte + (TmpByte - Asc("0"))
    End Function

    ''' <summary>
    ''' C++ VARPTR 取指针，变量地址
    ''' </summary>
    ''' <param name="o">变量</param>
    ''' <returns>变量的地址</returns>
    ''' <remarks></remarks>
    Public Shared Function VarPtr(ByVal o As Object) As Long

        ' Alloc throws for an object without blittable layout. The handle is freed before
        ' returning, so the object is no longer pinned once the caller has the address.
        Dim g As GCHandle = GCHandle.Alloc(o, GCHandleType.Pinned)
        Dim ret As Long = g.AddrOfPinnedObject.ToInt64
        g.Free()
        Return ret

    End Function

    ''' <summary>
    ''' 设置系统时间
    ''' </summary>
    ''' <param name="ddate"></param>
    ''' <remarks></remarks>
    Public Shared Sub SetSystemTime(ByVal ddate As Date)
        ' Assigning the Visual Basic Today and TimeOfDay properties sets the system clock, date
        ' first and then time. Each part is formatted and parsed back with CType under the current
        ' culture. There is no Try, so a missing privilege throws to the caller.
        Today = CType(Format(ddate, "yyyy-MM-dd"), Date) '设置系统时间
        TimeOfDay = CType(Format(ddate, "HH:mm:ss"), Date)
    End Sub

End Class
