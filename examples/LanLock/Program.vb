' Example: runs ValriTec.ManageCard's LAN room-controller calls (iLanLock_*) in order against the
' board at ADDRESS:PORT and prints each result, so that what is read back follows what was set.
' Usage: mono LanLock.exe [ADDRESS [PORT]]   (defaults 127.0.0.1 and 5000)
Imports ValriTec

Module Program
    Function Main(ByVal args As String()) As Integer
        Dim ip As String = If(args.Length > 0, args(0), "127.0.0.1")
        Dim port As String = If(args.Length > 1, args(1), "5000")
        Dim gateway As String = ip.Substring(0, ip.LastIndexOf("."c) + 1) & "254"
        Dim mc As New ManageCard()
        Console.WriteLine("board at " & ip & ":" & port)

        ' Each call takes the address and port as text. Show prints whatever the call returns, so
        ' a failed call is printed rather than stopping the run.
        Show("TestConnect", mc.iLanLock_TestConnect(ip, port))
        Show("SetIPAndPort, gateway " & gateway, mc.iLanLock_SetIPAndPort(ip, port, gateway))
        Show("SetBoardAddress 3", mc.iLanLock_SetBoardAddress(ip, port, "3"))

        ' Reading board 3 before and after SetStatus puts both states side by side. Board 4 is
        ' then read for comparison.
        Show("ReadStatus board 3", mc.iLanLock_ReadStatus(ip, port, "3"))
        Show("SetStatus board 3 to 00000101", mc.iLanLock_SetStatus(ip, port, "3", "00000101"))
        Show("ReadStatus board 3", mc.iLanLock_ReadStatus(ip, port, "3"))
        Show("ReadStatus board 4", mc.iLanLock_ReadStatus(ip, port, "4"))

        Show("WriteData slot 1, card 12345678", mc.iLanLock_WriteData(ip, port, "1", "12345678"))
        Show("WriteData slot 9, card 0123456789ABCDEF", mc.iLanLock_WriteData(ip, port, "9", "0123456789ABCDEF"))
        ' "123" is passed on purpose; the printed result shows how WriteData answers a card of the
        ' wrong length.
        Show("WriteData slot 2, card 123 (bad length)", mc.iLanLock_WriteData(ip, port, "2", "123"))
        Show("ClearData_Client (slots 0-7)", mc.iLanLock_ClearData_Client(ip, port))
        Show("ClearData_One slot 9", mc.iLanLock_ClearData_One(ip, port, "9"))
        Show("ClearData_ALL", mc.iLanLock_ClearData_ALL(ip, port))

        Show("ReadAirTemp", mc.iLanLock_ReadAirTemp(ip, port))
        Show("ReadSetTemp", mc.iLanLock_ReadSetTemp(ip, port))
        Show("SetTemp 22", mc.iLanLock_SetTemp(ip, port, "22"))
        Show("ReadSetTemp", mc.iLanLock_ReadSetTemp(ip, port))
        Show("SetAirMode 01 (cool)", mc.iLanLock_SetAirMode(ip, port, "01"))
        Show("SetSpeed 02 (middle)", mc.iLanLock_SetSpeed(ip, port, "02"))
        Show("SetAirOn", mc.iLanLock_SetAirOn(ip, port))
        Show("ReadAirTemp", mc.iLanLock_ReadAirTemp(ip, port))
        Show("ReadAirTemp", mc.iLanLock_ReadAirTemp(ip, port))
        Show("SetAirOff", mc.iLanLock_SetAirOff(ip, port))
        Show("ReadAirTemp", mc.iLanLock_ReadAirTemp(ip, port))

        Show("ReadLockState", mc.iLanLock_ReadLockState(ip, port))
        Show("OpenLock", mc.iLanLock_OpenLock(ip, port))
        Show("ReadLockState", mc.iLanLock_ReadLockState(ip, port))
        ' Returns 0 whatever the calls returned.
        Return 0
    End Function

    Private Sub Show(ByVal what As String, ByVal result As Object)
        ' {0,-42} left-aligns the label in a 42-character column, so the results line up in one
        ' column.
        Console.WriteLine("{0,-42} {1}", what, result)
    End Sub
End Module
