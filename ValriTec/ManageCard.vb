' Drives door-card encoders, network door locks and Modbus-style temperature commands through one
' class of flat methods. Each returns 1 or 0, or a string that is empty on failure. The T5557,
' MIF1 and MeiGao methods open their port, do one read or write and close the port again within
' the same call. The MIF103 methods re-run MIF103_InitMachine on every call and call no close
' routine. Card data passes through shared key structures: a KeyData string is converted into them
' before a write, and read data is converted back to text. The iLanLock methods open a new TCP
' socket per command, send a fixed-layout byte frame, read the reply as space-separated hex
' through iLanLock_ReceiveMSG, then shut the socket down.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility.VB6

Public Class ManageCard

#Region "TiTanic irftools.DLL 函数接口"
    ''' <summary>
    ''' Running record number shared by iMIF103_ReadS70 and GetDataStr. ReadS70 sets it to 0 before
    ''' a dump and GetDataStr adds one per record, so records are numbered continuously across all
    ''' sectors of one dump instead of restarting in each sector.
    ''' </summary>
    Private iRecord As Integer
#End Region

#Region "T5557 滴水卡接口"
    ''' <summary>
    ''' Returns 1 only when the port opens, the version query answers and ML_ControlRF(DeviceAddr,
    ''' 1) succeeds; each of these calls signals success with 0. On failure it returns 0 and leaves
    ''' the port as it is, so every caller in this region calls iT5557_CloseComm before exiting.
    ''' </summary>
    Public Function iT5557_OpenComm(ByVal PortID As Integer) As Integer
        Dim iRetu As Integer = 0
        Dim com As Integer
        Dim mynull As String = ""
        ' PortID is zero-based: 0 becomes "COM1" and 2 becomes "COM3". The port is always opened
        ' at 9600 baud.
        PortID += 1
        Dim myComm As String = "COM" + PortID.ToString
        com = MF_InitComm(myComm, 9600)
        If com = 0 Then
            ' The version text itself is discarded. The call only confirms that a reader answers
            ' at DeviceAddr before ML_ControlRF is called.
            com = ML_GetDevice_Ver(DeviceAddr, mynull)
            ' A non-zero reply jumps to loopend, so ML_ControlRF is skipped and the method returns
            ' 0.
            If com <> 0 Then iRetu = 0 : GoTo loopend
            If ML_ControlRF(DeviceAddr, 1) = 0 Then iRetu = 1 Else iRetu = 0
        Else
            iRetu = 0
        End If
loopend:
        iT5557_OpenComm = iRetu
    End Function

    Public Sub iT5557_CloseComm()
        MF_ExitComm()
    End Sub

    ''' <summary>
    ''' Opens, beeps once if the open fully succeeded, and closes the port in every case. The result
    ''' is the open result, 1 or 0.
    ''' </summary>
    Public Function iT5557_TestComm(ByVal PortID As Integer) As Integer
        Dim iRetu As Integer = 0
        iRetu = iT5557_OpenComm(PortID)
        If iRetu = 1 Then
            ML_ControlBeep(DeviceAddr, 1)
        End If
        iT5557_CloseComm()
        iT5557_TestComm = iRetu
    End Function

    ''' <summary>
    ''' Returns 1 when T5557_WriteCard reports 0, otherwise 0. MyKey is reset, the port opened,
    ''' KeyData converted by StringToStruc and StrucToKeys into Keys, and only then written. The
    ''' port is closed afterwards whether the write succeeded, failed or threw.
    ''' </summary>
    Public Function iT5557_WriteCard(ByVal PortID As Integer, ByVal KeyData As String) As Integer
        Dim iRetu As Integer = 0
        Dim ireturn As Integer = 0
        MyKey.Initialize()
        Try
            ' Exits with 0 but still closes the port, because iT5557_OpenComm may have opened COM
            ' before a later step failed.
            If iT5557_OpenComm(PortID) = 0 Then iT5557_CloseComm() : iT5557_WriteCard = iRetu : Exit Function
            StringToStruc(KeyData)
            StrucToKeys()

            ireturn = T5557_WriteCard(DeviceAddr, Keys)
            If ireturn <> 0 Then
                iRetu = 0
            Else
                iRetu = 1
                ML_ControlBeep(DeviceAddr, 1)
            End If
        Catch ex As Exception
            iRetu = 0
        End Try
        ' Sits outside the Try, so the port is closed after a failed write and after an exception
        ' alike.
        iT5557_CloseComm()
        iT5557_WriteCard = iRetu
    End Function

    ''' <summary>
    ''' Reads the card into Keys, then turns it back into text through KeysToStruc and
    ''' StructToString, the reverse of the path iT5557_WriteCard takes. Any failure returns "", and
    ''' the port is closed on each exit path.
    ''' </summary>
    Public Function iT5557_ReadCard(ByVal PortID As Integer) As String
        Dim ireturn As Integer
        MyKey.Initialize()
        Try
            If iT5557_OpenComm(PortID) = 0 Then iT5557_CloseComm() : iT5557_ReadCard = "" : Exit Function
            ireturn = T5557_ReadCard(DeviceAddr, Keys)
            ' A failed read returns before the beep, so a beep means the card was read.
            If ireturn <> 0 Then iT5557_CloseComm() : iT5557_ReadCard = "" : Exit Function
            ML_ControlBeep(DeviceAddr, 1)
            KeysToStruc()
            iT5557_ReadCard = StructToString()
        Catch ex As Exception
            iT5557_ReadCard = ""
        End Try
        iT5557_CloseComm()
    End Function

    ''' <summary>
    ''' Builds a multi-line text report from raw blocks: a header line from blocks 3 and 4, then one
    ''' line per record taken from a pair of consecutive blocks. A failed open or a failed read of
    ''' block 3 or 4 returns ""; a failed record block drops only that record.
    ''' </summary>
    Public Function iT5557_ReadData(ByVal PortID As Integer) As String
        If iT5557_OpenComm(PortID) = 0 Then iT5557_CloseComm() : iT5557_ReadData = "" : Exit Function


        Dim iAddr As Long = 3
        Dim iBlock As Integer
        Dim data(3) As Byte
        Dim iret As Long
        Dim iData As String
        Dim HeadData As String

        '控制射频电源开
        ML_ControlRF(DeviceAddr, 2)

        ' data is reused by every read in this method, so each block's bytes are used before the
        ' next read.
        iret = EM4150_ReadBlock(DeviceAddr, iAddr, data)

        If iret <> 0 Then iT5557_CloseComm() : iT5557_ReadData = "" : Exit Function
        ' Byte 3 of block 3 and bytes 0 and 1 of block 4 give the building, floor and room
        ' numbers, each printed in decimal through Val.
        HeadData = "楼栋编号:" & Val(data(3))

        iret = EM4150_ReadBlock(DeviceAddr, iAddr + 1, data)
        If iret <> 0 Then iT5557_CloseComm() : iT5557_ReadData = "" : Exit Function
        HeadData = HeadData + " 楼层编号:" & Val(data(0))
        HeadData = HeadData + " 房间编号:" & Val(data(1))

        iData = ""

        ' Steps through block pairs (5,6), (7,8) … (13,14). When iBlock reaches 15 it is moved to
        ' 16, and Step 2 continues with (16,17) … (30,31). That gives 13 records and never reads
        ' block 15 as a record; block 15 is the block iT5557_ReadDataID and iT5557_WriteDataID
        ' use.
        For iBlock = 5 To 31 Step 2
            If iBlock = 15 Then iBlock = 16
            iData = ""
            iret = EM4150_ReadBlock(DeviceAddr, iBlock, data)
            ' A failed first block skips the record without adding a line.
            If iret <> 0 Then Continue For
            ' Byte 1 is printed first, in decimal. Byte 0 is matched as a two-character code to a
            ' card-type label; "0C" and any unlisted code get the unknown label.
            iData = data(1)
            Dim value As String = MyHexToStr(data(0))
            Select Case value
                Case "00"
                    iData = iData + "     常开卡"
                Case "01"
                    iData = iData + "     宾客卡"
                Case "02"
                    iData = iData + "     楼层卡"
                Case "03"
                    iData = iData + "     清洁卡"
                Case "04"
                    iData = iData + "     总管卡"
                Case "05"
                    iData = iData + "     应急卡"
                Case "06"
                    iData = iData + "     终止卡"
                Case "07"
                    iData = iData + "     恢复卡"
                Case "08"
                    iData = iData + "     时间卡"
                Case "09"
                    iData = iData + "     地址卡"
                Case "0A"
                    iData = iData + "     数据卡"
                Case "0B"
                    iData = iData + "     初始化卡"
                Case "0D"
                    iData = iData + "     总终止卡"
                Case "0E"
                    iData = iData + "     退房卡"
                Case Else
                    iData = iData + "     未知卡"
            End Select

            ' Bytes 2 and 3 of the first block and bytes 0 to 3 of the second block form six
            ' two-character fields, printed as aa-bb-cc dd:ee:ff.
            iData = iData + "    " + MyHexToStr(data(2)) + "-" + MyHexToStr(data(3))
            iret = EM4150_ReadBlock(DeviceAddr, iBlock + 1, data)
            ' If the second block fails, the text built so far for this record is dropped, because
            ' iData is only appended to HeadData after both reads succeed.
            If iret <> 0 Then Continue For
            iData = iData + "-" + MyHexToStr(data(0)) + " " + MyHexToStr(data(1)) + ":" + MyHexToStr(data(2)) + ":" + MyHexToStr(data(3))

            HeadData = HeadData + vbCrLf + iData
        Next

        ML_ControlBeep(0, 1)
        iT5557_CloseComm()
        iT5557_ReadData = HeadData
    End Function

    ''' <summary>
    ''' Reads byte 3 of block 15 and reverses the encoding used by iT5557_WriteDataID. A value of 0
    ''' gives 1; any other value v gives (v - 13) / 14 + 2, so 13 gives 2 and 27 gives 3. A value
    ''' not of the form 13 + 14k gives a fraction, which is rounded when stored in the Integer
    ''' result. A read failure or exception gives 0.
    ''' </summary>
    Public Function iT5557_ReadDataID(ByVal PortID As Integer) As Integer
        Try
            If iT5557_OpenComm(PortID) = 0 Then iT5557_CloseComm() : iT5557_ReadDataID = "" : Exit Function

            Dim ireturn As Integer
            Dim iBlock As Integer
            ML_ControlRF(DeviceAddr, 2)
            iBlock = 15

            Dim bytData(3) As Byte
            ireturn = EM4150_ReadBlock(DeviceAddr, iBlock, bytData)

            If ireturn <> 0 Then
                iT5557_ReadDataID = 0
            Else
                ' CInt(CStr(byte)) yields the byte's plain decimal value, 0 to 255.
                iT5557_ReadDataID = CInt(CStr(bytData(3)))
                If iT5557_ReadDataID = 0 Then iT5557_ReadDataID = 1 Else iT5557_ReadDataID = ((iT5557_ReadDataID - 13) / 14) + 2
                ML_ControlBeep(0, 1)
            End If
        Catch ex As Exception
            iT5557_ReadDataID = 0
        End Try
        iT5557_CloseComm()
    End Function


    ''' <summary>
    ''' Writes block 15 as four bytes. Only the last byte depends on CardID. Returns 1 on a
    ''' successful write, otherwise 0.
    ''' </summary>
    Public Function iT5557_WriteDataID(ByVal PortID As Integer, ByVal CardID As Integer) As Integer

        Try

            If iT5557_OpenComm(PortID) = 0 Then iT5557_CloseComm() : iT5557_WriteDataID = "" : Exit Function

            Dim ireturn As Integer
            Dim iBlock As Integer
            ML_ControlRF(DeviceAddr, 2)
            iBlock = 15

            Dim bytData(3) As Byte
            ' These three fixed bytes are the same values iT555703_WriteDataID writes as the text
            ' prefix "0A0011".
            bytData(0) = &HA
            bytData(1) = &H0
            bytData(2) = &H11

            ' Maps the ID as 1 -> 0 and n -> 13 + (n - 2) * 14 for n > 1, so 2 -> 13, 3 -> 27 and
            ' 19 -> 251. From 20 upward the value exceeds 255, CByte throws, and the catch returns
            ' 0. Zero passes through unchanged; a negative ID also makes CByte throw.
            If CardID = 1 Then
                CardID = 0
            ElseIf CardID > 1 Then
                CardID = 13 + ((CardID - 2) * 14)
            End If


            ' The "0" prefix does not change the parsed value: "05" and "5" both give 5.
            If CardID < 9 Then
                bytData(3) = CByte("0" & CStr(CardID))
            Else
                bytData(3) = CByte(CStr(CardID))
            End If

            ireturn = EM4150_WriteBlock(DeviceAddr, iBlock, bytData)

            If ireturn <> 0 Then
                iT5557_WriteDataID = 0
            Else
                iT5557_WriteDataID = 1
                ML_ControlBeep(0, 1)
            End If
        Catch ex As Exception
            iT5557_WriteDataID = 0
        End Try
        iT5557_CloseComm()
    End Function

#End Region

#Region "旧MI卡接口 MIF1.dll"
    ''' <summary>
    ''' The handle returned by RFauto_open is stored in the shared DeviceAddr, and any positive
    ''' value counts as success. A non-positive result is stored there too, overwriting the value
    ''' the T5557 methods read. This must run before iMIF1_CloseComm or any MIF1 read, write or
    ''' beep.
    ''' </summary>
    Public Function iMIF1_OpenComm(ByVal PortID As Integer) As Integer
        Dim iRetu As Integer = 0
        iRetu = RFauto_open(PortID)
        DeviceAddr = iRetu
        If iRetu > 0 Then iRetu = 1 Else iRetu = 0
        iMIF1_OpenComm = iRetu
    End Function

    ''' <summary>
    ''' Closes whatever handle DeviceAddr holds at that moment, including a non-positive value left
    ''' by a failed open.
    ''' </summary>
    Public Sub iMIF1_CloseComm()
        RFclosecomm(DeviceAddr)
    End Sub

    ''' <summary>
    ''' Beeps and closes only when the open succeeded; after a failed open nothing is closed.
    ''' Returns the open result.
    ''' </summary>
    Public Function iMIF1_TestComm(ByVal PortID As Integer) As Integer
        Dim iRetu As Integer
        iRetu = iMIF1_OpenComm(PortID)
        If iRetu = 1 Then
            RFdv_beep(DeviceAddr, 1)
            iMIF1_CloseComm()
        End If
        iMIF1_TestComm = iRetu
    End Function

    ''' <summary>
    ''' Follows the same sequence as iT5557_WriteCard, but writes through wrkey_mif1 using the
    ''' handle from iMIF1_OpenComm. Returns 1 when it reports 0, otherwise 0, and the handle is
    ''' closed on each path.
    ''' </summary>
    Public Function iMIF1_WriteCard(ByVal PortID As Integer, ByVal KeyData As String) As Integer
        Dim iRetu As Integer = 0
        Dim ireturn As Integer = 0
        MyKey.Initialize()
        Try
            If iMIF1_OpenComm(PortID) = 0 Then iMIF1_CloseComm() : iMIF1_WriteCard = iRetu : Exit Function
            '清空结构体
            StringToStruc(KeyData)
            StrucToKeys()
            ireturn = wrkey_mif1(DeviceAddr, Keys)
            If ireturn <> 0 Then
                iRetu = 0
            Else
                RFdv_beep(DeviceAddr, 1)
                iRetu = 1
            End If
        Catch ex As Exception
            iRetu = 0
        End Try
        iMIF1_CloseComm()
        iMIF1_WriteCard = iRetu
    End Function

    Public Function iMIF1_ReadCard(ByVal PortID As Integer) As String
        Dim ireturn As Integer
        MyKey.Initialize()
        Try
            If iMIF1_OpenComm(PortID) = 0 Then iMIF1_CloseComm() : iMIF1_ReadCard = "" : Exit Function
            ' rdkey_mif1 fills Keys. The reader beeps and Keys is converted back to text only when
            ' it returns 0.
            ireturn = rdkey_mif1(DeviceAddr, Keys)
            If ireturn <> 0 Then iMIF1_CloseComm() : iMIF1_ReadCard = "" : Exit Function
            RFdv_beep(DeviceAddr, 1)
            KeysToStruc()
            iMIF1_ReadCard = StructToString()
        Catch ex As Exception
            iMIF1_ReadCard = ""
        End Try
        iMIF1_CloseComm()
    End Function

#End Region

#Region "MF102/MF103"
    '初始化串口
    Public Function iMIF103_OpenComm() As Integer
        ' MIF103_InitMachine returns 0 on success; this line flips that to the 1/0 convention of
        ' the class. Unlike the T5557, MIF1 and MeiGao open methods, it takes no port argument.
        Dim iRetu As Integer = 0
        iRetu = MIF103_InitMachine()
        If iRetu = 0 Then iRetu = 1 Else iRetu = 0
        iMIF103_OpenComm = iRetu
    End Function

    ''' <summary>
    ''' The iT555703_ open and test methods are plain aliases that run the MIF103 code unchanged.
    ''' </summary>
    Public Function iT555703_OpenComm() As Integer
        iT555703_OpenComm = iMIF103_OpenComm()
    End Function

    '测试串口
    Public Function iMIF103_TestComm() As Integer
        ' Calls MIF103_InitMachine directly instead of iMIF103_OpenComm and beeps once on success.
        Dim iRetu As Integer = 0
        iRetu = MIF103_InitMachine()
        If iRetu = 0 Then
            MIF103_Beep(1)
            iRetu = 1
        Else
            iRetu = 0
        End If
        iMIF103_TestComm = iRetu
    End Function

    Public Function iT555703_TestComm() As Integer
        iT555703_TestComm = iMIF103_TestComm()
    End Function

    '写卡
    Public Function iMIF103_WriteCard(ByVal sector As Integer, ByVal pwd As String, ByVal KeyData As String) As Integer
        ' Pads the payload with "0" to 96 characters; longer input is passed on unchanged. The XOR
        ' and Add checksums are filled in before Struc103ToStr. iMIF103_ReadCard returns the raw
        ' card string without checking them.
        Dim iRetu As Integer = 0
        Dim ireturn As Integer = 0
        Dim strTemp As String
        MyKey103.Initialize()
        Try
            If iMIF103_OpenComm() = 0 Then iMIF103_WriteCard = iRetu : Exit Function
            '清空结构体
            '检查字符串长度是否够96个字符，不够，则在其后加0
            While Len(KeyData) < 96
                KeyData = KeyData & "0"
            End While
            StrToStruc103(KeyData) '将传过来的KeyData转化为KeyStr103结构
            KeyStruc103XOR()
            KeyStruc103Add()
            strTemp = Struc103ToStr()               '将KeyStr103结构转化为WDMScanPraStr字符串
            '将WDMScanPraStr字符串写入卡
            If MIF103_SetMachinePassword(pwd) <> 0 Then iMIF103_WriteCard = iRetu : Exit Function
            ' The machine password is set first and is then passed again to MIF103_IssueData with
            ' the sector. The final 3 matches the 96-character buffers used for reads: 32
            ' characters for each of three blocks, as GetDataStr slices them.
            ireturn = MIF103_IssueData(strTemp, pwd, sector, 3)
            If ireturn <> 0 Then iRetu = 0 : iMIF103_WriteCard = iRetu : Exit Function
            MIF103_Beep(1)
            iRetu = 1
        Catch ex As Exception
            iRetu = 0
        End Try
        iMIF103_WriteCard = iRetu
    End Function
    ''' <summary>
    ''' Differs from iMIF103_WriteCard in two ways: MIF103_SetMachinePassword is not called, and the
    ''' sector argument is overwritten with 0. The padding, checksum and conversion steps are the
    ''' same.
    ''' </summary>
    Public Function iT555703_WriteCard(ByVal sector As Integer, ByVal pwd As String, ByVal KeyData As String) As Integer
        Dim iRetu As Integer = 0
        Dim ireturn As Integer = 0
        Dim strTemp As String
        MyKey103.Initialize()
        Try
            If iMIF103_OpenComm() = 0 Then iT555703_WriteCard = iRetu : Exit Function
            '清空结构体
            '检查字符串长度是否够96个字符，不够，则在其后加0
            While Len(KeyData) < 96
                KeyData = KeyData & "0"
            End While
            StrToStruc103(KeyData) '将传过来的KeyData转化为KeyStr103结构
            KeyStruc103XOR()
            KeyStruc103Add()
            strTemp = Struc103ToStr()               '将KeyStr103结构转化为WDMScanPraStr字符串
            '将WDMScanPraStr字符串写入卡

            sector = 0
            ireturn = MIF103_IssueData(strTemp, pwd, sector, 3)
            If ireturn <> 0 Then iRetu = 0 : iT555703_WriteCard = iRetu : Exit Function
            MIF103_Beep(1)
            iRetu = 1
        Catch ex As Exception
            iRetu = 0
        End Try
        iT555703_WriteCard = iRetu
    End Function
    ''' <summary>
    ''' Encodes CardID with the same mapping as iT5557_WriteDataID and places it as hex characters 7
    ''' and 8 of a 96-character payload. The payload is written to sector 15, whatever sector is
    ''' passed in. Like iT555703_WriteCard, it does not call MIF103_SetMachinePassword. Returns 1 on
    ''' success, otherwise 0.
    ''' </summary>
    Public Function iT555703_WriteDataID(ByVal sector As Integer, ByVal pwd As String, ByVal CardID As Integer) As Integer
        Dim iRetu As Integer = 0
        Dim ireturn As Integer = 0
        Dim strTemp, strDataID, strTempID As String
        MyKey103.Initialize()
        Try

            If iMIF103_OpenComm() = 0 Then iT555703_WriteDataID = iRetu : Exit Function

            If CardID = 1 Then
                CardID = 0
            ElseIf CardID > 1 Then
                CardID = 13 + ((CardID - 2) * 14)
            End If

            ' Example: CardID 3 maps to 27, Hex gives "1B", and the payload starts "0A00111B";
            ' CardID 1 maps to 0 and gives "0A001100". A mapped value above 255 produces three hex
            ' characters, which moves every later character of the payload.
            strTempID = Hex(CardID)

            strDataID = "0A0011"

            If Len(strTempID) = 1 Then
                strDataID = strDataID & "0" & strTempID
            Else
                strDataID = strDataID & strTempID
            End If
            '检查字符串长度是否够96个字符，不够，则在其后加0
            While Len(strDataID) < 96
                strDataID = strDataID & "0"
            End While
            StrToStruc103(strDataID) '将传过来的KeyData转化为KeyStr103结构
            KeyStruc103XOR()
            KeyStruc103Add()
            strTemp = Struc103ToStr()               '将KeyStr103结构转化为WDMScanPraStr字符串
            '将WDMScanPraStr字符串写入卡
            sector = 15
            ireturn = MIF103_IssueData(strTemp, pwd, sector, 3)
            If ireturn <> 0 Then iRetu = 0 : iT555703_WriteDataID = iRetu : Exit Function
            MIF103_Beep(1)
            iRetu = 1
        Catch ex As Exception
            iRetu = 0
        End Try
        iT555703_WriteDataID = iRetu
    End Function


    ''' <summary>
    ''' Passes a buffer of exactly 96 characters to MIF103_ReadData for the given sector and, on
    ''' success, returns that string unparsed. Returns "" on any failure.
    ''' </summary>
    Public Function iMIF103_ReadCard(ByVal sector As Integer, ByVal pwd As String) As String
        Dim ireturn As Integer
        Dim strTemp As New FixedLengthString(96)
        iMIF103_ReadCard = ""
        MyKey103.Initialize()
        Try
            If iMIF103_OpenComm() = 0 Then iMIF103_ReadCard = "" : Exit Function
            ' The password is set on the machine before the read; if that fails, "" is returned
            ' without reading.
            If MIF103_SetMachinePassword(pwd) <> 0 Then iMIF103_ReadCard = "" : Exit Function
            ireturn = MIF103_ReadData(strTemp.Value, pwd, sector, 3)

            If ireturn <> 0 Then iMIF103_ReadCard = "" : Exit Function
            MIF103_Beep(1)
            iMIF103_ReadCard = strTemp.Value  '传回WDMScanPraStr字符串

        Catch ex As Exception
            iMIF103_ReadCard = ""
        End Try
    End Function
    ''' <summary>
    ''' Reads sector 0 whatever the argument, skips MIF103_SetMachinePassword and keeps only the
    ''' first 48 characters. On failure the result stays "", since Left of "" is "".
    ''' </summary>
    Public Function iT555703_ReadCard(ByVal sector As Integer, ByVal pwd As String) As String
        Dim ireturn As Integer
        Dim strTemp As New FixedLengthString(96)
        iT555703_ReadCard = ""
        MyKey103.Initialize()
        Try
            If iMIF103_OpenComm() = 0 Then iT555703_ReadCard = "" : Exit Function
            sector = 0
            ireturn = MIF103_ReadData(strTemp.Value, pwd, sector, 3)

            If ireturn <> 0 Then
                iT555703_ReadCard = ""
            Else
                MIF103_Beep(1)
                iT555703_ReadCard = strTemp.Value  '传回WDMScanPraStr字符串
            End If
            iT555703_ReadCard = Left(iT555703_ReadCard, 48)
        Catch ex As Exception
            iT555703_ReadCard = ""
        End Try
    End Function
    ''' <summary>
    ''' Builds a text report with a room header and 13 records from sectors 3, 16 and 28, each read
    ''' as 96 characters. The sector argument is ignored. A failed read of sector 3 returns "". A
    ''' failed read of sector 16 or 28 also returns "", discarding the lines already built from
    ''' earlier sectors.
    ''' </summary>
    Public Function iT555703_ReadData(ByVal sector As Integer, ByVal pwd As String) As String
        Dim strTemp As New FixedLengthString(96)
        Dim ireturn As Integer
        Dim strCardinfo As String
        Dim icount As Integer
        Dim strTempDate As String
        Dim strResult As String

        Try
            ' Only the open is inside the Try. The reads and parsing below are outside any Try, so
            ' an exception there reaches the caller.
            If iMIF103_OpenComm() = 0 Then iT555703_ReadData = "" : Exit Function
        Catch ex As Exception
            strCardinfo = ""
        End Try

        '读取房号信息
        sector = 3
        ireturn = MIF103_ReadData(strTemp.Value, pwd, sector, 3)
        If ireturn <> 0 Then strResult = "" Else strResult = strTemp.Value
        If strResult = "" Then iT555703_ReadData = "" : Exit Function

        ' The first 16 characters of sector 3 hold the header. Characters 7 to 12 are read as
        ' three two-character values for building, floor and room.
        strCardinfo = "楼栋编号:" & MyStrToByte(Mid(strResult, 7, 2))
        strCardinfo = strCardinfo + " 楼层编号:" & MyStrToByte(Mid(strResult, 9, 2))
        strCardinfo = strCardinfo + " 房间编号:" & MyStrToByte(Mid(strResult, 11, 2))

        strTempDate = ""

        ' Records are 16 characters each. Starting at 17 skips the header and gives records at 17,
        ' 33, 49, 65 and 81. In each record, characters 1-2 are the type code and 3-4 are printed
        ' first through MyStrToByte. Characters 5-16 form six two-character fields printed as
        ' aa-bb-cc dd:ee:ff.
        For icount = 17 To 96 Step 16
            strTempDate = ""
            strTempDate = MyStrToByte(Mid(strResult, icount + 2, 2))

            strTempDate = strTempDate + GetCardType(Mid(strResult, icount, 2))


            strTempDate = strTempDate + "    " + Mid(strResult, icount + 4, 2) + "-" + Mid(strResult, icount + 6, 2)

            strTempDate = strTempDate + "-" + Mid(strResult, icount + 8, 2) + " " _
            + Mid(strResult, icount + 10, 2) + ":" + Mid(strResult, icount + 12, 2) _
            + ":" + Mid(strResult, icount + 14, 2)
            strCardinfo = strCardinfo + vbCrLf + strTempDate

        Next

        '二区数据实现
        sector = 16
        ireturn = MIF103_ReadData(strTemp.Value, pwd, sector, 3)
        If ireturn <> 0 Then iT555703_ReadData = "" : Exit Function

        strResult = strTemp.Value

        ' Sector 16 has no header, so its six records start at character 1: 1, 17, 33, 49, 65 and
        ' 81.
        For icount = 1 To 96 Step 16
            strTempDate = ""
            strTempDate = MyStrToByte(Mid(strResult, icount + 2, 2))

            strTempDate = strTempDate + GetCardType(Mid(strResult, icount, 2))
            strTempDate = strTempDate + "    " + Mid(strResult, icount + 4, 2) + "-" + Mid(strResult, icount + 6, 2)

            strTempDate = strTempDate + "-" + Mid(strResult, icount + 8, 2) + " " _
            + Mid(strResult, icount + 10, 2) + ":" + Mid(strResult, icount + 12, 2) _
            + ":" + Mid(strResult, icount + 14, 2)
            strCardinfo = strCardinfo + vbCrLf + strTempDate

        Next

        sector = 28
        ireturn = MIF103_ReadData(strTemp.Value, pwd, sector, 3)
        If ireturn <> 0 Then iT555703_ReadData = "" : Exit Function

        strResult = strTemp.Value

        ' Only the first two records of sector 28 are used, at characters 1 and 17.
        For icount = 1 To 32 Step 16
            strTempDate = ""
            strTempDate = MyStrToByte(Mid(strResult, icount + 2, 2))

            strTempDate = strTempDate + GetCardType(Mid(strResult, icount, 2))
            strTempDate = strTempDate + "    " + Mid(strResult, icount + 4, 2) + "-" + Mid(strResult, icount + 6, 2)

            strTempDate = strTempDate + "-" + Mid(strResult, icount + 8, 2) + " " _
            + Mid(strResult, icount + 10, 2) + ":" + Mid(strResult, icount + 12, 2) _
            + ":" + Mid(strResult, icount + 14, 2)
            strCardinfo = strCardinfo + vbCrLf + strTempDate

        Next

        iT555703_ReadData = strCardinfo

    End Function
#End Region

#Region " MIF103_S70 "
    '获取卡信息
    Private Function GetCardType(ByVal cardtype As String) As String
        ' Maps a two-character code to a padded card-type label for the sector reports. Only the
        ' first two characters are compared. "0C" has no entry and falls to the unknown label.
        Dim icard As String = Mid(cardtype, 1, 2)
        Select Case icard
            Case "00"
                GetCardType = "     常开卡"
            Case "01"
                GetCardType = "     宾客卡"
            Case "02"
                GetCardType = "     楼层卡"
            Case "03"
                GetCardType = "     清洁卡"
            Case "04"
                GetCardType = "     总管卡"
            Case "05"
                GetCardType = "     应急卡"
            Case "06"
                GetCardType = "     终止卡"
            Case "07"
                GetCardType = "     恢复卡"
            Case "08"
                GetCardType = "     时间卡"
            Case "09"
                GetCardType = "     地址卡"
            Case "0A"
                GetCardType = "     数据卡"
            Case "0B"
                GetCardType = "     初始化卡"
            Case "0D"
                GetCardType = "     总终止卡"
            Case "0E"
                GetCardType = "     退房卡"
            Case Else
                GetCardType = "     未知卡"
        End Select
    End Function
    ''' <summary>
    ''' Dumps door-opening records from the card. A header comes from the 96 characters read at
    ''' block 4. Records follow from sectors 2 (or 6) to 31 at four blocks per sector, and from
    ''' sectors 32 to 39 at sixteen blocks per sector. Returns "" if the open, the password step or
    ''' the header read fails, or if anything throws.
    ''' </summary>
    Public Function iMIF103_ReadS70(ByVal pwd As String) As String

        Dim ireturn As Integer
        Dim strResult As String = ""

        Dim strTemp As New FixedLengthString(96)

        ' Reset here so that the record numbers GetDataStr prints start at 1 for each dump.
        iRecord = 0
        Try
            If iMIF103_OpenComm() = 0 Then iMIF103_ReadS70 = "" : Exit Function
            If MIF103_SetMachinePassword(pwd) <> 0 Then iMIF103_ReadS70 = "" : Exit Function

            '读取1 扇区房卡数量
            ireturn = MIF103_ReadData(strTemp.Value, pwd, 4, 3)
            If ireturn <> 0 Then iMIF103_ReadS70 = "" : Exit Function

            Dim icount As Short

            ' The first two characters are read with Val and shown plus one: "02" prints as card
            ' 3. Compared with 1 below, the same value decides whether the sector listing starts
            ' at sector 6 or sector 2.
            strResult = "第" + CStr(Val(Mid(strTemp.Value, 1, 2)) + 1) + "张卡，"

            ' Six two-character fields are taken from characters 15, 13, 9, 7, 5 and 3, in that
            ' order, and printed as aa-bb-cc dd:ee:ff. Characters 11-12 are not shown.
            strResult = strResult + " 时间：" + Mid(strTemp.Value, 15, 2) + "-" & _
            Mid(strTemp.Value, 13, 2) & "-" & Mid(strTemp.Value, 9, 2) & " " & _
            Mid(strTemp.Value, 7, 2) & ":" & Mid(strTemp.Value, 5, 2) & ":" & _
            Mid(strTemp.Value, 3, 2)

            ' Characters 33 to 40 give four two-character values, each passed through MyStrToByte
            ' and labelled area, floor, room and sub-room.
            strResult = strResult + " 区域：" & MyStrToByte(Mid(strTemp.Value, 33, 2))
            strResult = strResult + " 楼层：" & MyStrToByte(Mid(strTemp.Value, 35, 2))
            strResult = strResult + " 房号：" & MyStrToByte(Mid(strTemp.Value, 37, 2))
            strResult = strResult + " 子房：" & MyStrToByte(Mid(strTemp.Value, 39, 2))

            strResult = strResult + vbCrLf + vbCrLf + vbCrLf

            '开始循环读取前三个扇区的用户 门卡数据

            '第一张卡
            If Val(Mid(strTemp.Value, 1, 2)) = 1 Then
                '只有第一张卡时，从6扇区开始 读取到第32为止
                For icount = 6 To 31
                    ' Sector n is addressed at block n * 4, and the three blocks read are its
                    ' first three. When the header count is 1 the listing starts at sector 6;
                    ' otherwise it starts at sector 2. A sector that fails to read is left out.
                    ireturn = MIF103_ReadData(strTemp.Value, pwd, icount * 4, 3)
                    If ireturn <> 0 Then Continue For
                    strResult = strResult + vbCrLf + "第" + CStr(icount) + "扇区3块数据：" + GetDataStr(strTemp.Value, 3)
                Next
            Else
                For icount = 2 To 31
                    ireturn = MIF103_ReadData(strTemp.Value, pwd, icount * 4, 3)
                    If ireturn <> 0 Then Continue For
                    strResult = strResult + vbCrLf + "第" + CStr(icount) + "扇区3块数据：" + GetDataStr(strTemp.Value, 3)
                Next
            End If
            '开始 循环读取32-39扇区的卡
            Dim iStartBlo As Integer
            ' 128 is the first block of sector 32, because the loops above address sectors 0 to 31
            ' at four blocks each (32 * 4 = 128).
            iStartBlo = 128
            Dim iBlock As Integer
            For icount = 32 To 39
                For iBlock = 0 To 4 '一次读取3个块出来
                    ' From sector 32 on, each sector spans 16 blocks. Five reads of 3 blocks cover
                    ' its blocks 0 to 14, so its sixteenth block is not read. Example: sector 33
                    ' with iBlock 2 reads from block 128 + 16 + 6 = 150.
                    ireturn = MIF103_ReadData(strTemp.Value, pwd, iStartBlo + ((icount - 32) * 16) + (iBlock * 3), 3)
                    If ireturn <> 0 Then Continue For
                    ' The label shows the starting block number of the read, not a count within
                    ' the sector.
                    strResult = strResult + vbCrLf + "第" + CStr(icount) + "扇区" + CStr(iStartBlo + ((icount - 32) * 16) + (iBlock * 3)) + "块数据：" + GetDataStr(strTemp.Value, 3)
                Next
            Next

        Catch ex As Exception
            ' An exception discards everything collected so far.
            strResult = ""
        End Try

        ' The beep sits after the Try, so it also sounds after an exception; only the early Exit
        ' Function paths skip it.
        MIF103_Beep(1)
        iMIF103_ReadS70 = strResult

    End Function

    ''' <summary>
    ''' Formats nBlock consecutive 32-character blocks from DataStr as door-opening records, one per
    ''' block, numbered from the shared iRecord. Example: the second block (iBlock 1) starts at
    ''' character 33.
    ''' </summary>
    Private Function GetDataStr(ByVal DataStr As String, ByVal nBlock As Integer) As String

        Dim iBlock As Integer
        Dim iStr As Integer
        Dim strResult As String

        strResult = ""
        For iBlock = 0 To (nBlock - 1)
            iStr = iBlock * 32
            iRecord += 1
            ' For each block, characters 1-2 give the card type through MyStrToByte and
            ' GetCardType. Characters 3-14 give six two-character fields printed as aa-bb-cc
            ' dd:ee:ff. Characters 15-22 are joined into an eight-character card number, and
            ' characters 23-32 are not used.
            strResult = strResult + vbCrLf & "      第" + CStr(iRecord) + "条开门记录，卡类型：" + GetCardType(MyStrToByte(Mid(DataStr, iStr + 1, 2))) + "   开门时间：" + Mid(DataStr, iStr + 3, 2) + "-" + Mid(DataStr, iStr + 5, 2) + "-" + Mid(DataStr, iStr + 7, 2) + " " + Mid(DataStr, iStr + 9, 2) + ":" + Mid(DataStr, iStr + 11, 2) + ":" + Mid(DataStr, iStr + 13, 2) + "   开门卡号：" + Mid(DataStr, iStr + 15, 2) + Mid(DataStr, iStr + 17, 2) + Mid(DataStr, iStr + 19, 2) + Mid(DataStr, iStr + 21, 2)
        Next

        Return strResult

    End Function

    ''' <summary>
    ''' Overload that takes a numeric code. Its table differs from the string overload's, so the
    ''' same label sits at different codes in the two: for example, the label for 5 here is the one
    ''' the string table gives "00". Unlisted values get the unknown-type label.
    ''' </summary>
    Private Function GetCardType(ByVal i As Int16) As String

        Dim strResult As String

        Select Case i
            Case 0
                strResult = "机械钥匙"
            Case 1
                strResult = "封闭卡"
            Case 2
                strResult = "终止卡"
            Case 5
                strResult = "常开卡"
            Case 6
                strResult = "应急卡"
            Case 7
                strResult = "初始化卡"
            Case 8
                strResult = "时间卡"
            Case 9
                strResult = "地址卡"
            Case 12
                strResult = "退房卡"
            Case 13
                strResult = "总管卡"
            Case 14
                strResult = "区域卡"
            Case 15
                strResult = "清洁卡"
            Case 16
                strResult = "楼层卡"
            Case 18
                strResult = "宾客卡"
            Case 40
                strResult = "数据卡"
            Case Else
                strResult = "未知类型"
        End Select

        Return strResult

    End Function

    ''' <summary>
    ''' Sets the machine password, then initialises the card through MIF103_InitS70. Returns 1 and
    ''' beeps when that call returns 0, otherwise returns 0.
    ''' </summary>
    Public Function iMIF103_InitS70(ByVal pwd As String) As Integer
        Dim iRetu As Integer = 0
        If iMIF103_OpenComm() = 0 Then iMIF103_InitS70 = 0 : Exit Function
        If MIF103_SetMachinePassword(pwd) <> 0 Then iMIF103_InitS70 = 0 : Exit Function
        iRetu = MIF103_InitS70()
        If iRetu = 0 Then
            MIF103_Beep(1)
            iRetu = 1
        Else
            iRetu = 0
        End If
        iMIF103_InitS70 = iRetu

    End Function

    ''' <summary>
    ''' "0" means the reader or password step failed, and "" means the card-number read failed. On
    ''' success the card's number is given in decimal.
    ''' </summary>
    Public Function iMIF103_GetCardNo(ByVal pwd As String) As String
        iMIF103_GetCardNo = ""
        If iMIF103_OpenComm() = 0 Then iMIF103_GetCardNo = "0" : Exit Function
        If MIF103_SetMachinePassword(pwd) <> 0 Then iMIF103_GetCardNo = "0" : Exit Function
        Dim pNo As UInteger
        ' The function's own String result briefly holds the numeric status from MIF103_GetCardNo.
        ' That status is compared with 0 before being replaced.
        iMIF103_GetCardNo = MIF103_GetCardNo(pNo)

        If iMIF103_GetCardNo = 0 Then iMIF103_GetCardNo = CStr(pNo) Else iMIF103_GetCardNo = ""
    End Function

#End Region

#Region "美高门锁 MeiGao.dll"
    ''' <summary>
    ''' PortID is passed straight to MeiGao_init_com, without the + 1 that iT5557_OpenComm adds. A 0
    ''' from the library becomes 1.
    ''' </summary>
    Public Function iMeiGao_OpenComm(ByVal PortID As Integer) As Integer
        Dim iRetu As Integer = 0
        iRetu = MeiGao_init_com(PortID)
        If iRetu = 0 Then iRetu = 1 Else iRetu = 0
        iMeiGao_OpenComm = iRetu
    End Function

    Public Sub iMeiGao_CloseComm()
        MeiGao_close_com()
    End Sub

    ''' <summary>
    ''' Closes only after a successful open and does not beep. The result is the open result.
    ''' </summary>
    Public Function iMeiGao_TestComm(ByVal PortID As Integer) As Integer
        Dim iRetu As Integer = 0
        iRetu = iMeiGao_OpenComm(PortID)
        If iRetu = 1 Then
            iMeiGao_CloseComm()
        End If
        iMeiGao_TestComm = iRetu
    End Function

    ''' <summary>
    ''' Reads the card's current 192-character data, replaces four spans with parts of KeyData and
    ''' passes the result to MeiGao_msguestcard with PWD. KeyData needs at least four '|'-separated
    ''' parts; with fewer, an exception is raised that the catch turns into 0. Returns 1 when
    ''' MeiGao_msguestcard returns 0.
    ''' </summary>
    Public Function iMeiGao_WriteCard(ByVal PortID As Integer, ByVal PWD As String, ByVal KeyData As String) As Integer
        Dim iRetu As Integer = 0
        Try
            If iMeiGao_OpenComm(PortID) = 0 Then iMeiGao_CloseComm() : iMeiGao_WriteCard = iRetu : Exit Function
            Dim Data() As String
            Dim strData(7) As String
            Data = KeyData.Split("|")
            Dim strPart1 As String = Data(0)
            Dim strPart2 As String = Data(1)
            Dim strPart3 As String = Data(2)
            Dim strPart4 As String = Data(3)

            ' The result of MeiGao_sele_card is overwritten by the next call; only the card-data
            ' read decides whether to continue.
            iRetu = MeiGao_sele_card(&H2A)
            Dim bytData As New FixedLengthString(192)
            iRetu = MeiGao_mscarddata(bytData.Value)
            If iRetu <> 0 Then iMeiGao_CloseComm() : iMeiGao_WriteCard = 0 : Exit Function
            ' Characters 1-100, 111-134, 143-152 and 169-192 of the card data are kept. The gaps
            ' are filled from the parts: 101-110 (10 characters) from part 1, 135-142 (8) from
            ' part 2, and 153-168 (16) from parts 3 and 4 together. Part lengths are not checked;
            ' parts of other lengths change the total from 192.
            strData(0) = Mid(bytData.Value, 1, 100)
            strData(1) = strPart1
            strData(2) = Mid(bytData.Value, 111, 24)
            strData(3) = strPart2
            strData(4) = Mid(bytData.Value, 143, 10)
            strData(5) = strPart3
            strData(6) = strPart4
            strData(7) = Mid(bytData.Value, 169, 24)
            Dim i As Integer
            Dim strTemp As String
            strTemp = ""
            For i = 0 To 7
                strTemp = strTemp & strData(i)
            Next
            iRetu = MeiGao_msguestcard(strTemp, PWD)
            If iRetu <> 0 Then
                iRetu = 0
            Else
                iRetu = 1
            End If
        Catch ex As Exception
            iRetu = 0
        End Try
        ' Runs after the Try, so the port is released after success, failure and exceptions; the
        ' early exits close it too.
        iMeiGao_CloseComm()
        iMeiGao_WriteCard = iRetu
    End Function

    ''' <summary>
    ''' Returns the card's raw 192-character data without parsing or a beep, or "" on failure.
    ''' </summary>
    Public Function iMeiGao_ReadCard(ByVal PortID As Integer) As String

        Dim ireturn As Integer
        Dim strValue As String = ""
        Dim bytData As New FixedLengthString(192)

        Try
            If iMeiGao_OpenComm(PortID) = 0 Then iMeiGao_CloseComm() : iMeiGao_ReadCard = "" : Exit Function
            ireturn = MeiGao_sele_card(&H2A)
            ireturn = MeiGao_mscarddata(bytData.Value)
            If ireturn <> 0 Then iMeiGao_CloseComm() : iMeiGao_ReadCard = "" : Exit Function

            strValue = bytData.Value
        Catch ex As Exception
            strValue = ""
        End Try
        iMeiGao_CloseComm()
        iMeiGao_ReadCard = strValue
    End Function
#End Region

#Region " 懒人门锁 系列 "

    '写卡操作。
    'IP=192.168.0.100
    'Port=8000
    '传入参数=“9” IP地址的第四位.md格式
    'KeyData=写入16位数字“SortID”支持1-999，不够三位要加零  格式0000000000000000
    Public Function iLanLock_TestConnect(ByVal IPstr As String, ByVal PortStr As String) As Integer
        ' Only tests that a TCP connection can be made; nothing is sent. Returns 1 on connect and
        ' 0 on a socket error. IPAddress.Parse and CInt run before the Try, here and in the other
        ' iLanLock network methods, so a malformed address or port throws to the caller instead of
        ' returning 0.
        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
        Try
            Client.Connect(IPadd)
            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()
            iLanLock_TestConnect = 1
        Catch ex As Exception
            iLanLock_TestConnect = 0
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Waits up to 1000 ms in a single Receive call and returns the bytes as two-digit uppercase
    ''' hex separated by single spaces: bytes 0x55 and 0x0A give "55 0A". A timeout, socket error or
    ''' zero-length read gives "", which the callers treat as no reply.
    ''' </summary>
    Private Function iLanLock_ReceiveMSG(ByRef cliSocket As System.Net.Sockets.Socket) As String
        Dim Str As String
        Dim m As Integer
        Dim arrMsgRec(1024) As Byte
        Try
            cliSocket.ReceiveTimeout = 1000
            m = cliSocket.Receive(arrMsgRec)
            Str = ""
            For iCount As Short = 0 To CShort(m - 1)
                If Str = "" Then Str = Microsoft.VisualBasic.Right("0" & Hex(arrMsgRec(iCount)), 2) Else Str = Str & " " & Microsoft.VisualBasic.Right("0" & Hex(arrMsgRec(iCount)), 2)
            Next
            iLanLock_ReceiveMSG = Str
        Catch ex As Exception
            iLanLock_ReceiveMSG = ""
        End Try
    End Function

    ''' <summary>
    ''' Connects to IPstr and sends a 12-byte frame: &amp;H55, &amp;H01, the four bytes of IPstr
    ''' itself, four gateway bytes, then the port's high and low bytes. Both addresses must split
    ''' into exactly four parts, or 0 is returned before sending. Any reply counts as success.
    ''' </summary>
    Public Function iLanLock_SetIPAndPort(ByVal IPstr As String, ByVal PortStr As String, ByVal GWstr As String) As Integer

        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
        Dim ireturn As Integer

        Try
            Client.Connect(IPadd)

            Dim strIP() As String = IPstr.Split(".")
            Dim strGW() As String = GWstr.Split(".")

            If strIP.Length <> 4 Then
                Client.Close()
                Return 0
            ElseIf strGW.Length <> 4 Then
                Client.Close()
                Return 0
            End If
            Dim iCount As Short
            Dim bytIP(3) As Byte
            For iCount = 0 To 3
                ' Each part goes through Val, Hex and CByte("&H…"), which returns the same number:
                ' "10" becomes 10, then "A", then byte 10. Non-numeric text becomes 0. A part
                ' above 255 makes CByte throw, and the method returns 0.
                strIP(iCount) = Val(strIP(iCount))
                bytIP(iCount) = CByte("&H" & Hex(strIP(iCount)))
            Next

            Dim bytGW(3) As Byte
            For iCount = 0 To 3
                strGW(iCount) = Val(strGW(iCount))
                bytGW(iCount) = CByte("&H" & Hex(strGW(iCount)))
            Next

            Dim bytData(11) As Byte
            bytData(0) = &H55
            bytData(1) = &H1
            bytData(2) = bytIP(0)
            bytData(3) = bytIP(1)
            bytData(4) = bytIP(2)
            bytData(5) = bytIP(3)

            bytData(6) = bytGW(0)
            bytData(7) = bytGW(1)
            bytData(8) = bytGW(2)
            bytData(9) = bytGW(3)


            ' The port is split into two bytes, high byte first: 4660 gives 18 (&H12) and 52
            ' (&H34).
            bytData(10) = CByte("&H" & Hex(Val(PortStr) \ 256))
            bytData(11) = CByte("&H" & Hex(Val(PortStr) Mod 256))

            Client.Send(bytData)

            If iLanLock_ReceiveMSG(Client) <> "" Then
                ireturn = 1
            Else
                ireturn = 0
            End If

            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()
            Return ireturn
        Catch ex As Exception
            Return 0
        End Try



    End Function
    ''' <summary>
    ''' Sends a five-byte frame carrying KBport as one byte. Any reply counts as success.
    ''' </summary>
    Public Function iLanLock_SetBoardAddress(ByVal IPstr As String, ByVal PortStr As String, ByVal KBport As String) As Integer

        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
        Dim ireturn As Integer

        Try
            Client.Connect(IPadd)

            Dim bytData(4) As Byte
            bytData(0) = &H55
            bytData(1) = &H4
            bytData(2) = &H10
            ' KBport is read with Val as a decimal number and converted to that same byte value. A
            ' value above 255 throws, and the method returns 0.
            bytData(3) = CByte("&H" & Hex(Val(KBport)))
            ' The last byte is the XOR of bytes 1 to 3 and leaves out the leading &H55. With
            ' KBport "1": &H04 Xor &H10 Xor &H01 = &H15.
            bytData(4) = bytData(1) Xor bytData(2) Xor bytData(3)

            Client.Send(bytData)

            If iLanLock_ReceiveMSG(Client) <> "" Then
                ireturn = 1
            Else
                ireturn = 0
            End If

            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()
            Return ireturn
        Catch ex As Exception
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Converts a non-negative number to binary digits with no leading zeros: 5 gives "101". Zero
    ''' or a negative input gives "".
    ''' </summary>
    Private Function Fun10To2(ByVal dec As Long) As String
        Fun10To2 = ""
        Do While dec > 0
            Fun10To2 = (dec Mod 2) & Fun10To2
            dec = dec \ 2
        Loop
    End Function


    ''' <summary>
    ''' Reads digits left to right, doubling the total at each step: "0101" gives 5. Each character
    ''' goes through Val, so a non-digit adds 0 and a digit above 1 is added as it is; "" gives 0.
    ''' </summary>
    Private Function Fun2To10(ByVal Bin As String) As Long
        Dim j As Long = 1
        Dim T As Long = Len(Bin)
        Dim dec As Long
        For j = 1 To T Step 1
            dec = dec * 2 + Val(Mid(Bin, j, 1))
        Next
        Return dec
    End Function


    ''' <summary>
    ''' Asks the board at KBport for its status and returns byte 4 of the reply as an
    ''' eight-character binary string, most significant bit first. Returns "" when there is no
    ''' reply, when the reply has fewer than five bytes, or on a socket error.
    ''' </summary>
    Public Function iLanLock_ReadStatus(ByVal IPstr As String, ByVal PortStr As String, ByVal KBport As String) As String

        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)

        Try
            Client.Connect(IPadd)

            Dim bytData(5) As Byte
            bytData(0) = &H55
            bytData(1) = &H5
            bytData(2) = CByte("&H" & Hex(Val(KBport)))
            bytData(3) = &H21
            bytData(4) = &H0
            bytData(5) = bytData(1) Xor bytData(2) Xor bytData(3) Xor bytData(4)

            Client.Send(bytData)

            Dim strTemp As String
            Dim strArray() As String
            strTemp = iLanLock_ReceiveMSG(Client)

            If strTemp = "" Then

                iLanLock_ReadStatus = ""

            Else
                strArray = strTemp.Split(" ")
                ' Example: reply token "05" gives "101", which is padded below to "00000101".
                ' Token "00" gives "", which pads to "00000000".
                strTemp = Fun10To2(CLng("&H" & strArray(4)))

                If Len(strTemp) > 8 Then strTemp = Left(strTemp, 8)

                Do While Len(strTemp) < 8
                    strTemp = "0" & strTemp
                Loop
                iLanLock_ReadStatus = strTemp
            End If

            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Sets the board's status byte from a bit string such as "00000101" (5). The frame has the
    ''' same layout as in iLanLock_ReadStatus, but with &amp;H20 in byte 3 and the value in byte 4.
    ''' Any reply counts as success.
    ''' </summary>
    Public Function iLanLock_SetStatus(ByVal IPstr As String, ByVal PortStr As String, ByVal KBport As String, ByVal StatusStr As String) As Integer

        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
        Dim ireturn As Integer
        Dim strTemp As String
        Try

            Client.Connect(IPadd)
            Dim bytData(5) As Byte
            bytData(0) = &H55
            bytData(1) = &H5
            bytData(2) = CByte("&H" & Hex(Val(KBport)))
            bytData(3) = &H20
            ' A bit string worth more than 255, such as nine 1s (511), makes CByte throw, and the
            ' method returns 0.
            bytData(4) = CByte("&H" & Hex(Fun2To10(StatusStr)))
            ' Same rule as iLanLock_SetBoardAddress: XOR of every byte after the leading &H55,
            ' here bytes 1 to 4.
            bytData(5) = bytData(1) Xor bytData(2) Xor bytData(3) Xor bytData(4)

            Client.Send(bytData)
            strTemp = iLanLock_ReceiveMSG(Client)
            If strTemp = "" Then
                ireturn = 0
            Else
                ireturn = 1
            End If
            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()

            Return ireturn
        Catch ex As Exception
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Sends a card number and a slot (SortID) in a 13-byte frame. An 8-character CardID is padded
    ''' with eight zeros and marked "A": "12345678" becomes "1234567800000000". Any other length is
    ''' marked "B" and must already be 16 characters, or 0 is returned before any connection. Any
    ''' reply counts as success.
    ''' </summary>
    Public Function iLanLock_WriteData(ByVal IPstr As String, ByVal PortStr As String, ByVal SortID As String, ByVal CardID As String) As Integer

        Dim muCard As String
        If Len(CardID) = 8 Then
            For iCount As Short = 1 To 4
                CardID = CardID + "00"
            Next
            muCard = "A"
        Else
            muCard = "B"
        End If
        If Len(CardID) <> 16 Then Return 0
        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
        Dim ireturn As String

        Try
            Client.Connect(IPadd)
            Dim strCard(7) As String

            strCard(0) = Mid(CardID, 1, 2)
            strCard(1) = Mid(CardID, 3, 2)
            strCard(2) = Mid(CardID, 5, 2)
            strCard(3) = Mid(CardID, 7, 2)
            strCard(4) = Mid(CardID, 9, 2)
            strCard(5) = Mid(CardID, 11, 2)
            strCard(6) = Mid(CardID, 13, 2)
            strCard(7) = Mid(CardID, 15, 2)


            Dim bytData(12) As Byte
            bytData(0) = &H55
            bytData(1) = &H0
            bytData(2) = &HA
            ' Each two-character slice must be valid hex, or CByte throws and the method returns
            ' 0.
            bytData(3) = CByte("&H" & strCard(0))
            bytData(4) = CByte("&H" & strCard(1))
            bytData(5) = CByte("&H" & strCard(2))
            bytData(6) = CByte("&H" & strCard(3))
            bytData(7) = CByte("&H" & strCard(4))
            bytData(8) = CByte("&H" & strCard(5))
            bytData(9) = CByte("&H" & strCard(6))
            bytData(10) = CByte("&H" & strCard(7))
            ' The marker letter and SortID are read together as one hex number: marker "A" with
            ' SortID "3" gives &HA3 = 163. A SortID of two or more characters exceeds 255, so
            ' CByte throws and the method returns 0.
            bytData(11) = CByte("&H" & muCard + SortID)
            ' The last byte is the XOR of bytes 3 to 11, the card bytes and the slot byte. Unlike
            ' in iLanLock_SetBoardAddress, bytes 0 to 2 are left out.
            bytData(12) = bytData(3) Xor bytData(4) Xor bytData(5) Xor bytData(6) Xor bytData(7) _
            Xor bytData(8) Xor bytData(9) Xor bytData(10) Xor bytData(11)

            Client.Send(bytData)

            ireturn = iLanLock_ReceiveMSG(Client)
            If ireturn <> "" Then
                ireturn = "1"
            Else
                ireturn = "0"
            End If

            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()

            Return CInt(ireturn)

        Catch ex As Exception
            Return CInt("0")
        End Try


    End Function


    '清除数据
    Public Function iLanLock_ClearData_One(ByVal IPstr As String, ByVal PortStr As String, ByVal SortID As String) As Integer


        ' Sends the iLanLock_WriteData frame with all eight card bytes set to 0 and byte 11 taken
        ' straight from SortID as hex, with no marker letter. Because the card bytes are zero,
        ' byte 12 equals byte 11: SortID "A3" gives 163 in both.
        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
        Dim ireturn As String

        Try
            Client.Connect(IPadd)


            Dim bytData(12) As Byte
            bytData(0) = &H55
            bytData(1) = &H0
            bytData(2) = &HA
            bytData(3) = CByte("&H" & "0")
            bytData(4) = CByte("&H" & "0")
            bytData(5) = CByte("&H" & "0")
            bytData(6) = CByte("&H" & "0")
            bytData(7) = CByte("&H" & "0")
            bytData(8) = CByte("&H" & "0")
            bytData(9) = CByte("&H" & "0")
            bytData(10) = CByte("&H" & "0")
            bytData(11) = CByte("&H" & SortID)
            bytData(12) = bytData(3) Xor bytData(4) Xor bytData(5) Xor bytData(6) Xor bytData(7) _
            Xor bytData(8) Xor bytData(9) Xor bytData(10) Xor bytData(11)

            Client.Send(bytData)

            ireturn = iLanLock_ReceiveMSG(Client)
            If ireturn <> "" Then
                ireturn = "1"
            Else
                ireturn = "0"
            End If

            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()

            Return CInt(ireturn)

        Catch ex As Exception
            Return 0
        End Try
    End Function
    '清空低8位
    Public Function iLanLock_ClearData_Client(ByVal IPstr As String, ByVal PortStr As String) As Integer


        ' Sends a fixed six-byte frame in which byte 5 equals the XOR of bytes 3 and 4 (&HA7 Xor
        ' 0). This is the same rule iLanLock_WriteData applies to its data bytes. Any reply counts
        ' as success.
        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
        Dim ireturn As String

        Try
            Client.Connect(IPadd)

            Dim bytData(5) As Byte
            bytData(0) = &H55
            bytData(1) = &H0
            bytData(2) = &H2
            bytData(3) = &HA7
            bytData(4) = &H0
            bytData(5) = &HA7

            Client.Send(bytData)

            ireturn = iLanLock_ReceiveMSG(Client)
            If ireturn <> "" Then
                ireturn = "1"
            Else
                ireturn = "0"
            End If

            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()

            Return CInt(ireturn)

        Catch ex As Exception
            Return 0
        End Try
    End Function
    '清空低8位 外加9-16位
    Public Function iLanLock_ClearData_ALL(ByVal IPstr As String, ByVal PortStr As String) As Integer


        ' Same as iLanLock_ClearData_Client, but with &HA8 in bytes 3 and 5.
        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
        Dim ireturn As String

        Try
            Client.Connect(IPadd)

            Dim bytData(5) As Byte
            bytData(0) = &H55
            bytData(1) = &H0
            bytData(2) = &H2
            bytData(3) = &HA8
            bytData(4) = &H0
            bytData(5) = &HA8

            Client.Send(bytData)

            ireturn = iLanLock_ReceiveMSG(Client)
            If ireturn <> "" Then
                ireturn = "1"
            Else
                ireturn = "0"
            End If

            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()

            Return CInt(ireturn)

        Catch ex As Exception
            Return 0
        End Try
    End Function

#End Region

#Region "懒人门锁 针型接口"
    ''' <summary>
    ''' Opens the serial port, applies GCommData through PortSet and registers RxIrqHandler with
    ''' sio_cnt_irq. The port is closed on every path, so a 1 only shows that all three steps
    ''' succeeded.
    ''' </summary>
    Public Function iLanLock_Comm_Test(ByVal PortID As Integer) As Integer
        Try

            ' The port number is PortID + 1, as in iT5557_OpenComm. GCommData is shared, so this
            ' overwrites whatever an earlier call set; iLanLock_Comm_ReadData writes the same
            ' values.
            GCommData.Port = PortID + 1
            GCommData.ibaudrate = 15
            GCommData.iparity = 0
            GCommData.ibytesize = 3
            GCommData.istopbits = 0

            GCommData.BaudRate = &HF
            GCommData.ByteSize = &H3
            GCommData.Parity = &H0
            GCommData.StopBits = &H0
            GCommData.Hw = &H0
            GCommData.Sw = &H0
            GCommData.Rts = &H1
            GCommData.Dtr = &H1

            Dim iRetu As Integer
            iRetu = sio_open(GCommData.Port)
            If iRetu <> SIO_OK Then
                sio_close(GCommData.Port)
                Return 0
            End If
            If PortSet() = 0 Then
                sio_close(GCommData.Port)
                Return 0
            End If

            iRetu = sio_cnt_irq(GCommData.Port, RxIrqHandler, 1)
            If iRetu <> SIO_OK Then
                sio_close(GCommData.Port)
                Return 0
            End If

            sio_close(GCommData.Port)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Sends a fixed request over the serial port and returns the card number taken from the reply.
    ''' Returns "" if the port cannot be set up, no reply arrives, or the reply has an unexpected
    ''' length.
    ''' </summary>
    Public Function iLanLock_Comm_ReadData(ByVal PortID As Integer) As String
        Try
            GCommData.Port = PortID + 1

            GCommData.ibaudrate = 15
            GCommData.iparity = 0
            GCommData.ibytesize = 3
            GCommData.istopbits = 0

            GCommData.BaudRate = &HF
            GCommData.ByteSize = &H3
            GCommData.Parity = &H0
            GCommData.StopBits = &H0
            GCommData.Hw = &H0
            GCommData.Sw = &H0
            GCommData.Rts = &H1
            GCommData.Dtr = &H1

            Dim data As String
            Dim j As Int16
            Dim strCardNo() As String

            Dim ireturn As Integer

            ireturn = sio_open(GCommData.Port)

            If ireturn <> SIO_OK Then
                sio_close(GCommData.Port)
                Return ""
            End If

            If PortSet() = 0 Then
                sio_close(GCommData.Port)
                Return ""
            End If

            '建立CBs的中断服务例程
            ireturn = sio_cnt_irq(GCommData.Port, RxIrqHandler, 1)
            If ireturn <> SIO_OK Then
                sio_close(GCommData.Port)
                Return ""
            End If


            ' The fixed six-byte request is sent one byte at a time with sio_putch. Its last byte
            ' equals the XOR of bytes 3 and 4, as in the TCP frames.
            Dim strTemp(5) As Byte

            strTemp(0) = &H55
            strTemp(1) = &H0
            strTemp(2) = &H2
            strTemp(3) = &HCE
            strTemp(4) = &H0
            strTemp(5) = &HCE


            For j = 0 To 5
                sio_putch(GCommData.Port, strTemp(j))
            Next j
            ' PComm_Result is cleared after the request is sent and read once after Sleep(500) and
            ' 1001 Application.DoEvents passes. This method only clears it, so the reply has to
            ' arrive there during that wait. The port is closed right after the read.
            PComm_Result = ""
            Sleep(500)

            For j = 0 To 1000
                Application.DoEvents()
            Next
            data = Trim(PComm_Result)

            sio_close(GCommData.Port)

            If data = "" Then
                Return ""
            End If

            strCardNo = data.Split(" ")
            data = ""
            ' The reply is split on spaces. With 13 tokens, tokens 4 to 7 are joined without
            ' spaces; with 16 tokens, tokens 3 to 10 are joined. Any other token count returns "".
            If strCardNo.Length = 13 Then
                For i As Short = 4 To 7
                    data = data + strCardNo(i)
                Next
            ElseIf strCardNo.Length = 16 Then
                For i As Short = 3 To 10
                    data = data + strCardNo(i)
                Next
            End If
            Return data


        Catch ex As Exception

            Return ""
        End Try
    End Function

#End Region

#Region " 懒人温控器 "
    '门锁操作
    '写卡操作。
    'IP=192.168.0.100
    'Port=8000
    '传入参数=“9” IP地址的第四位  格式：09

    Public Function iLanLock_ReadAirTemp(ByVal IPstr As String, ByVal PortStr As String) As String

        ' Sends a fixed eight-byte read request and returns the reading divided by 10 with one
        ' decimal. A missing reply or any error returns "0.0", the same text as a real zero
        ' reading.
        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
        Try
            Client.Connect(IPadd)
            Dim bytData(7) As Byte
            bytData(0) = &H1
            bytData(1) = &H3
            bytData(2) = &H0
            bytData(3) = &H0
            bytData(4) = &H0
            bytData(5) = &H1
            bytData(6) = &H84
            bytData(7) = &HA

            Client.Send(bytData)
            Dim strTemp As String
            Dim strArray() As String
            strTemp = iLanLock_ReceiveMSG(Client)

            If strTemp = "" Then

                iLanLock_ReadAirTemp = "0.0"

            Else


                strArray = strTemp.Split(" ")

                Dim iTemp As Long
                ' Tokens 3 and 4 of the reply are joined as one 16-bit hex value, high byte first:
                ' "00 FA" gives 250 and the result "25.0". A reply with fewer than five bytes
                ' throws, and "0.0" is returned.
                iTemp = CLng("&H" & strArray(3) + strArray(4))

                iLanLock_ReadAirTemp = Format((iTemp / 10), "#0.0")
            End If
            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()

        Catch ex As Exception
            Return "0.0"
        End Try

    End Function
    ''' <summary>
    ''' Same as iLanLock_ReadAirTemp, except that the request differs in byte 3 and in its last two
    ''' bytes.
    ''' </summary>
    Public Function iLanLock_ReadSetTemp(ByVal IPstr As String, ByVal PortStr As String) As String

        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
        Try
            Client.Connect(IPadd)
            Dim bytData(7) As Byte
            bytData(0) = &H1
            bytData(1) = &H3
            bytData(2) = &H0
            bytData(3) = &H1
            bytData(4) = &H0
            bytData(5) = &H1
            bytData(6) = &HD5
            bytData(7) = &HCA

            Client.Send(bytData)
            Dim strTemp As String
            Dim strArray() As String
            strTemp = iLanLock_ReceiveMSG(Client)

            If strTemp = "" Then

                iLanLock_ReadSetTemp = "0"

            Else


                strArray = strTemp.Split(" ")

                Dim iTemp As Long
                iTemp = CLng("&H" & strArray(3) + strArray(4))

                ' "#0" rounds to whole degrees, so 250 returns "25" and 255 returns "26". Failure
                ' returns "0" rather than "0.0".
                iLanLock_ReadSetTemp = Format((iTemp / 10), "#0")
            End If
            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()

        Catch ex As Exception
            Return "0"
        End Try

    End Function
    ''' <summary>
    ''' Computes a CRC-16 over the hex bytes in DATA, ignoring spaces, starting from 65535 with the
    ''' polynomial &amp;HA001, and returns it. fulldata is set to DATA followed by the CRC's low
    ''' byte and then its high byte, each as two hex characters. If DATA has an odd number of hex
    ''' digits, the function returns 0 and leaves fulldata as DATA, so callers that index tokens 6
    ''' and 7 throw.
    ''' </summary>
    Private Function GetModBusCRC(ByVal DATA As String, ByRef fulldata As String) As Long

        fulldata = DATA
        DATA = DATA.Replace(" ", "")

        Dim bytTemp As Long
        Dim iJ As Long
        Dim temphex As Long
        Dim longVal As Long
        Dim l As Integer
        l = Len(DATA)

        If l Mod 2 > 0 Then
            Exit Function
        End If

        ' l becomes the last array index: 12 hex digits give l = 5, a six-byte array.
        l = l / 2 - 1
        Dim DATAdec(l) As Byte

        For bytTemp = 0 To l
            DATAdec(bytTemp) = Val("&H" & Mid$(DATA, bytTemp * 2 + 1, 2) & "&")
        Next

        longVal = 65535

        For bytTemp = 0 To UBound(DATAdec)
            ' In VB, Xor binds more loosely than + and Mod, so this line reduces to longVal Xor
            ' the byte. It changes only the low eight bits of the running value.
            longVal = (longVal \ 256) * 256 + longVal Mod 256 Xor DATAdec(bytTemp)
            ' Eight steps per byte: shift right one bit, and if the bit shifted out was 1, XOR
            ' with &HA001.
            For iJ = 0 To 7
                temphex = longVal And 1
                longVal = longVal \ 2
                If temphex = 1 Then
                    longVal = longVal Xor &HA001  '&HA001 是预定多项式码
                End If
            Next
        Next
        longVal = longVal Mod 65536
        GetModBusCRC = longVal
        Dim low_8 As Byte, high_8 As Byte
        low_8 = longVal Mod 256
        high_8 = Int(longVal / 256)
        ' The low byte is appended before the high byte, so callers find the CRC in tokens 6 and
        ' 7, in that order.
        fulldata = fulldata + " " + Microsoft.VisualBasic.Right("0" + Hex(low_8), 2) + " " + Microsoft.VisualBasic.Right("0" + Hex(high_8), 2)
    End Function

    ''' <summary>
    ''' Writes a set-point: temp is truncated, multiplied by 10 and sent as a 16-bit value followed
    ''' by the CRC from GetModBusCRC. Example: "26" gives 260, hex "0104", and the frame 01 06 00 01
    ''' 01 04 plus two CRC bytes. Any reply counts as success; errors return 0.
    ''' </summary>
    Public Function iLanLock_SetTemp(ByVal IPstr As String, ByVal PortStr As String, ByVal temp As String) As Integer
        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
        Dim ireturn As String
        Try
            Client.Connect(IPadd)
            Dim tempINT As Int16
            ' Int drops any fraction, so "26.7" is sent as 260. A value of 3277 or more overflows
            ' the Int16, and the method returns 0.
            tempINT = Int(temp) * 10
            temp = Hex(tempINT)
            While (Len(temp) < 4)
                temp = "0" + temp
            End While
            temp = Left(temp, 4)
            Dim Parseletter As String
            Parseletter = ""
            GetModBusCRC("01 06 00 01 " + Left(temp, 2) + " " + Right(temp, 2), Parseletter)
            Dim Parseletters() As String = Parseletter.Split(" ")

            Dim bytData(7) As Byte
            bytData(0) = &H1
            bytData(1) = &H6
            bytData(2) = &H0
            bytData(3) = &H1
            ' Bytes 0 to 3 are constants equal to the first four tokens passed to GetModBusCRC.
            ' Bytes 4 and 5 carry the value, and bytes 6 and 7 the CRC.
            bytData(4) = CByte("&H" + Parseletters(4))
            bytData(5) = CByte("&H" + Parseletters(5))
            bytData(6) = CByte("&H" + Parseletters(6))
            bytData(7) = CByte("&H" + Parseletters(7))
            Client.Send(bytData)
            Dim strTemp As String
            strTemp = iLanLock_ReceiveMSG(Client)
            If strTemp = "" Then
                ireturn = "0"
            Else
                ireturn = "1"
            End If
            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()

            Return CInt(ireturn)
        Catch ex As Exception
            Return CInt("0")
        End Try
    End Function
    Public Function iLanLock_SetAirMode(ByVal IPstr As String, ByVal PortStr As String, ByVal mode As String) As Integer
        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)


        Dim ireturn As String

        Try
            Client.Connect(IPadd)
            '模式设置 00 自动 01 制冷 02制热
            If Not (mode = "01" Or mode = "02" Or mode = "00") Then mode = "00"
            Dim Parseletter As String
            Parseletter = ""

            ' mode was first forced to "00", "01" or "02"; anything else, including "1", became
            ' "00". All eight bytes, including the two CRC bytes, are then taken from fulldata.
            GetModBusCRC("01 06 00 02 00 " + mode, Parseletter)
            Dim Parseletters() As String = Parseletter.Split(" ")

            Dim bytData(7) As Byte
            bytData(0) = CByte("&H" + Parseletters(0))
            bytData(1) = CByte("&H" + Parseletters(1))
            bytData(2) = CByte("&H" + Parseletters(2))
            bytData(3) = CByte("&H" + Parseletters(3))
            bytData(4) = CByte("&H" + Parseletters(4))
            bytData(5) = CByte("&H" + Parseletters(5))
            bytData(6) = CByte("&H" + Parseletters(6))
            bytData(7) = CByte("&H" + Parseletters(7))

            Client.Send(bytData)
            Dim strTemp As String
            strTemp = iLanLock_ReceiveMSG(Client)
            If strTemp = "" Then
                ireturn = "0"
            Else
                ireturn = "1"
            End If
            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()

            Return CInt(ireturn)
        Catch ex As Exception
            Return CInt("0")
        End Try
    End Function
    Public Function iLanLock_SetSpeed(ByVal IPstr As String, ByVal PortStr As String, ByVal mode As String) As Integer
        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)


        Dim ireturn As String
        Try
            Client.Connect(IPadd)
            '模式设置 01 高速 02中速 03低速 00自动
            If Not (mode = "01" Or mode = "02" Or mode = "03" Or mode = "00") Then mode = "00"
            Dim Parseletter As String
            Parseletter = ""

            ' Works like iLanLock_SetAirMode, but with bytes 00 04 after the function byte. The
            ' accepted values are "00" to "03", and any other text becomes "00".
            GetModBusCRC("01 06 00 04 00 " + mode, Parseletter)
            Dim Parseletters() As String = Parseletter.Split(" ")

            Dim bytData(7) As Byte
            bytData(0) = CByte("&H" + Parseletters(0))
            bytData(1) = CByte("&H" + Parseletters(1))
            bytData(2) = CByte("&H" + Parseletters(2))
            bytData(3) = CByte("&H" + Parseletters(3))
            bytData(4) = CByte("&H" + Parseletters(4))
            bytData(5) = CByte("&H" + Parseletters(5))
            bytData(6) = CByte("&H" + Parseletters(6))
            bytData(7) = CByte("&H" + Parseletters(7))

            Client.Send(bytData)
            Dim strTemp As String
            strTemp = iLanLock_ReceiveMSG(Client)
            If strTemp = "" Then
                ireturn = "0"
            Else
                ireturn = "1"
            End If
            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()

            Return CInt(ireturn)
        Catch ex As Exception
            Return CInt("0")
        End Try
    End Function
    Public Function iLanLock_SetAirOff(ByVal IPstr As String, ByVal PortStr As String) As Integer
        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)


        Dim ireturn As String
        Try
            Client.Connect(IPadd)
            Dim CRCstr As String

            ' The whole frame, CRC bytes included, is a fixed string split on spaces rather than
            ' built with GetModBusCRC. iLanLock_SetAirOn differs only in byte 5 and the last two
            ' bytes.
            CRCstr = "01 06 00 05 00 00 99 CB"
            Dim Parseletters() As String = CRCstr.Split(" ")

            Dim bytData(7) As Byte
            bytData(0) = CByte("&H" + Parseletters(0))
            bytData(1) = CByte("&H" + Parseletters(1))
            bytData(2) = CByte("&H" + Parseletters(2))
            bytData(3) = CByte("&H" + Parseletters(3))
            bytData(4) = CByte("&H" + Parseletters(4))
            bytData(5) = CByte("&H" + Parseletters(5))
            bytData(6) = CByte("&H" + Parseletters(6))
            bytData(7) = CByte("&H" + Parseletters(7))

            Client.Send(bytData)
            Dim strTemp As String
            strTemp = iLanLock_ReceiveMSG(Client)
            If strTemp = "" Then
                ireturn = "0"
            Else
                ireturn = "1"
            End If
            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()

            Return CInt(ireturn)
        Catch ex As Exception
            Return CInt("0")
        End Try
    End Function
    Public Function iLanLock_SetAirOn(ByVal IPstr As String, ByVal PortStr As String) As Integer
        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)


        Dim ireturn As String
        Try
            Client.Connect(IPadd)
            Dim CRCstr As String

            CRCstr = "01 06 00 05 00 01 58 0B"
            Dim Parseletters() As String = CRCstr.Split(" ")

            Dim bytData(7) As Byte
            bytData(0) = CByte("&H" + Parseletters(0))
            bytData(1) = CByte("&H" + Parseletters(1))
            bytData(2) = CByte("&H" + Parseletters(2))
            bytData(3) = CByte("&H" + Parseletters(3))
            bytData(4) = CByte("&H" + Parseletters(4))
            bytData(5) = CByte("&H" + Parseletters(5))
            bytData(6) = CByte("&H" + Parseletters(6))
            bytData(7) = CByte("&H" + Parseletters(7))

            Client.Send(bytData)
            Dim strTemp As String
            strTemp = iLanLock_ReceiveMSG(Client)
            If strTemp = "" Then
                ireturn = "0"
            Else
                ireturn = "1"
            End If
            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()

            Return CInt(ireturn)
        Catch ex As Exception
            Return CInt("0")
        End Try
    End Function

#End Region

#Region "读锁状态"
    ''' <summary>
    ''' Sends a fixed request and returns reply tokens 4 to 7 joined without spaces: a reply whose
    ''' bytes 4 to 7 are 01 02 03 04 gives "01020304". Returns "" when there is no reply, when the
    ''' reply has fewer than eight bytes, or on any error.
    ''' </summary>
    Public Function iLanLock_ReadLockState(ByVal IPstr As String, ByVal PortStr As String) As String
        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
        Try
            Client.Connect(IPadd)
            Dim bytData(5) As Byte
            bytData(0) = &H55
            bytData(1) = &H0
            bytData(2) = &H2
            bytData(3) = &HA4
            bytData(4) = &H0
            bytData(5) = &HA4

            Client.Send(bytData)
            Dim data As String = iLanLock_ReceiveMSG(Client)
            If data = "" Then
                iLanLock_ReadLockState = ""
            Else
                Dim strCardNo As String() = data.Split(" ")
                iLanLock_ReadLockState = strCardNo(4) + strCardNo(5) + strCardNo(6) + strCardNo(7)
            End If
            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()

            Return iLanLock_ReadLockState
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Sends a fixed six-byte frame with &amp;HA5 in bytes 3 and 5. Returns 1 if any reply arrives,
    ''' otherwise 0.
    ''' </summary>
    Public Function iLanLock_OpenLock(ByVal IPstr As String, ByVal PortStr As String) As Integer
        Dim IPadd As New System.Net.IPEndPoint(System.Net.IPAddress.Parse(IPstr), CInt(PortStr))
        Dim Client As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
        Try
            Client.Connect(IPadd)
            Dim ireturn As String
            Dim bytData(5) As Byte
            bytData(0) = &H55
            bytData(1) = &H0
            bytData(2) = &H2
            bytData(3) = &HA5
            bytData(4) = &H0
            bytData(5) = &HA5

            Client.Send(bytData)
            Dim data As String = iLanLock_ReceiveMSG(Client)
            If data = "" Then
                ireturn = "0"
            Else
                ireturn = "1"
            End If
            Client.Shutdown(Net.Sockets.SocketShutdown.Both)
            Client.Close()

            Return CInt(ireturn)
        Catch ex As Exception
            Return CInt("0")
        End Try
    End Function
#End Region


End Class
