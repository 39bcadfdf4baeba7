' Declares the native entry points the program calls for card readers from three libraries.
' MF_API.dll covers port setup and teardown, device version, RF field and beeper control, and
' reads and writes for T55x7 and EM4150 cards. msrd_mif.dll opens and closes a port and beeps, and
' hotel1.dll reads and writes M1 card key data. MF_API calls address a reader by DeviceAddr, while
' the msrd_mif and hotel1 calls take an integer commhandle.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module DLLFunction
	'导入端口初始化函数
	Declare Function MF_InitComm Lib "MF_API.dll" (ByVal CommPort As String, ByVal Baud As Integer) As Integer
	'关闭端口函数
	Declare Function MF_ExitComm Lib "MF_API.dll" () As Integer
	'获取设备版本号
	Declare Function ML_GetDevice_Ver Lib "MF_API.dll" (ByVal DeviceAddr As Integer, ByVal ver As String) As Integer
	'射频场启停控制
	Declare Function ML_ControlRF Lib "MF_API.dll" (ByVal DeviceAddr As Integer, ByVal rfmode As Integer) As Integer
	'蜂鸣器控制
	Declare Function ML_ControlBeep Lib "MF_API.dll" (ByVal DeviceAddr As Integer, ByVal BeepCnt As Integer) As Integer
	
	
	'T55x7卡读们函数
	Declare Function T5557_ReadCard Lib "MF_API.dll" (ByVal DeviceAddr As Integer, ByVal keyinfo As Byte()) As Integer
	'T55x7卡写函数
	Declare Function T5557_WriteCard Lib "MF_API.dll" (ByVal DeviceAddr As Integer, ByVal keyinfo As Byte()) As Integer
	
	'EM4150卡读函数
	Declare Function EM4150_ReadBlock Lib "MF_API.dll" (ByVal DeviceAddr As Integer, ByVal block As Integer, ByVal keyinfo As Byte()) As Integer
	'EM4150卡写函数
	Declare Function EM4150_WriteBlock Lib "MF_API.dll" (ByVal DeviceAddr As Integer, ByVal block As Integer, ByVal keyinfo As Byte()) As Integer
	
	'导入端口初始化函数
	'声明导入指定的动态库中的Windows API函数或其它函数
	Declare Function RFopencomm Lib "msrd_mif.dll" Alias "opencomm" (ByVal CommPort As String) As Integer
	''' <summary>
	''' Alias binds this name to the export closecomm, so callers write RFclosecomm while the
	''' library is searched for its own export name.
	''' </summary>
	Declare Function RFclosecomm Lib "msrd_mif.dll" Alias "closecomm" (ByVal commhandle As Integer) As Integer
	'初始化
	Declare Function RFauto_open Lib "msrd_mif.dll" Alias "auto_open" (ByRef CommPort As Integer) As Integer
	'蜂鸣器
	Declare Function RFdv_beep Lib "msrd_mif.dll" Alias "dv_beep" (ByVal commhandle As Integer, ByVal beeps As Integer) As Integer
	'读取M1卡
	Declare Function rdkey_mif1 Lib "hotel1.dll" (ByVal commhandle As Integer, ByVal keyinfo As Byte()) As Integer
	'写M1卡
	Declare Function wrkey_mif1 Lib "hotel1.dll" (ByVal commhandle As Integer, ByVal keyinfo As Byte()) As Integer
	
End Module
