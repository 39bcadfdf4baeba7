' Starts the program as a single instance, decodes the stored registration string into RegModel,
' then shows frmLogin and runs the message loop. The COM functions choose a ValriTec.ManageCard
' call from a card family code, and the GetCardInfo functions turn the string a card read returns
' into an array of display fields. That array has the same positions for every card kind. Decoding
' checks the card's hotel number against RegModel.hotel_id and looks up rooms, buildings and
' floors through the BLL classes. CardRecord stores an issued card, while CanWriteCard and
' IsMyHoliDay decide whether an unregistered install may still write cards.
Imports EvreRel.MyFunctions
Imports ValriTec

Module MainModule
    ''' <summary>
    ''' Declaration order gives IsQuery = 0, IsNew = 1 and IsEdit = 2, so reordering these members
    ''' changes any numeric value stored or compared elsewhere.
    ''' </summary>
    Public Enum FormEditMode
        IsQuery
        IsNew
        IsEdit
    End Enum
    ''' <summary>
    ''' REGSubKey is the registry path that the other names are read under. Main reads REGSNKey, and
    ''' RegStrToModel falls back to REGHotelID when the registration string cannot be decoded.
    ''' </summary>
    Public Const REGSubKey As String = "software\DradaTia"
    Public Const REGSNKey As String = "sn"
    Public Const REGUidKey As String = "uid"
    Public Const REGPWDKey As String = "pwd"
    Public Const REGSetAdmin As String = "setadmin"
    Public Const REGReDo As String = "redo"
    Public Const REGHotelID As String = "hotelid"
    ''' <summary>
    ''' Starts False. In this module it is only read, by CanWriteCard, where False sends writing
    ''' through the trial and holiday checks.
    ''' </summary>
    Public RegSucceed As Boolean = False
    ''' <summary>
    ''' Module-wide registration data. GetCardInfo and GetCardInfo103 compare every card's hotel
    ''' number with its hotel_id, so Main must replace it before any card is decoded.
    ''' </summary>
    Public RegModel As New Model.sys_reg_code
    Public SysPara As New Model.sys_parameter
    Public MyUser As New Model.users
    ''' <summary>
    ''' Entry point. It enables visual styles, refuses to start a second copy, loads the
    ''' registration model and only then opens the login form.
    ''' </summary>
    Sub main()
        System.Windows.Forms.Application.EnableVisualStyles()
        '判断程序是否已经在运行
        If UBound(System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
            ' Reached when UBound exceeds 0, meaning at least two processes share this process's
            ' name: the current one plus another copy. End stops the program at once, so no
            ' registry read or form happens.
            MsgBox("程序已经启动，可以在进程中结束TorviRio.exe再启动！", MsgBoxStyle.Information, "系统提示")
            End
        End If

        '读取注册表信息
        RegModel = MainModule.RegStrToModel(GetRegSubKey(REGSubKey, REGSNKey))
        ' RegModel has just been filled from the registry, which is the order the card decoders
        ' depend on.
        frmLogin.Show()
        ' Run is called with no main form, so closing frmLogin does not end the message loop; the
        ' loop lasts until something calls Application.Exit or End.
        Application.Run()
    End Sub
    ''' <summary>
    ''' Turns an encrypted registration string into a sys_reg_code model. If decryption or any field
    ''' assignment throws, it builds a model with a date window that has already ended.
    ''' </summary>
    Public Function RegStrToModel(ByVal reg_code As String) As Model.sys_reg_code
        Dim tmpModel As New Model.sys_reg_code
        Try
            Dim myenc As New EvreRel.MyDes
            ' The decrypted text is read by position, not by separators. Characters 1-6 are the
            ' hotel id, 7-12 are the end date as YYMMDD, and everything from 13 on is the disk
            ' code.
            Dim tmpHotelId As String = myenc.Decrypt(reg_code)
            With tmpModel
                .hotel_id = Mid$(tmpHotelId, 1, 6)
                .contact_man = ""
                .mobile = ""
                .begin_date = Now.AddDays(-2)
                ' mystr is the first two characters of today's yyyyMMdd, the century digits. With
                ' "20", decrypted text "123456311231XYZ" gives end_date "2031-12-31", hotel_id
                ' "123456" and diskcode "XYZ".
                Dim mystr As String = Mid$(Format(Today, "yyyyMMdd"), 1, 2)
                .end_date = mystr & Mid$(tmpHotelId, 7, 2) & "-" & Mid$(tmpHotelId, 9, 2) & "-" & Mid$(tmpHotelId, 11, 2)
                .users_count = "1"
                ' Mid$ with no length takes the rest of the string, and gives "" when the text is
                ' 12 characters or shorter.
                .diskcode = Mid$(tmpHotelId, 13)
            End With
        Catch ex As Exception
            ' Any exception in the Try, including a failed Decrypt or an end_date string that will
            ' not convert, lands here. A message is shown before the fallback values are set.
            With tmpModel
                Dim tmpstring As String = GetRegSubKey(REGSubKey, REGHotelID)
                MsgBox("系统允许修改默认酒店代码，以方便升级等操作！", MsgBoxStyle.Information, "提示")
                ' An empty registry value leads to "000000". Any other stored value becomes the
                ' hotel id, so cards can still be matched against a chosen hotel number.
                If tmpstring = "" Then
                    .hotel_id = "000000"
                Else
                    .hotel_id = tmpstring
                End If
                .contact_man = ""
                .mobile = ""
                .begin_date = Now.AddDays(-2)
                ' The end date is yesterday and the begin date two days ago, so the fallback model
                ' describes a window that has already closed.
                .end_date = Now.AddDays(-1)
                .users_count = 1
                .diskcode = ""
            End With
        End Try
        Return tmpModel
    End Function
    '只适用于MIF103，T5557，T555703，MIF1，不适用于其他卡
    Public Function COMTest(ByVal cardid As Short, ByVal comid As Short) As Short
        ' cardid picks the reader call: 2, 4, 6 and 7 are the only handled codes. comid is passed
        ' only to the T5557 and MIF1 calls; the MIF103 and T555703 calls take no port.
        Dim myCom As New ValriTec.ManageCard
        Dim reval As Short = 0
        Select Case cardid
            Case 2  'T5557
                reval = myCom.iT5557_TestComm(comid)
            Case 4  'MIF1
                reval = myCom.iMIF1_TestComm(comid)
            Case 6  'MIF103
                reval = myCom.iMIF103_TestComm()
            Case 7  'T555703
                reval = myCom.iT555703_TestComm()
            ' Any other card family code yields 0 without touching the reader.
            Case Else
                ''未知类型
                reval = 0
        End Select
        Return reval
    End Function
    ''' <summary>
    ''' Same dispatch as COMTest. The T5557 and MIF1 calls get the port and data only, while the
    ''' MIF103 and T555703 calls ignore comid and take sector and pwd instead.
    ''' </summary>
    Public Function COMWriteCard(ByVal cardid As Short, ByVal comid As Short, ByVal DataStr As String, ByVal sector As Short, ByVal pwd As String) As Short
        Dim myCom As New ValriTec.ManageCard
        Dim reval As Short = 0
        Select Case cardid
            Case 2  'T5557
                reval = myCom.iT5557_WriteCard(comid, DataStr)
            Case 4  'MIF1
                reval = myCom.iMIF1_WriteCard(comid, DataStr)
            Case 6  'MIF103
                reval = myCom.iMIF103_WriteCard(sector, pwd, DataStr)
            Case 7  'T555703
                reval = myCom.iT555703_WriteCard(sector, pwd, DataStr)
            ' An unhandled card family returns 0 and writes nothing.
            Case Else
                ''未知类型
                reval = 0
        End Select
        Return reval
    End Function
    ''' <summary>
    ''' Returns the raw data string that GetCardInfo later decodes. Codes 6 and 7 read by sector and
    ''' password; codes 2 and 4 read by port.
    ''' </summary>
    Public Function COMReadCard(ByVal cardid As Short, ByVal comid As Short, ByVal sector As Short, ByVal pwd As String) As String
        Dim myCom As New ValriTec.ManageCard
        Dim reval As String
        Select Case cardid
            Case 2  'T5557
                reval = myCom.iT5557_ReadCard(comid)
            Case 4  'MIF1
                reval = myCom.iMIF1_ReadCard(comid)
            Case 6  'MIF103
                reval = myCom.iMIF103_ReadCard(sector, pwd)
            Case 7  'T555703
                reval = myCom.iT555703_ReadCard(sector, pwd)
            ' Every branch assigns reval, so an unknown family gives "" rather than an unset
            ' value.
            Case Else
                ''未知类型
                reval = ""
        End Select
        Return reval
    End Function
    '只适用于IC卡，ID卡
    Public Function COMGetCardNo(ByVal cardid As Short, ByVal comid As Short, ByVal pwd As String) As String
        ' Only card family 6 asks the reader for a card number. Every other code, including 2, 4
        ' and 7, returns "".
        Dim myCom As New ValriTec.ManageCard
        ' The 30-space start value never reaches the caller, because every Select branch
        ' overwrites it.
        Dim reval As String = Space(30)
        Select Case cardid
            Case 2, 7
                'T5557
                'T555703
                reval = ""
            Case 4
                'MIF1
                reval = ""
            Case 6
                'MIF103
                reval = myCom.iMIF103_GetCardNo(pwd)
            Case Else
                reval = ""
        End Select
        Return reval
    End Function
    ''' <summary>
    ''' Inserts one card_record row for an issued card through BLL.card_record and reports the
    ''' outcome as the string "1" or "0", not as a Boolean.
    ''' </summary>
    Public Function CardRecord(ByVal cardno As String, ByVal createuser As String, ByVal cardtype As String, ByVal r_no As String, ByVal cname As String, Optional ByVal cardcontent As String = "", Optional ByVal b_no As Short = 0, Optional ByVal fl_no As Short = 0, Optional ByVal child_no As Short = 0) As String
        Dim myCardBLL As New BLL.card_record
        Dim myCardModel As New Model.card_record
        With myCardModel
            ' The key is the current time as 15 digits, yyMMddHHmmssfff, so a write at
            ' 10:05:03.042 on day 9 of month 7 of year 24 gives "240709100503042".
            .idd = Format(Now, "yyMMddHHmmssfff")
            .ddate = Now
            .cardno = cardno
            .createuser = createuser
            .cardtype = cardtype
            .r_no = r_no
            .cname = cname
            .cardcontent = cardcontent
            .b_no = b_no
            .fl_no = fl_no
            .child_no = child_no
            ' New records always start as not lost.
            .is_lost = False
        End With
        If myCardBLL.Insert(myCardModel) = True Then
            Return "1"
        Else
            Return "0"
        End If
    End Function
    ''' <summary>
    ''' Routes raw card data to the decoder for its layout. Codes 2, 4 and 7 share the 48-character
    ''' layout, and code 6 uses the 96-character one.
    ''' </summary>
    Public Function GetCardInfo(ByVal cardid As Short, ByVal DataStr As String) As Array
        Select Case cardid
            Case 2, 4, 7  'T5557, MIF1, T555703
                Return GetCardInfo(DataStr)
            Case 6  'MIF103
                ' Only the first 96 characters are passed on, so a longer read decodes normally. A
                ' shorter one fails the length check in GetCardInfo103.
                DataStr = Mid$(DataStr, 1, 96)
                Return GetCardInfo103(DataStr)
            Case Else
                ''未知类型
                Dim returnList As New ArrayList
                ' The loop runs for i = 0 to 13, so an unknown family gets fourteen empty strings
                ' and no card-type label.
                For i As Short = 0 To 13
                    returnList.Add("")
                Next
                Return returnList.ToArray
        End Select
    End Function

    ''' <summary>
    ''' Decodes the 48-character layout into display fields. It returns 12 fields plus the card's
    ''' hotel number in position 12. Each card field is two characters and is indexed into
    ''' tmpcardinfo by (start position - 1) / 2.
    ''' </summary>
    Public Function GetCardInfo(ByVal DataStr As String) As Array
        '判断卡号开头是否正确
        Dim returnList As New ArrayList
        ' Data shorter than 48 characters gives the "非法卡" label followed by twelve empty strings,
        ' 13 entries in all, with no hotel number.
        If Len(DataStr) < 48 Then
            returnList.Add("非法卡")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            Return returnList.ToArray
        End If
        ' tmpcardinfo holds 24 two-character fields. Entries 0, 4, 5, 6 and 23 go through
        ' MyStrToByte; the others keep the raw characters.
        Dim tmpcardinfo(23) As String
        ' Field 0 is the card kind. Because it is stored as the Convert.ToString text of the
        ' converted value, the check below compares it with "12" and "255".
        tmpcardinfo(0) = Convert.ToString(MyStrToByte(Mid$(DataStr, 1, 2)))
        ' Fields 1-3 are kept as raw characters and later joined into the six-character hotel
        ' number.
        tmpcardinfo(1) = Mid$(DataStr, 3, 2)
        tmpcardinfo(2) = Mid$(DataStr, 5, 2)
        tmpcardinfo(3) = Mid$(DataStr, 7, 2)
        ' Fields 4, 5 and 6 are the building, floor and room numbers used in the room query.
        tmpcardinfo(4) = Convert.ToString(MyStrToByte(Mid$(DataStr, 9, 2)))
        tmpcardinfo(5) = Convert.ToString(MyStrToByte(Mid$(DataStr, 11, 2)))
        tmpcardinfo(6) = Convert.ToString(MyStrToByte(Mid$(DataStr, 13, 2)))
        ' Field 7 is passed straight through as result position 1 for most kinds.
        tmpcardinfo(7) = Mid$(DataStr, 15, 2)
        tmpcardinfo(8) = Mid$(DataStr, 17, 2)
        ' Fields 9-13 are the start year, month, day, hour and minute, and fields 14-18 are the
        ' same for the end. Fields 19-20 and 21-22 are two hour:minute pairs.
        tmpcardinfo(9) = Mid$(DataStr, 19, 2)
        tmpcardinfo(10) = Mid$(DataStr, 21, 2)
        tmpcardinfo(11) = Mid$(DataStr, 23, 2)
        tmpcardinfo(12) = Mid$(DataStr, 25, 2)
        tmpcardinfo(13) = Mid$(DataStr, 27, 2)
        tmpcardinfo(14) = Mid$(DataStr, 29, 2)
        tmpcardinfo(15) = Mid$(DataStr, 31, 2)
        tmpcardinfo(16) = Mid$(DataStr, 33, 2)
        tmpcardinfo(17) = Mid$(DataStr, 35, 2)
        tmpcardinfo(18) = Mid$(DataStr, 37, 2)
        tmpcardinfo(19) = Mid$(DataStr, 39, 2)
        tmpcardinfo(20) = Mid$(DataStr, 41, 2)
        tmpcardinfo(21) = Mid$(DataStr, 43, 2)
        tmpcardinfo(22) = Mid$(DataStr, 45, 2)
        ' Field 23 is read as a sub-room number by kinds 1 and 9, and as a floor offset by kinds 2
        ' and 3.
        tmpcardinfo(23) = Convert.ToString(MyStrToByte(Mid$(DataStr, 47, 2)))
        ' A room value of 5 becomes "05", so right(r_no,2) in the room query compares two
        ' characters. Without this, room 305 would never match.
        If Len(tmpcardinfo(6)) = 1 Then tmpcardinfo(6) = "0" & tmpcardinfo(6)
        ' Takes the century digits of the current four-digit year, so prefix "20" plus card year
        ' "31" gives "2031".
        Dim tmpLongYear As String = Year(Now)
        tmpLongYear = Mid$(tmpLongYear, 1, 2)
        ' Only two-character years get the prefix, which keeps a field that is already shorter or
        ' longer unchanged.
        If Len(tmpcardinfo(9)) = 2 Then tmpcardinfo(9) = tmpLongYear & tmpcardinfo(9)
        If Len(tmpcardinfo(14)) = 2 Then tmpcardinfo(14) = tmpLongYear & tmpcardinfo(14)
        Dim HisHotelno As String
        ' Joined from fields 1-3, for example "12", "34" and "56" give "123456", which is compared
        ' with RegModel.hotel_id.
        HisHotelno = tmpcardinfo(1) & tmpcardinfo(2) & tmpcardinfo(3)
        Dim myRBll As New BLL.rooms
        ' Kinds 12 and 255 skip the hotel check, so blank cards from any hotel still decode as
        ' blank.
        If tmpcardinfo(0) = "12" Or tmpcardinfo(0) = "255" Then
            '不验证卡号，为了兼容新的空白卡
            '空白卡，主要用于加密卡
        Else
            ' Any other kind whose hotel number differs is rejected at once, before any database
            ' lookup.
            If RegModel.hotel_id <> HisHotelno Then
                '卡号与本酒店不符
                returnList.Add("非法卡")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                ' The card's own hotel number still goes last, so the caller can show which hotel
                ' the card belongs to.
                returnList.Add(HisHotelno)
                Return returnList.ToArray
            End If
        End If
        ' Every kind except 13 and 14 adds 12 entries: label, field 7, room number, building name,
        ' floor name, a fourth room field, start date-time, end date-time, two hour:minute values,
        ' building number and floor number.
        Select Case Val(tmpcardinfo(0))
            Case 0
                returnList.Add("常开卡")
                returnList.Add(tmpcardinfo(7))
                ' Matches rooms by building, floor and the last two characters of r_no. Building
                ' 1, floor 3 and room "05" match a row with r_no "305" on that building and floor.
                Dim rmList As System.Collections.Generic.IList(Of Model.rooms) = myRBll.SelectALL(" where b_no=" & tmpcardinfo(4) & " and fl_no=" & tmpcardinfo(5) & " and right(r_no,2)='" & tmpcardinfo(6) & "'")
                If Not (rmList Is Nothing) Then
                    If rmList.Count > 0 Then
                        ' Only the first matching row is used when several rooms share building,
                        ' floor and final two digits.
                        returnList.Add(rmList(0).r_no)
                        returnList.Add(rmList(0).b_desc)
                        returnList.Add(rmList(0).fl_desc)
                        returnList.Add(rmList(0).fl_desc)
                    Else
                        returnList.Add("")
                        returnList.Add("")
                        returnList.Add("")
                        returnList.Add("")
                    End If
                Else
                    returnList.Add("")
                    returnList.Add("")
                    returnList.Add("")
                    returnList.Add("")
                End If
                ' The six slots for dates, times, building and floor stay empty for this kind.
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
            ' The guest card fills every slot: the room from the database, a sub-room from field
            ' 23, both date-times, both times, and the building and floor numbers.
            Case 1
                returnList.Add("宾客卡")
                returnList.Add(tmpcardinfo(7))
                Dim rmList As System.Collections.Generic.IList(Of Model.rooms) = myRBll.SelectALL(" where b_no=" & tmpcardinfo(4) & " and fl_no=" & tmpcardinfo(5) & " and right(r_no,2)='" & tmpcardinfo(6) & "'")
                If Not (rmList Is Nothing) Then
                    If rmList.Count > 0 Then
                        returnList.Add(rmList(0).r_no)
                        returnList.Add(rmList(0).b_desc)
                        returnList.Add(rmList(0).fl_desc)
                        ' Only values 1 to 9 produce a label, so 3 gives "子房3". A value of 0 or 10
                        ' and up leaves the slot empty.
                        If Val(tmpcardinfo(23)) >= 1 And Val(tmpcardinfo(23)) <= 9 Then
                            returnList.Add("子房" & Val(tmpcardinfo(23)))
                        Else
                            returnList.Add("")
                        End If
                    Else
                        returnList.Add("")
                        returnList.Add("")
                        returnList.Add("")
                        returnList.Add("")
                    End If
                Else
                    returnList.Add("")
                    returnList.Add("")
                    returnList.Add("")
                    returnList.Add("")
                End If

                ' Built as year-month-day hour:minute. Fields "2031", "12", "31", "08" and "30"
                ' give "2031-12-31 08:30".
                returnList.Add(tmpcardinfo(9) & "-" & tmpcardinfo(10) & "-" & tmpcardinfo(11) & " " & tmpcardinfo(12) & ":" & tmpcardinfo(13))
                returnList.Add(tmpcardinfo(14) & "-" & tmpcardinfo(15) & "-" & tmpcardinfo(16) & " " & tmpcardinfo(17) & ":" & tmpcardinfo(18))
                ' Fields 19-20 and 21-22 become two hour:minute strings, such as "07" and "00"
                ' giving "07:00".
                returnList.Add(tmpcardinfo(19) & ":" & tmpcardinfo(20))
                returnList.Add(tmpcardinfo(21) & ":" & tmpcardinfo(22))
                ' The raw building and floor numbers go last, after the dates.
                returnList.Add(tmpcardinfo(4))
                returnList.Add(tmpcardinfo(5))
            ' The floor card names no room. It shows the building and floor names, plus a second
            ' floor name chosen by the offset in field 23.
            Case 2
                returnList.Add("楼层卡")
                returnList.Add(tmpcardinfo(7))

                ' The room slot stays empty because this kind covers a floor, not one room.
                returnList.Add("")
                Dim mybBll As New BLL.room_building
                ' SelectOne gets the building number as text. A missing row leaves the building
                ' name empty but does not stop decoding.
                Dim mybmodel As Model.room_building = mybBll.SelectOne(tmpcardinfo(4))
                If mybmodel Is Nothing Then
                    returnList.Add("")
                Else
                    returnList.Add(mybmodel.b_desc)
                End If

                Dim myfBll As New BLL.room_floor
                ' myfModel from this lookup is reused below, both for the repeated floor name and
                ' as the base for the offset.
                Dim myfModel As Model.room_floor = myfBll.SelectOne(tmpcardinfo(5))
                If myfModel Is Nothing Then
                    returnList.Add("")
                Else
                    returnList.Add(myfModel.fl_desc)
                End If

                ' An offset of 0 repeats the card's own floor. A non-zero offset looks up fl_no
                ' plus that offset, so floor 3 with offset 2 shows floor 5.
                ' A floor not found has no second floor either.
                If Val(tmpcardinfo(23)) = 0 OrElse myfModel Is Nothing Then
                    If myfModel Is Nothing Then
                        returnList.Add("")
                    Else
                        returnList.Add(myfModel.fl_desc)
                    End If
                Else
                    myfModel = myfBll.SelectOne(myfModel.fl_no + Val(tmpcardinfo(23)))
                    If myfModel Is Nothing Then
                        returnList.Add("")
                    Else
                        returnList.Add(myfModel.fl_desc)
                    End If
                End If

                returnList.Add(tmpcardinfo(9) & "-" & tmpcardinfo(10) & "-" & tmpcardinfo(11) & " " & tmpcardinfo(12) & ":" & tmpcardinfo(13))
                returnList.Add(tmpcardinfo(14) & "-" & tmpcardinfo(15) & "-" & tmpcardinfo(16) & " " & tmpcardinfo(17) & ":" & tmpcardinfo(18))
                returnList.Add(tmpcardinfo(19) & ":" & tmpcardinfo(20))
                returnList.Add(tmpcardinfo(21) & ":" & tmpcardinfo(22))
                returnList.Add(tmpcardinfo(4))
                returnList.Add(tmpcardinfo(5))
            ' The cleaning card fills its fields exactly as the floor card does, including the
            ' field 23 offset for the second floor.
            Case 3
                returnList.Add("清洁卡")
                returnList.Add(tmpcardinfo(7))
                returnList.Add("")

                Dim mybBll As New BLL.room_building
                Dim mybmodel As Model.room_building = mybBll.SelectOne(tmpcardinfo(4))
                If mybmodel Is Nothing Then
                    returnList.Add("")
                Else
                    returnList.Add(mybmodel.b_desc)
                End If

                Dim myfBll As New BLL.room_floor
                Dim myfModel As Model.room_floor = myfBll.SelectOne(tmpcardinfo(5))
                If myfModel Is Nothing Then
                    returnList.Add("")
                Else
                    returnList.Add(myfModel.fl_desc)
                End If

                ' A floor that was not found cannot serve as an offset base, so the slot is left
                ' empty instead of calling fl_no on Nothing.
                If Val(tmpcardinfo(23)) = 0 OrElse myfModel Is Nothing Then
                    If myfModel Is Nothing Then
                        returnList.Add("")
                    Else
                        returnList.Add(myfModel.fl_desc)
                    End If
                Else
                    myfModel = myfBll.SelectOne(myfModel.fl_no + Val(tmpcardinfo(23)))
                    If myfModel Is Nothing Then
                        returnList.Add("")
                    Else
                        returnList.Add(myfModel.fl_desc)
                    End If
                End If

                returnList.Add(tmpcardinfo(9) & "-" & tmpcardinfo(10) & "-" & tmpcardinfo(11) & " " & tmpcardinfo(12) & ":" & tmpcardinfo(13))
                returnList.Add(tmpcardinfo(14) & "-" & tmpcardinfo(15) & "-" & tmpcardinfo(16) & " " & tmpcardinfo(17) & ":" & tmpcardinfo(18))
                returnList.Add(tmpcardinfo(19) & ":" & tmpcardinfo(20))
                returnList.Add(tmpcardinfo(21) & ":" & tmpcardinfo(22))
                returnList.Add(tmpcardinfo(4))
                returnList.Add(tmpcardinfo(5))
            ' The master card has no room, building or floor names and no daily hours, only the
            ' date window and raw numbers.
            Case 4
                returnList.Add("总管卡")
                returnList.Add(tmpcardinfo(7))
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(tmpcardinfo(9) & "-" & tmpcardinfo(10) & "-" & tmpcardinfo(11) & " " & tmpcardinfo(12) & ":" & tmpcardinfo(13))
                returnList.Add(tmpcardinfo(14) & "-" & tmpcardinfo(15) & "-" & tmpcardinfo(16) & " " & tmpcardinfo(17) & ":" & tmpcardinfo(18))
                ' The two hour:minute slots are left empty for this kind.
                returnList.Add("")
                returnList.Add("")
                returnList.Add(tmpcardinfo(4))
                returnList.Add(tmpcardinfo(5))
            Case 5
                ' The emergency card is laid out exactly like the master card.
                returnList.Add("应急卡")
                returnList.Add(tmpcardinfo(7))
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(tmpcardinfo(9) & "-" & tmpcardinfo(10) & "-" & tmpcardinfo(11) & " " & tmpcardinfo(12) & ":" & tmpcardinfo(13))
                returnList.Add(tmpcardinfo(14) & "-" & tmpcardinfo(15) & "-" & tmpcardinfo(16) & " " & tmpcardinfo(17) & ":" & tmpcardinfo(18))
                returnList.Add("")
                returnList.Add("")
                returnList.Add(tmpcardinfo(4))
                returnList.Add(tmpcardinfo(5))
            ' The terminate card shows the matched room but no dates or times.
            Case 6
                returnList.Add("终止卡")
                returnList.Add(tmpcardinfo(7))
                Dim rmList As System.Collections.Generic.IList(Of Model.rooms) = myRBll.SelectALL(" where b_no=" & tmpcardinfo(4) & " and fl_no=" & tmpcardinfo(5) & " and right(r_no,2)='" & tmpcardinfo(6) & "'")
                If Not (rmList Is Nothing) Then
                    If rmList.Count > 0 Then
                        returnList.Add(rmList(0).r_no)
                        returnList.Add(rmList(0).b_desc)
                        returnList.Add(rmList(0).fl_desc)
                        returnList.Add(rmList(0).fl_desc)
                    Else
                        returnList.Add("")
                        returnList.Add("")
                        returnList.Add("")
                        returnList.Add("")
                    End If
                Else
                    returnList.Add("")
                    returnList.Add("")
                    returnList.Add("")
                    returnList.Add("")
                End If
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(tmpcardinfo(4))
                returnList.Add(tmpcardinfo(5))
            ' The restore card has the same layout as the terminate card.
            Case 7
                returnList.Add("恢复卡")
                returnList.Add(tmpcardinfo(7))
                Dim rmList As System.Collections.Generic.IList(Of Model.rooms) = myRBll.SelectALL(" where b_no=" & tmpcardinfo(4) & " and fl_no=" & tmpcardinfo(5) & " and right(r_no,2)='" & tmpcardinfo(6) & "'")
                If Not (rmList Is Nothing) Then
                    If rmList.Count > 0 Then
                        returnList.Add(rmList(0).r_no)
                        returnList.Add(rmList(0).b_desc)
                        returnList.Add(rmList(0).fl_desc)
                        returnList.Add(rmList(0).fl_desc)
                    Else
                        returnList.Add("")
                        returnList.Add("")
                        returnList.Add("")
                        returnList.Add("")
                    End If
                Else
                    returnList.Add("")
                    returnList.Add("")
                    returnList.Add("")
                    returnList.Add("")
                End If
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(tmpcardinfo(4))
                returnList.Add(tmpcardinfo(5))
            ' Only the start date-time is filled; the end date-time and both daily times stay
            ' empty.
            Case 8
                returnList.Add("时间卡")
                returnList.Add(tmpcardinfo(7))
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(tmpcardinfo(9) & "-" & tmpcardinfo(10) & "-" & tmpcardinfo(11) & " " & tmpcardinfo(12) & ":" & tmpcardinfo(13))
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(tmpcardinfo(4))
                returnList.Add(tmpcardinfo(5))
            ' The address card shows the room and its sub-room the way the guest card does, but
            ' leaves every date and time slot empty.
            Case 9
                returnList.Add("地址卡")
                returnList.Add(tmpcardinfo(7))
                Dim rmList As System.Collections.Generic.IList(Of Model.rooms) = myRBll.SelectALL(" where b_no=" & tmpcardinfo(4) & " and fl_no=" & tmpcardinfo(5) & " and right(r_no,2)='" & tmpcardinfo(6) & "'")
                If Not (rmList Is Nothing) Then
                    If rmList.Count > 0 Then
                        returnList.Add(rmList(0).r_no)
                        returnList.Add(rmList(0).b_desc)
                        returnList.Add(rmList(0).fl_desc)
                        If Val(tmpcardinfo(23)) >= 1 And Val(tmpcardinfo(23)) <= 9 Then
                            returnList.Add("子房" & Val(tmpcardinfo(23)))
                        Else
                            returnList.Add("")
                        End If
                    Else
                        returnList.Add("")
                        returnList.Add("")
                        returnList.Add("")
                        returnList.Add("")
                    End If
                Else
                    returnList.Add("")
                    returnList.Add("")
                    returnList.Add("")
                    returnList.Add("")
                End If
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(tmpcardinfo(4))
                returnList.Add(tmpcardinfo(5))
            ' The data card keeps field 7 and leaves the other ten fields empty.
            Case 10
                returnList.Add("数据卡")
                returnList.Add(tmpcardinfo(7))
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
            ' The init card leaves even position 1 empty, ignoring field 7.
            Case 11
                returnList.Add("初始化卡")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
            ' Kind 255 falls here with 12, and neither was checked against the hotel number above.
            Case 12, 255
                returnList.Add("空白卡")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
            ' These two kinds add nothing here, so the array holds only the hotel number, one
            ' entry instead of 13.
            Case 13, 14
                '13，14编码为特殊编码，用于加密,14代表收银卡密码
            Case Else
                ' Any kind not listed, such as 15, gets the "未知卡" label and eleven empty fields.
                returnList.Add("未知卡")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
        End Select
        ' The hotel number is always the last entry, position 12 when the kind added its 12
        ' fields.
        returnList.Add(HisHotelno)
        Return returnList.ToArray
    End Function
    ''' <summary>
    ''' Decodes the 96-character layout. It returns the same 13 positions as GetCardInfo, but uses
    ''' its own kind numbers and field offsets.
    ''' </summary>
    Public Function GetCardInfo103(ByVal DataStr As String) As Array
        Dim CardFlag As String
        Dim returnList As New ArrayList
        Dim myRBll As New BLL.rooms
        Dim mybBll As BLL.room_building
        Dim mybmodel As Model.room_building

        Dim myfbll As BLL.room_floor
        Dim myfModel As Model.room_floor
        Dim CardBno As String
        Dim Kind As String
        Dim HotelNo As String
        Dim Rno As String
        Dim Bno As String
        Dim kssj As String
        Dim jssj As String
        Dim ksrq As String
        Dim jsrq As String
        Dim Flno As String
        Dim ChildNo As String

        '判断卡号开头是否正确
        If Len(DataStr) < 96 Then
            ' Short data gives the "非法卡" label and twelve empty strings, with no hotel number.
            returnList.Add("非法卡")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            returnList.Add("")
            Return returnList.ToArray
        End If
        ' CardFlag is a scratch variable reused for each two-character slice before conversion.
        CardFlag = Mid$(DataStr, 1, 2)
        Kind = MyStrToByte(CardFlag)
        CardFlag = Mid$(DataStr, 3, 2)
        ' Characters 3-4 become the value shown in result position 1.
        CardBno = MyStrToByte(CardFlag)
        ' Characters 5-10 are kept raw as the hotel number, six characters that are compared with
        ' RegModel.hotel_id.
        HotelNo = Mid$(DataStr, 5, 2) & Mid$(DataStr, 7, 2) & Mid$(DataStr, 9, 2)
        CardFlag = Mid$(DataStr, 47, 2)
        ' Characters 47-48 are the room number, padded to two digits, so 7 becomes "07" for the
        ' right(r_no,2) match.
        Rno = MyStrToByte(CardFlag)
        If Len(Rno) = 1 Then Rno = "0" & Rno
        CardFlag = Mid$(DataStr, 43, 2)
        ' Building comes from characters 43-44 and floor from 45-46. These two are not padded.
        Bno = MyStrToByte(CardFlag)
        CardFlag = Mid$(DataStr, 45, 2)
        Flno = MyStrToByte(CardFlag)
        CardFlag = Mid$(DataStr, 49, 2)
        ' Characters 49-50 hold the sub-room, padded so that 3 becomes "03" and prints as "子房03".
        ChildNo = MyStrToByte(CardFlag)
        If Len(ChildNo) = 1 Then ChildNo = "0" & ChildNo
        ' The first two digits of the current year prefix the two-digit years in ksrq and jsrq.
        Dim tmpLongYear As String = Year(Now)
        tmpLongYear = Mid$(tmpLongYear, 1, 2)
        ' Characters 19-28 give the start date-time, so "3112310830" becomes "2031-12-31 08:30"
        ' with prefix "20". Characters 29-38 give the end date-time the same way.
        ksrq = tmpLongYear & Mid$(DataStr, 19, 2) & "-" & Mid$(DataStr, 21, 2) & "-" & Mid$(DataStr, 23, 2) _
            & " " & Mid$(DataStr, 25, 2) & ":" & Mid$(DataStr, 27, 2)
        jsrq = tmpLongYear & Mid$(DataStr, 29, 2) & "-" & Mid$(DataStr, 31, 2) & "-" & Mid$(DataStr, 33, 2) _
            & " " & Mid$(DataStr, 35, 2) & ":" & Mid$(DataStr, 37, 2)
        ' Characters 11-14 and 15-18 give the daily start and end times as hh:mm.
        kssj = Mid$(DataStr, 11, 2) & ":" & Mid$(DataStr, 13, 2)
        jssj = Mid$(DataStr, 15, 2) & ":" & Mid$(DataStr, 17, 2)
        '判断卡号开头是否正确

        If Val(Kind) <> 0 Then
            ' Kind 0 skips both this block and the hotel check, then reaches Case Else below. Kind
            ' 89 returns here with its label and hotel number before any hotel comparison.
            If Val(Kind) = 89 Then

                '工程卡
                returnList.Add("工程卡")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(HotelNo)

                Return returnList.ToArray
            End If
            ' Any other nonzero kind from a different hotel is rejected with its hotel number in
            ' the last position.
            If RegModel.hotel_id <> HotelNo Then
                returnList.Add("非法卡")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(HotelNo)

                Return returnList.ToArray
            End If
        End If
        ' These kind numbers differ from the 48-character layout, where 1 is the guest card; here
        ' the guest card is 18.
        Select Case Val(Kind)
            ' Kinds 1, 2, 5 and 6 share one layout: label, card value, four empty room fields,
            ' both date-times and two time slots.
            Case 1
                returnList.Add("封闭卡")
                returnList.Add(CardBno)
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(ksrq)
                returnList.Add(jsrq)
                returnList.Add(kssj)
                returnList.Add(kssj)
                returnList.Add("")
                returnList.Add("")
            Case 2
                returnList.Add("终止卡")
                returnList.Add(CardBno)
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(ksrq)
                returnList.Add(jsrq)
                returnList.Add(kssj)
                returnList.Add(kssj)
                returnList.Add("")
                returnList.Add("")
            ' The alarm card carries the date window but no daily times.
            Case 3
                returnList.Add("报警卡")
                returnList.Add(CardBno)
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(ksrq)
                returnList.Add(jsrq)
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
            Case 5
                returnList.Add("常开卡")
                returnList.Add(CardBno)
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(ksrq)
                returnList.Add(jsrq)
                returnList.Add(kssj)
                returnList.Add(kssj)
                returnList.Add("")
                returnList.Add("")
            Case 6
                returnList.Add("应急卡")
                returnList.Add(CardBno)
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(ksrq)
                returnList.Add(jsrq)
                returnList.Add(kssj)
                returnList.Add(kssj)
                returnList.Add("")
                returnList.Add("")
            ' The init card here keeps the card value and date window, unlike the init card in the
            ' 48-character layout.
            Case 7
                returnList.Add("初始化卡")
                returnList.Add(CardBno)
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(ksrq)
                returnList.Add(jsrq)
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
            Case 8
                ' Position 6 stays empty, and position 7 holds a full timestamp with seconds
                ' instead of the end date.
                returnList.Add("时间卡")
                returnList.Add(CardBno)
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                ' Month, day, hour, minute and second are read from positions 39, 35, 33, 31 and
                ' 29 in that order (frmCard_time.TimeStr; 37 is the weekday, 41 the year). This card
                ' uses the full current year rather than the century prefix.
                returnList.Add(Year(Now) & "-" & Mid$(DataStr, 39, 2) & "-" & Mid$(DataStr, 35, 2) & " " & Mid$(DataStr, 33, 2) & ":" & Mid$(DataStr, 31, 2) & ":" _
                    & Mid$(DataStr, 29, 2))
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
            ' The address card matches its room through Bno, Flno and the padded Rno, then adds
            ' the date window and both daily times.
            Case 9
                returnList.Add("地址卡")
                returnList.Add(CardBno)
                ' The room query uses the building and floor from characters 43-46, not the card
                ' value in position 1.
                Dim rmList As System.Collections.Generic.IList(Of Model.rooms) = myRBll.SelectALL(" where b_no=" & Bno & " and fl_no=" & Flno & " and right(r_no,2)='" & Rno & "'")
                If Not (rmList Is Nothing) Then
                    If rmList.Count > 0 Then
                        returnList.Add(rmList(0).r_no)
                        returnList.Add(rmList(0).b_desc)
                        returnList.Add(rmList(0).fl_desc)
                        If Val(ChildNo) >= 1 And Val(ChildNo) <= 9 Then
                            returnList.Add("子房" & ChildNo)
                        Else
                            returnList.Add("")
                        End If
                    Else
                        returnList.Add("")
                        returnList.Add("")
                        returnList.Add("")
                        returnList.Add("")
                    End If
                Else
                    returnList.Add("")
                    returnList.Add("")
                    returnList.Add("")
                    returnList.Add("")
                End If
                returnList.Add(ksrq)
                returnList.Add(jsrq)
                returnList.Add(kssj)
                returnList.Add(jssj)
                returnList.Add("")
                returnList.Add("")
            ' The blank card fills only the end date-time, in position 7.
            Case 12
                returnList.Add("空白卡")
                returnList.Add(CardBno)
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(jsrq)
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
            ' The master card shows only the date window besides its label and card value.
            Case 13
                returnList.Add("总管卡")
                returnList.Add(CardBno)
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add(ksrq)
                returnList.Add(jsrq)
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
            ' The area card names a building but no floor, and ends with the raw building and
            ' floor numbers.
            Case 14
                returnList.Add("区域卡")
                returnList.Add(CardBno)
                returnList.Add("")
                Dim mybBll2 As New BLL.room_building
                ' A building number with no row leaves the name empty.
                Dim mybmodel2 As Model.room_building = mybBll2.SelectOne(Bno)
                If mybmodel2 Is Nothing Then
                    returnList.Add("")
                Else
                    returnList.Add(mybmodel2.b_desc)
                End If
                returnList.Add("")
                returnList.Add("")
                returnList.Add(ksrq)
                returnList.Add(jsrq)
                returnList.Add(kssj)
                returnList.Add(jssj)
                returnList.Add(Bno)
                returnList.Add(Flno)
            ' The cleaning card shows building and floor names. The second floor name comes from
            ' characters 47-48, which this kind reads as a floor number instead of a room.
            Case 15
                returnList.Add("清洁卡")
                returnList.Add(CardBno)
                returnList.Add("")

                mybBll = New BLL.room_building
                mybmodel = mybBll.SelectOne(Bno)
                If mybmodel Is Nothing Then
                    returnList.Add("")
                Else
                    returnList.Add(mybmodel.b_desc)
                End If

                myfbll = New BLL.room_floor
                myfModel = myfbll.SelectOne(Flno)
                If myfModel Is Nothing Then
                    returnList.Add("")
                Else
                    returnList.Add(myfModel.fl_desc)
                End If

                ' floor_b is the unpadded value of characters 47-48. When it matches Flno, the
                ' name already found is repeated and no second query runs.
                Dim floor_b As String = MyStrToByte(Mid$(DataStr, 47, 2))
                If floor_b = Flno Then
                    If myfModel Is Nothing Then
                        returnList.Add("")
                    Else
                        returnList.Add(myfModel.fl_desc)
                    End If
                Else
                    myfModel = myfbll.SelectOne(floor_b)
                    If myfModel Is Nothing Then
                        returnList.Add("")
                    Else
                        returnList.Add(myfModel.fl_desc)
                    End If
                End If

                returnList.Add(ksrq)
                returnList.Add(jsrq)
                returnList.Add(kssj)
                returnList.Add(jssj)
                returnList.Add(Bno)
                returnList.Add(Flno)
            ' The floor card has the same layout and lookups as kind 15.
            Case 16
                returnList.Add("楼层卡")
                returnList.Add(CardBno)
                returnList.Add("")

                mybBll = New BLL.room_building
                mybmodel = mybBll.SelectOne(Bno)
                If mybmodel Is Nothing Then
                    returnList.Add("")
                Else
                    returnList.Add(mybmodel.b_desc)
                End If

                myfbll = New BLL.room_floor
                myfModel = myfbll.SelectOne(Flno)
                If myfModel Is Nothing Then
                    returnList.Add("")
                Else
                    returnList.Add(myfModel.fl_desc)
                End If
                Dim floor_t As String = MyStrToByte(Mid$(DataStr, 47, 2))

                If floor_t = Flno Then
                    If myfModel Is Nothing Then
                        returnList.Add("")
                    Else
                        returnList.Add(myfModel.fl_desc)
                    End If
                Else
                    myfModel = myfbll.SelectOne(floor_t)
                    If myfModel Is Nothing Then
                        returnList.Add("")
                    Else
                        returnList.Add(myfModel.fl_desc)
                    End If
                End If

                returnList.Add(ksrq)
                returnList.Add(jsrq)
                returnList.Add(kssj)
                returnList.Add(jssj)
                returnList.Add(Bno)
                returnList.Add(Flno)
            ' The guest card adds up to four extra rooms from characters 51-82 to the usual room
            ' lookup, with 8 characters per slot.
            Case 18
                returnList.Add("宾客卡")
                returnList.Add(CardBno)
                Dim rmList As System.Collections.Generic.IList(Of Model.rooms) = myRBll.SelectALL(" where b_no=" & Bno & " and fl_no=" & Flno & " and right(r_no,2)='" & Rno & "'")
                If Not (rmList Is Nothing) Then
                    If rmList.Count > 0 Then
                        returnList.Add(rmList(0).r_no)
                        returnList.Add(rmList(0).b_desc)
                        returnList.Add(rmList(0).fl_desc)
                        Dim multistr As String = ""
                        Dim Bstr As String = ""
                        ' Slot i starts at 51 + 8 * i: building at +0, floor at +2, room at +4 and
                        ' a per-room value at +6, so slot 2 starts at character 67.
                        For my_i As Short = 0 To 3
                            ' The loop reuses Rno, Bno and Flno. Afterwards the building and
                            ' floor entries hold the last slot's values, not the card's own.
                            Rno = Mid$(DataStr, 55 + my_i * 8, 2)
                            Rno = MyStrToByte(Rno)
                            If Len(Rno) = 1 Then Rno = "0" & Rno
                            Bstr = Mid$(DataStr, 57 + my_i * 8, 2)
                            Bstr = MyStrToByte(Bstr)
                            If Len(Bstr) = 1 Then Bstr = "0" & Bstr

                            Bno = Mid$(DataStr, 51 + my_i * 8, 2)
                            Bno = MyStrToByte(Bno)

                            Flno = Mid$(DataStr, 53 + my_i * 8, 2)
                            Flno = MyStrToByte(Flno)

                            ' A slot with room "00", building 0 and floor 0 is empty and is
                            ' skipped. A slot whose room is not found adds nothing either.
                            If Not (Rno = "00" And Val(Bno) = 0 And Val(Flno) = 0) Then
                                Dim rmList2 As System.Collections.Generic.IList(Of Model.rooms) = myRBll.SelectALL(" where b_no=" & Bno & " and fl_no=" & Flno & " and right(r_no,2)='" & Rno & "'")
                                If Not (rmList2 Is Nothing) AndAlso rmList2.Count > 0 Then
                                    If multistr = "" Then
                                        ' Found rooms join as r_no and Bstr pairs, so rooms "305"
                                        ' with "02" and "306" with "01" give "305-02+306-01".
                                        multistr = rmList2(0).r_no & "-" & Bstr
                                    Else
                                        multistr = multistr & "+" & rmList2(0).r_no & "-" & Bstr
                                    End If
                                End If
                            End If
                        Next
                        ' The sub-room label is used only when no extra room was found.
                        If multistr <> "" Then
                            returnList.Add(multistr)
                        Else
                            If Val(ChildNo) >= 1 And Val(ChildNo) <= 9 Then
                                returnList.Add("子房" & ChildNo)
                            Else
                                returnList.Add("")
                            End If
                        End If
                    Else
                        returnList.Add("")
                        returnList.Add("")
                        returnList.Add("")
                        returnList.Add("")
                    End If
                Else
                    returnList.Add("")
                    returnList.Add("")
                    returnList.Add("")
                    returnList.Add("")
                End If

                returnList.Add(ksrq)
                returnList.Add(jsrq)
                returnList.Add(kssj)
                returnList.Add(jssj)
                returnList.Add(Bno)
                returnList.Add(Flno)

            ' The data card keeps its card value and leaves the other ten fields empty.
            Case 64
                returnList.Add("数据卡")
                returnList.Add(CardBno)
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
            ' Kind 0 also lands here, since it skipped the hotel check above.
            Case Else
                returnList.Add("未知卡")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
                returnList.Add("")
        End Select
        ' Every path that reaches the Select ends with the hotel number, giving 13 entries.
        returnList.Add(HotelNo)
        Return returnList.ToArray
    End Function
    ''' <summary>
    ''' Decides whether a card may be written. A registered system always may. An unregistered one
    ''' may during the first seven days after the startup folder was created, or later on days
    ''' IsMyHoliDay accepts. A message is shown in each unregistered case.
    ''' </summary>
    Public Function CanWriteCard() As Boolean
        If RegSucceed = False Then
            ' The install date is taken as the creation time of the application's startup
            ' directory.
            Dim mydir As New IO.DirectoryInfo(Application.StartupPath)
            Dim mydate = mydir.CreationTime
            ' Math.Abs lets a creation time in the future count the same way. A folder created 10
            ' days ago gives 10, which is over 7, so writing then depends on IsMyHoliDay.
            If Math.Abs(DateDiff(DateInterval.Day, mydate, Now)) > 7 Then
                If IsMyHoliDay() Then
                    MsgBox("系统未注册或已过期！" & vbCr & "今天是系统的假期日，允许制卡 ！" & vbCr & "请及时联系软件供应商！", MsgBoxStyle.Information, "提示")
                    Return True
                Else
                    MsgBox("系统未注册或已过期！请联系软件供应商！", MsgBoxStyle.Information, "提示")
                    Return False
                End If
            Else
                MsgBox("系统未注册或已过期！" & vbCr & "新安装系统的七天内，允许制卡 ！" & vbCr & "请及时联系软件供应商！", MsgBoxStyle.Information, "提示")
                Return True
            End If
        Else
            ' When RegSucceed is True, no dates are checked and no message is shown.
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns True on Saturday or Sunday, inside several fixed calendar windows, or inside windows
    ''' tested against a second date from EvreRel.NongLi. All checks use today's date.
    ''' </summary>
    Public Function IsMyHoliDay() As Boolean
        Dim myToday As Date = Today
        Dim myNl As EvreRel.NongLi
        ' With Monday as the first day, Weekday returns 6 for Saturday and 7 for Sunday.
        If Weekday(myToday, FirstDayOfWeek.Monday) >= 6 Then
            Return True
        End If
        ' Today has no time part, so it equals DateValue on the boundary day. This window covers
        ' January 1-5 and December 30-31.
        If myToday <= DateValue(Year(myToday) & "-01-05") Or myToday >= DateValue(Year(myToday) & "-12-30") Then
            Return True
        End If
        ' Covers April 29 through May 5 inclusive.
        If myToday >= DateValue(Year(myToday) & "-04-29") And myToday <= DateValue(Year(myToday) & "-05-05") Then
            Return True
        End If

        ' Covers September 30 through October 5 inclusive.
        If myToday >= DateValue(Year(myToday) & "-09-30") And myToday <= DateValue(Year(myToday) & "-10-05") Then
            Return True
        End If
        ' Covers December 24 and 25.
        If myToday >= DateValue(Year(myToday) & "-12-24") And myToday <= DateValue(Year(myToday) & "-12-25") Then
            Return True
        End If

        ' Strgl starts as today. The windows below are tested against the value it holds after
        ' wYear runs.
        Dim Strgl As Date = Today
        Try
            myNl = New EvreRel.NongLi
            ' If creating NongLi or calling wYear throws, the answer is False, because every
            ' fixed-date window has already failed by this point.
            myNl.wYear(myToday, 0, Strgl)
        Catch ex As Exception
            Return False
        End Try
        ' This window wraps across the year end: December 23 onward or up to January 15 of Strgl's
        ' own year.
        If Strgl >= DateValue(Year(Strgl) & "-12-23") Or Strgl <= DateValue(Year(Strgl) & "-01-15") Then
            Return True
        End If
        ' Covers days 05-04 to 05-06 of the converted date.
        If Strgl >= DateValue(Year(Strgl) & "-05-04") And Strgl <= DateValue(Year(Strgl) & "-05-06") Then
            Return True
        End If
        ' Covers days 08-14 and 08-15 of the converted date.
        If Strgl >= DateValue(Year(Strgl) & "-08-14") And Strgl <= DateValue(Year(Strgl) & "-08-15") Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Maps two flags to one of four two-character codes. same chooses between the "0A"/"02" pair
    ''' and the "0B"/"03" pair, and lock chooses the first member of each pair.
    ''' </summary>
    Public Function GetControlNo(ByVal same As Boolean, ByVal lock As Boolean) As String
        If same Then
            If lock Then
                Return "0A"
            Else
                Return "02"
            End If
        Else
            If lock Then
                Return "0B"
            Else
                Return "03"
            End If
        End If
    End Function
End Module
