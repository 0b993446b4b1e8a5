''' <summary>
''' Decodes the digital-input status message from the CAN bus into the ui_lblInput and ui_outStat
''' variables that hold the state of each port. Process_MSG_J939_DIGIN rebuilds the message key from
''' the four identifier bytes in MSG_J939_DIGIN plus AddressOffset, looks that key up in
''' IncomingCANMessages, and reads the Data bytes of the CAN_Message stored there. Each port has a
''' two-bit field, four ports per byte, and HardwareID decides which ports are decoded and whether a
''' field becomes a numeric 0/1 or a "0"/"1"/"F" string. PortConfig(i) equal to 1 or 2 marks port i
''' as an input, which decides whether a field is written at all, or where it goes.
''' </summary>
Module modProcessUI

    'elveTec Diagnostic and Programming Software
    'Program: modProcessUI.vb
    '  - Update continuously updated UI elements after incoming network messages


    Public Sub Process_MSG_J939_DIGIN()

        ' With no stored messages the key lookup below cannot succeed, so leave every ui_ variable
        ' at its last value and skip building the key.
        If IncomingCANMessages.Count = 0 Then Exit Sub

        With Form1

            ' The bytes go in reverse order because BitConverter.ToUInt32 reads the first array
            ' byte as the least significant on a little-endian machine, so MSG_J939_DIGIN(0)
            ' becomes the top byte of the identifier. AddressOffset is added to the lowest byte
            ' only, and the sum has to fit in one byte. For example, bytes &H18, &HFF, &H00, &H80
            ' with AddressOffset 1 give &H18FF0081 = 419364993. Str puts a leading space before
            ' positive numbers and Trim removes it, so the key reads "419364993".
            Dim CANstring As String = Trim(Str(BitConverter.ToUInt32(New Byte() {MSG_J939_DIGIN(3) + AddressOffset, MSG_J939_DIGIN(2), MSG_J939_DIGIN(1), MSG_J939_DIGIN(0)}, 0)))

            ' If no message with this identifier has arrived, nothing is decoded and every display
            ' variable keeps its previous value.
            If (IncomingCANMessages.Contains(CANstring)) Then

                ' The collection holds plain objects, so the entry is cast back to CAN_Message.
                ' Hardware 1, 2 and 7 read Data(0) to Data(3), so Data needs at least four bytes
                ' for them. Hardware 41, 42 and 81 read only Data(0) and Data(1).
                Dim MSG As CAN_Message = CType(IncomingCANMessages.Item(CANstring), CAN_Message)
                ' Out is reused for each tri-state field and is overwritten before every use.
                Dim Out As String = ""
                ' Any HardwareID not listed below matches no Case, so the message is found but
                ' nothing is updated.
                Select Case HardwareID
                    ' Hardware 1 decodes only ports 8 to 15, which are held in Data(2) and
                    ' Data(3). Ports 0 to 7 are not touched.
                    Case 1
                        ' A port is decoded only when its PortConfig is 1 or 2. For any other
                        ' setting the variable is left holding its previous value, not cleared.
                        If PortConfig(8) = 2 Or PortConfig(8) = 1 Then
                            ' Only the field value 01 counts as on. 00, 10 and 11 all give 0. For
                            ' example, Data(2) = &H37 has fields, lowest first, 11, 01, 11 and 00,
                            ' so 5A = 0, 5B = 1, 6A = 0 and 6B = 0.
                            If (MSG.Data(2) And &H3) = &H1 Then
                                ui_lblInput5A = 1
                            Else
                                ui_lblInput5A = 0
                            End If
                        End If
                        ' The B channel of a pair uses bits 3-2, so the masked value &H4 is field
                        ' value 01 shifted up two bits.
                        If PortConfig(9) = 2 Or PortConfig(9) = 1 Then
                            If (MSG.Data(2) And &HC) = &H4 Then
                                ui_lblInput5B = 1
                            Else
                                ui_lblInput5B = 0
                            End If
                        End If
                        ' Bits 5-4 hold the third port of the byte, so &H10 is field value 01
                        ' shifted up four bits.
                        If PortConfig(10) = 2 Or PortConfig(10) = 1 Then
                            If (MSG.Data(2) And &H30) = &H10 Then
                                ui_lblInput6A = 1
                            Else
                                ui_lblInput6A = 0
                            End If
                        End If
                        ' Bits 7-6 hold the fourth port of the byte, so &H40 is field value 01
                        ' shifted up six bits.
                        If PortConfig(11) = 2 Or PortConfig(11) = 1 Then
                            If (MSG.Data(2) And &HC0) = &H40 Then
                                ui_lblInput6B = 1
                            Else
                                ui_lblInput6B = 0
                            End If
                        End If
                        ' Data(3) holds ports 12 to 15 in the same four bit positions as Data(2).
                        If PortConfig(12) = 2 Or PortConfig(12) = 1 Then
                            If (MSG.Data(3) And &H3) = &H1 Then
                                ui_lblInput7A = 1
                            Else
                                ui_lblInput7A = 0
                            End If
                        End If
                        If PortConfig(13) = 2 Or PortConfig(13) = 1 Then
                            If (MSG.Data(3) And &HC) = &H4 Then
                                ui_lblInput7B = 1
                            Else
                                ui_lblInput7B = 0
                            End If
                        End If
                        If PortConfig(14) = 2 Or PortConfig(14) = 1 Then
                            If (MSG.Data(3) And &H30) = &H10 Then
                                ui_lblInput8A = 1
                            Else
                                ui_lblInput8A = 0
                            End If
                        End If
                        If PortConfig(15) = 2 Or PortConfig(15) = 1 Then
                            If (MSG.Data(3) And &HC0) = &H40 Then
                                ui_lblInput8B = 1
                            Else
                                ui_lblInput8B = 0
                            End If
                        End If
                    ' Hardware 2 decodes all sixteen ports. Port i is read from Data(i \ 4) at bit
                    ' shift 2 * (i Mod 4). For example, port 6 (input 4A) is Data(1) with mask
                    ' &H30, and port 13 (input 7B) is Data(3) with mask &HC.
                    Case 2
                        If PortConfig(0) = 2 Or PortConfig(0) = 1 Then
                            If (MSG.Data(0) And &H3) = &H1 Then
                                ui_lblInput1A = 1
                            Else
                                ui_lblInput1A = 0
                            End If
                        End If
                        If PortConfig(1) = 2 Or PortConfig(1) = 1 Then
                            If (MSG.Data(0) And &HC) = &H4 Then
                                ui_lblInput1B = 1
                            Else
                                ui_lblInput1B = 0
                            End If
                        End If
                        ' Ports 2 and 3 use the upper half of Data(0) and map to the 2A and 2B
                        ' inputs.
                        If PortConfig(2) = 2 Or PortConfig(2) = 1 Then
                            If (MSG.Data(0) And &H30) = &H10 Then
                                ui_lblInput2A = 1
                            Else
                                ui_lblInput2A = 0
                            End If
                        End If
                        If PortConfig(3) = 2 Or PortConfig(3) = 1 Then
                            If (MSG.Data(0) And &HC0) = &H40 Then
                                ui_lblInput2B = 1
                            Else
                                ui_lblInput2B = 0
                            End If
                        End If
                        ' Data(1) holds ports 4 to 7, the 3A to 4B inputs.
                        If PortConfig(4) = 2 Or PortConfig(4) = 1 Then
                            If (MSG.Data(1) And &H3) = &H1 Then
                                ui_lblInput3A = 1
                            Else
                                ui_lblInput3A = 0
                            End If
                        End If
                        If PortConfig(5) = 2 Or PortConfig(5) = 1 Then
                            If (MSG.Data(1) And &HC) = &H4 Then
                                ui_lblInput3B = 1
                            Else
                                ui_lblInput3B = 0
                            End If
                        End If
                        If PortConfig(6) = 2 Or PortConfig(6) = 1 Then
                            If (MSG.Data(1) And &H30) = &H10 Then
                                ui_lblInput4A = 1
                            Else
                                ui_lblInput4A = 0
                            End If
                        End If
                        If PortConfig(7) = 2 Or PortConfig(7) = 1 Then
                            If (MSG.Data(1) And &HC0) = &H40 Then
                                ui_lblInput4B = 1
                            Else
                                ui_lblInput4B = 0
                            End If
                        End If
                        ' From port 8 onward, hardware 2 decodes exactly like hardware 1.
                        If PortConfig(8) = 2 Or PortConfig(8) = 1 Then
                            If (MSG.Data(2) And &H3) = &H1 Then
                                ui_lblInput5A = 1
                            Else
                                ui_lblInput5A = 0
                            End If
                        End If
                        If PortConfig(9) = 2 Or PortConfig(9) = 1 Then
                            If (MSG.Data(2) And &HC) = &H4 Then
                                ui_lblInput5B = 1
                            Else
                                ui_lblInput5B = 0
                            End If
                        End If
                        If PortConfig(10) = 2 Or PortConfig(10) = 1 Then
                            If (MSG.Data(2) And &H30) = &H10 Then
                                ui_lblInput6A = 1
                            Else
                                ui_lblInput6A = 0
                            End If
                        End If
                        If PortConfig(11) = 2 Or PortConfig(11) = 1 Then
                            If (MSG.Data(2) And &HC0) = &H40 Then
                                ui_lblInput6B = 1
                            Else
                                ui_lblInput6B = 0
                            End If
                        End If
                        If PortConfig(12) = 2 Or PortConfig(12) = 1 Then
                            If (MSG.Data(3) And &H3) = &H1 Then
                                ui_lblInput7A = 1
                            Else
                                ui_lblInput7A = 0
                            End If
                        End If
                        If PortConfig(13) = 2 Or PortConfig(13) = 1 Then
                            If (MSG.Data(3) And &HC) = &H4 Then
                                ui_lblInput7B = 1
                            Else
                                ui_lblInput7B = 0
                            End If
                        End If
                        If PortConfig(14) = 2 Or PortConfig(14) = 1 Then
                            If (MSG.Data(3) And &H30) = &H10 Then
                                ui_lblInput8A = 1
                            Else
                                ui_lblInput8A = 0
                            End If
                        End If
                        ' Port 15 is the last field of Data(3), so all four bytes are used for
                        ' this hardware.
                        If PortConfig(15) = 2 Or PortConfig(15) = 1 Then
                            If (MSG.Data(3) And &HC0) = &H40 Then
                                ui_lblInput8B = 1
                            Else
                                ui_lblInput8B = 0
                            End If
                        End If
                    ' Hardware 7 decodes only the odd-numbered ports, the B channels. Every mask
                    ' is therefore &HC or &HC0, and the A-channel variables are never written
                    ' here.
                    Case 7
                        If PortConfig(1) = 2 Or PortConfig(1) = 1 Then
                            If (MSG.Data(0) And &HC) = &H4 Then
                                ui_lblInput1B = 1
                            Else
                                ui_lblInput1B = 0
                            End If
                        End If
                        If PortConfig(3) = 2 Or PortConfig(3) = 1 Then
                            If (MSG.Data(0) And &HC0) = &H40 Then
                                ui_lblInput2B = 1
                            Else
                                ui_lblInput2B = 0
                            End If
                        End If
                        If PortConfig(5) = 2 Or PortConfig(5) = 1 Then
                            If (MSG.Data(1) And &HC) = &H4 Then
                                ui_lblInput3B = 1
                            Else
                                ui_lblInput3B = 0
                            End If
                        End If
                        If PortConfig(7) = 2 Or PortConfig(7) = 1 Then
                            If (MSG.Data(1) And &HC0) = &H40 Then
                                ui_lblInput4B = 1
                            Else
                                ui_lblInput4B = 0
                            End If
                        End If
                        ' Port 9 is the B field in bits 3-2 of Data(2), following the same index
                        ' rule as hardware 2.
                        If PortConfig(9) = 2 Or PortConfig(9) = 1 Then
                            If (MSG.Data(2) And &HC) = &H4 Then
                                ui_lblInput5B = 1
                            Else
                                ui_lblInput5B = 0
                            End If
                        End If
                        If PortConfig(11) = 2 Or PortConfig(11) = 1 Then
                            If (MSG.Data(2) And &HC0) = &H40 Then
                                ui_lblInput6B = 1
                            Else
                                ui_lblInput6B = 0
                            End If
                        End If
                        If PortConfig(13) = 2 Or PortConfig(13) = 1 Then
                            If (MSG.Data(3) And &HC) = &H4 Then
                                ui_lblInput7B = 1
                            Else
                                ui_lblInput7B = 0
                            End If
                        End If
                        ' Port 15 is the last B field, at bits 7-6 of Data(3).
                        If PortConfig(15) = 2 Or PortConfig(15) = 1 Then
                            If (MSG.Data(3) And &HC0) = &H40 Then
                                ui_lblInput8B = 1
                            Else
                                ui_lblInput8B = 0
                            End If
                        End If
                    ' Hardware 41 decodes ports 0 to 7 from Data(0) and Data(1) as three states.
                    ' Every field is written on each message, either to the input display or to
                    ' the output status, so nothing keeps a stale value here.
                    Case 41
                        Out = ""
                        ' Field 01 gives "1" and field 10 gives "F". Both 00 and 11 fall through
                        ' to "0". For example, Data(0) = &H9A has fields, lowest first, 10, 10, 01
                        ' and 10, which give "F", "F", "1" and "F" for 1A, 1B, 2A and 2B.
                        If (MSG.Data(0) And &H3) = &H1 Then
                            Out = "1"
                        ElseIf (MSG.Data(0) And &H3) = &H2 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        ' A port configured as an input (1 or 2) shows the state on its input
                        ' variable. Any other configuration sends the same string to its output
                        ' status variable.
                        If PortConfig(0) = 2 Or PortConfig(0) = 1 Then
                            ui_lblInput1A = Out
                        Else
                            ui_outStat1A = Out
                        End If
                        ' Field 10 in bits 3-2 masks to &H8, which is the "F" case for the B
                        ' channel.
                        If (MSG.Data(0) And &HC) = &H4 Then
                            Out = "1"
                        ElseIf (MSG.Data(0) And &HC) = &H8 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(1) = 2 Or PortConfig(1) = 1 Then
                            ui_lblInput1B = Out
                        Else
                            ui_outStat1B = Out
                        End If
                        ' The third field of the byte is compared with &H10 for "1" and &H20 for
                        ' "F".
                        If (MSG.Data(0) And &H30) = &H10 Then
                            Out = "1"
                        ElseIf (MSG.Data(0) And &H30) = &H20 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(2) = 2 Or PortConfig(2) = 1 Then
                            ui_lblInput2A = Out
                        Else
                            ui_outStat2A = Out
                        End If
                        ' The fourth field of the byte is compared with &H40 for "1" and &H80 for
                        ' "F".
                        If (MSG.Data(0) And &HC0) = &H40 Then
                            Out = "1"
                        ElseIf (MSG.Data(0) And &HC0) = &H80 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(3) = 2 Or PortConfig(3) = 1 Then
                            ui_lblInput2B = Out
                        Else
                            ui_outStat2B = Out
                        End If
                        ' Data(1) repeats the same four patterns for ports 4 to 7.
                        If (MSG.Data(1) And &H3) = &H1 Then
                            Out = "1"
                        ElseIf (MSG.Data(1) And &H3) = &H2 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(4) = 2 Or PortConfig(4) = 1 Then
                            ui_lblInput3A = Out
                        Else
                            ui_outStat3A = Out
                        End If
                        If (MSG.Data(1) And &HC) = &H4 Then
                            Out = "1"
                        ElseIf (MSG.Data(1) And &HC) = &H8 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(5) = 2 Or PortConfig(5) = 1 Then
                            ui_lblInput3B = Out
                        Else
                            ui_outStat3B = Out
                        End If
                        If (MSG.Data(1) And &H30) = &H10 Then
                            Out = "1"
                        ElseIf (MSG.Data(1) And &H30) = &H20 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(6) = 2 Or PortConfig(6) = 1 Then
                            ui_lblInput4A = Out
                        Else
                            ui_outStat4A = Out
                        End If
                        If (MSG.Data(1) And &HC0) = &H40 Then
                            Out = "1"
                        ElseIf (MSG.Data(1) And &HC0) = &H80 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        ' Port 7 is the last one decoded for this hardware. Data(2) and Data(3)
                        ' are ignored.
                        If PortConfig(7) = 2 Or PortConfig(7) = 1 Then
                            ui_lblInput4B = Out
                        Else
                            ui_outStat4B = Out
                        End If
                    ' Hardware 42 mixes the two styles. Ports 0 and 2 (1A and 2A) are decoded as
                    ' numeric 0/1 and only when configured as inputs. The other six ports of
                    ' Data(0) and Data(1) use the three-state strings with input or output
                    ' routing.
                    Case 42
                        Out = ""
                        ' As with hardware 1 and 2, a 1A not configured as an input keeps its
                        ' previous value, and ui_outStat1A is never written for this hardware.
                        If PortConfig(0) = 2 Or PortConfig(0) = 1 Then
                            If (MSG.Data(0) And &H3) = &H1 Then
                                ui_lblInput1A = 1
                            Else
                                ui_lblInput1A = 0
                            End If
                        End If
                        ' Port 1 still gets the three-state decoding, so Out is set before the
                        ' routing test that follows.
                        If (MSG.Data(0) And &HC) = &H4 Then
                            Out = "1"
                        ElseIf (MSG.Data(0) And &HC) = &H8 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(1) = 2 Or PortConfig(1) = 1 Then
                            ui_lblInput1B = Out
                        Else
                            ui_outStat1B = Out
                        End If
                        ' Port 2 uses the numeric decoding, so ui_outStat2A is never written for
                        ' this hardware.
                        If PortConfig(2) = 2 Or PortConfig(2) = 1 Then
                            If (MSG.Data(0) And &H30) = &H10 Then
                                ui_lblInput2A = 1
                            Else
                                ui_lblInput2A = 0
                            End If
                        End If
                        If (MSG.Data(0) And &HC0) = &H40 Then
                            Out = "1"
                        ElseIf (MSG.Data(0) And &HC0) = &H80 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(3) = 2 Or PortConfig(3) = 1 Then
                            ui_lblInput2B = Out
                        Else
                            ui_outStat2B = Out
                        End If
                        ' From Data(1) on, all four ports use the three-state decoding, matching
                        ' hardware 41.
                        If (MSG.Data(1) And &H3) = &H1 Then
                            Out = "1"
                        ElseIf (MSG.Data(1) And &H3) = &H2 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(4) = 2 Or PortConfig(4) = 1 Then
                            ui_lblInput3A = Out
                        Else
                            ui_outStat3A = Out
                        End If
                        If (MSG.Data(1) And &HC) = &H4 Then
                            Out = "1"
                        ElseIf (MSG.Data(1) And &HC) = &H8 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(5) = 2 Or PortConfig(5) = 1 Then
                            ui_lblInput3B = Out
                        Else
                            ui_outStat3B = Out
                        End If
                        If (MSG.Data(1) And &H30) = &H10 Then
                            Out = "1"
                        ElseIf (MSG.Data(1) And &H30) = &H20 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(6) = 2 Or PortConfig(6) = 1 Then
                            ui_lblInput4A = Out
                        Else
                            ui_outStat4A = Out
                        End If
                        If (MSG.Data(1) And &HC0) = &H40 Then
                            Out = "1"
                        ElseIf (MSG.Data(1) And &HC0) = &H80 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        ' Port 7 closes this hardware's fields. Data(2) and Data(3) are not read.
                        If PortConfig(7) = 2 Or PortConfig(7) = 1 Then
                            ui_lblInput4B = Out
                        Else
                            ui_outStat4B = Out
                        End If
                    ' Hardware 81 uses the same decoding and routing as hardware 41, ports 0 to 7
                    ' as three states.
                    Case 81
                        Out = ""
                        ' Field 01 gives "1", 10 gives "F", and 00 or 11 give "0". The same rule
                        ' is applied to each field below.
                        If (MSG.Data(0) And &H3) = &H1 Then
                            Out = "1"
                        ElseIf (MSG.Data(0) And &H3) = &H2 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        ' Inputs show the state on ui_lblInput1A. Any other configuration writes
                        ' it to ui_outStat1A instead.
                        If PortConfig(0) = 2 Or PortConfig(0) = 1 Then
                            ui_lblInput1A = Out
                        Else
                            ui_outStat1A = Out
                        End If
                        If (MSG.Data(0) And &HC) = &H4 Then
                            Out = "1"
                        ElseIf (MSG.Data(0) And &HC) = &H8 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(1) = 2 Or PortConfig(1) = 1 Then
                            ui_lblInput1B = Out
                        Else
                            ui_outStat1B = Out
                        End If
                        If (MSG.Data(0) And &H30) = &H10 Then
                            Out = "1"
                        ElseIf (MSG.Data(0) And &H30) = &H20 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(2) = 2 Or PortConfig(2) = 1 Then
                            ui_lblInput2A = Out
                        Else
                            ui_outStat2A = Out
                        End If
                        If (MSG.Data(0) And &HC0) = &H40 Then
                            Out = "1"
                        ElseIf (MSG.Data(0) And &HC0) = &H80 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(3) = 2 Or PortConfig(3) = 1 Then
                            ui_lblInput2B = Out
                        Else
                            ui_outStat2B = Out
                        End If
                        ' Data(1) holds ports 4 to 7, in the same bit order as Data(0).
                        If (MSG.Data(1) And &H3) = &H1 Then
                            Out = "1"
                        ElseIf (MSG.Data(1) And &H3) = &H2 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(4) = 2 Or PortConfig(4) = 1 Then
                            ui_lblInput3A = Out
                        Else
                            ui_outStat3A = Out
                        End If
                        If (MSG.Data(1) And &HC) = &H4 Then
                            Out = "1"
                        ElseIf (MSG.Data(1) And &HC) = &H8 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(5) = 2 Or PortConfig(5) = 1 Then
                            ui_lblInput3B = Out
                        Else
                            ui_outStat3B = Out
                        End If
                        If (MSG.Data(1) And &H30) = &H10 Then
                            Out = "1"
                        ElseIf (MSG.Data(1) And &H30) = &H20 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        If PortConfig(6) = 2 Or PortConfig(6) = 1 Then
                            ui_lblInput4A = Out
                        Else
                            ui_outStat4A = Out
                        End If
                        If (MSG.Data(1) And &HC0) = &H40 Then
                            Out = "1"
                        ElseIf (MSG.Data(1) And &HC0) = &H80 Then
                            Out = "F"
                        Else
                            Out = "0"
                        End If
                        ' This is the last field for this hardware. Data(2) and Data(3) are left
                        ' unread.
                        If PortConfig(7) = 2 Or PortConfig(7) = 1 Then
                            ui_lblInput4B = Out
                        Else
                            ui_outStat4B = Out
                        End If
                End Select
            End If
        End With
    End Sub


End Module
