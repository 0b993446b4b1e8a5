' Decodes three received process-data frames into shared module-level ui_ display variables, one
' routine per frame. Each routine builds a lookup key from the four bytes of its MSGCO_TPDO array
' plus AddressOffset and finds the matching CAN_Message in IncomingCANMessages. When that frame's
' CANopen_TPDO slot (indices 6, 7 and 8) has a positive Timeout, it copies the eight data bytes
' into the slot, then picks a decoding by HardwareID. Different routines write the same labels
' depending on hardware, so the DPLF2 battery and temperature labels come from TPDO7 for hardware
' 1, 3, 4 and 5 but from TPDO9 for hardware 2. Form1's cbTempType and cbViewType choose the units
' and the number base.
Option Strict Off
Option Explicit On


Imports VB = Microsoft.VisualBasic
Partial Module modProcessUI

	''' <summary>
	''' Fills CANopen_TPDO slot 6 from the seventh TPDO frame, then sets the DPLF2 configuration,
	''' battery and temperature labels or the status flags, depending on HardwareID.
	''' </summary>
	Public Sub Process_MSG_CANOPEN_TPDO7()
		Dim i As Integer
		Dim readString As String

		' With an empty collection the routine leaves before the ReDim below, so slot 6 keeps
		' whatever bytes the previous call left in it.
		If IncomingCANMessages.Count = 0 Then Exit Sub

        With Form1
            ' The MSGCO bytes are fed in reverse order, so on a little-endian machine element 0
            ' becomes the most significant byte. For example, {0, 0, 1, &H80} reads as &H180 =
            ' 384, and with an AddressOffset of 0 the key is "384". Trim removes the leading space
            ' that Str puts before a non-negative number, so the key matches the collection's
            ' string keys.
            readString = Trim(Str(CDec(BitConverter.ToUInt32(New Byte() {MSGCO_TPDO7(3), MSGCO_TPDO7(2), MSGCO_TPDO7(1), MSGCO_TPDO7(0)}, 0)) + AddressOffset))
            ' ReDim with no Preserve allocates a fresh nine-element array (indices 0 to 8) holding
            ' default values. Every decode below therefore sees those defaults unless the copy
            ' fills bytes 0 to 7.
            ReDim CANopen_TPDO(6).Data(8)

            ' If no message is stored under the key, the slot stays reset but no ui_ variable is
            ' touched, so the labels keep their previous values.
            If IncomingCANMessages.Contains(readString) Then
                With CType(IncomingCANMessages(readString), CAN_Message)
                    ' Only indices 0 to 7 are copied from the message; index 8 of the slot is
                    ' never filled here.
                    If CANopen_TPDO(6).Timeout > 0 Then
                        For i = 0 To 7
                            CANopen_TPDO(6).Data(i) = .Data(i)
                        Next
                    Else
                        ' Flush data
                        For Each datum In CANopen_TPDO(6).Data
                            datum = Nothing
                        Next
                    End If

                    ' A HardwareID outside 1 to 5 matches no case, and the labels are left as they
                    ' were.
                    Select Case HardwareID 'HardwareID
                        Case 1, 3, 4, 5
                            ui_lblDPLF2_CNFG1 = CANopen_TPDO(6).Data(4)
                            ui_lblDPLF2_CNFG2 = CANopen_TPDO(6).Data(5)
                            ' Keeps a copy of the raw CNFG2 byte in HWCfng_CNFG2_Stat alongside
                            ' the label.
                            HWCfng_CNFG2_Stat = ui_lblDPLF2_CNFG2
                            ' Battery is a 10-bit value: byte 0 plus the low two bits of byte 1
                            ' shifted up by eight, divided by 10. For example, byte 0 = 44 and
                            ' byte 1 = 1 gives 44 + 256 = 300, shown as "30 V".
                            ui_lblDPLF2_BATT = CStr(CDec(CANopen_TPDO(6).Data(0) + ((CANopen_TPDO(6).Data(1) And &H3) << 8)) / 10) & " V"
                            ' Index 0 of cbTempType selects Fahrenheit; any other index gives
                            ' Celsius.
                            If Form1.cbTempType.SelectedIndex = 0 Then
                                'Fahrenheit
                                ui_lblDPLF2_TEMP = CStr(CInt((((CANopen_TPDO(6).Data(2)) + ((CANopen_TPDO(6).Data(3) And &HF) << 8)) * 0.1) - 100)) & " °F"
                            Else        'Celsius
                                ' Celsius is worked out from the Fahrenheit value after CInt has
                                ' already rounded it. For example, 72 °F gives (72 - 32) / 1.8 =
                                ' 22.2, shown as "22 °C".
                                ui_lblDPLF2_TEMP = CStr(Math.Round((CInt((((CANopen_TPDO(6).Data(2)) + ((CANopen_TPDO(6).Data(3) And &HF) << 8)) * 0.1) - 100) - 32) / 1.8, 0)) & " °C"
                            End If
                            ui_lblDPLF2_CNFG3 = 0
                        Case 2
                    ' For hardware 2, bytes 2 and 3 are shown unchanged as the fault code and the
                    ' user ID.
                    ui_lblFaultCode = CANopen_TPDO(6).Data(2)
                    ui_lblUserID = CANopen_TPDO(6).Data(3)
                            ' Each flag is a two-bit field that counts as true only when it equals
                            ' binary 01; the values 00, 10 and 11 all give False. For example,
                            ' byte 0 = &H45 (0100 0101) sets FactoryDefault, ConfigSaved and
                            ' NodeAlive, and clears AltConfig.
                            If (CANopen_TPDO(6).Data(0) And &H3) = 1 Then ui_cbFactoryDefault = True Else ui_cbFactoryDefault = False '(bits 0-1)
                            If (CANopen_TPDO(6).Data(0) And &HC) = 4 Then ui_cbConfigSaved = True Else ui_cbConfigSaved = False     '(bits 2-3)
                            If (CANopen_TPDO(6).Data(0) And &H30) = 16 Then ui_cbAltConfig = True Else ui_cbAltConfig = False       '(bits 4-5)
                            If (CANopen_TPDO(6).Data(0) And &HC0) = 64 Then ui_cbNodeAlive = True Else ui_cbNodeAlive = False       '(bits 6-7)
                            ' Only bits 0 to 3 of byte 1 are read; bits 4 to 7 have no effect.
                            If (CANopen_TPDO(6).Data(1) And &H3) = 1 Then ui_cbNodeFault = True Else ui_cbNodeFault = False         '(bits 0-1)
                            If (CANopen_TPDO(6).Data(1) And &HC) = 4 Then ui_cbFaultCount = True Else ui_cbFaultCount = False       '(bits 2-3)

            End Select
            End With
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills CANopen_TPDO slot 7 from the eighth TPDO frame, then sets the feed outputs or
    ''' set-point states by HardwareID. For hardware 2 it also shows the raw two-bit fields in the
    ''' base chosen by cbViewType.
    ''' </summary>
    Public Sub Process_MSG_CANOPEN_TPDO8()
        If IncomingCANMessages.Count = 0 Then Exit Sub

        Dim readString As String
        Dim i As Integer

        With Form1
            ' Uses the same key scheme as TPDO7, built from the MSGCO_TPDO8 bytes.
            readString = Trim(Str(CDec(BitConverter.ToUInt32(New Byte() {MSGCO_TPDO8(3), MSGCO_TPDO8(2), MSGCO_TPDO8(1), MSGCO_TPDO8(0)}, 0)) + AddressOffset))
            ReDim CANopen_TPDO(7).Data(8)
            If IncomingCANMessages.Contains(readString) Then
                With CType(IncomingCANMessages(readString), CAN_Message)
                    If CANopen_TPDO(7).Timeout > 0 Then
                        For i = 0 To 7
                            CANopen_TPDO(7).Data(i) = .Data(i)
                        Next
                    Else
                        ' Flush data
                        For Each datum In CANopen_TPDO(7).Data
                            datum = Nothing
                        Next
                    End If

                    Select Case HardwareID
                        Case 1, 3
                            ' Each feed is a 16-bit value stored low byte first, divided by 1000
                            ' and shown with three decimals. For example, byte 0 = &HE8 and byte 1
                            ' = &H03 give 1000, shown as "1.000".
                            ui_outFeed1A = Format((CANopen_TPDO(7).Data(1) * 256 + CANopen_TPDO(7).Data(0)) / 1000, "0.000")
                            ui_outFeed1B = Format((CANopen_TPDO(7).Data(3) * 256 + CANopen_TPDO(7).Data(2)) / 1000, "0.000")
                            ui_outFeed2A = Format((CANopen_TPDO(7).Data(5) * 256 + CANopen_TPDO(7).Data(4)) / 1000, "0.000")
                            ui_outFeed2B = Format((CANopen_TPDO(7).Data(7) * 256 + CANopen_TPDO(7).Data(6)) / 1000, "0.000")

                        Case 2
                            ' Only the two-bit fields in bits 0-1 and bits 4-5 of bytes 2 to 5 are
                            ' read. Each is true only when it equals 01, so bits 2-3 and 6-7 have
                            ' no effect.
                            If (CANopen_TPDO(7).Data(2) And &H3) = 1 Then ui_valSPStat1 = True Else ui_valSPStat1 = False
                            If (CANopen_TPDO(7).Data(2) And &H30) = 16 Then ui_valSPStat2 = True Else ui_valSPStat2 = False
                            If (CANopen_TPDO(7).Data(3) And &H3) = 1 Then ui_valSPStat3 = True Else ui_valSPStat3 = False
                            If (CANopen_TPDO(7).Data(3) And &H30) = 16 Then ui_valSPStat4 = True Else ui_valSPStat4 = False
                            If (CANopen_TPDO(7).Data(4) And &H3) = 1 Then ui_valSPStat5 = True Else ui_valSPStat5 = False
                            If (CANopen_TPDO(7).Data(4) And &H30) = 16 Then ui_valSPStat6 = True Else ui_valSPStat6 = False
                            If (CANopen_TPDO(7).Data(5) And &H3) = 1 Then ui_valSPStat7 = True Else ui_valSPStat7 = False
                            If (CANopen_TPDO(7).Data(5) And &H30) = 16 Then ui_valSPStat8 = True Else ui_valSPStat8 = False

                        Case 4
                            ' Hardware 4 reads only bytes 2-3 and 6-7 as 16-bit values. The B
                            ' outputs copy the A outputs, so each pair always shows the same text.
                            ui_outFeed2A = Format((CANopen_TPDO(7).Data(3) * 256 + CANopen_TPDO(7).Data(2)) / 1000, "0.000")
                            ui_outFeed4A = Format((CANopen_TPDO(7).Data(7) * 256 + CANopen_TPDO(7).Data(6)) / 1000, "0.000")
                            ui_outFeed2B = ui_outFeed2A
                            ui_outFeed4B = ui_outFeed4A

                        Case 5
                            ' Hardware 5 treats each byte as one value in tenths. For example, 25
                            ' is shown as "2.5", and the largest possible value, 255, is shown as
                            ' "25.5".
                            ui_outFeed1A = Format(CANopen_TPDO(7).Data(0) / 10, "0.0")
                            ui_outFeed1B = Format(CANopen_TPDO(7).Data(1) / 10, "0.0")
                            ui_outFeed2A = Format(CANopen_TPDO(7).Data(2) / 10, "0.0")
                            ui_outFeed2B = Format(CANopen_TPDO(7).Data(3) / 10, "0.0")
                            ui_outFeed3A = Format(CANopen_TPDO(7).Data(4) / 10, "0.0")
                            ui_outFeed3B = Format(CANopen_TPDO(7).Data(5) / 10, "0.0")
                            ui_outFeed4A = Format(CANopen_TPDO(7).Data(6) / 10, "0.0")
                            ui_outFeed4B = Format(CANopen_TPDO(7).Data(7) / 10, "0.0")
                    End Select

                    ' This block reads .Data from the received message itself, not from
                    ' CANopen_TPDO(7). Its labels therefore follow the message bytes even when
                    ' Timeout is not positive.
                    If HardwareID = 2 Then
                        Select Case Form1.cbViewType.SelectedIndex
                            Case 0
                                ' Bytes 0 to 6 are split into 28 two-bit fields, lowest bits
                                ' first, four per byte. For example, byte 0 = &HB4 (1011 0100)
                                ' gives d1 = 0, d2 = 1, d3 = 3 and d4 = 2. A cbViewType index
                                ' other than 0, 1 or 2 updates none of these labels.
                                ui_lblDPLF1_d1 = (.Data(0) And &H3)
                                ui_lblDPLF1_d2 = (.Data(0) And 12) >> 2
                                ui_lblDPLF1_d3 = (.Data(0) And 48) >> 4
                                ui_lblDPLF1_d4 = (.Data(0) And 192) >> 6
                                ui_lblDPLF1_d5 = (.Data(1) And &H3)
                                ui_lblDPLF1_d5 = (.Data(1) And &H3)
                                ui_lblDPLF1_d6 = (.Data(1) And 12) >> 2
                                ui_lblDPLF1_d7 = (.Data(1) And 48) >> 4
                                ui_lblDPLF1_d8 = (.Data(1) And 192) >> 6
                                ui_lblDPLF1_d9 = (.Data(2) And &H3)
                                ui_lblDPLF1_d10 = (.Data(2) And 12) >> 2
                                ui_lblDPLF1_d11 = (.Data(2) And 48) >> 4
                                ui_lblDPLF1_d12 = (.Data(2) And 192) >> 6
                                ui_lblDPLF1_d13 = (.Data(3) And &H3)
                                ui_lblDPLF1_d14 = (.Data(3) And 12) >> 2
                                ui_lblDPLF1_d15 = (.Data(3) And 48) >> 4
                                ui_lblDPLF1_d16 = (.Data(3) And 192) >> 6
                                ui_lblDPLF1_d17 = (.Data(4) And &H3)
                                ui_lblDPLF1_d18 = (.Data(4) And 12) >> 2
                                ui_lblDPLF1_d19 = (.Data(4) And 48) >> 4
                                ui_lblDPLF1_d20 = (.Data(4) And 192) >> 6
                                ui_lblDPLF1_d21 = (.Data(5) And &H3)
                                ui_lblDPLF1_d22 = (.Data(5) And 12) >> 2
                                ui_lblDPLF1_d23 = (.Data(5) And 48) >> 4
                                ui_lblDPLF1_d24 = (.Data(5) And 192) >> 6
                                ui_lblDPLF1_d25 = (.Data(6) And &H3)
                                ui_lblDPLF1_d26 = (.Data(6) And 12) >> 2
                                ui_lblDPLF1_d27 = (.Data(6) And 48) >> 4
                                ui_lblDPLF1_d28 = (.Data(6) And 192) >> 6
                                ' Byte 7 is shown whole rather than split into pairs.
                                ui_lblDPLFSC = (.Data(7))

                            Case 1 'HEX
                                ' Hex of a two-bit field is a single digit, so &HB4 in byte 0
                                ' shows as "0x0", "0x1", "0x3" and "0x2".
                                ui_lblDPLF1_d1 = "0x" & Hex(.Data(0) And &H3)
                                ui_lblDPLF1_d2 = "0x" & Hex((.Data(0) And 12) >> 2)
                                ui_lblDPLF1_d3 = "0x" & Hex((.Data(0) And 48) >> 4)
                                ui_lblDPLF1_d4 = "0x" & Hex((.Data(0) And 192) >> 6)
                                ui_lblDPLF1_d5 = "0x" & Hex((.Data(1) And &H3))
                                ui_lblDPLF1_d6 = "0x" & Hex((.Data(1) And 12) >> 2)
                                ui_lblDPLF1_d7 = "0x" & Hex((.Data(1) And 48) >> 4)
                                ui_lblDPLF1_d8 = "0x" & Hex((.Data(1) And 192) >> 6)
                                ui_lblDPLF1_d9 = "0x" & Hex((.Data(2) And &H3))
                                ui_lblDPLF1_d10 = "0x" & Hex((.Data(2) And 12) >> 2)
                                ui_lblDPLF1_d11 = "0x" & Hex((.Data(2) And 48) >> 4)
                                ui_lblDPLF1_d12 = "0x" & Hex((.Data(2) And 192) >> 6)
                                ui_lblDPLF1_d13 = "0x" & Hex((.Data(3) And &H3))
                                ui_lblDPLF1_d14 = "0x" & Hex((.Data(3) And 12) >> 2)
                                ui_lblDPLF1_d15 = "0x" & Hex((.Data(3) And 48) >> 4)
                                ui_lblDPLF1_d16 = "0x" & Hex((.Data(3) And 192) >> 6)
                                ui_lblDPLF1_d17 = "0x" & Hex((.Data(4) And &H3))
                                ui_lblDPLF1_d18 = "0x" & Hex((.Data(4) And 12) >> 2)
                                ui_lblDPLF1_d19 = "0x" & Hex((.Data(4) And 48) >> 4)
                                ui_lblDPLF1_d20 = "0x" & Hex((.Data(4) And 192) >> 6)
                                ui_lblDPLF1_d21 = "0x" & Hex((.Data(5) And &H3))
                                ui_lblDPLF1_d22 = "0x" & Hex((.Data(5) And 12) >> 2)
                                ui_lblDPLF1_d23 = "0x" & Hex((.Data(5) And 48) >> 4)
                                ui_lblDPLF1_d24 = "0x" & Hex((.Data(5) And 192) >> 6)
                                ui_lblDPLF1_d25 = "0x" & Hex((.Data(6) And &H3))
                                ui_lblDPLF1_d26 = "0x" & Hex((.Data(6) And 12) >> 2)
                                ui_lblDPLF1_d27 = "0x" & Hex((.Data(6) And 48) >> 4)
                                ui_lblDPLF1_d28 = "0x" & Hex((.Data(6) And 192) >> 6)
                                ui_lblDPLFSC = "0x" & Hex(.Data(7))

                            Case 2
                                ' toBinary is given a width of 2 for each field and 8 for byte 7,
                                ' which matches the number of bits each value can hold.
                                ui_lblDPLF1_d1 = "0b" & toBinary((.Data(0) And &H3), 2)
                                ui_lblDPLF1_d2 = "0b" & toBinary(((.Data(0) And 12) >> 2), 2)
                                ui_lblDPLF1_d3 = "0b" & toBinary(((.Data(0) And 48) >> 4), 2)
                                ui_lblDPLF1_d4 = "0b" & toBinary(((.Data(0) And 192) >> 6), 2)
                                ui_lblDPLF1_d5 = "0b" & toBinary((.Data(1) And &H3), 2)
                                ui_lblDPLF1_d6 = "0b" & toBinary(((.Data(1) And 12) >> 2), 2)
                                ui_lblDPLF1_d7 = "0b" & toBinary(((.Data(1) And 48) >> 4), 2)
                                ui_lblDPLF1_d8 = "0b" & toBinary(((.Data(1) And 192) >> 6), 2)
                                ui_lblDPLF1_d9 = "0b" & toBinary((.Data(2) And &H3), 2)
                                ui_lblDPLF1_d10 = "0b" & toBinary(((.Data(2) And 12) >> 2), 2)
                                ui_lblDPLF1_d11 = "0b" & toBinary(((.Data(2) And 48) >> 4), 2)
                                ui_lblDPLF1_d12 = "0b" & toBinary(((.Data(2) And 192) >> 6), 2)
                                ui_lblDPLF1_d13 = "0b" & toBinary((.Data(3) And &H3), 2)
                                ui_lblDPLF1_d14 = "0b" & toBinary(((.Data(3) And 12) >> 2), 2)
                                ui_lblDPLF1_d15 = "0b" & toBinary(((.Data(3) And 48) >> 4), 2)
                                ui_lblDPLF1_d16 = "0b" & toBinary(((.Data(3) And 192) >> 6), 2)
                                ui_lblDPLF1_d17 = "0b" & toBinary((.Data(4) And &H3), 2)
                                ui_lblDPLF1_d18 = "0b" & toBinary(((.Data(4) And 12) >> 2), 2)
                                ui_lblDPLF1_d19 = "0b" & toBinary(((.Data(4) And 48) >> 4), 2)
                                ui_lblDPLF1_d20 = "0b" & toBinary(((.Data(4) And 192) >> 6), 2)
                                ui_lblDPLF1_d21 = "0b" & toBinary((.Data(5) And &H3), 2)
                                ui_lblDPLF1_d22 = "0b" & toBinary(((.Data(5) And 12) >> 2), 2)
                                ui_lblDPLF1_d23 = "0b" & toBinary(((.Data(5) And 48) >> 4), 2)
                                ui_lblDPLF1_d24 = "0b" & toBinary(((.Data(5) And 192) >> 6), 2)
                                ui_lblDPLF1_d25 = "0b" & toBinary((.Data(6) And &H3), 2)
                                ui_lblDPLF1_d26 = "0b" & toBinary(((.Data(6) And 12) >> 2), 2)
                                ui_lblDPLF1_d27 = "0b" & toBinary(((.Data(6) And 48) >> 4), 2)
                                ui_lblDPLF1_d28 = "0b" & toBinary(((.Data(6) And 192) >> 6), 2)
                                ui_lblDPLFSC = "0b" & toBinary((.Data(7)), 8)

                        End Select
                    End If
                End With
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills CANopen_TPDO slot 8 from the ninth TPDO frame, then sets feeds 3 to 8, or for hardware
    ''' 2 the DPLF2 battery and temperature labels that TPDO7 fills on other hardware.
    ''' </summary>
    Public Sub Process_MSG_CANOPEN_TPDO9()
        If IncomingCANMessages.Count = 0 Then Exit Sub
        Dim readString As String
        Dim i As Integer

        With Form1
            ' Uses the same key scheme as TPDO7, built from the MSGCO_TPDO9 bytes.
            readString = Trim(Str(CDec(BitConverter.ToUInt32(New Byte() {MSGCO_TPDO9(3), MSGCO_TPDO9(2), MSGCO_TPDO9(1), MSGCO_TPDO9(0)}, 0)) + AddressOffset))
            ReDim CANopen_TPDO(8).Data(8)
            If IncomingCANMessages.Contains(readString) Then
                With CType(IncomingCANMessages(readString), CAN_Message)
                    ' As in TPDO7, only a positive Timeout lets the message bytes in; otherwise
                    ' the decodes below run on the defaults left by the ReDim.
                    If CANopen_TPDO(8).Timeout > 0 Then
                        'set
                        For i = 0 To 7
                            CANopen_TPDO(8).Data(i) = .Data(i)
                        Next
                    Else
                        'flush
                        For Each datum In CANopen_TPDO(8).Data
                            datum = Nothing
                        Next
                    End If
                    Select Case HardwareID
                        Case 1, 3
                            ' Uses the same low-byte-first 16-bit / 1000 scaling as TPDO8, here
                            ' for feeds 3 and 4.
                            ui_outFeed3A = Format(((CANopen_TPDO(8).Data(1) * 256) + (CANopen_TPDO(8).Data(0))) / 1000, "0.000")
                            ui_outFeed3B = Format(((CANopen_TPDO(8).Data(3) * 256) + (CANopen_TPDO(8).Data(2))) / 1000, "0.000")
                            ui_outFeed4A = Format(((CANopen_TPDO(8).Data(5) * 256) + (CANopen_TPDO(8).Data(4))) / 1000, "0.000")
                            ui_outFeed4B = Format(((CANopen_TPDO(8).Data(7) * 256) + (CANopen_TPDO(8).Data(6))) / 1000, "0.000")

                        Case 2
                            ' Decodes exactly as the hardware 1, 3, 4 and 5 branch of TPDO7 does:
                            ' 10-bit battery in tenths of a volt, and a 12-bit temperature in
                            ' Fahrenheit or a rounded Celsius.
                            ui_lblDPLF2_CNFG1 = CANopen_TPDO(8).Data(4)
                            ui_lblDPLF2_CNFG2 = CANopen_TPDO(8).Data(5)
                            HWCfng_CNFG2_Stat = ui_lblDPLF2_CNFG2
                            ui_lblDPLF2_BATT = CStr(CDec(CANopen_TPDO(8).Data(0) + ((CANopen_TPDO(8).Data(1) And &H3) << 8)) / 10) & " V"
                            If Form1.cbTempType.SelectedIndex = 0 Then
                                'Fahrenheit
                                ui_lblDPLF2_TEMP = CStr(CInt((((CANopen_TPDO(8).Data(2)) + ((CANopen_TPDO(8).Data(3) And &HF) << 8)) * 0.1) - 100)) & " °F"
                            Else        'Celsius
                                ui_lblDPLF2_TEMP = CStr(Math.Round((CInt((((CANopen_TPDO(8).Data(2)) + ((CANopen_TPDO(8).Data(3) And &HF) << 8)) * 0.1) - 100) - 32) / 1.8, 0)) & " °C"
                            End If
                            ui_lblDPLF2_CNFG3 = 0
                        Case 4
                            ' Hardware 4 packs feeds 5 to 8 as four 16-bit words. Each B output
                            ' mirrors its A output.
                            ui_outFeed5A = Format((CANopen_TPDO(8).Data(1) * 256 + CANopen_TPDO(8).Data(0)) / 1000, "0.000")
                            ui_outFeed6A = Format((CANopen_TPDO(8).Data(3) * 256 + CANopen_TPDO(8).Data(2)) / 1000, "0.000")
                            ui_outFeed7A = Format((CANopen_TPDO(8).Data(5) * 256 + CANopen_TPDO(8).Data(4)) / 1000, "0.000")
                            ui_outFeed8A = Format((CANopen_TPDO(8).Data(7) * 256 + CANopen_TPDO(8).Data(6)) / 1000, "0.000")
                            ui_outFeed5B = ui_outFeed5A
                            ui_outFeed6B = ui_outFeed6A
                            ui_outFeed7B = ui_outFeed7A
                            ui_outFeed8B = ui_outFeed8A

                        Case 5
                            ' Hardware 5 uses one byte per output in tenths, following the same
                            ' layout as TPDO8's feeds 1 to 4.
                            ui_outFeed5A = Format(CANopen_TPDO(8).Data(0) / 10, "0.0")
                            ui_outFeed5B = Format(CANopen_TPDO(8).Data(1) / 10, "0.0")
                            ui_outFeed6A = Format(CANopen_TPDO(8).Data(2) / 10, "0.0")
                            ui_outFeed6B = Format(CANopen_TPDO(8).Data(3) / 10, "0.0")
                            ui_outFeed7A = Format(CANopen_TPDO(8).Data(4) / 10, "0.0")
                            ui_outFeed7B = Format(CANopen_TPDO(8).Data(5) / 10, "0.0")
                            ui_outFeed8A = Format(CANopen_TPDO(8).Data(6) / 10, "0.0")
                            ui_outFeed8B = Format(CANopen_TPDO(8).Data(7) / 10, "0.0")

                    End Select
                End With
            End If
        End With
    End Sub

End Module
