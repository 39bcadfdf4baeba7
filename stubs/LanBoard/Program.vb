' Stand-in for the LAN room-control board: runs a Board (Board.vb) on 127.0.0.1 at the port given
' on the command line, logging each frame and its reply, until the process is ended.
Imports System.Threading

Module Program
    Function Main(ByVal args As String()) As Integer
        Dim port As Integer
        If args.Length <> 1 OrElse Not Integer.TryParse(args(0), port) OrElse port < 0 OrElse port > 65535 Then
            Console.Error.WriteLine("usage: mono LanBoard.exe PORT")
            Return 2
        End If
        Using board As New Board(port)
            board.Start()
            Console.WriteLine("LanBoard listening on 127.0.0.1:" & board.Port)
            Thread.Sleep(Timeout.Infinite)
        End Using
        Return 0
    End Function
End Module
