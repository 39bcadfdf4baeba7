''' <summary>
''' Module wraps the reader library's exports through Declare, so each call goes straight to
''' MFDLL.dll and returns its status code unchanged. Declare without a charset modifier marshals
''' strings as ANSI.
''' </summary>
Module DLLMF103
    '*******************************
    '动态库接口 （注意：必须把dll保存到D:\WINDOWS\system32 或 $systemroot$\system32）
    '初始化读写器
    '函数语法：int InitMachine（void）
    Declare Function MIF103_InitMachine Lib "MFDLL.dll" Alias "InitMachine" () As Integer
    '检查读写器串口是否连通（是否已连接到串口）
    '函数语法：int CheckMachine（void）
    Declare Function MIF103_CheckMachine Lib "MFDLL.dll" Alias "CheckMachine" () As Integer
    '控制模块蜂鸣
    '函数语法：int Beep（int Time）
    Declare Function MIF103_Beep Lib "MFDLL.dll" Alias "Beep" (ByVal Time As Integer) As Integer
    '设置机器密码
    '函数语法：int SetMachinePassword（char *pwd）
    Declare Function MIF103_SetMachinePassword Lib "MFDLL.dll" Alias "SetMachinePassword" (ByVal pwd As String) As Integer
    '重新设置机器号
    '函数语法：int SetMachineCode(unsigned long Code)
    Declare Function MIF103_SetMachineCode Lib "MFDLL.dll" Alias "SetMachineCode" (ByVal Code As UInteger) As Integer
    '获取机器号
    '函数语法：int GetMachineCode(unsigned long * Code)
    Declare Function MIF103_GetMachineCode Lib "MFDLL.dll" Alias "GetMachineCode" (ByRef Code As UInteger) As Integer
    '检查卡片（取得卡号）
    '函数语法：int GetCardNo（unsigned long * CardNo）
    Declare Function MIF103_GetCardNo Lib "MFDLL.dll" Alias "GetCardNo" (ByRef CardNo As UInteger) As Integer
    '读取数据
    '函数语法：int ReadData（char* CData，char * password，int thesector，int count）
    Declare Function MIF103_ReadData Lib "MFDLL.dll" Alias "ReadData" (ByVal CData As String, ByVal password As String, ByVal thesector As Integer, ByVal count As Integer) As Integer
    '发行数据
    '函数语法：int IssueData（char * CData， char * password，int thesector，int count）
    Declare Function MIF103_IssueData Lib "MFDLL.dll" Alias "IssueData" (ByVal CData As String, ByVal password As String, ByVal thesector As Integer, ByVal count As Integer) As Integer
    '更改密码
    '函数语法：int SetPassword（char * oldpwd,char *newpwd, int ntype,int sector ）；
    Declare Function MIF103_SetPassword Lib "MFDLL.dll" Alias "SetPassword" (ByVal oldpwd As String, ByVal newpwd As String, ByVal ntype As Integer, ByVal sector As Integer) As Integer
    '初始化S70卡
    Declare Function MIF103_InitS70 Lib "MFDLL.dll" Alias "InitS70" () As Integer
    '清空S70卡数据内容
    Declare Function MIF103_ClearCard Lib "MFDLL.dll" Alias "ClearCard" (ByVal sector As Integer) As Integer
    '*******************************************************************
    '读写操作失败时，返回的故障信息描述
    '*******************************************************************
    Function MIF103_CheckErr(ByVal st As Integer) As String
        ' Turns a status code from any of the calls above into a message for display. Only 0 means
        ' success.
        Select Case st
            Case 0 : Return "操作成功！"
            Case 1 : Return "操作失败！"
            Case 2 : Return "密码长度错误！"
            Case 3 : Return "密码错误！"
            Case 4 : Return "无卡"
            ' Codes outside 0 to 4, including negative ones, give an empty string, so a caller
            ' showing this text shows nothing for an unknown code.
            Case Else : Return ""
        End Select
    End Function
End Module
