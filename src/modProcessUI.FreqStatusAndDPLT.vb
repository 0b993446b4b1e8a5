' Decodes cached J1939 status frames into the display strings for input frequencies, duty
' cycle/speed readings and feed outputs. Each routine follows the same steps. It rebuilds the
' 32-bit CAN ID of one message from its byte constant plus AddressOffset, then looks that ID up in
' IncomingCANMessages. If the ID is present, it unpacks the eight data bytes according to
' HardwareID and PortConfig. Nothing is received or sent here, so a routine only refreshes the ui_
' strings from whatever frame was last stored under that ID. Any value it does not assign keeps
' its previous text.
Option Strict Off
Option Explicit On
Partial Module modProcessUI


    'Module Global Variables
	
	Public Sub Process_MSG_J1939_FREQSTATUS()
		
		Dim tCANMSG As CAN_Message
		Dim ID As String
		Dim CANID As ULong
		
		' An empty cache means no frame has arrived yet, so the routine returns without touching
		' any display string.
		If IncomingCANMessages.Count = 0 Then Exit Sub
		
		With Form1
			' The message constant holds the ID most-significant byte first, so the bytes are fed
			' in reverse to ToUInt32. On a little-endian host, element 3 becomes the low byte, and
			' that low byte is where AddressOffset is added. The sum has to stay within 0–255 to
			' fit the Byte array element.
			CANID = BitConverter.ToUInt32(New Byte() {MSG_J939_FREQSTATUS(3) + AddressOffset, MSG_J939_FREQSTATUS(2), MSG_J939_FREQSTATUS(1), MSG_J939_FREQSTATUS(0)}, 0)
			' Str puts a leading space before a non-negative number, and Trim strips it so the key
			' is the bare decimal ID that the cache is indexed by.
			ID = Trim(Str(CANID))
			' If no frame with this ID has been cached, every display string stays as it was.
			If IncomingCANMessages.Contains(ID) = True Then
				tCANMSG = IncomingCANMessages.Item(ID)
				' A HardwareID with no Case here also leaves all values unchanged.
				Select Case HardwareID
					Case eHWID.PMD_IO
						' Feed 7
						If (PortConfig(12) = ePort_Type.PT_Dedicated_PWM_In Or PortConfig(12) = ePort_Type.PT_PWM_DSP_In) Then
							' Each pair of bytes is a little-endian 16-bit value. For example,
							' Data(0)=16 and Data(1)=39 give 39*256+16 = 10000. Bytes 0–1 feed the
							' input reading, and bytes 2–3 feed the duty cycle/speed value.
							ui_lblInput7A = CStr(CInt(tCANMSG.Data(1) * 256 + tCANMSG.Data(0)))
							ui_dcsp7A = CStr(CInt(tCANMSG.Data(3) * 256 + tCANMSG.Data(2)))
						End If
						' Feed 8
						If (PortConfig(14) = ePort_Type.PT_Dedicated_PWM_In Or PortConfig(14) = ePort_Type.PT_PWM_DSP_In) Then
							ui_lblInput8A = CStr(CInt(tCANMSG.Data(5) * 256 + tCANMSG.Data(4)))
							ui_dcsp8A = CStr(CInt(tCANMSG.Data(7) * 256 + tCANMSG.Data(6)))
						End If
                        ' In frequency mode, bytes 0–3 are read together as one little-endian
                        ' 32-bit count. For example, {64,66,15,0} gives 1000000. This overlaps the
                        ' two PWM fields, and ui_dcsp7A is left untouched. The earlier PWM test
                        ' and this test cannot both be true for the same PortConfig(12).
                        If PortConfig(12) = ePort_Type.PT_Freq_In Then
                            Dim uint_val As UInt32 = BitConverter.ToUInt32(New Byte() {tCANMSG.Data(0), tCANMSG.Data(1), tCANMSG.Data(2), tCANMSG.Data(3)}, 0)
                            ui_lblInput7A = uint_val.ToString
                        End If
					' These hardware types use the same byte layout and port indexes (12 for feed
					' 7, 14 for feed 8) as PMD_IO.
					Case eHWID.SINGLE_FEED, eHWID.Single_PMD_Feed
						If (PortConfig(12) = ePort_Type.PT_Dedicated_PWM_In Or PortConfig(12) = ePort_Type.PT_PWM_DSP_In) Then
							ui_lblInput7A = CStr(CInt(tCANMSG.Data(1) * 256 + tCANMSG.Data(0)))
							ui_dcsp7A = CStr(CInt(tCANMSG.Data(3) * 256 + tCANMSG.Data(2)))
						End If
						' Feed 8
						If (PortConfig(14) = ePort_Type.PT_Dedicated_PWM_In Or PortConfig(14) = ePort_Type.PT_PWM_DSP_In) Then
							ui_lblInput8A = CStr(CInt(tCANMSG.Data(5) * 256 + tCANMSG.Data(4)))
							ui_dcsp8A = CStr(CInt(tCANMSG.Data(7) * 256 + tCANMSG.Data(6)))
						End If
                        If PortConfig(12) = ePort_Type.PT_Freq_In Then
                            Dim uint_val As UInt32 = BitConverter.ToUInt32(New Byte() {tCANMSG.Data(0), tCANMSG.Data(1), tCANMSG.Data(2), tCANMSG.Data(3)}, 0)
                            ui_lblInput7A = uint_val.ToString
                        End If
					Case eHWID.Thermal
                        ' On thermal hardware, port 6 drives input 4A from bytes 0–3. It is read
                        ' as two 16-bit fields in either PWM mode, or as one 32-bit count in
                        ' frequency mode.
                        If PortConfig(6) = ePort_Type.PT_Dedicated_PWM_In Or PortConfig(6) = ePort_Type.PT_PWM_DSP_In Then
                            ' DC/SP 4
                            ui_lblInput4A = CStr(CInt(tCANMSG.Data(1) * 256 + tCANMSG.Data(0))) ' VCRC/EGT 4
                            ui_dcsp4A = CStr(CInt(tCANMSG.Data(3) * 256 + tCANMSG.Data(2))) ' DC/SP 4
                        ElseIf PortConfig(6) = ePort_Type.PT_Freq_In Then
                            Dim uint_val As UInt32 = BitConverter.ToUInt32(New Byte() {tCANMSG.Data(0), tCANMSG.Data(1), tCANMSG.Data(2), tCANMSG.Data(3)}, 0)
                            ui_lblInput4A = uint_val.ToString
                        End If
						' Input 4B, from bytes 4–7, is decoded only for PT_PWM_DSP_In. A dedicated
						' PWM setting on port 7 leaves 4B unchanged.
						If PortConfig(7) = ePort_Type.PT_PWM_DSP_In Then
							ui_lblInput4B = CStr(CInt(tCANMSG.Data(5) * 256 + tCANMSG.Data(4))) ' VCRC/EGT 4
							ui_dcsp4B = CStr(CInt(tCANMSG.Data(7) * 256 + tCANMSG.Data(6))) ' DC/SP 4
						End If
					' The byte layout and port handling match the Thermal case exactly.
					Case eHWID.Thermal_5_Relay
                        If PortConfig(6) = ePort_Type.PT_Dedicated_PWM_In Or PortConfig(6) = ePort_Type.PT_PWM_DSP_In Then
                            ' DC/SP 4
                            ui_lblInput4A = CStr(CInt(tCANMSG.Data(1) * 256 + tCANMSG.Data(0))) ' VCRC/EGT 4
                            ui_dcsp4A = CStr(CInt(tCANMSG.Data(3) * 256 + tCANMSG.Data(2))) ' DC/SP 4
                        ElseIf PortConfig(6) = ePort_Type.PT_Freq_In Then
                            Dim uint_val As UInt32 = BitConverter.ToUInt32(New Byte() {tCANMSG.Data(0), tCANMSG.Data(1), tCANMSG.Data(2), tCANMSG.Data(3)}, 0)
                            ui_lblInput4A = uint_val.ToString
                        End If
                        If PortConfig(7) = ePort_Type.PT_PWM_DSP_In Then
                            ui_lblInput4B = CStr(CInt(tCANMSG.Data(5) * 256 + tCANMSG.Data(4))) ' VCRC/EGT 4
                            ui_dcsp4B = CStr(CInt(tCANMSG.Data(7) * 256 + tCANMSG.Data(6))) ' DC/SP 4
                        End If
				End Select
			End If
		End With
	End Sub
	
	''' <summary>
	''' Decodes the second frequency status frame. Only the two thermal hardware types use it, for
	''' input 3 on ports 4 and 5, with the same byte layout that Process_MSG_J1939_FREQSTATUS uses
	''' for input 4.
	''' </summary>
	Public Sub Process_MSG_J1939_FREQSTATUS_2()
		
		Dim tCANMSG As CAN_Message
		Dim ID As String
		Dim CANID As ULong
		
		If IncomingCANMessages.Count = 0 Then Exit Sub
		
		With Form1
			' The ID is built the same way, from MSG_J939_FREQSTATUS_2, so the two frequency
			' frames are distinct cache entries.
			CANID = BitConverter.ToUInt32(New Byte() {MSG_J939_FREQSTATUS_2(3) + AddressOffset, MSG_J939_FREQSTATUS_2(2), MSG_J939_FREQSTATUS_2(1), MSG_J939_FREQSTATUS_2(0)}, 0)
			ID = Trim(Str(CANID))
			If IncomingCANMessages.Contains(ID) = True Then
				tCANMSG = IncomingCANMessages.Item(ID)
				Select Case HardwareID
					Case eHWID.Thermal
                        If (PortConfig(4) = ePort_Type.PT_Dedicated_PWM_In Or PortConfig(4) = ePort_Type.PT_PWM_DSP_In) Then
                            ui_lblInput3A = CStr(CInt(tCANMSG.Data(1) * 256 + tCANMSG.Data(0))) ' VCRC/EGT 3
                            ui_dcsp3A = CStr(CInt(tCANMSG.Data(3) * 256 + tCANMSG.Data(2))) ' DC/SP 3
                        ElseIf PortConfig(4) = ePort_Type.PT_Freq_In Then
                            Dim uint_val As UInt32 = BitConverter.ToUInt32(New Byte() {tCANMSG.Data(0), tCANMSG.Data(1), tCANMSG.Data(2), tCANMSG.Data(3)}, 0)
                            ui_lblInput3A = uint_val.ToString
                        End If
						If PortConfig(5) = ePort_Type.PT_PWM_DSP_In Then
							ui_lblInput3B = CStr(CInt(tCANMSG.Data(5) * 256 + tCANMSG.Data(4))) ' VCRC/EGT 3
							ui_dcsp3B = CStr(CInt(tCANMSG.Data(7) * 256 + tCANMSG.Data(6))) ' DC/SP 3
						End If
					Case eHWID.Thermal_5_Relay
                        If (PortConfig(4) = ePort_Type.PT_Dedicated_PWM_In Or PortConfig(4) = ePort_Type.PT_PWM_DSP_In) Then
                            ui_lblInput3A = CStr(CInt(tCANMSG.Data(1) * 256 + tCANMSG.Data(0))) ' VCRC/EGT 3
                            ui_dcsp3A = CStr(CInt(tCANMSG.Data(3) * 256 + tCANMSG.Data(2))) ' DC/SP 3

                        ElseIf PortConfig(4) = ePort_Type.PT_Freq_In Then
                            Dim uint_val As UInt32 = BitConverter.ToUInt32(New Byte() {tCANMSG.Data(0), tCANMSG.Data(1), tCANMSG.Data(2), tCANMSG.Data(3)}, 0)
                            ui_lblInput3A = uint_val.ToString
                        End If
                        If PortConfig(5) = ePort_Type.PT_PWM_DSP_In Then
                            ui_lblInput3B = CStr(CInt(tCANMSG.Data(5) * 256 + tCANMSG.Data(4))) ' VCRC/EGT 3
                            ui_dcsp3B = CStr(CInt(tCANMSG.Data(7) * 256 + tCANMSG.Data(6))) ' DC/SP 3
                        End If

				End Select
			End If
		End With
	End Sub
	
	''' <summary>
	''' Fills feed output strings from the first DPLT frame. The scale and the set of feeds depend
	''' on HardwareID. For most hardware types this frame covers feeds 1–4, and
	''' Process_MSG_J939_DPLT2 covers feeds 5–8.
	''' </summary>
	Public Sub Process_MSG_J939_DPLT1()
		
		Dim tCANMSG As CAN_Message
		Dim ID As String
		Dim CANID As ULong
		
		If IncomingCANMessages.Count = 0 Then Exit Sub
		
		With Form1
			CANID = BitConverter.ToUInt32(New Byte() {MSG_J939_DPLT1(3) + AddressOffset, MSG_J939_DPLT1(2), MSG_J939_DPLT1(1), MSG_J939_DPLT1(0)}, 0)
			ID = Trim(Str(CANID))
			If IncomingCANMessages.Contains(ID) = True Then
				tCANMSG = IncomingCANMessages.Item(ID)
				Select Case HardwareID
                    Case eHWID.Dual_5_Feed
                        ' Each 16-bit little-endian value is in thousandths. For example, 12345 is
                        ' shown as "12.345".
                        ui_outFeed1A = Format(CInt(tCANMSG.Data(1) * 256 + tCANMSG.Data(0)) / 1000, "0.000")
                        ui_outFeed1B = Format(CInt(tCANMSG.Data(3) * 256 + tCANMSG.Data(2)) / 1000, "0.000")
                        ui_outFeed2A = Format(CInt(tCANMSG.Data(5) * 256 + tCANMSG.Data(4)) / 1000, "0.000")
                        ui_outFeed2B = Format(CInt(tCANMSG.Data(7) * 256 + tCANMSG.Data(6)) / 1000, "0.000")
                    Case eHWID.Thermal
                        ' Only bytes 2–3 and 6–7 are used for thermal hardware. Feeds 1 and 3 are
                        ' not written by this frame.
                        ui_outFeed2A = Format(CInt(tCANMSG.Data(3) * 256 + tCANMSG.Data(2)) / 1000, "0.000")
                        ui_outFeed4A = Format(CInt(tCANMSG.Data(7) * 256 + tCANMSG.Data(6)) / 1000, "0.000")
                        ' Thermal hardware reports a single value per feed, so the B side mirrors
                        ' the A side.
                        ui_outFeed2B = ui_outFeed2A
                        ui_outFeed4B = ui_outFeed4A

                    Case eHWID.high_density_feed, eHWID.Thermal_5_Relay
                        ' Each byte is one channel in tenths, so 8 bytes cover 8 A/B outputs. For
                        ' example, Data(0)=125 is shown as "12.5", and the highest possible value
                        ' is "25.5".
                        ui_outFeed1A = Format(tCANMSG.Data(0) / 10, "0.0")
                        ui_outFeed1B = Format(tCANMSG.Data(1) / 10, "0.0")
                        ui_outFeed2A = Format(tCANMSG.Data(2) / 10, "0.0")
                        ui_outFeed2B = Format(tCANMSG.Data(3) / 10, "0.0")
                        ui_outFeed3A = Format(tCANMSG.Data(4) / 10, "0.0")
                        ui_outFeed3B = Format(tCANMSG.Data(5) / 10, "0.0")
                        ui_outFeed4A = Format(tCANMSG.Data(6) / 10, "0.0")
                        ui_outFeed4B = Format(tCANMSG.Data(7) / 10, "0.0")

                    Case eHWID.blender, eHWID.UNDEFINED
                        ' These types report one 16-bit value per feed in hundredths, and only the
                        ' A side is set. For example, Data(0)=210 and Data(1)=4 give 1234, shown
                        ' as "12.34".
                        ui_outFeed1A = String.Format("{0:0.00}", CDbl(tCANMSG.Data(1) * 256 + tCANMSG.Data(0)) / 100)
                        ui_outFeed2A = String.Format("{0:0.00}", CDbl(tCANMSG.Data(3) * 256 + tCANMSG.Data(2)) / 100)
                        ui_outFeed3A = String.Format("{0:0.00}", CDbl(tCANMSG.Data(5) * 256 + tCANMSG.Data(4)) / 100)
                        ui_outFeed4A = String.Format("{0:0.00}", CDbl(tCANMSG.Data(7) * 256 + tCANMSG.Data(6)) / 100)
				End Select
			End If
		End With
	End Sub
	
	''' <summary>
	''' Mirrors Process_MSG_J939_DPLT1 for the second DPLT frame. Dual_5_Feed gets feeds 3–4 here,
	''' and the other handled types get feeds 5–8, with the same per-type scaling.
	''' </summary>
	Public Sub Process_MSG_J939_DPLT2()
		
		Dim tCANMSG As CAN_Message
		Dim ID As String
		Dim CANID As ULong
		
		If IncomingCANMessages.Count = 0 Then Exit Sub
		
		With Form1
			CANID = BitConverter.ToUInt32(New Byte() {MSG_J939_DPLT2(3) + AddressOffset, MSG_J939_DPLT2(2), MSG_J939_DPLT2(1), MSG_J939_DPLT2(0)}, 0)
			ID = Trim(Str(CANID))
			If IncomingCANMessages.Contains(ID) = True Then
				tCANMSG = IncomingCANMessages.Item(ID)
				Select Case HardwareID
                    Case eHWID.Dual_5_Feed
                        ui_outFeed3A = Format(CInt(tCANMSG.Data(1) * 256 + tCANMSG.Data(0)) / 1000, "0.000")
                        ui_outFeed3B = Format(CInt(tCANMSG.Data(3) * 256 + tCANMSG.Data(2)) / 1000, "0.000")
                        ui_outFeed4A = Format(CInt(tCANMSG.Data(5) * 256 + tCANMSG.Data(4)) / 1000, "0.000")
                        ui_outFeed4B = Format(CInt(tCANMSG.Data(7) * 256 + tCANMSG.Data(6)) / 1000, "0.000")
                    Case eHWID.Thermal
                        ' Unlike DPLT1, thermal hardware uses all four 16-bit fields here, one per
                        ' feed 5–8, each in thousandths.
                        ui_outFeed5A = Format(CInt(tCANMSG.Data(1) * 256 + tCANMSG.Data(0)) / 1000, "0.000")
                        ui_outFeed6A = Format(CInt(tCANMSG.Data(3) * 256 + tCANMSG.Data(2)) / 1000, "0.000")
                        ui_outFeed7A = Format(CInt(tCANMSG.Data(5) * 256 + tCANMSG.Data(4)) / 1000, "0.000")
                        ui_outFeed8A = Format(CInt(tCANMSG.Data(7) * 256 + tCANMSG.Data(6)) / 1000, "0.000")
                        ' Thermal hardware has one reading per feed, so each B string copies its A
                        ' string after the A side has been formatted.
                        ui_outFeed5B = ui_outFeed5A
                        ui_outFeed6B = ui_outFeed6A
                        ui_outFeed7B = ui_outFeed7A
                        ui_outFeed8B = ui_outFeed8A

                    Case eHWID.high_density_feed, eHWID.Thermal_5_Relay
                        ' This uses the same one-byte-per-channel tenths layout as DPLT1, shifted
                        ' to feeds 5–8.
                        ui_outFeed5A = Format(tCANMSG.Data(0) / 10, "0.0")
                        ui_outFeed5B = Format(tCANMSG.Data(1) / 10, "0.0")
                        ui_outFeed6A = Format(tCANMSG.Data(2) / 10, "0.0")
                        ui_outFeed6B = Format(tCANMSG.Data(3) / 10, "0.0")
                        ui_outFeed7A = Format(tCANMSG.Data(4) / 10, "0.0")
                        ui_outFeed7B = Format(tCANMSG.Data(5) / 10, "0.0")
                        ui_outFeed8A = Format(tCANMSG.Data(6) / 10, "0.0")
                        ui_outFeed8B = Format(tCANMSG.Data(7) / 10, "0.0")

                    Case eHWID.blender, eHWID.UNDEFINED
                        ' This uses the same hundredths scaling as DPLT1, shifted to feeds 5–8,
                        ' with A sides only.
                        ui_outFeed5A = String.Format("{0:0.00}", CDbl(tCANMSG.Data(1) * 256 + tCANMSG.Data(0)) / 100)
                        ui_outFeed6A = String.Format("{0:0.00}", CDbl(tCANMSG.Data(3) * 256 + tCANMSG.Data(2)) / 100)
                        ui_outFeed7A = String.Format("{0:0.00}", CDbl(tCANMSG.Data(5) * 256 + tCANMSG.Data(4)) / 100)
                        ui_outFeed8A = String.Format("{0:0.00}", CDbl(tCANMSG.Data(7) * 256 + tCANMSG.Data(6)) / 100)
				End Select
			End If
		End With
	End Sub
	
	''' <summary>
	''' Reads the third DPLT frame without checking HardwareID. If this frame is cached, it
	''' overwrites feeds 1 and 3 regardless of hardware type, which replaces any values DPLT1 or
	''' DPLT2 set for those feeds. The result then depends on which routine ran last.
	''' </summary>
	Public Sub Process_MSG_J939_DPLT3()
		
		Dim tCANMSG As CAN_Message
		Dim ID As String
		Dim CANID As ULong
		
		If IncomingCANMessages.Count = 0 Then Exit Sub
		
		With Form1
			CANID = BitConverter.ToUInt32(New Byte() {MSG_J939_DPLT3(3) + AddressOffset, MSG_J939_DPLT3(2), MSG_J939_DPLT3(1), MSG_J939_DPLT3(0)}, 0)
			ID = Trim(Str(CANID))
			If IncomingCANMessages.Contains(ID) = True Then
				tCANMSG = IncomingCANMessages.Item(ID)
				' The four 16-bit little-endian fields, each in thousandths, map to 1A, 1B, 3A and
				' 3B in that order. For example, bytes 4–5 holding 232,3 give 1000, shown as
				' "1.000".
				ui_outFeed1A = Format(CInt(tCANMSG.Data(1) * 256 + tCANMSG.Data(0)) / 1000, "0.000")
				ui_outFeed1B = Format(CInt(tCANMSG.Data(3) * 256 + tCANMSG.Data(2)) / 1000, "0.000")
				ui_outFeed3A = Format(CInt(tCANMSG.Data(5) * 256 + tCANMSG.Data(4)) / 1000, "0.000")
				ui_outFeed3B = Format(CInt(tCANMSG.Data(7) * 256 + tCANMSG.Data(6)) / 1000, "0.000")
			End If
		End With
		
	End Sub
	
	
End Module
