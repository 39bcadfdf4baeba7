''' <summary>
''' Converts a Gregorian date into its Chinese lunar date and finds the next Gregorian observance.
''' wYear refills its lookup arrays on every call and counts days from the table's base date. It
''' then walks the packed month lengths in NongliData to find the lunar year, month and day, and
''' formats them as a stem-branch year with its animal, a month name, a day name or a festival,
''' chosen by YearOrDay. sGongliJieri does not use those tables; it scans a sorted month-day list
''' for the first observance on or after the given date. The class-level fields are scratch state
''' that each call rewrites, and sGongliJieri reuses wYear's counter i.
''' </summary>
Public Class NongLi
    Dim WeekName(7) As String
    ''' <summary>
    ''' Days before each month in a non-leap year, indexed by month minus one; wYear adds the
    ''' current year's leap day separately.
    ''' </summary>
    Dim MonthAdd(11) As Integer
    ''' <summary>
    ''' One packed value per lunar year, where entry m is lunar year 1921 + m. The low 12 or 13 bits
    ''' give month lengths, read from the highest used bit down (set bit = 30 days, clear = 29). The
    ''' value divided by 65536 gives the position after which a leap month falls.
    ''' </summary>
    Dim NongliData(99) As Integer
    Dim TianGan(9) As String
    Dim DiZhi(11) As String
    Dim ShuXiang(11) As String
    ''' <summary>
    ''' Index 0 is a placeholder so that a lunar day number indexes the array directly.
    ''' </summary>
    Dim DayName(30) As String
    ''' <summary>
    ''' Index 12 is the twelfth month; a leap month is looked up by the absolute value of its
    ''' negative month number.
    ''' </summary>
    Dim MonName(12) As String
    ''' <summary>
    ''' These hold the Gregorian parts on entry to wYear and are then overwritten with the lunar
    ''' year, the month (negative for a leap month) and the day.
    ''' </summary>
    Dim curYear As Integer
    Dim curMonth As Integer
    Dim curDay As Integer
    Dim curWeekday As Integer
    Dim GongliStr As String
    Dim WeekdayStr As String
    Dim NongliStr As String
    Dim NongliMonStr As String
    Dim NongliDayStr As String
    ''' <summary>
    ''' Scratch counters shared by both methods; each call overwrites them, so calls on one instance
    ''' must not overlap.
    ''' </summary>
    Dim i As Integer
    Dim m As Integer
    Dim n As Integer
    Dim k As Integer
    ''' <summary>
    ''' Set to 1 when the month containing the date is found, so the outer Do loop can stop.
    ''' </summary>
    Dim isEnd As Integer
    Dim bit As Integer
    ''' <summary>
    ''' First a 1-based day count from the base date, then reduced to the day within the lunar month
    ''' that was found.
    ''' </summary>
    Dim TheDate As Integer

    ''' <summary>
    ''' YearOrDay picks the text returned: 0 gives the full date, 1 the year with its animal, 2 the
    ''' month and day, 3 a festival name or empty, 4 the month, 5 the day, and any other value
    ''' empty. NongliTime is set before any return.
    ''' </summary>
    Function wYear(ByVal curTime As Date, ByVal YearOrDay As Integer, ByRef NongliTime As Date) As String
        WeekName(0) = "*"
        WeekName(1) = "星期日"
        WeekName(2) = "星期一"
        WeekName(3) = "星期二"
        WeekName(4) = "星期三"
        WeekName(5) = "星期四"
        WeekName(6) = "星期五"
        WeekName(7) = "星期六"

        TianGan(0) = "甲"
        TianGan(1) = "乙"
        TianGan(2) = "丙"
        TianGan(3) = "丁"
        TianGan(4) = "戊"
        TianGan(5) = "己"
        TianGan(6) = "庚"
        TianGan(7) = "辛"
        TianGan(8) = "壬"
        TianGan(9) = "癸"

        DiZhi(0) = "子"
        DiZhi(1) = "丑"
        DiZhi(2) = "寅"
        DiZhi(3) = "卯"
        DiZhi(4) = "辰"
        DiZhi(5) = "巳"
        DiZhi(6) = "午"
        DiZhi(7) = "未"
        DiZhi(8) = "申"
        DiZhi(9) = "酉"
        DiZhi(10) = "戌"
        DiZhi(11) = "亥"

        ShuXiang(0) = "鼠"
        ShuXiang(1) = "牛"
        ShuXiang(2) = "虎"
        ShuXiang(3) = "兔"
        ShuXiang(4) = "龙"
        ShuXiang(5) = "蛇"
        ShuXiang(6) = "马"
        ShuXiang(7) = "羊"
        ShuXiang(8) = "猴"
        ShuXiang(9) = "鸡"
        ShuXiang(10) = "狗"
        ShuXiang(11) = "猪"

        DayName(0) = "*"
        DayName(1) = "初一"
        DayName(2) = "初二"
        DayName(3) = "初三"
        DayName(4) = "初四"
        DayName(5) = "初五"
        DayName(6) = "初六"
        DayName(7) = "初七"
        DayName(8) = "初八"
        DayName(9) = "初九"
        DayName(10) = "初十"
        DayName(11) = "十一"
        DayName(12) = "十二"
        DayName(13) = "十三"
        DayName(14) = "十四"
        DayName(15) = "十五"
        DayName(16) = "十六"
        DayName(17) = "十七"
        DayName(18) = "十八"
        DayName(19) = "十九"
        DayName(20) = "二十"
        DayName(21) = "廿一"
        DayName(22) = "廿二"
        DayName(23) = "廿三"
        DayName(24) = "廿四"
        DayName(25) = "廿五"
        DayName(26) = "廿六"
        DayName(27) = "廿七"
        DayName(28) = "廿八"
        DayName(29) = "廿九"
        DayName(30) = "三十"

        MonName(0) = "*"
        MonName(1) = "正"
        MonName(2) = "二"
        MonName(3) = "三"
        MonName(4) = "四"
        MonName(5) = "五"
        MonName(6) = "六"
        MonName(7) = "七"
        MonName(8) = "八"
        MonName(9) = "九"
        MonName(10) = "十"
        MonName(11) = "十一"
        MonName(12) = "腊"


        MonthAdd(0) = 0
        MonthAdd(1) = 31
        MonthAdd(2) = 59
        MonthAdd(3) = 90
        MonthAdd(4) = 120
        MonthAdd(5) = 151
        MonthAdd(6) = 181
        MonthAdd(7) = 212
        MonthAdd(8) = 243
        MonthAdd(9) = 273
        MonthAdd(10) = 304
        MonthAdd(11) = 334

        NongliData(0) = 2635
        NongliData(1) = 333387
        NongliData(2) = 1701
        NongliData(3) = 1748
        NongliData(4) = 267701
        NongliData(5) = 694
        NongliData(6) = 2391
        NongliData(7) = 133423
        NongliData(8) = 1175
        NongliData(9) = 396438
        NongliData(10) = 3402
        NongliData(11) = 3749
        NongliData(12) = 331177
        NongliData(13) = 1453
        NongliData(14) = 694
        NongliData(15) = 201326
        NongliData(16) = 2350
        NongliData(17) = 465197
        NongliData(18) = 3221
        NongliData(19) = 3402
        NongliData(20) = 400202
        NongliData(21) = 2901
        NongliData(22) = 1386
        NongliData(23) = 267611
        NongliData(24) = 605
        NongliData(25) = 2349
        NongliData(26) = 137515
        NongliData(27) = 2709
        NongliData(28) = 464533
        NongliData(29) = 1738
        NongliData(30) = 2901
        NongliData(31) = 330421
        NongliData(32) = 1242
        NongliData(33) = 2651
        NongliData(34) = 199255
        NongliData(35) = 1323
        NongliData(36) = 529706
        NongliData(37) = 3733
        NongliData(38) = 1706
        NongliData(39) = 398762
        NongliData(40) = 2741
        NongliData(41) = 1206
        NongliData(42) = 267438
        NongliData(43) = 2647
        NongliData(44) = 1318
        NongliData(45) = 204070
        NongliData(46) = 3477
        NongliData(47) = 461653
        NongliData(48) = 1386
        NongliData(49) = 2413
        NongliData(50) = 330077
        NongliData(51) = 1197
        NongliData(52) = 2637
        NongliData(53) = 268877
        NongliData(54) = 3365
        NongliData(55) = 531109
        NongliData(56) = 2900
        NongliData(57) = 2922
        NongliData(58) = 398042
        NongliData(59) = 2395
        NongliData(60) = 1179
        NongliData(61) = 267415
        NongliData(62) = 2635
        NongliData(63) = 661067
        NongliData(64) = 1701
        NongliData(65) = 1748
        NongliData(66) = 398772
        NongliData(67) = 2742
        NongliData(68) = 2391
        NongliData(69) = 330031
        NongliData(70) = 1175
        NongliData(71) = 1611
        NongliData(72) = 200010
        NongliData(73) = 3749
        NongliData(74) = 527717
        NongliData(75) = 1452
        NongliData(76) = 2742
        NongliData(77) = 332397
        NongliData(78) = 2350
        NongliData(79) = 3222
        NongliData(80) = 268949
        NongliData(81) = 3402
        NongliData(82) = 3493
        NongliData(83) = 133973
        NongliData(84) = 1386
        NongliData(85) = 464219
        NongliData(86) = 605
        NongliData(87) = 2349
        NongliData(88) = 334123
        NongliData(89) = 2709
        NongliData(90) = 2890
        NongliData(91) = 267946
        NongliData(92) = 2773
        NongliData(93) = 592565
        NongliData(94) = 1210
        NongliData(95) = 2651
        NongliData(96) = 395863
        NongliData(97) = 1323
        NongliData(98) = 2707
        NongliData(99) = 265877

        curYear = Year(curTime) : curMonth = Month(curTime) : curDay = DateAndTime.Day(curTime)
        GongliStr = curYear & "年"
        If (curMonth < 10) Then
            GongliStr = GongliStr & "0" & curMonth & "月"
        Else
            GongliStr = GongliStr & curMonth & "月"
        End If
        If (curDay < 10) Then
            GongliStr = GongliStr & "0" & curDay & "日"
        Else
            GongliStr = GongliStr & curDay & "日"
        End If
        curWeekday = Microsoft.VisualBasic.DateAndTime.Weekday(curTime)
        WeekdayStr = WeekName(curWeekday)
        ' Years since 1921 times 365, plus one day per fourth year already passed (1925 gives
        ' Int(4/4) = 1, counting 1924), plus day-of-year, minus 38. For 1921-02-08 this is 0 + 0 +
        ' 8 + 31 − 38 = 1, which the loop treats as day 1 of the first month of entry 0.
        TheDate = (curYear - 1921) * 365 + Int((curYear - 1921) / 4) + curDay + MonthAdd(curMonth - 1) - 38
        ' The current year's leap day counts only from March on, because the Int(.../4) term
        ' covers earlier years only; for example, 2000-03-01 gets +1 here.
        If (curYear Mod 4 = 0 And curMonth > 2) Then
            TheDate = TheDate + 1
        End If
        isEnd = 0 : m = 0
        Do While (True)
            ' Values below 4095 fit in 12 bits and have no leap month, so months sit at bits
            ' 11..0. Otherwise there are 13 months at bits 12..0.
            If (NongliData(m) < 4095) Then
                k = 11
            Else
                k = 12
            End If
            ' Counting n down means the highest used bit is the year's first month.
            For n = k To 0 Step -1
                bit = NongliData(m)
                ' Halving n times shifts the value right n bits, and Mod 2 then isolates bit n.
                ' For example, value 6 with n = 1 becomes 3, and 3 Mod 2 = 1, a 30-day month.
                For i = 1 To n
                    bit = Int(bit / 2)
                Next
                bit = bit Mod 2
                ' A remaining count that fits in this month's 29 or 30 days means this month
                ' contains the date, and TheDate is now the day within it.
                If (TheDate <= (29 + bit)) Then
                    isEnd = 1
                    Exit For
                End If
                ' Consumes this month's days before testing the next month.
                TheDate = TheDate - 29 - bit
            Next
            If (isEnd = 1) Then
                Exit Do
            End If
            ' Moves to the next lunar year. A date after the table's last year drives m past 99
            ' and throws IndexOutOfRangeException. A date before the base gives TheDate ≤ 0, which
            ' matches the first month at once and then fails the DayName lookup.
            m = m + 1
        Loop
        curYear = 1921 + m
        ' Converts the bit index to a 1-based position in the year: n = k gives 1 and n = 0 gives
        ' k + 1.
        curMonth = k - n + 1
        curDay = TheDate

        ' In a 13-month year, positions are renumbered around the leap month. If Int(value/65536)
        ' is 5, position 6 becomes −5 (the leap fifth month) and positions 7 to 13 become months 6
        ' to 12.
        If (k = 12) Then
            If (curMonth = Int(NongliData(m) / 65536) + 1) Then
                curMonth = 1 - curMonth
            ElseIf (curMonth > Int(NongliData(m) / 65536) + 1) Then
                curMonth = curMonth - 1
            End If
        End If

        ' The cycle is offset by 4 years: for 1924, (1920) Mod 60 = 0 gives 甲子 and 鼠; for 2000,
        ' 1996 Mod 60 = 16 gives 庚 (16 Mod 10 = 6), 辰 and 龙 (16 Mod 12 = 4).
        NongliStr = TianGan((curYear - 4) Mod 60 Mod 10) & DiZhi((curYear - 4) Mod 60 Mod 12) & "年"
        NongliStr = NongliStr & "(" & ShuXiang((curYear - 4) Mod 60 Mod 12) & ")"
        ' A negative month marks a leap month, so it gets the 闰 prefix and its name is looked up
        ' by absolute value.
        If (curMonth < 1) Then
            NongliDayStr = "闰" & MonName(-1 * curMonth)
        Else
            NongliDayStr = MonName(curMonth)
        End If

        ' NongliDayStr briefly holds the month name, so it must be read here before the next line
        ' replaces it with the day name.
        NongliMonStr = NongliDayStr & "月"
        NongliDayStr = DayName(curDay)

        ' Builds a Date from the lunar numbers as if they were Gregorian, dropping the leap sign.
        ' CDate throws when the lunar day does not exist in that Gregorian month, for example day
        ' 30 of month 2.
        NongliTime = CDate(curYear & "-" & Math.Abs(curMonth) & "-" & curDay)

        Select Case YearOrDay
            Case 0
                Return NongliStr & NongliMonStr & NongliDayStr
            Case 1
                Return NongliStr
            Case 2
                Return NongliMonStr & NongliDayStr
            Case 3
                ' Matching is on the combined month-day text, so a leap month with the same number
                ' yields the same festival as the regular month.
                Select Case NongliMonStr & NongliDayStr
                    Case "正月初一", "闰正月初一"
                        Return "春节"
                    Case "正月十五", "闰正月十五"
                        Return "元宵节"
                    Case "五月初五", "闰五月初五"
                        Return "端午节"
                    Case "七月初七", "闰七月初七"
                        Return "七夕节"
                    Case "七月十五", "闰七月十五"
                        Return "中元节"
                    Case "八月十五", "闰八月十五"
                        Return "中秋节"
                    Case "九月初九", "闰九月初九"
                        Return "重阳节"
                    Case "腊月初八", "闰腊月初八"
                        Return "腊八节"
                    Case "腊月廿三", "闰腊月廿三"
                        Return "小年"
                    Case "腊月三十", "闰腊月三十"
                        Return "除夕"
                    Case Else
                        Return ""
                End Select
            Case 4
                Return NongliMonStr
            Case 5
                Return NongliDayStr
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Returns "今天" plus the names when sD is a listed date, "差N天" plus the names for the next
    ''' listed date in the same year, or an empty string after the last listed date.
    ''' </summary>
    Function sGongliJieri(ByVal sD As Date) As String
        Dim y As Integer
        Dim z(100)
        Dim sToday As String
        Dim sGongli(100)

        ' The MMDD codes are in ascending order and aligned by index with sGongli; index 0 is
        ' skipped by the loop. The ascending order is what makes the first non-negative difference
        ' the nearest observance.
        z(0) = ""
        z(1) = "0101"
        z(2) = "0202"
        z(3) = "0210"
        z(4) = "0214"
        z(5) = "0301"
        z(6) = "0303"
        z(7) = "0305"
        z(8) = "0308"
        z(9) = "0312"
        z(10) = "0314"
        z(11) = "0315"
        z(12) = "0317"
        z(13) = "0321"
        z(14) = "0322"
        z(15) = "0323"
        z(16) = "0324"
        z(17) = "0325"
        z(18) = "0330"
        z(19) = "0401"
        z(20) = "0407"
        z(21) = "0422"
        z(22) = "0423"
        z(23) = "0424"
        z(24) = "0501"
        z(25) = "0504"
        z(26) = "0505"
        z(27) = "0508"
        z(28) = "0512"
        z(29) = "0515"
        z(30) = "0517"
        z(31) = "0518"
        z(32) = "0520"
        z(33) = "0523"
        z(34) = "0531"
        z(35) = "0601"
        z(36) = "0605"
        z(37) = "0606"
        z(38) = "0617"
        z(39) = "0623"
        z(40) = "0625"
        z(41) = "0626"
        z(42) = "0701"
        z(43) = "0702"
        z(44) = "0707"
        z(45) = "0711"
        z(46) = "0730"
        z(47) = "0801"
        z(48) = "0808"
        z(49) = "0815"
        z(50) = "0908"
        z(51) = "0909"
        z(52) = "0910"
        z(53) = "0914"
        z(54) = "0916"
        z(55) = "0918"
        z(56) = "0920"
        z(57) = "0927"
        z(58) = "0928"
        z(59) = "1001"
        z(60) = "1002"
        z(61) = "1003"
        z(62) = "1004"
        z(63) = "1006"
        z(64) = "1008"
        z(65) = "1009"
        z(66) = "1010"
        z(67) = "1013"
        z(68) = "1014"
        z(69) = "1015"
        z(70) = "1016"
        z(71) = "1017"
        z(72) = "1022"
        z(73) = "1024"
        z(74) = "1031"
        z(75) = "1107"
        z(76) = "1108"
        z(77) = "1109"
        z(78) = "1110"
        z(79) = "1111"
        z(80) = "1112"
        z(81) = "1114"
        z(82) = "1117"
        z(83) = "1120"
        z(84) = "1121"
        z(85) = "1122"
        z(86) = "1129"
        z(87) = "1201"
        z(88) = "1203"
        z(89) = "1205"
        z(90) = "1208"
        z(91) = "1209"
        z(92) = "1210"
        z(93) = "1212"
        z(94) = "1213"
        z(95) = "1220"
        z(96) = "1221"
        z(97) = "1224"
        z(98) = "1225"
        z(99) = "1226"

        sGongli(0) = ""
        sGongli(1) = "元旦节"
        sGongli(2) = "世界湿地日"
        sGongli(3) = "国际气象节"
        sGongli(4) = "情人节"
        sGongli(5) = "国际海豹日"
        sGongli(6) = "全国爱耳日"
        sGongli(7) = "学雷锋纪念日"
        sGongli(8) = "妇女节"
        sGongli(9) = "植树节，孙中山逝世纪念日"
        sGongli(10) = "国际警察日"
        sGongli(11) = "消费者权益日"
        sGongli(12) = "中国国医节，国际航海日"
        sGongli(13) = "世界森林日，消除种族歧视国际日，世界儿歌日"
        sGongli(14) = "世界水日"
        sGongli(15) = "世界气象日"
        sGongli(16) = "世界防治结核病日"
        sGongli(17) = "全国中小学生安全教育日"
        sGongli(18) = "巴勒斯坦国土日"
        sGongli(19) = "愚人节"
        sGongli(20) = "世界卫生日"
        sGongli(21) = "世界地球日"
        sGongli(22) = "世界图书和版权日"
        sGongli(23) = "亚非新闻工作者日"
        sGongli(24) = "劳动节"
        sGongli(25) = "青年节"
        sGongli(26) = "碘缺乏病防治日"
        sGongli(27) = "世界红十字日"
        sGongli(28) = "国际护士节"
        sGongli(29) = "国际家庭日"
        sGongli(30) = "国际电信日"
        sGongli(31) = "国际博物馆日"
        sGongli(32) = "全国学生营养日"
        sGongli(33) = "国际牛奶日"
        sGongli(34) = "世界无烟日"
        sGongli(35) = "国际儿童节"
        sGongli(36) = "世界环境保护日"
        sGongli(37) = "全国爱眼日"
        sGongli(38) = "防治荒漠化和干旱日"
        sGongli(39) = "国际奥林匹克日"
        sGongli(40) = "全国土地日"
        sGongli(41) = "国际禁毒日"
        sGongli(42) = "香港回归纪念日，中共诞辰，世界建筑日"
        sGongli(43) = "国际体育记者日"
        sGongli(44) = "抗日战争纪念日"
        sGongli(45) = "世界人口日"
        sGongli(46) = "非洲妇女日"
        sGongli(47) = "建军节"
        sGongli(48) = "中国男子节(爸爸节)"
        sGongli(49) = "抗日战争胜利纪念"
        sGongli(50) = "国际扫盲日，国际新闻工作者日"
        sGongli(51) = "毛泽东逝世纪念"
        sGongli(52) = "中国教师节"
        sGongli(53) = "世界清洁地球日"
        sGongli(54) = "国际臭氧层保护日"
        sGongli(55) = "九一八事变纪念日"
        sGongli(56) = "国际爱牙日"
        sGongli(57) = "世界旅游日"
        sGongli(58) = "孔子诞辰"
        sGongli(59) = "国庆节音乐日，老人节"
        sGongli(60) = "和平与民主自由斗争日"
        sGongli(61) = "国庆节假日"
        sGongli(62) = "世界动物日"
        sGongli(63) = "老人节"
        sGongli(64) = "全国高血压日，世界视觉日"
        sGongli(65) = "世界邮政日，万国邮联日"
        sGongli(66) = "辛亥革命纪念日，世界精神卫生日"
        sGongli(67) = "世界保健日，国际教师节"
        sGongli(68) = "世界标准日"
        sGongli(69) = "国际盲人节(白手杖节)"
        sGongli(70) = "世界粮食日"
        sGongli(71) = "世界消除贫困日"
        sGongli(72) = "世界传统医药日"
        sGongli(73) = "联合国日"
        sGongli(74) = "世界勤俭日"
        sGongli(75) = "十月社会主义革命纪念日"
        sGongli(76) = "中国记者日"
        sGongli(77) = "全国消防安全宣传教育日"
        sGongli(78) = "世界青年节"
        sGongli(79) = "国际科学与和平周(本日所属的一周)"
        sGongli(80) = "孙中山诞辰纪念日"
        sGongli(81) = "世界糖尿病日"
        sGongli(82) = "国际大学生节，世界学生节"
        sGongli(83) = "彝族年"
        sGongli(84) = "世界问候日，世界电视日"
        sGongli(85) = "彝族年"
        sGongli(86) = "国际声援巴勒斯坦人民国际日"
        sGongli(87) = "世界艾滋病日"
        sGongli(88) = "世界残疾人日"
        sGongli(89) = "国际经济和社会发展志愿人员日"
        sGongli(90) = "国际儿童电视日"
        sGongli(91) = "世界足球日"
        sGongli(92) = "世界人权日"
        sGongli(93) = "西安事变纪念日"
        sGongli(94) = "南京大屠杀193纪念日"
        sGongli(95) = "澳门回归纪念"
        sGongli(96) = "国际篮球日"
        sGongli(97) = "平安夜"
        sGongli(98) = "圣诞节"
        sGongli(99) = "毛泽东诞辰纪念"


        ' Uses the class field i as its counter, the same one wYear uses.
        For i = 1 To 99
            ' Turns a code such as "0312" into "03-12" so it can be joined to a year.
            sToday = Left(z(i), 2) & "-" & Right(z(i), 2)
            ' Rebuilding sD from its year, month and day drops any time of day, so the difference
            ' counts whole calendar days. For sD = March 10, "0308" gives −2 and is passed over,
            ' and "0312" gives 2, returning "差2天" with its names.
            y = DateDiff(DateInterval.Day, CDate(Year(sD) & "-" & Month(sD) & "-" & DateAndTime.Day(sD)), CDate(Year(sD) & "-" & sToday))
            If y = 0 Then
                Return "今天" & sGongli(i)
            ElseIf y > 0 Then
                Return "差" & y & "天" & sGongli(i)
            End If
        Next
        ' Reached only when every listed date is earlier in the year than sD.
        Return ""
    End Function
End Class
