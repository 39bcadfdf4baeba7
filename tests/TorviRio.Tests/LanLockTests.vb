' ValriTec.ManageCard's LAN room-controller calls (iLanLock_*) against the stand-in board
' (stubs/LanBoard), run in this process on a free loopback port. The frames are checked as the
' board received them (Board.LastFrame).
Imports LanBoard
Imports ValriTec
Imports Xunit

Public Class LanLockTests
    Private Const Ip As String = "127.0.0.1"

    ''' <summary>
    ''' Port 0 lets the system choose a free port; tests read the chosen one from board.Port and
    ''' pass it as text, the form ManageCard takes.
    ''' </summary>
    Private Shared Function StartBoard() As Board
        Dim board As New Board(0)
        board.Start()
        Return board
    End Function

    <Fact>
    Public Sub LanCallsReadBackWhatWasSet()
        Using board As Board = StartBoard()
            Dim port As String = board.Port.ToString()
            Dim mc As New ManageCard()
            Assert.Equal(1, mc.iLanLock_TestConnect(Ip, port))
            Assert.Equal(1, mc.iLanLock_SetIPAndPort(Ip, port, "127.0.0.254"))
            ' Header 55, command 01, the board's address, the new address, then the port with the
            ' high byte first: port 50000 gives C3 50.
            Assert.Equal(New Byte() {&H55, &H1, 127, 0, 0, 1, 127, 0, 0, 254, CByte(board.Port \ 256), CByte(board.Port Mod 256)}, board.LastFrame)
            Assert.Equal(1, mc.iLanLock_SetBoardAddress(Ip, port, "7"))

            ' Status is kept per board address: 7 reads what was set, while 8, never set, still
            ' reads all zeros.
            Assert.Equal("00000000", mc.iLanLock_ReadStatus(Ip, port, "7"))
            Assert.Equal(1, mc.iLanLock_SetStatus(Ip, port, "7", "00010011"))
            Assert.Equal("00010011", mc.iLanLock_ReadStatus(Ip, port, "7"))
            Assert.Equal("00000000", mc.iLanLock_ReadStatus(Ip, port, "8"))

            Assert.Equal(1, mc.iLanLock_WriteData(Ip, port, "1", "12345678"))
            Assert.Equal(1, mc.iLanLock_ClearData_One(Ip, port, "1"))
            Assert.Equal(1, mc.iLanLock_ClearData_Client(Ip, port))
            Assert.Equal(1, mc.iLanLock_ClearData_ALL(Ip, port))

            Assert.Equal("26.0", mc.iLanLock_ReadAirTemp(Ip, port))
            Assert.Equal(1, mc.iLanLock_SetTemp(Ip, port, "20"))
            Assert.Equal("20", mc.iLanLock_ReadSetTemp(Ip, port))
            Assert.Equal(1, mc.iLanLock_SetAirMode(Ip, port, "01"))
            Assert.Equal(1, mc.iLanLock_SetSpeed(Ip, port, "03"))
            Assert.Equal(1, mc.iLanLock_SetAirOn(Ip, port))
            Assert.Equal("25.5", mc.iLanLock_ReadAirTemp(Ip, port))
            Assert.Equal(1, mc.iLanLock_SetAirOff(Ip, port))
            Assert.Equal("25.5", mc.iLanLock_ReadAirTemp(Ip, port))

            Assert.Equal("00000000", mc.iLanLock_ReadLockState(Ip, port))
            Assert.Equal(1, mc.iLanLock_OpenLock(Ip, port))
            Assert.Equal("01000001", mc.iLanLock_ReadLockState(Ip, port))
        End Using
    End Sub

    <Fact>
    Public Sub WriteDataMarksEightDigitCardsAAndSixteenDigitCardsB()
        Using board As Board = StartBoard()
            Dim port As String = board.Port.ToString()
            Dim mc As New ManageCard()
            ' Eight digits are padded with zeros; byte 11 is mark and slot; byte 12 the XOR of 3-11.
            Assert.Equal(1, mc.iLanLock_WriteData(Ip, port, "3", "12345678"))
            ' Worked: 12 xor 34 xor 56 xor 78 gives 08, the zero padding leaves it, and xor A3
            ' (mark A, slot 3) gives AB.
            Assert.Equal(New Byte() {&H55, &H0, &HA, &H12, &H34, &H56, &H78, 0, 0, 0, 0, &HA3, &HAB}, board.LastFrame)
            Assert.Equal(1, mc.iLanLock_WriteData(Ip, port, "5", "0123456789ABCDEF"))
            ' Sixteen digits fill all eight data bytes; mark B and slot 5 give B5, and the data
            ' bytes cancel to zero under XOR, so the check byte is B5 too.
            Assert.Equal(New Byte() {&H55, &H0, &HA, &H1, &H23, &H45, &H67, &H89, &HAB, &HCD, &HEF, &HB5, &HB5}, board.LastFrame)
            ' Clearing one slot sends the same frame with zeros and no mark.
            Assert.Equal(1, mc.iLanLock_ClearData_One(Ip, port, "5"))
            Assert.Equal(New Byte() {&H55, &H0, &HA, 0, 0, 0, 0, 0, 0, 0, 0, &H5, &H5}, board.LastFrame)
            ' Another length is refused before anything is sent.
            Assert.Equal(0, mc.iLanLock_WriteData(Ip, port, "3", "1234567890"))
            ' LastFrame still holds the clearing frame, which shows the ten-digit call sent
            ' nothing.
            Assert.Equal(New Byte() {&H55, &H0, &HA, 0, 0, 0, 0, 0, 0, 0, 0, &H5, &H5}, board.LastFrame)
        End Using
    End Sub

    <Fact>
    Public Sub SetBoardAddressEndsWithXorOfBytes1To3()
        Using board As Board = StartBoard()
            Dim port As String = board.Port.ToString()
            Dim mc As New ManageCard()
            Assert.Equal(1, mc.iLanLock_SetBoardAddress(Ip, port, "3"))
            ' Worked: 04 xor 10 gives 14, and xor 03 gives 17; for 200 (C8), 14 xor C8 gives DC.
            ' 256 does not fit one byte and gives 0.
            Assert.Equal(New Byte() {&H55, &H4, &H10, &H3, &H17}, board.LastFrame)
            Assert.Equal(1, mc.iLanLock_SetBoardAddress(Ip, port, "200"))
            Assert.Equal(New Byte() {&H55, &H4, &H10, &HC8, &HDC}, board.LastFrame)
            Assert.Equal(0, mc.iLanLock_SetBoardAddress(Ip, port, "256"))
        End Using
    End Sub

    <Fact>
    Public Sub ReadStatusGivesEightBinaryDigits()
        Using board As Board = StartBoard()
            Dim port As String = board.Port.ToString()
            Dim mc As New ManageCard()
            Assert.Equal(1, mc.iLanLock_SetStatus(Ip, port, "2", "10100101"))
            ' Command 20 sets and 21 reads; A5 is 10100101, and the check byte is the XOR of bytes
            ' 1 to 4: 05 xor 02 xor 20 xor A5 gives 82.
            Assert.Equal(New Byte() {&H55, &H5, &H2, &H20, &HA5, &H82}, board.LastFrame)
            Assert.Equal("10100101", mc.iLanLock_ReadStatus(Ip, port, "2"))
            Assert.Equal(New Byte() {&H55, &H5, &H2, &H21, &H0, &H26}, board.LastFrame)
            ' A one-digit status reads back padded to eight digits.
            Assert.Equal(1, mc.iLanLock_SetStatus(Ip, port, "2", "1"))
            Assert.Equal("00000001", mc.iLanLock_ReadStatus(Ip, port, "2"))
            Assert.Equal("00000000", mc.iLanLock_ReadStatus(Ip, port, "9"))
        End Using
    End Sub

    <Fact>
    Public Sub MalformedAddressOrPortIsThrownToTheCaller()
        ' No board is started: each call fails on its input, and the error reaches the caller as
        ' an exception rather than as a 0 result.
        Dim mc As New ManageCard()
        Assert.Throws(Of FormatException)(Sub() mc.iLanLock_TestConnect("127.0.0.x", "5000"))
        Assert.Throws(Of FormatException)(Sub() mc.iLanLock_ReadStatus("not an address", "5000", "1"))
        Assert.Throws(Of FormatException)(Sub() mc.iLanLock_WriteData("127.0.0.x", "5000", "1", "12345678"))
        Assert.Throws(Of InvalidCastException)(Sub() mc.iLanLock_OpenLock(Ip, "50x0"))
    End Sub
End Class
