' Stand-in for the LAN room-control board that ValriTec.ManageCard's iLanLock_* functions reach
' over TCP. It listens on 127.0.0.1 and answers each frame from its own state: network settings,
' board address, a status byte per board address, 16 card slots, the door lock, and a thermostat
' that speaks Modbus RTU as slave 1. A frame with a wrong checksum or CRC, or one it does not
' know, gets no reply, as a board ignores a corrupt frame. One connection at a time; several
' frames on one connection are answered in turn. A connection idle for IdleSeconds is dropped.
'
' Frames (bytes in hex; "x" is the XOR of the bytes named):
'   55 01 ip(4) gateway(4) port-hi port-lo         set network settings; reply: the settings
'   55 04 10 addr x(1..3)                          set board address; reply: the same frame
'   55 05 addr 21 00 x(1..4)                       read status of addr; reply 55 05 addr 21 status x
'   55 05 addr 20 status x(1..4)                   set status of addr; same reply
'   55 00 0A card(8) ms x(3..11)                   m = A (8-digit card) or B (16-digit card):
'                                                  write slot s; no mark (byte below hex 10): clear slot
'                                                  ms; reply: the slot as now kept
'   55 00 02 cmd 00 x(3..4)                        A4 read lock, A5 open lock: reply
'                                                  55 00 05 cmd open 00 n-hi n-lo x(3..7), where
'                                                  open is 01 while the lock is open and n counts
'                                                  openings; A7 clears slots 0-7, A8 slots 0-15:
'                                                  reply 55 00 02 cmd cards-left x(3..4)
'   01 03 reg(2) count(2) crc / 01 06 reg(2) value(2) crc    thermostat registers, tenths of
'                                                  a degree: 0 air temperature (read only),
'                                                  1 set temperature, 2 mode (0 auto, 1 cool,
'                                                  2 heat), 4 speed (0 auto, 1-3 high to low),
'                                                  5 power (0 off, 1 on)
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public Class Board
    Implements IDisposable

    Public Const IdleSeconds As Integer = 5
    Public Const LockOpenSeconds As Integer = 5

    Private ReadOnly _listener As TcpListener
    Private ReadOnly _gate As New Object
    Private _running As Boolean

    Private ReadOnly _ip As Byte() = {127, 0, 0, 1}
    Private ReadOnly _gateway As Byte() = {0, 0, 0, 0}
    Private _netPort As Integer
    Private _boardAddress As Byte = 1
    Private ReadOnly _status(255) As Byte
    Private ReadOnly _cards(15)() As Byte
    Private ReadOnly _marks(15) As Byte
    Private _airTemp As Integer = 260
    Private _setTemp As Integer = 240
    Private _mode As Integer
    Private _speed As Integer
    Private _power As Integer
    Private _opens As Integer
    Private _openUntil As DateTime = DateTime.MinValue
    Private _lastFrame As Byte() = {}

    Public Sub New(ByVal port As Integer)
        _listener = New TcpListener(IPAddress.Loopback, port)
        For i As Integer = 0 To 15
            _cards(i) = New Byte(7) {}
        Next
    End Sub

    ''' <summary>The port listened on (the one chosen by the system when 0 was given).</summary>
    Public ReadOnly Property Port As Integer
        Get
            Return CType(_listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    ''' <summary>The last complete frame received, whether or not it was answered.</summary>
    Public ReadOnly Property LastFrame As Byte()
        Get
            SyncLock _gate
                Return CType(_lastFrame.Clone(), Byte())
            End SyncLock
        End Get
    End Property

    Public Sub Start()
        _listener.Start()
        _netPort = Port
        _running = True
        Dim t As New Thread(AddressOf Serve)
        t.IsBackground = True
        t.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _running = False
        _listener.Stop()
    End Sub

    Private Sub Serve()
        While _running
            Dim client As Socket
            Try
                client = _listener.AcceptSocket()
            Catch ex As Exception
                Exit While
            End Try
            Try
                Talk(client)
            Catch ex As Exception
                Log("connection ended: " & ex.Message)
            Finally
                client.Close()
            End Try
        End While
    End Sub

    Private Sub Talk(ByVal client As Socket)
        client.ReceiveTimeout = IdleSeconds * 1000
        Dim buffer As New List(Of Byte)
        Dim chunk(1023) As Byte
        Do
            Dim n As Integer = client.Receive(chunk)
            If n = 0 Then Exit Do
            buffer.AddRange(chunk.Take(n))
            Do While buffer.Count > 0
                Dim length As Integer = FrameLength(buffer)
                If length < 0 Then
                    Log("skipped byte " & buffer(0).ToString("X2"))
                    buffer.RemoveAt(0)
                    Continue Do
                End If
                If length = 0 OrElse buffer.Count < length Then Exit Do
                Dim frame As Byte() = buffer.GetRange(0, length).ToArray()
                buffer.RemoveRange(0, length)
                Dim reply As Byte() = Answer(frame)
                If reply IsNot Nothing Then client.Send(reply)
            Loop
        Loop
    End Sub

    ''' <summary>Length of the frame that starts the buffer; 0 if more bytes are needed to tell, -1
    ''' if no frame starts here.</summary>
    Private Shared Function FrameLength(ByVal b As List(Of Byte)) As Integer
        If b(0) = &H1 Then Return 8
        If b(0) <> &H55 Then Return -1
        If b.Count < 2 Then Return 0
        Select Case b(1)
            Case &H1 : Return 12
            Case &H4 : Return 5
            Case &H5 : Return 6
            Case &H0
                If b.Count < 3 Then Return 0
                If b(2) = &HA Then Return 13
                If b(2) = &H2 Then Return 6
        End Select
        Return -1
    End Function

    Private Function Answer(ByVal f As Byte()) As Byte()
        SyncLock _gate
            _lastFrame = f
            Dim reply As Byte() = If(f(0) = &H1, Thermostat(f), BoardFrame(f))
            Log(HexOf(f) & "  ->  " & If(reply Is Nothing, "(no reply)", HexOf(reply)))
            Return reply
        End SyncLock
    End Function

    Private Function BoardFrame(ByVal f As Byte()) As Byte()
        Select Case f(1)
            Case &H1
                Array.Copy(f, 2, _ip, 0, 4)
                Array.Copy(f, 6, _gateway, 0, 4)
                _netPort = f(10) * 256 + f(11)
                Dim r As New List(Of Byte) From {&H55, &H1}
                r.AddRange(_ip)
                r.AddRange(_gateway)
                r.Add(CByte(_netPort \ 256))
                r.Add(CByte(_netPort Mod 256))
                Return r.ToArray()
            Case &H4
                If f(2) <> &H10 OrElse XorOf(f, 1, 3) <> f(4) Then Return Nothing
                _boardAddress = f(3)
                Return WithXor({&H55, &H4, &H10, _boardAddress}, 1)
            Case &H5
                If XorOf(f, 1, 4) <> f(5) Then Return Nothing
                If f(3) = &H20 Then
                    _status(f(2)) = f(4)
                ElseIf f(3) <> &H21 Then
                    Return Nothing
                End If
                Return WithXor({&H55, &H5, f(2), f(3), _status(f(2))}, 1)
            Case Else
                If f(2) = &HA Then Return CardFrame(f)
                Return CommandFrame(f)
        End Select
    End Function

    Private Function CardFrame(ByVal f As Byte()) As Byte()
        If XorOf(f, 3, 11) <> f(12) Then Return Nothing
        Dim mark As Integer = f(11) >> 4
        Dim slot As Integer = f(11) And &HF
        If mark = &HA OrElse mark = &HB Then
            Array.Copy(f, 3, _cards(slot), 0, 8)
            _marks(slot) = CByte(mark)
        ElseIf mark = 0 Then
            Clear(slot, slot)
        Else
            Return Nothing
        End If
        Dim r As New List(Of Byte) From {&H55, &H0, &HA}
        r.AddRange(_cards(slot))
        r.Add(CByte(_marks(slot) << 4 Or slot))
        Return WithXor(r.ToArray(), 3)
    End Function

    Private Function CommandFrame(ByVal f As Byte()) As Byte()
        If XorOf(f, 3, 4) <> f(5) Then Return Nothing
        Select Case f(3)
            Case &HA4, &HA5
                If f(3) = &HA5 Then
                    _opens += 1
                    _openUntil = DateTime.Now.AddSeconds(LockOpenSeconds)
                End If
                Dim open As Byte = If(DateTime.Now < _openUntil, CByte(1), CByte(0))
                Return WithXor({&H55, &H0, &H5, f(3), open, CByte(_opens >> 16 And &HFF), CByte(_opens >> 8 And &HFF), CByte(_opens And &HFF)}, 3)
            Case &HA7, &HA8
                Clear(0, If(f(3) = &HA7, 7, 15))
                Dim left As Integer = _marks.Count(Function(m) m <> 0)
                Return WithXor({&H55, &H0, &H2, f(3), CByte(left)}, 3)
        End Select
        Return Nothing
    End Function

    Private Sub Clear(ByVal first As Integer, ByVal last As Integer)
        For i As Integer = first To last
            Array.Clear(_cards(i), 0, 8)
            _marks(i) = 0
        Next
    End Sub

    Private Function Thermostat(ByVal f As Byte()) As Byte()
        If Crc(f, 6) <> f(6) + f(7) * 256 Then Return Nothing
        Dim reg As Integer = f(2) * 256 + f(3)
        Dim value As Integer = f(4) * 256 + f(5)
        Select Case f(1)
            Case &H3
                If value < 1 OrElse reg + value > 6 Then Return ModbusError(f(1), 2)
                Dim r As New List(Of Byte) From {&H1, &H3, CByte(value * 2)}
                For i As Integer = reg To reg + value - 1
                    Dim v As Integer = ReadRegister(i)
                    r.Add(CByte(v >> 8 And &HFF))
                    r.Add(CByte(v And &HFF))
                Next
                Return WithCrc(r.ToArray())
            Case &H6
                Select Case reg
                    Case 1 : _setTemp = value
                    Case 2 : If value > 2 Then Return ModbusError(f(1), 3) Else _mode = value
                    Case 4 : If value > 3 Then Return ModbusError(f(1), 3) Else _speed = value
                    Case 5 : If value > 1 Then Return ModbusError(f(1), 3) Else _power = value
                    Case Else : Return ModbusError(f(1), 2)
                End Select
                Dim kept As Integer = ReadRegister(reg)
                Return WithCrc({&H1, &H6, f(2), f(3), CByte(kept >> 8 And &HFF), CByte(kept And &HFF)})
        End Select
        Return ModbusError(f(1), 1)
    End Function

    Private Function ReadRegister(ByVal reg As Integer) As Integer
        Select Case reg
            Case 0
                ' While on, the room air moves half a degree toward the set temperature at each
                ' reading: only down when cooling, only up when heating, either way in auto.
                Dim diff As Integer = _setTemp - _airTemp
                If _power = 1 AndAlso ((diff < 0 AndAlso _mode <> 2) OrElse (diff > 0 AndAlso _mode <> 1)) Then
                    _airTemp += Math.Sign(diff) * Math.Min(5, Math.Abs(diff))
                End If
                Return _airTemp
            Case 1 : Return _setTemp
            Case 2 : Return _mode
            Case 4 : Return _speed
            Case 5 : Return _power
        End Select
        Return 0
    End Function

    Private Shared Function ModbusError(ByVal func As Byte, ByVal code As Byte) As Byte()
        Return WithCrc({&H1, CByte(func Or &H80), code})
    End Function

    Private Shared Function XorOf(ByVal b As Byte(), ByVal first As Integer, ByVal last As Integer) As Byte
        Dim x As Byte = 0
        For i As Integer = first To last
            x = x Xor b(i)
        Next
        Return x
    End Function

    Private Shared Function WithXor(ByVal b As Byte(), ByVal first As Integer) As Byte()
        Return b.Concat({XorOf(b, first, b.Length - 1)}).ToArray()
    End Function

    ''' <summary>Modbus CRC-16 (start FFFF, reflected polynomial A001) of the first count bytes.</summary>
    Private Shared Function Crc(ByVal b As Byte(), ByVal count As Integer) As Integer
        Dim c As Integer = &HFFFF
        For i As Integer = 0 To count - 1
            c = c Xor b(i)
            For k As Integer = 1 To 8
                c = If((c And 1) = 1, (c >> 1) Xor &HA001, c >> 1)
            Next
        Next
        Return c
    End Function

    Private Shared Function WithCrc(ByVal b As Byte()) As Byte()
        Dim c As Integer = Crc(b, b.Length)
        Return b.Concat({CByte(c And &HFF), CByte(c >> 8)}).ToArray()
    End Function

    Private Shared Function HexOf(ByVal b As Byte()) As String
        Return String.Join(" ", b.Select(Function(x) x.ToString("X2")))
    End Function

    Private Shared Sub Log(ByVal text As String)
        Console.WriteLine("board: " & text)
    End Sub
End Class
