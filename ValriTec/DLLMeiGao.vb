''' <summary>
''' Exposes exports of the native LC32RW.dll, a serial-port IC card reader library, to VB callers
''' under MeiGao_ names mapped through Alias to the native entry points. Every routine returns an
''' Int32 straight from native code, and the port routines take or hold no handle, so the native
''' library keeps the open-port state between calls.
''' </summary>
Module DLLMeiGao
    '------------------美高IC卡函数--------------------------------
    Public Declare Function MeiGao_init_com Lib "LC32RW.dll" Alias "init_com" (ByVal com As Int32) As Int32   '打开串口
    ''' <summary>
    ''' The card-type code passes through unchanged; no valid values are defined in this module.
    ''' </summary>
    Public Declare Function MeiGao_sele_card Lib "LC32RW.dll" Alias "sele_card" (ByVal ncardtype As Int32) As Int32   '选择卡类型
    ''' <summary>
    ''' No port argument is taken, so this closes whatever port init_com opened.
    ''' </summary>
    Public Declare Function MeiGao_close_com Lib "LC32RW.dll" Alias "close_com" () As Int32  '关闭串口
    Public Declare Function MeiGao_msguestcard_asc Lib "LC32RW.dll" Alias "msguestcard_asc" (ByVal buffer1 As String, ByVal buffer2 As String) As Int32  '开启计时
    ''' <summary>
    ''' Maps to a separate export from the _asc variant above and takes a password as its second
    ''' argument.
    ''' </summary>
    Public Declare Function MeiGao_msguestcard Lib "LC32RW.dll" Alias "msguestcard" (ByVal buffer1 As String, ByVal PWD As String) As Int32  '开启计时
    Public Declare Function MeiGao_mscarddata_asc Lib "LC32RW.dll" Alias "mscarddata_asc" (ByVal buffer1 As String) As Int32 '读取卡信息
    ''' <summary>
    ''' Apart from the Int32 result, buffer1 is the only value exchanged with the native routine.
    ''' </summary>
    Public Declare Function MeiGao_mscarddata Lib "LC32RW.dll" Alias "mscarddata" (ByVal buffer1 As String) As Int32 '读取卡信息
    ' 软件充值:softwaresno 生成软件序列号  输入softwareno 不要形 如E100C801,返回soft.txt
    Public Declare Function MeiGao_softwaresno_asc Lib "LC32RW.dll" Alias "softwaresno_asc" (ByVal uc As String, ByVal sc As String) As Int32
    ' 生成软件卡:softwareano 根据序列号生成软件卡参数时间码通过调用echargedata_asc()生成存在
    ' sno: 产品唯一序列号 要求ASCII
    ' ano: 返回参数
    Public Declare Function MeiGao_softwareano_asc Lib "LC32RW.dll" Alias "softwareano_asc" (ByVal sno As String, ByVal edate As String, ByVal uc As String, ByVal ano As String) As Int32

    '软件充值:softwauthno 将软件卡参数通过调用mscarddata_asc()生成存在soft.txt
    Public Declare Function MeiGao_softwareauth_asc Lib "LC32RW.dll" Alias "softwareauth_asc" (ByVal uc As String, ByVal ano As String, ByVal edate As String) As Int32
End Module
