' ValriTec.ManageCard's serial room-controller calls (iLanLock_Comm_*) against the PComm stand-in
' (stubs/native/pcomm.c), whose board answers the read-card frame with the card held to it
' (TORVIRIO_BOARD_CARD, else the serial of the card on the encoder).
Imports ValriTec
Imports Xunit

Public Class SerialLockTests
    <Fact>
    Public Sub CommTestAndReadDataGiveTheBoardsCard()
        Dim mc As New ManageCard()
        Dim card As String = Environment.GetEnvironmentVariable("TORVIRIO_CARD")
        Assert.Equal(1, mc.iLanLock_Comm_Test(0))
        Assert.Equal(0, mc.iLanLock_Comm_Test(255))
        Try
            ' A 4-byte card comes in a 13-byte reply, an 8-byte card in a 16-byte one.
            Environment.SetEnvironmentVariable("TORVIRIO_BOARD_CARD", "1A2B3C4D")
            Assert.Equal("1A2B3C4D", mc.iLanLock_Comm_ReadData(2))
            Environment.SetEnvironmentVariable("TORVIRIO_BOARD_CARD", "0123456789ABCDEF")
            Assert.Equal("0123456789ABCDEF", mc.iLanLock_Comm_ReadData(2))
            ' No card: the board does not answer.
            Environment.SetEnvironmentVariable("TORVIRIO_BOARD_CARD", Nothing)
            Environment.SetEnvironmentVariable("TORVIRIO_CARD", IO.Path.Combine(TestDb.Folder, "no-card.txt"))
            Assert.Equal("", mc.iLanLock_Comm_ReadData(2))
        Finally
            Environment.SetEnvironmentVariable("TORVIRIO_BOARD_CARD", Nothing)
            Environment.SetEnvironmentVariable("TORVIRIO_CARD", card)
        End Try
    End Sub

    <Fact>
    Public Sub ReceivingEndsWhenThePortAnswersWithAnError()
        Dim mc As New ManageCard()
        ' The test opens and closes port 251; the library's callback then reads from it closed.
        Assert.Equal(1, mc.iLanLock_Comm_Test(250))
        Dim rxIrq = GetType(ManageCard).Assembly.GetType("ValriTec.PComm").GetMethod("RxIrq")
        Assert.True(Threading.Tasks.Task.Run(Sub() rxIrq.Invoke(Nothing, {251})).Wait(5000))
    End Sub
End Class
