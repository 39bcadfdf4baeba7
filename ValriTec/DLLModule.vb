' Converts fixed-layout byte records between three forms: the module-level structures MyKey and
' MyKey103, the 24-byte Keys buffer, and uppercase hex text with two characters per byte. MyKey
' moves to and from Keys through StrucToKeys and KeysToStruc, and to and from a 48-character
' string through StructToString and StringToStruc, all in one shared field order. MyKey103 is a
' 48-byte record whose last two bytes are check values: KeyStruc103XOR and KeyStruc103Add fill
' them from the first 46 bytes, then Struc103ToStr writes 96 hex characters and StrToStruc103
' reads them back. Each structure's Initialize must run before these routines touch its arrays,
' and since every routine works on the shared globals, one caller's fill-then-convert sequence
' must not be interleaved with another's.
Option Strict Off
Option Explicit On
Module DLLModule
	''' <summary>
	''' A 24-byte record in declaration order (1 + 3 + 1 + 1 + 1 + 1 + 1 + 5 + 5 + 2 + 2 + 1), which
	''' is the byte order StrucToKeys, StructToString and StringToStruc all follow; each
	''' VBFixedArray upper bound is one less than its MarshalAs SizeConst, so HotelID has 3
	''' elements, inlined as 3 bytes when marshaled.
	''' </summary>
	Public Structure KeyStruc
		Dim cardtype As Byte
		<VBFixedArray(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=3)> Dim HotelID() As Byte
		Dim AreaID As Byte
		Dim FloorID As Byte
		Dim roomid As Byte
		Dim CardID As Byte
		Dim OffOn As Byte
		<VBFixedArray(4), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=5)> Dim SDate() As Byte
		<VBFixedArray(4), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=5)> Dim EDate() As Byte
		<VBFixedArray(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=2)> Dim STime() As Byte
		<VBFixedArray(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=2)> Dim ETime() As Byte
		Dim FloorCot As Byte
        ''' <summary>
        ''' Array fields of a structure start as Nothing, so this must run on MyKey before any
        ''' routine indexes HotelID, the dates or the times, or those accesses throw
        ''' NullReferenceException; ReDim without Preserve also zeroes any values already held.
        ''' </summary>
        Public Sub Initialize()
            ReDim HotelID(2)
            ReDim SDate(4)
            ReDim EDate(4)
            ReDim STime(1)
            ReDim ETime(1)
        End Sub
    End Structure

    ''' <summary>
    ''' A 48-byte record: 2 single bytes, then HotelID 3, STime 2, ETime 2, SDate 5, EDate 5, EDate2
    ''' 2, five groups of four room bytes (20), EmptyData 5, and the two check bytes; this field
    ''' order is the one used by both check routines, Struc103ToStr and StrToStruc103.
    ''' </summary>
    Public Structure KeyStruc103
        Dim CardType As Byte
        Dim CardID As Byte
        <VBFixedArray(2)> Dim HotelID() As Byte
        <VBFixedArray(1)> Dim STime() As Byte
        <VBFixedArray(1)> Dim ETime() As Byte
        <VBFixedArray(4)> Dim SDate() As Byte
        <VBFixedArray(4)> Dim EDate() As Byte
        <VBFixedArray(1)> Dim EDate2() As Byte
        Dim AreaID As Byte
        Dim FloorID As Byte
        Dim RoomID As Byte
        Dim ChildRoom As Byte
        Dim AreaID2 As Byte
        Dim FloorID2 As Byte
        Dim RoomID2 As Byte
        Dim ChildRoom2 As Byte
        Dim AreaID3 As Byte
        Dim FloorID3 As Byte
        Dim RoomID3 As Byte
        Dim ChildRoom3 As Byte
        Dim AreaID4 As Byte
        Dim FloorID4 As Byte
        Dim RoomID4 As Byte
        Dim ChildRoom4 As Byte
        Dim AreaID5 As Byte
        Dim FloorID5 As Byte
        Dim RoomID5 As Byte
        Dim ChildRoom5 As Byte
        <VBFixedArray(4)> Dim EmptyData() As Byte
        Dim DataXOR As Byte
        Dim DataAdd As Byte
        ''' <summary>
        ''' Same requirement as KeyStruc.Initialize: the arrays, including EmptyData, which takes
        ''' part in both checks, are Nothing until this runs on MyKey103.
        ''' </summary>
        Public Sub Initialize()
            ReDim HotelID(2)
            ReDim STime(1)
            ReDim ETime(1)
            ReDim SDate(4)
            ReDim EDate(4)
            ReDim EDate2(1)
            ReDim EmptyData(4)
        End Sub
    End Structure

    ''' <summary>
    ''' Marshals to 8 bytes in field order: two single bytes, then the 6-byte RDate.
    ''' </summary>
    Public Structure TYOpenRec
        Dim cardtype As Byte
        Dim CardID As Byte
        <VBFixedArray(5), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=6)> Dim RDate() As Byte
        Public Sub Initialize()
            ReDim RDate(5)
        End Sub
    End Structure

    ''' <summary>
    ''' Marshals to 7 bytes in field order: 3-byte HotelID, then four single bytes.
    ''' </summary>
    Public Structure TYDataInfo
        <VBFixedArray(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=3)> Dim HotelID() As Byte
        Dim AreaID As Byte
        Dim FloorID As Byte
        Dim roomid As Byte
        Dim RecordSum As Byte
        Public Sub Initialize()
            ReDim HotelID(2)
        End Sub
    End Structure

    ''' <summary>
    ''' Shared working record for StrucToKeys, KeysToStruc, StructToString and StringToStruc; none
    ''' of them takes a record as a parameter.
    ''' </summary>
    Public MyKey As KeyStruc
    Public DeviceAddr As Integer
    ''' <summary>
    ''' Upper bound 23 gives 24 elements, exactly one per byte of KeyStruc, indexed in its field
    ''' order.
    ''' </summary>
    Public Keys(23) As Byte
    Public MyKey103 As KeyStruc103
    ''' <summary>
    ''' Five distinct Short codes, 1 through 5.
    ''' </summary>
    Public Const conGuest As Short = 1
    Public Const conWaiter As Short = 2
    Public Const conClear As Short = 3
    Public Const conManage As Short = 4
    Public Const conWarn As Short = 5
    ''' <summary>
    ''' Flattens MyKey into Keys: index 0 is cardtype, 1 to 3 HotelID, 4 to 8 the single bytes, 9 to
    ''' 13 SDate, 14 to 18 EDate, 19 and 20 STime, 21 and 22 ETime, 23 FloorCot.
    ''' </summary>
    Public Sub StrucToKeys()
        Keys(0) = MyKey.cardtype
        Keys(1) = MyKey.HotelID(0)
        Keys(2) = MyKey.HotelID(1)
        Keys(3) = MyKey.HotelID(2)
        Keys(4) = MyKey.AreaID
        Keys(5) = MyKey.FloorID
        Keys(6) = MyKey.roomid
        Keys(7) = MyKey.CardID
        Keys(8) = MyKey.OffOn
        Keys(9) = MyKey.SDate(0)
        Keys(10) = MyKey.SDate(1)
        Keys(11) = MyKey.SDate(2)
        Keys(12) = MyKey.SDate(3)
        Keys(13) = MyKey.SDate(4)
        Keys(14) = MyKey.EDate(0)
        Keys(15) = MyKey.EDate(1)
        Keys(16) = MyKey.EDate(2)
        Keys(17) = MyKey.EDate(3)
        Keys(18) = MyKey.EDate(4)
        Keys(19) = MyKey.STime(0)
        Keys(20) = MyKey.STime(1)
        Keys(21) = MyKey.ETime(0)
        Keys(22) = MyKey.ETime(1)
        Keys(23) = MyKey.FloorCot
    End Sub

    ''' <summary>
    ''' Exact inverse of StrucToKeys using the same index map, so a round trip through Keys leaves
    ''' MyKey's bytes unchanged; MyKey must be initialized first or the array writes fail.
    ''' </summary>
    Public Sub KeysToStruc()
        MyKey.cardtype = Keys(0)
        MyKey.HotelID(0) = Keys(1)
        MyKey.HotelID(1) = Keys(2)
        MyKey.HotelID(2) = Keys(3)
        MyKey.AreaID = Keys(4)
        MyKey.FloorID = Keys(5)
        MyKey.roomid = Keys(6)
        MyKey.CardID = Keys(7)
        MyKey.OffOn = Keys(8)
        MyKey.SDate(0) = Keys(9)
        MyKey.SDate(1) = Keys(10)
        MyKey.SDate(2) = Keys(11)
        MyKey.SDate(3) = Keys(12)
        MyKey.SDate(4) = Keys(13)
        MyKey.EDate(0) = Keys(14)
        MyKey.EDate(1) = Keys(15)
        MyKey.EDate(2) = Keys(16)
        MyKey.EDate(3) = Keys(17)
        MyKey.EDate(4) = Keys(18)
        MyKey.STime(0) = Keys(19)
        MyKey.STime(1) = Keys(20)
        MyKey.ETime(0) = Keys(21)
        MyKey.ETime(1) = Keys(22)
        MyKey.FloorCot = Keys(23)
    End Sub
    ''' <summary>
    ''' Splits a digit string into 2-character pieces, for example "2403151230" becomes "24-03-15
    ''' 12:30"; a shorter input keeps the separators and Mid returns empty or partial pieces for the
    ''' missing positions.
    ''' </summary>
    Public Function FormatDateStr(ByRef DateStr As String) As String
        FormatDateStr = Mid(DateStr, 1, 2) & "-" & Mid(DateStr, 3, 2) & "-" & Mid(DateStr, 5, 2) & " " & Mid(DateStr, 7, 2) & ":" & Mid(DateStr, 9, 2)
    End Function
    ''' <summary>
    ''' Inserts a colon after the first two characters, for example "1230" becomes "12:30";
    ''' characters after the fourth are dropped.
    ''' </summary>
    Public Function FormatTimeStr(ByRef DateStr As String) As String
        FormatTimeStr = Mid(DateStr, 1, 2) & ":" & Mid(DateStr, 3, 2)
    End Function
    ''' <summary>
    ''' Writes the first wrlen bytes of Source as uppercase hex, two characters per byte, for
    ''' example bytes 171 and 5 give "AB05"; wrlen of zero or less returns an empty string, and
    ''' wrlen beyond Source's length throws IndexOutOfRangeException.
    ''' </summary>
    Public Function MyHexToStr(ByRef Source() As Byte, ByVal wrlen As Long) As String
        Dim i As Long
        Dim OutStr As String
        Dim srclen As Long
        Dim Scratch As Byte
        OutStr = ""
        srclen = 0

        ' srclen is always 0, so conversion always starts at Source(0).
        For i = srclen To wrlen - 1
            ' Floating division truncated by Fix gives the high nibble: 171 / 16 = 10.6875, which
            ' becomes 10.
            Scratch = Fix(Source(i) / 16)
            If Scratch > 9 Then
                ' Digit values 10 to 15 map to codes 65 to 70 (10 + 64 - 9 = 65), that is "A" to
                ' "F", always uppercase, which MyStrToByte needs to read them back.
                OutStr = OutStr & Chr(Scratch + Asc("@") - 9)
            Else
                OutStr = OutStr & Chr(Scratch + Asc("0"))
            End If
            ' The remainder gives the low nibble: 171 Mod 16 = 11, written as "B".
            Scratch = Source(i) Mod 16
            If Scratch > 9 Then
                OutStr = OutStr & Chr(Scratch + Asc("@") - 9)
            Else
                OutStr = OutStr & Chr(Scratch + Asc("0"))
            End If
        Next i
        MyHexToStr = OutStr
    End Function

    ''' <summary>
    ''' Single-byte overload with the same nibble logic; the result always has two characters, with
    ''' a leading zero where needed, for example 5 gives "05" and 255 gives "FF".
    ''' </summary>
    Public Function MyHexToStr(ByRef Source As Byte) As String
        Dim OutStr As String
        Dim Scratch As Byte
        OutStr = ""
        Scratch = Fix(Source / 16)
        If Scratch > 9 Then
            OutStr = OutStr & Chr(Scratch + Asc("@") - 9)
        Else
            OutStr = OutStr & Chr(Scratch + Asc("0"))
        End If
        Scratch = Source Mod 16
        If Scratch > 9 Then
            OutStr = OutStr & Chr(Scratch + Asc("@") - 9)
        Else
            OutStr = OutStr & Chr(Scratch + Asc("0"))
        End If
        MyHexToStr = OutStr
    End Function

    ''' <summary>
    ''' Parses the first two characters as a hex byte, high nibble first, for example "3C" gives 3 *
    ''' 16 + 12 = 60; it is the inverse of MyHexToStr for the uppercase text that function produces.
    ''' </summary>
    Public Function MyStrToByte(ByRef NumStr As String) As Byte
        Dim bScratch As Byte
        ' Left-pads to two characters, so "5" is read as "05" (5) and an empty string as "00" (0);
        ' because NumStr is ByRef, a variable passed in is lengthened in place.
        While Len(NumStr) < 2
            NumStr = "0" & NumStr
        End While
        bScratch = Asc(Mid(NumStr, 1, 1))
        ' Only "0" to "9" and uppercase "A" to "F" are matched; any other character, including
        ' lowercase "a" to "f", adds nothing, and an unmatched first character leaves the result
        ' at its default of 0.
        If bScratch - Asc("A") >= 0 And bScratch - Asc("A") < 6 Then MyStrToByte = (bScratch - Asc("A") + 10) * 16
        If bScratch - Asc("0") >= 0 And bScratch - Asc("0") <= 9 Then MyStrToByte = (bScratch - Asc("0")) * 16
        ' Characters after the second are ignored, so "3C9" still gives 60.
        bScratch = Asc(Mid(NumStr, 2, 1))
        If bScratch - Asc("A") >= 0 And bScratch - Asc("A") < 6 Then MyStrToByte = MyStrToByte + (bScratch - Asc("A") + 10)
        If bScratch - Asc("0") >= 0 And bScratch - Asc("0") <= 9 Then MyStrToByte = MyStrToByte + (bScratch - Asc("0"))
    End Function

    ''' <summary>
    ''' Pins o with a GCHandle, reads the address of its data, frees the handle and returns that
    ''' address; a value type passed in is boxed first, so the address is that of the boxed object,
    ''' and Alloc with Pinned throws for objects that cannot be pinned.
    ''' </summary>
    Public Function VarPtr(ByVal o As Object) As IntPtr
        Dim PinHandle As Runtime.InteropServices.GCHandle
        Dim Ptr As IntPtr
        PinHandle = Runtime.InteropServices.GCHandle.Alloc(o, Runtime.InteropServices.GCHandleType.Pinned)
        Ptr = PinHandle.AddrOfPinnedObject
        PinHandle.Free()
        VarPtr = Ptr
    End Function

    ''' <summary>
    ''' Produces 48 hex characters for MyKey in the same field order as Keys; the Substring pieces
    ''' rejoin each MStr in its original order, so the output equals plain concatenation, and byte n
    ''' sits at character position 2n + 1, which is where StringToStruc reads it.
    ''' </summary>
    Public Function StructToString() As String
        Dim MStr As String
        MStr = MyHexToStr(MyKey.cardtype)
        StructToString = MStr
        MStr = MyHexToStr(MyKey.HotelID, 3)
        StructToString = StructToString & MStr.Substring(0, 2) & MStr.Substring(2, 2) & MStr.Substring(4, 2)
        MStr = MyHexToStr(MyKey.AreaID)
        StructToString = StructToString + MStr
        MStr = MyHexToStr(MyKey.FloorID)
        StructToString = StructToString + MStr
        MStr = MyHexToStr(MyKey.roomid)
        StructToString = StructToString + MStr
        StructToString = StructToString + MyHexToStr(MyKey.CardID)
        StructToString = StructToString + MyHexToStr(MyKey.OffOn)
        MStr = MyHexToStr(MyKey.SDate, 5)
        StructToString = StructToString & MStr.Substring(0, 2) & MStr.Substring(2, 2) & MStr.Substring(4, 2) & MStr.Substring(6, 2) & MStr.Substring(8, 2)
        MStr = MyHexToStr(MyKey.EDate, 5)
        StructToString = StructToString & MStr.Substring(0, 2) & MStr.Substring(2, 2) & MStr.Substring(4, 2) & MStr.Substring(6, 2) & MStr.Substring(8, 2)
        MStr = MyHexToStr(MyKey.STime, 2)
        StructToString = StructToString & MStr.Substring(0, 2) & MStr.Substring(2, 2)
        MStr = MyHexToStr(MyKey.ETime, 2)
        StructToString = StructToString & MStr.Substring(0, 2) & MStr.Substring(2, 2)
        MStr = MyHexToStr(MyKey.FloorCot)
        StructToString = StructToString + MStr
    End Function

    ''' <summary>
    ''' Reads MyKey back from text written by StructToString: byte n (counting from 0) is parsed
    ''' from the two characters starting at position 2n + 1, and characters after the 48th are
    ''' ignored.
    ''' </summary>
    Public Sub StringToStruc(ByVal KeyData As String)
        ' Input shorter than 48 characters returns without changing any field of MyKey and without
        ' any signal to the caller.
        If Len(KeyData) < 48 Then Exit Sub
        MyKey.cardtype = MyStrToByte(Mid(KeyData, 1, 2))
        MyKey.HotelID(0) = MyStrToByte(Mid(KeyData, 3, 2))
        MyKey.HotelID(1) = MyStrToByte(Mid(KeyData, 5, 2))
        MyKey.HotelID(2) = MyStrToByte(Mid(KeyData, 7, 2))
        MyKey.AreaID = MyStrToByte(Mid(KeyData, 9, 2))
        MyKey.FloorID = MyStrToByte(Mid(KeyData, 11, 2))
        MyKey.roomid = MyStrToByte(Mid(KeyData, 13, 2))
        MyKey.CardID = MyStrToByte(Mid(KeyData, 15, 2))
        MyKey.OffOn = MyStrToByte(Mid(KeyData, 17, 2))
        MyKey.SDate(0) = MyStrToByte(Mid(KeyData, 19, 2))
        MyKey.SDate(1) = MyStrToByte(Mid(KeyData, 21, 2))
        MyKey.SDate(2) = MyStrToByte(Mid(KeyData, 23, 2))
        MyKey.SDate(3) = MyStrToByte(Mid(KeyData, 25, 2))
        MyKey.SDate(4) = MyStrToByte(Mid(KeyData, 27, 2))
        MyKey.EDate(0) = MyStrToByte(Mid(KeyData, 29, 2))
        MyKey.EDate(1) = MyStrToByte(Mid(KeyData, 31, 2))
        MyKey.EDate(2) = MyStrToByte(Mid(KeyData, 33, 2))
        MyKey.EDate(3) = MyStrToByte(Mid(KeyData, 35, 2))
        MyKey.EDate(4) = MyStrToByte(Mid(KeyData, 37, 2))
        MyKey.STime(0) = MyStrToByte(Mid(KeyData, 39, 2))
        MyKey.STime(1) = MyStrToByte(Mid(KeyData, 41, 2))
        MyKey.ETime(0) = MyStrToByte(Mid(KeyData, 43, 2))
        MyKey.ETime(1) = MyStrToByte(Mid(KeyData, 45, 2))
        MyKey.FloorCot = MyStrToByte(Mid(KeyData, 47, 2))
    End Sub

    ''' <summary>
    ''' DataXOR is the XOR of the first 46 bytes of MyKey103, everything except the two check bytes,
    ''' so running this again gives the same value; XOR does not depend on order, for example
    ''' CardType &amp;H12 and CardID &amp;H34 start the chain at &amp;H26.
    ''' </summary>
    Public Sub KeyStruc103XOR()
        MyKey103.DataXOR = MyKey103.CardType Xor MyKey103.CardID
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.HotelID(0)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.HotelID(1)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.HotelID(2)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.STime(0)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.STime(1)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.ETime(0)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.ETime(1)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.SDate(0)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.SDate(1)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.SDate(2)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.SDate(3)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.SDate(4)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.EDate(0)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.EDate(1)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.EDate(2)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.EDate(3)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.EDate(4)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.EDate2(0)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.EDate2(1)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.AreaID
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.FloorID
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.RoomID
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.ChildRoom
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.AreaID2
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.FloorID2
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.RoomID2
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.ChildRoom2
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.AreaID3
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.FloorID3
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.RoomID3
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.ChildRoom3
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.AreaID4
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.FloorID4
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.RoomID4
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.ChildRoom4
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.AreaID5
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.FloorID5
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.RoomID5
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.ChildRoom5
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.EmptyData(0)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.EmptyData(1)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.EmptyData(2)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.EmptyData(3)
        MyKey103.DataXOR = MyKey103.DataXOR Xor MyKey103.EmptyData(4)
    End Sub


    ''' <summary>
    ''' DataAdd is the sum of the same 46 bytes modulo 256, built pairwise with MyAddFun; it does
    ''' not read DataXOR, so the two check routines can run in either order, but both must follow
    ''' the last field change.
    ''' </summary>
    Public Sub KeyStruc103Add()
        MyKey103.DataAdd = MyAddFun(MyKey103.CardType, MyKey103.CardID)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.HotelID(0))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.HotelID(1))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.HotelID(2))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.STime(0))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.STime(1))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.ETime(0))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.ETime(1))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.SDate(0))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.SDate(1))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.SDate(2))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.SDate(3))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.SDate(4))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.EDate(0))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.EDate(1))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.EDate(2))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.EDate(3))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.EDate(4))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.EDate2(0))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.EDate2(1))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.AreaID)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.FloorID)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.RoomID)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.ChildRoom)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.AreaID2)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.FloorID2)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.RoomID2)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.ChildRoom2)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.AreaID3)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.FloorID3)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.RoomID3)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.ChildRoom3)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.AreaID4)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.FloorID4)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.RoomID4)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.ChildRoom4)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.AreaID5)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.FloorID5)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.RoomID5)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.ChildRoom5)
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.EmptyData(0))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.EmptyData(1))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.EmptyData(2))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.EmptyData(3))
        MyKey103.DataAdd = MyAddFun(MyKey103.DataAdd, MyKey103.EmptyData(4))


    End Sub

    ''' <summary>
    ''' Writes all 48 bytes of MyKey103 as 96 hex characters in declaration order; DataXOR and
    ''' DataAdd are written as stored, not recomputed, so KeyStruc103XOR and KeyStruc103Add must run
    ''' first or the last four characters carry stale values.
    ''' </summary>
    Public Function Struc103ToStr() As String
        Dim OutStr As String
        OutStr = MyHexToStr(MyKey103.CardType)
        OutStr = OutStr & MyHexToStr(MyKey103.CardID)
        OutStr = OutStr & MyHexToStr(MyKey103.HotelID, 3)
        OutStr = OutStr & MyHexToStr(MyKey103.STime, 2)
        OutStr = OutStr & MyHexToStr(MyKey103.ETime, 2)
        OutStr = OutStr & MyHexToStr(MyKey103.SDate, 5)
        OutStr = OutStr & MyHexToStr(MyKey103.EDate, 5)
        OutStr = OutStr & MyHexToStr(MyKey103.EDate2, 2)
        OutStr = OutStr & MyHexToStr(MyKey103.AreaID)
        OutStr = OutStr & MyHexToStr(MyKey103.FloorID)
        OutStr = OutStr & MyHexToStr(MyKey103.RoomID)
        OutStr = OutStr & MyHexToStr(MyKey103.ChildRoom)
        OutStr = OutStr & MyHexToStr(MyKey103.AreaID2)
        OutStr = OutStr & MyHexToStr(MyKey103.FloorID2)
        OutStr = OutStr & MyHexToStr(MyKey103.RoomID2)
        OutStr = OutStr & MyHexToStr(MyKey103.ChildRoom2)
        OutStr = OutStr & MyHexToStr(MyKey103.AreaID3)
        OutStr = OutStr & MyHexToStr(MyKey103.FloorID3)
        OutStr = OutStr & MyHexToStr(MyKey103.RoomID3)
        OutStr = OutStr & MyHexToStr(MyKey103.ChildRoom3)
        OutStr = OutStr & MyHexToStr(MyKey103.AreaID4)
        OutStr = OutStr & MyHexToStr(MyKey103.FloorID4)
        OutStr = OutStr & MyHexToStr(MyKey103.RoomID4)
        OutStr = OutStr & MyHexToStr(MyKey103.ChildRoom4)
        OutStr = OutStr & MyHexToStr(MyKey103.AreaID5)
        OutStr = OutStr & MyHexToStr(MyKey103.FloorID5)
        OutStr = OutStr & MyHexToStr(MyKey103.RoomID5)
        OutStr = OutStr & MyHexToStr(MyKey103.ChildRoom5)
        OutStr = OutStr & MyHexToStr(MyKey103.EmptyData, 5)
        OutStr = OutStr & MyHexToStr(MyKey103.DataXOR)
        OutStr = OutStr & MyHexToStr(MyKey103.DataAdd)
        Struc103ToStr = OutStr
    End Function

    ''' <summary>
    ''' Parses 96 hex characters into MyKey103 at positions matching Struc103ToStr; there is no
    ''' length check, so past the end of a short string Mid returns "", which MyStrToByte pads to
    ''' "00" and reads as 0, and the check bytes are read as stored, not recomputed.
    ''' </summary>
    Public Sub StrToStruc103(ByVal DataStr As String)
        With MyKey103
            .CardType = MyStrToByte(Mid(DataStr, 1, 2))
            .CardID = MyStrToByte(Mid(DataStr, 3, 2))
            .HotelID(0) = MyStrToByte(Mid(DataStr, 5, 2))
            .HotelID(1) = MyStrToByte(Mid(DataStr, 7, 2))
            .HotelID(2) = MyStrToByte(Mid(DataStr, 9, 2))
            .STime(0) = MyStrToByte(Mid(DataStr, 11, 2))
            .STime(1) = MyStrToByte(Mid(DataStr, 13, 2))
            .ETime(0) = MyStrToByte(Mid(DataStr, 15, 2))
            .ETime(1) = MyStrToByte(Mid(DataStr, 17, 2))

            .SDate(0) = MyStrToByte(Mid(DataStr, 19, 2))
            .SDate(1) = MyStrToByte(Mid(DataStr, 21, 2))
            .SDate(2) = MyStrToByte(Mid(DataStr, 23, 2))
            .SDate(3) = MyStrToByte(Mid(DataStr, 25, 2))
            .SDate(4) = MyStrToByte(Mid(DataStr, 27, 2))
            .EDate(0) = MyStrToByte(Mid(DataStr, 29, 2))
            .EDate(1) = MyStrToByte(Mid(DataStr, 31, 2))
            .EDate(2) = MyStrToByte(Mid(DataStr, 33, 2))
            .EDate(3) = MyStrToByte(Mid(DataStr, 35, 2))
            .EDate(4) = MyStrToByte(Mid(DataStr, 37, 2))
            .EDate2(0) = MyStrToByte(Mid(DataStr, 39, 2))
            .EDate2(1) = MyStrToByte(Mid(DataStr, 41, 2))
            .AreaID = MyStrToByte(Mid(DataStr, 43, 2))
            .FloorID = MyStrToByte(Mid(DataStr, 45, 2))
            .RoomID = MyStrToByte(Mid(DataStr, 47, 2))
            .ChildRoom = MyStrToByte(Mid(DataStr, 49, 2))
            .AreaID2 = MyStrToByte(Mid(DataStr, 51, 2))
            .FloorID2 = MyStrToByte(Mid(DataStr, 53, 2))
            .RoomID2 = MyStrToByte(Mid(DataStr, 55, 2))
            .ChildRoom2 = MyStrToByte(Mid(DataStr, 57, 2))
            .AreaID3 = MyStrToByte(Mid(DataStr, 59, 2))
            .FloorID3 = MyStrToByte(Mid(DataStr, 61, 2))
            .RoomID3 = MyStrToByte(Mid(DataStr, 63, 2))
            .ChildRoom3 = MyStrToByte(Mid(DataStr, 65, 2))
            .AreaID4 = MyStrToByte(Mid(DataStr, 67, 2))
            .FloorID4 = MyStrToByte(Mid(DataStr, 69, 2))
            .RoomID4 = MyStrToByte(Mid(DataStr, 71, 2))
            .ChildRoom4 = MyStrToByte(Mid(DataStr, 73, 2))
            .AreaID5 = MyStrToByte(Mid(DataStr, 75, 2))
            .FloorID5 = MyStrToByte(Mid(DataStr, 77, 2))
            .RoomID5 = MyStrToByte(Mid(DataStr, 79, 2))
            .ChildRoom5 = MyStrToByte(Mid(DataStr, 81, 2))
            .EmptyData(0) = MyStrToByte(Mid(DataStr, 83, 2))
            .EmptyData(1) = MyStrToByte(Mid(DataStr, 85, 2))
            .EmptyData(2) = MyStrToByte(Mid(DataStr, 87, 2))
            .EmptyData(3) = MyStrToByte(Mid(DataStr, 89, 2))
            .EmptyData(4) = MyStrToByte(Mid(DataStr, 91, 2))
            .DataXOR = MyStrToByte(Mid(DataStr, 93, 2))
            .DataAdd = MyStrToByte(Mid(DataStr, 95, 2))
        End With
    End Sub

    ''' <summary>
    ''' Byte addition modulo 256, done in Short so that values up to 255 + 255 = 510 cannot overflow
    ''' a Byte; a single subtraction is enough because the sum is always below 512, for example 200
    ''' + 100 = 300 gives 44.
    ''' </summary>
    Public Function MyAddFun(ByVal value1 As Byte, ByVal value2 As Byte) As Byte
        Dim ts As Short
        Dim tb As Short
        Dim result As Short
        ts = value1
        tb = value2
        result = ts + tb
        If Not result < 256 Then
            result = result - 256
        End If
        MyAddFun = result
    End Function
End Module
