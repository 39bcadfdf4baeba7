' Wraps PComm.dll serial-port calls around one shared settings record, GCommData, and turns
' received bytes into hex text. PortSet applies the record to an already opened port in a fixed
' order: mode and baud, then flow control, DTR, then RTS. It stops at the first call that does not
' return SIO_OK. RxIrq drains the port into a 512-byte buffer and hands each chunk to ComData,
' which appends it to PComm_Result. GCommData must be filled before PortSet or RxIrq run, since
' both read the port number from it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module PComm
	
	''' <summary>
	''' Success code that PortSet compares against the result of each configuration call.
	''' </summary>
	Public Const SIO_OK As Short = 0
	
	''' <summary>
	''' Settings record that PortSet reads to configure the port; RxIrq also reads Port from the
	''' shared copy GCommData.
	''' </summary>
	Structure COMMDATA
		Dim Port As Integer
		
		Dim BaudRate As Short
		Dim Parity As Short
		Dim ByteSize As Short
		Dim StopBits As Short
		
		Dim ibaudrate As Short
		Dim iparity As Short
		Dim ibytesize As Short
		Dim istopbits As Short
		
		''' <summary>
		''' Flow-control switches: PortSet treats 1 as on for Hw and Sw, and Rts is applied only
		''' when Hw = 0.
		''' </summary>
		Dim Hw As Short
		Dim Sw As Short
		
		''' <summary>
		''' PortSet passes these unchanged to sio_DTR and sio_RTS.
		''' </summary>
		Dim Dtr As Short
		Dim Rts As Short
	End Structure
	
	Delegate Sub RxIrqDe(ByVal Port As Integer)
	''' <summary>
	''' This module-level reference keeps the delegate alive while native code may call it. A
	''' delegate that is passed to unmanaged code and then garbage-collected would leave a dangling
	''' callback.
	''' </summary>
	Public RxIrqHandler As RxIrqDe = AddressOf RxIrq
	
	''' <summary>
	''' Hex text accumulates here across every ComData call. Nothing in this module clears it, so
	''' text from earlier reads stays in front of new text.
	''' </summary>
	Public PComm_Result As String
	Public GCommData As COMMDATA
	
	Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
	
	Declare Function sio_open Lib "PComm.dll" (ByVal Port As Integer) As Integer
	Declare Function sio_close Lib "PComm.dll" (ByVal Port As Integer) As Integer
	Declare Function sio_ioctl Lib "PComm.dll" (ByVal Port As Integer, ByVal baud As Integer, ByVal mode As Integer) As Integer
	Declare Function sio_flowctrl Lib "PComm.dll" (ByVal Port As Integer, ByVal mode As Integer) As Integer
	Declare Function sio_flush Lib "PComm.dll" (ByVal Port As Integer, ByVal func As Integer) As Integer
	Declare Function sio_DTR Lib "PComm.dll" (ByVal Port As Integer, ByVal mode As Integer) As Integer
	Declare Function sio_RTS Lib "PComm.dll" (ByVal Port As Integer, ByVal mode As Integer) As Integer
	Declare Function sio_lctrl Lib "PComm.dll" (ByVal Port As Integer, ByVal mode As Integer) As Integer
	Declare Function sio_baud Lib "PComm.dll" (ByVal Port As Integer, ByVal speed As Integer) As Integer
	Declare Function sio_getch Lib "PComm.dll" (ByVal Port As Integer) As Integer
	''' <summary>
	''' buf is ByRef Byte, so callers pass the first element of an array and the library gets a
	''' pointer to its storage; length must not exceed the array's size.
	''' </summary>
	Declare Function sio_read Lib "PComm.dll" (ByVal Port As Integer, ByRef buf As Byte, ByVal length As Integer) As Integer
	Declare Function sio_linput Lib "PComm.dll" (ByVal Port As Integer, ByRef buf As Byte, ByVal length As Integer, ByVal Term As Integer) As Integer
	Declare Function sio_putch Lib "PComm.dll" (ByVal Port As Integer, ByVal Term As Integer) As Integer
	''' <summary>
	''' Alias to the sio_write export, with the same signature as sio_write below.
	''' </summary>
	Declare Function sio_putb Lib "PComm.dll" Alias "sio_write" (ByVal Port As Integer, ByRef buf As Byte, ByVal length As Integer) As Integer
	Declare Function sio_write Lib "PComm.dll" (ByVal Port As Integer, ByRef buf As Byte, ByVal length As Integer) As Integer
	
	Declare Function sio_putb_x Lib "PComm.dll" (ByVal Port As Integer, ByRef buf As Byte, ByVal length As Integer, ByVal tick As Integer) As Integer
	Declare Function sio_putb_x_ex Lib "PComm.dll" (ByVal Port As Integer, ByRef buf As Byte, ByVal length As Integer, ByVal tms As Integer) As Integer
	
	Declare Function sio_lstatus Lib "PComm.dll" (ByVal Port As Integer) As Integer
	Declare Function sio_iqueue Lib "PComm.dll" (ByVal Port As Integer) As Integer
	Declare Function sio_oqueue Lib "PComm.dll" (ByVal Port As Integer) As Integer
	Declare Function sio_Tx_hold Lib "PComm.dll" (ByVal Port As Integer) As Integer
	
	Declare Function sio_getbaud Lib "PComm.dll" Alias "sio_getbaud" (ByVal Port As Integer) As Integer
	Declare Function sio_getmode Lib "PComm.dll" (ByVal Port As Integer) As Integer
	Declare Function sio_getflow Lib "PComm.dll" (ByVal Port As Integer) As Integer
	Declare Function sio_data_status Lib "PComm.dll" (ByVal Port As Integer) As Integer
	
	Declare Function sio_term_irq Lib "PComm.dll" (ByVal Port As Integer, ByVal func As Integer, ByVal code As Byte) As Integer
    ''' <summary>
    ''' func is typed as the delegate so that a managed method such as RxIrqHandler is marshaled as
    ''' a function pointer.
    ''' </summary>
    Declare Function sio_cnt_irq Lib "PComm.dll" (ByVal Port As Integer, ByVal func As RxIrqDe, ByVal count As Integer) As Integer
	Declare Function sio_modem_irq Lib "PComm.dll" (ByVal Port As Integer, ByVal func As Integer) As Integer
	Declare Function sio_break_irq Lib "PComm.dll" (ByVal Port As Integer, ByVal func As Integer) As Integer
	Declare Function sio_Tx_empty_irq Lib "PComm.dll" (ByVal Port As Integer, ByVal func As Integer) As Integer
	
	Declare Function sio_break Lib "PComm.dll" (ByVal Port As Integer, ByVal time As Integer) As Integer
	
	Declare Function sio_view Lib "PComm.dll" (ByVal Port As Integer, ByRef buf As Byte, ByVal length As Integer) As Integer
	
	Declare Function sio_TxLowWater Lib "PComm.dll" (ByVal Port As Integer, ByVal size As Integer) As Integer
	
	Declare Function sio_AbortWrite Lib "PComm.dll" (ByVal Port As Integer) As Integer
	Declare Function sio_AbortRead Lib "PComm.dll" (ByVal Port As Integer) As Integer
	Declare Function sio_SetWriteTimeouts Lib "PComm.dll" (ByVal Port As Integer, ByVal timeouts As Integer) As Integer
	Declare Function sio_GetWriteTimeouts Lib "PComm.dll" (ByVal Port As Integer, ByRef TotalTimeouts As Integer) As Integer
	Declare Function sio_SetReadTimeouts Lib "PComm.dll" (ByVal Port As Integer, ByVal TotalTimeouts As Integer, ByVal IntervalTimeouts As Integer) As Integer
	Declare Function sio_GetReadTimeouts Lib "PComm.dll" (ByVal Port As Integer, ByRef TotalTimeouts As Integer, ByRef IntervalTimeouts As Integer) As Integer
	
	Declare Function sio_FtASCIITx Lib "PComm.dll" (ByVal Port As Integer, ByVal fname As String, ByVal func As Integer, ByVal key As Integer) As Integer
	Declare Function sio_FtASCIIRx Lib "PComm.dll" (ByVal Port As Integer, ByVal fname As String, ByVal func As Integer, ByVal key As Integer, ByVal sec As Integer) As Integer
	Declare Function sio_FtXmodemCheckSumTx Lib "PComm.dll" (ByVal Port As Integer, ByVal fname As String, ByVal func As Integer, ByVal key As Integer) As Integer
	Declare Function sio_FtXmodemCheckSumRx Lib "PComm.dll" (ByVal Port As Integer, ByVal fname As String, ByVal func As Integer, ByVal key As Integer) As Integer
	Declare Function sio_FtXmodemCRCTx Lib "PComm.dll" (ByVal Port As Integer, ByVal fname As String, ByVal func As Integer, ByVal key As Integer) As Integer
	Declare Function sio_FtXmodemCRCRx Lib "PComm.dll" (ByVal Port As Integer, ByVal fname As String, ByVal func As Integer, ByVal key As Integer) As Integer
	Declare Function sio_FtXmodem1KCRCTx Lib "PComm.dll" (ByVal Port As Integer, ByVal fname As String, ByVal func As Integer, ByVal key As Integer) As Integer
	Declare Function sio_FtXmodem1KCRCRx Lib "PComm.dll" (ByVal Port As Integer, ByVal fname As String, ByVal func As Integer, ByVal key As Integer) As Integer
	Declare Function sio_FtYmodemTx Lib "PComm.dll" (ByVal Port As Integer, ByVal fname As String, ByVal func As Integer, ByVal key As Integer) As Integer
	Declare Function sio_FtYmodemRx Lib "PComm.dll" (ByVal Port As Integer, ByRef fname As Integer, ByVal fno As Integer, ByVal func As Integer, ByVal key As Integer) As Integer
	
	Declare Function sio_FtZmodemTx Lib "PComm.dll" (ByVal Port As Integer, ByVal fname As String, ByVal func As Integer, ByVal key As Integer) As Integer
	Declare Function sio_FtZmodemRx Lib "PComm.dll" (ByVal Port As Integer, ByRef fname As Integer, ByVal fno As Integer, ByVal func As Integer, ByVal key As Integer) As Integer
	Declare Function sio_FtKermitTx Lib "PComm.dll" (ByVal Port As Integer, ByVal fname As String, ByVal func As Integer, ByVal key As Integer) As Integer
	Declare Function sio_FtKermitRx Lib "PComm.dll" (ByVal Port As Integer, ByRef fname As Integer, ByVal fno As Integer, ByVal func As Integer, ByVal key As Integer) As Integer
	
	''' <summary>
	''' Receive callback that reads from GCommData.Port. It keeps calling sio_read until the result
	''' is zero or negative, so every queued byte is consumed in one invocation.
	''' </summary>
	Public Sub RxIrq(ByVal Port As Integer)
		
		' Dta(511) gives 512 elements, matching the length passed to sio_read.
		Dim Dta(511) As Byte
		Dim n As Integer
		Dim rlen As Integer
		
		
		Do 
			rlen = sio_read(GCommData.Port, Dta(0), 512)
			
			If rlen > 0 Then
				' Only the rlen bytes just read are converted; stale bytes left in Dta from an
				' earlier pass are ignored.
				ComData(Dta, rlen)
			Else
				Exit Do
			End If
			
		Loop While True
		
	End Sub
	
	Public Sub ComData(ByRef Dta() As Byte, ByVal rlen As Integer)
		
		Dim i, n As Short
		
		n = 0
		
		For i = n To rlen - 1
			' Each byte becomes two hex digits and a space: Hex(10) is A, prefixing 0 and keeping
			' the last two characters gives 0A, so 0A plus a space is appended; Hex(255) gives FF
			' plus a space.
			PComm_Result = PComm_Result & VB.Right("0" & Hex(Dta(i)), 2) & " "
		Next 
		
	End Sub
	
	Public Function PortSet() As Boolean
		
		Dim retc, iflow, mode, TotalTimeouts, Port As Integer
		
		Port = GCommData.Port
		' Parity, byte size and stop bits are ORed into one mode value, so each field must hold
		' its own non-overlapping bit flags as the library defines them.
		mode = GCommData.Parity Or GCommData.ByteSize Or GCommData.StopBits
		
		' Hardware flow sets bits &H3 and software flow adds &HC. With Hw = 1 and Sw = 1, iflow is
		' &HF; with neither, it is 0.
		If GCommData.Hw = 1 Then
			iflow = &H3s
		Else
			iflow = 0
		End If
		If GCommData.Sw = 1 Then
			iflow = iflow Or &HCs
		End If
		
		PortSet = False
		
		' Each setup call returns early with False on failure, and any settings already applied
		' stay in place.
		retc = sio_ioctl(Port, GCommData.BaudRate, mode)
		
		If retc <> PComm.SIO_OK Then
			PortSet = False
			Exit Function
		End If
		
		retc = sio_flowctrl(Port, iflow)
		If retc <> PComm.SIO_OK Then
			PortSet = False
			Exit Function
		End If
		
		retc = sio_DTR(Port, GCommData.Dtr)
		If retc <> PComm.SIO_OK Then
			PortSet = False
			Exit Function
		End If
		
		' RTS is set by hand only without hardware flow control; with Hw = 1 the call is skipped
		' and RTS is left to the flow mode set above.
		If GCommData.Hw = 0 Then
			retc = sio_RTS(Port, GCommData.Rts)
			If retc <> PComm.SIO_OK Then
				PortSet = False
				Exit Function
			End If
		End If
		
		' Under Option Strict Off the division yields a Double that is rounded on assignment. If
		' sio_getbaud returns 300, 1000/300 is about 3.33, which becomes 3, and the final timeout
		' is 9. For 9600, the result 0.10 rounds to 0, is raised to 1, and ends as 3.
		TotalTimeouts = 1000 / sio_getbaud(GCommData.Port)
		If TotalTimeouts < 1 Then TotalTimeouts = 1
		TotalTimeouts = TotalTimeouts * 1 * 3
		sio_SetWriteTimeouts(GCommData.Port, TotalTimeouts)
		
		PortSet = True
		
	End Function
End Module
