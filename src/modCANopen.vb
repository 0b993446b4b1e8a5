' Holds the shared CANopen state and builds the frames sent to the device: SDO writes to the
' object dictionary, NMT state changes and RPDO writes from the RPDOx_Data buffers. Each sender
' does nothing unless Connected is set. When connected, it raises HaltTxServer, spins until
' ThreadIsTransmitting clears, fills a four-byte header and an eight-byte payload, passes both to
' TxRS232, then lowers HaltTxServer. WriteSDOVerify pairs with WriteSDO: it checks a reply against
' the index and subindex written and clears the timeout fields on a match.
Option Strict Off
Option Explicit On
Partial Module modCANopen
	
	Public CO_Timeout As Integer
	Public CO_TimeoutEN As Boolean
	Public CO_SaveSelected As Integer
	Public CO_RestoreSelected As Integer
	Public CO_Configure_1 As Boolean
	Public CO_Configure_2 As Boolean
	
	''' <summary>
	''' In VB.NET the trailing As type applies to every name in the list, so all three are Integer;
	''' the same holds for the Byte and String lists below.
	''' </summary>
	Public CO_ConfigState_1, CO_ConfigSubState_1, CO_ConfigState_2 As Integer
	Public CO_PDOState As Integer
	Public OperationalState As Boolean
	Public PDOTimeCount As Integer
	Public DeviceInfoTime As Integer
    Public Getallinfo As Boolean
	Public CO_Index As Short
	Public CO_SendCommand As Boolean
	Public CO_DeviceName_No, CO_Hardware_No, CO_Software_No As Byte
	Public CO_InfoState As Byte
	Public CO_DeviceName_Valid, CO_Hardware_Valid, CO_Software_Valid As Byte
	Public DeviceName, HardwareVer, SoftwareVer As String
	Friend Const CO_CONSTTIMEOUT As Integer = 40
	Friend Const NODE_TIMEOUT As Integer = 40
	Friend Const CO_ONLINETIMEOUT As Integer = 140
	Friend Const TPDO_TIMEOUT As Integer = 50
	Friend Const CO_DEVICEINFOTIMEOUT As Integer = 20
	
	'CANOPEN CONFIGURATION DICTIONARY INDICES
	Friend Const I1015 As Integer = 0
	''' <summary>
	''' Values run 0 to 28 in order, so they are positions rather than the index numbers the names
	''' spell; all fit within CANopen_Records, whose slots run 0 to 50.
	''' </summary>
	Friend Const I1017 As Integer = 1
	Friend Const I1400 As Integer = 2
	Friend Const I1401 As Integer = 3
	Friend Const I1402 As Integer = 4
	Friend Const I1403 As Integer = 5
	Friend Const I1404 As Integer = 6
	Friend Const I1800 As Integer = 7
	Friend Const I1801 As Integer = 8
	Friend Const I1802 As Integer = 9
	Friend Const I1803 As Integer = 10
	Friend Const I1804 As Integer = 11
	Friend Const I1805 As Integer = 12
	Friend Const I1806 As Integer = 13
	Friend Const I1807 As Integer = 14
	Friend Const I1808 As Integer = 15
	Friend Const I1809 As Integer = 16
	Friend Const I180A As Integer = 17
	Friend Const I180B As Integer = 18
	Friend Const I2000 As Integer = 19
	Friend Const I2001 As Integer = 20
	Friend Const I2002 As Integer = 21
	Friend Const I2003 As Integer = 22
	Friend Const I2004 As Integer = 23
	Friend Const I2005 As Integer = 24
	Friend Const I3000 As Integer = 25
	Friend Const I3001 As Integer = 26
	Friend Const I6423 As Integer = 27
	Friend Const I6426 As Integer = 28
	
	''' <summary>
	''' TPDO1 to TPDO11 map to slots 0 to 10, exactly the bounds of CANopen_TPDO(10).
	''' </summary>
	Friend Const TPDO1 As Integer = 0
	Friend Const TPDO2 As Integer = 1
	Friend Const TPDO3 As Integer = 2
	Friend Const TPDO4 As Integer = 3
	Friend Const TPDO5 As Integer = 4
	Friend Const TPDO6 As Integer = 5
	Friend Const TPDO7 As Integer = 6
	Friend Const TPDO8 As Integer = 7
	Friend Const TPDO9 As Integer = 8
	Friend Const TPDO10 As Integer = 9
	Friend Const TPDO11 As Integer = 10
	
	''' <summary>
	''' VB array sizes give the upper bound, so Delta has 17 entries, TPDOTimeout 13 and each device
	''' info array 14.
	''' </summary>
	Public Delta(16) As Double
	Public TPDOTimeout(12) As Integer
	Public DeviceNameArray(13) As Byte
	Public HardwareArray(13) As Byte
	Public SoftwareArray(13) As Byte

    Friend BlockSuffux As String = ""

    Public CANopen_Records(50) As CANopen_Record
	
	Public CANopen_TPDO(10) As PDO_Record
	
	Public MSGCO_WRITE() As Byte = {&H0, &H0, &H6, &H1}
	Public MSGCO_READ() As Byte = {&H0, &H0, &H5, &H80}
	Public MSGCO_NMT() As Byte = {&H0, &H0, &H7, &H0}
	Public MSGCO_TPDO1() As Byte = {&H0, &H0, &H1, &H80}
	Public MSGCO_TPDO2() As Byte = {&H0, &H0, &H2, &H80}
	Public MSGCO_TPDO3() As Byte = {&H0, &H0, &H3, &H80}
	Public MSGCO_TPDO4() As Byte = {&H0, &H0, &H4, &H80}
	Public MSGCO_TPDO5() As Byte = {&H0, &H0, &H1, &HA0}
	Public MSGCO_TPDO6() As Byte = {&H0, &H0, &H1, &HC0}
	Public MSGCO_TPDO7() As Byte = {&H0, &H0, &H1, &HE0}
	Public MSGCO_TPDO8() As Byte = {&H0, &H0, &H2, &HA0}
	Public MSGCO_TPDO9() As Byte = {&H0, &H0, &H2, &HC0}
	Public MSGCO_TPDO10() As Byte = {&H0, &H0, &H2, &HE0}
	Public MSGCO_TPDO11() As Byte = {&H0, &H0, &H3, &HA0}
	Public MSGCO_TPDO12() As Byte = {&H0, &H0, &H3, &HC0}
	
	''' <summary>
	''' These line up with the headers WritePDO builds: PDONum 1 to 4 put 2 to 5 in byte 2, and
	''' PDONum 5 puts 2 in byte 2 with &amp;H20 added into byte 3.
	''' </summary>
	Public MSGCO_RPDO1() As Byte = {&H0, &H0, &H2, &H0}
	Public MSGCO_RPDO2() As Byte = {&H0, &H0, &H3, &H0}
	Public MSGCO_RPDO3() As Byte = {&H0, &H0, &H4, &H0}
	Public MSGCO_RPDO4() As Byte = {&H0, &H0, &H5, &H0}
	Public MSGCO_RPDO5() As Byte = {&H0, &H0, &H2, &H20}
	
	'used to write data to dictionary through RPDO
	Public RPDO1_Data(8) As Byte
	''' <summary>
	''' Like RPDO1_Data, each buffer has nine slots, but WritePDO sends only slots 0 to 7.
	''' </summary>
	Public RPDO2_Data(8) As Byte
	Public RPDO3_Data(8) As Byte
	Public RPDO4_Data(8) As Byte
	Public RPDO5_Data(8) As Byte
	
	'CANopen messages for reading and writing device information through SDO
	Public MSG_DEVICENAME_WRITE(,) As Byte = {{&HA0, 8, &H10, &H0, &H32, &H50, &H0, &H0}, {&H40, 8, &H10, &H0, &H0, &H0, &H0, &H0}, {&H60, &H0, &H0, &H0, &H0, &H0, &H0, &H0}, {&H70, &H0, &H0, &H0, &H0, &H0, &H0, &H0}}
	''' <summary>
	''' Each row is one eight-byte payload; the three WRITE tables differ only in byte 1 (8, 9 or
	''' 10), and the software table has three rows where the others have four.
	''' </summary>
	Public MSG_DEVICEHW_WRITE(,) As Byte = {{&HA0, 9, &H10, &H0, &H32, &H50, &H0, &H0}, {&H40, 9, &H10, &H0, &H0, &H0, &H0, &H0}, {&H60, &H0, &H0, &H0, &H0, &H0, &H0, &H0}, {&H70, &H0, &H0, &H0, &H0, &H0, &H0, &H0}}
	Public MSG_DEVICESW_WRITE(,) As Byte = {{&HA0, 10, &H10, &H0, &H32, &H50, &H0, &H0}, {&H40, 10, &H10, &H0, &H0, &H0, &H0, &H0}, {&H60, &H0, &H0, &H0, &H0, &H0, &H0, &H0}}
	
	''' <summary>
	''' The READ tables split the same way by byte 1, and otherwise differ only in byte 4 of their
	''' second row.
	''' </summary>
	Public MSG_DEVICENAME_READ(,) As Byte = {{&H80, 8, &H10, &H0, &H1, &H0, 4, 5}, {&H41, 8, &H10, &H0, 12, &H0, &H0, &H0}}
	Public MSG_DEVICEHW_READ(,) As Byte = {{&H80, 9, &H10, &H0, &H1, &H0, 4, 5}, {&H41, 9, &H10, &H0, 11, &H0, &H0, &H0}}
	Public MSG_DEVICESW_READ(,) As Byte = {{&H80, 10, &H10, &H0, &H1, &H0, 4, 5}, {&H41, 10, &H10, &H0, 6, &H0, &H0, &H0}}
	
	''' <summary>
	''' Returns True only when byte 0 is &amp;H60, bytes 1 and 2 hold Index low then high byte, byte
	''' 3 equals SubIndex and bytes 4 to 7 are zero; after WriteSDO(&amp;H1800, 5, 100) the matching
	''' reply is 60 00 18 05 00 00 00 00. A match also clears CO_TimeoutEN and zeroes CO_Timeout; a
	''' mismatch leaves both as they were.
	''' </summary>
	Public Function WriteSDOVerify(ByVal Index As Short, ByVal SubIndex As Byte, ByVal canmsg As CAN_Message) As Boolean
		
		' And does not short-circuit, so all eight bytes of Data are read on every call.
		If (canmsg.Data(0) = &H60) And (canmsg.Data(1) = (Index And &HFF)) And (canmsg.Data(2) = (Index And &HFF00&) \ &H100&) And (canmsg.Data(3) = SubIndex) And (canmsg.Data(4) = 0) And (canmsg.Data(5) = 0) And (canmsg.Data(6) = 0) And (canmsg.Data(7) = 0) Then
			CO_TimeoutEN = False
			CO_Timeout = 0
			WriteSDOVerify = True
		Else
			WriteSDOVerify = False
		End If
		
	End Function
	
	''' <summary>
	''' Sends a two-byte frame with an all-zero header: Mode 0 puts &amp;H80 in byte 0 and clears
	''' OperationalState, Mode 1 puts &amp;H01 and sets it. Byte 1 stays zero, which in CANopen NMT
	''' terms addresses all nodes.
	''' </summary>
	Public Sub SetOpState(ByVal Mode As Byte)
		Dim msg(7) As Byte
		Dim hdr(3) As Byte
		
		
		
		
		If Connected = True Then
			' Pauses the background transmitter and waits for it to finish, so this frame does not
			' go out in the middle of another; the flag is lowered again right after sending.
			HaltTxServer = True
			Do While ThreadIsTransmitting
			Loop 
			
			hdr(0) = &H0
			hdr(1) = &H0
			hdr(2) = &H0
			hdr(3) = &H0
			
			Select Case Mode
				Case 0
					msg(0) = &H80
					OperationalState = False
				Case 1
					msg(0) = &H1
					OperationalState = True
			End Select
			
			msg(1) = &H0
			msg(2) = &H0
			msg(3) = &H0
			msg(4) = &H0
			msg(5) = &H0
			msg(6) = &H0
			msg(7) = &H0
			
			' The last argument is the byte count: 2 here, 8 in WriteSDO and num in WritePDO.
			Call TxRS232(hdr, msg, False, False, 2)
			HaltTxServer = False
		End If
		
		
	End Sub
	
	Public Sub WriteSDO(ByVal Index As Short, ByVal SubIndex As Byte, ByVal Value As Short)
		'   Writes a value to a device using SDO protocol
		'   Arguments:
		'       Index       - CANOpen dictionary index
		'       SubIndex    - CANopen SubIndex
		'       Value       - 16-bit data value to be written to the device
		Dim hdr(3) As Byte
		Dim msg(4, 7) As Byte
		Dim message(7) As Byte
		
		
		
		
		If Connected = True Then
			HaltTxServer = True
			Do While ThreadIsTransmitting
			Loop 
			
			hdr(0) = &H0
			hdr(1) = &H0
			hdr(2) = &H6
			hdr(3) = AddressOffset
			' Byte 0 picks the write size: &H2F for indices &H2000 to &H2FFF and for &H6423, &H2B
			' otherwise, which is a one-byte versus two-byte expedited download. Value's high byte
			' is still placed in byte 5 either way.
			If (Index >= &H2000) And (Index < &H3000) Then
				message(0) = &H2F
			Else
				message(0) = &H2B
			End If
			
			If Index = &H6423 Then
				message(0) = &H2F
			End If
			
			' Index and Value go in low byte first: Index &H6423 with Value &H0102 gives 23 64,
			' then SubIndex, then 02 01.
			message(1) = Index And &HFF
			message(2) = (Index And &HFF00&) \ &H100&
			message(3) = SubIndex
			message(4) = Value And &HFF
			message(5) = (Value And &HFF00&) \ &H100&
			message(6) = &H0
			message(7) = &H0
			
			Call TxRS232(hdr, message, False, True, 8)
			HaltTxServer = False
			
			' Set only after a connected send; when Connected is false nothing is sent and
			' CO_Index keeps its old value.
			CO_Index = Index
		End If
		
	End Sub
	
	''' <summary>
	''' Sends the RPDO buffer chosen by PDONum, with AddressOffset in header byte 3 (plus &amp;H20
	''' for PDONum 5). Only buffer bytes 0 to 7 are copied, and num, the length handed to TxRS232,
	''' may shorten that further.
	''' </summary>
	Public Sub WritePDO(ByVal PDONum As Byte)
		Dim hdr(3) As Byte
		Dim msg(4, 7) As Byte
		Dim message(7) As Byte
		Dim Data(8) As Byte
		Dim num As Integer
		
		
		If Connected = True Then
			HaltTxServer = True
			Do While ThreadIsTransmitting
			Loop 
			
			Select Case PDONum
				Case 1
					hdr(0) = &H0
					hdr(1) = &H0
					hdr(2) = &H2
					hdr(3) = AddressOffset
					
					Data(0) = RPDO1_Data(0)
					Data(1) = RPDO1_Data(1)
					Data(2) = RPDO1_Data(2)
					Data(3) = RPDO1_Data(3)
					Data(4) = RPDO1_Data(4)
					Data(5) = RPDO1_Data(5)
					Data(6) = RPDO1_Data(6)
					Data(7) = RPDO1_Data(7)
					
					Select Case HardwareID
						Case 1, 2
							num = 3
						Case Else
							num = 2
					End Select
					
				Case 2
					hdr(0) = &H0
					hdr(1) = &H0
					hdr(2) = &H3
					hdr(3) = AddressOffset
					
					Data(0) = RPDO2_Data(0)
					Data(1) = RPDO2_Data(1)
					Data(2) = RPDO2_Data(2)
					Data(3) = RPDO2_Data(3)
					Data(4) = RPDO2_Data(4)
					Data(5) = RPDO2_Data(5)
					Data(6) = RPDO2_Data(6)
					Data(7) = RPDO2_Data(7)
					
					num = 8
					
				Case 3
					hdr(0) = &H0
					hdr(1) = &H0
					hdr(2) = &H4
					hdr(3) = AddressOffset
					
					Data(0) = RPDO3_Data(0)
					Data(1) = RPDO3_Data(1)
					Data(2) = RPDO3_Data(2)
					Data(3) = RPDO3_Data(3)
					Data(4) = RPDO3_Data(4)
					Data(5) = RPDO3_Data(5)
					Data(6) = RPDO3_Data(6)
					Data(7) = RPDO3_Data(7)
					
					num = 8
					
				Case 4
					hdr(0) = &H0
					hdr(1) = &H0
					hdr(2) = &H5
					hdr(3) = AddressOffset
					
					Data(0) = RPDO4_Data(0)
					Data(1) = RPDO4_Data(1)
					Data(2) = RPDO4_Data(2)
					Data(3) = RPDO4_Data(3)
					Data(4) = RPDO4_Data(4)
					Data(5) = RPDO4_Data(5)
					Data(6) = RPDO4_Data(6)
					Data(7) = RPDO4_Data(7)
					
					' Only HardwareID 3 and 4 set a length here; any other ID leaves num at its
					' initial 0.
					Select Case HardwareID
						Case 3
							num = 8
						Case 4
							num = 1
					End Select
					
				Case 5
					hdr(0) = &H0
					hdr(1) = &H0
					hdr(2) = &H2
					hdr(3) = &H20 + AddressOffset
					
					Data(0) = RPDO5_Data(0)
					Data(1) = RPDO5_Data(1)
					Data(2) = RPDO5_Data(2)
					Data(3) = RPDO5_Data(3)
					Data(4) = RPDO5_Data(4)
					Data(5) = RPDO5_Data(5)
					Data(6) = RPDO5_Data(6)
					Data(7) = RPDO5_Data(7)
					
					num = 8
					
			End Select
			
			message(0) = Data(0)
			message(1) = Data(1)
			message(2) = Data(2)
			message(3) = Data(3)
			message(4) = Data(4)
			message(5) = Data(5)
			message(6) = Data(6)
			message(7) = Data(7)
			
			Call TxRS232(hdr, message, False, True, num)
			HaltTxServer = False
		End If
		
		
		
		
	End Sub
	
	''' <summary>
	''' Changes only Delta; the timeout, state and device info fields keep their values.
	''' </summary>
	Public Sub DefaultCANopenDelta()
		
		Delta(0) = 50
		Delta(1) = 50
		Delta(2) = 50
		Delta(3) = 50
		Delta(4) = 50
		Delta(5) = 50
		Delta(6) = 50
		Delta(7) = 50
		Delta(8) = 50
		Delta(9) = 50
		Delta(10) = 50
		' Slots 11 to 15 as well, so entries 0 to 15 all become 50
		' and Delta(16) is left as it was.
		Delta(11) = 50
		Delta(12) = 50
		Delta(13) = 50
		Delta(14) = 50
		Delta(15) = 50
		
	End Sub
	
	
End Module
