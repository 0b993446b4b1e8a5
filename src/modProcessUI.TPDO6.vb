' Takes the stored CAN frame for the TPDO6 identifier, copies its payload into CANopen_TPDO(5) and
' turns it into display values held in the module's ui_ fields. The identifier is rebuilt from the
' four bytes of MSGCO_TPDO6 plus AddressOffset. It is then used as a text key into
' IncomingCANMessages. HardwareID selects how the copied bytes are decoded: IDs 1, 3, 4 and 5 read
' them as 2-bit output status fields, and ID 2 reads them as 16-bit and 32-bit values gated by
' PortConfig. For every ID except 2, the raw frame bytes are also split into 28 two-bit values
' plus one whole byte and formatted according to the view type chosen in cbViewType.
Partial Module modProcessUI
    ''' <summary>
    ''' Changes nothing visible unless a frame is stored under the computed key. When one is, each
    ''' status field in the branch for IDs 1, 3, 4 and 5 is written on every pass, to 1/True or to
    ''' 0/False, so no field keeps a stale value. The method reads shared module state: MSGCO_TPDO6,
    ''' AddressOffset, HardwareID and PortConfig.
    ''' </summary>
    Public Sub Process_MSG_CANOPEN_TPDO6()
        ' Holds the identifier as decimal text, which is how IncomingCANMessages is looked up
        ' below.
        Dim CID As String

        ' An empty store cannot match any key, and leaving here also skips the ReDim below, so
        ' CANopen_TPDO(5).Data keeps its last contents.
        If IncomingCANMessages.Count = 0 Then
            Exit Sub
        End If

        With Form1
            ' The four bytes are passed in reverse, so MSGCO_TPDO6(0) is the most significant on a
            ' little-endian machine: {0, 0, 1, &H86} becomes &H186 = 390, and an AddressOffset of
            ' 2 gives 392. Str yields " 392" with a leading space for a non-negative value, and
            ' Trim$ strips it to "392".
            CID = Trim$(Str(BitConverter.ToUInt32({MSGCO_TPDO6(3), MSGCO_TPDO6(2), MSGCO_TPDO6(1), MSGCO_TPDO6(0)}, 0) + AddressOffset))
            ' ReDim without Preserve replaces the array with nine zeroed bytes (indexes 0 to 8) on
            ' every call that reaches this line, even when no frame matches CID; index 8 is not
            ' written anywhere in this method.
            ReDim CANopen_TPDO(5).Data(8)

            ' Only a frame stored under exactly this text key is decoded; otherwise the freshly
            ' zeroed buffer is left as it is and no ui_ field changes.
            If IncomingCANMessages.Contains(CID) = True Then
                ' Inside this block, .Data is the received frame's payload, while
                ' CANopen_TPDO(5).Data is the copy that the HardwareID decoding reads.
                With CType(IncomingCANMessages.Item(CID), CAN_Message)
                    'Update the PDO data based on its configuration
                    If CANopen_TPDO(5).Timeout > 0 Then
                        ' With a positive Timeout the first eight payload bytes are copied. With a
                        ' zero or negative Timeout the buffer stays all zero, so IDs 1, 3, 4 and 5
                        ' report every status as 0 or False, and ID 2 reports zero readings
                        ' wherever its PortConfig gates are met.
                        For x As Integer = 0 To 7
                            CANopen_TPDO(5).Data(x) = .Data(x)
                        Next
                    Else
                        For Each b As Byte In CANopen_TPDO(5).Data

                        Next
                    End If

                    ' An ID outside 1 to 5 matches no case, so no status field changes, but the
                    ' view formatting after this Select still runs.
                    Select Case HardwareID
                        ' Each payload byte holds four 2-bit fields at masks &H3, &HC, &H30 and
                        ' &HC0. A status is 1 only when its field equals binary 01, so 00, 10 and
                        ' 11 all give 0. P1 and P2 come from Data(2), and P3 and P4 come from
                        ' Data(3).
                        Case Is = 1
                            'Update Output status of DPL Family
                            'P1
                            If (CANopen_TPDO(5).Data(2) And &H3) = &H1 Then
                                ui_outStat1A = 1
                            Else
                                ui_outStat1A = 0
                            End If

                            ' Example: Data(2) = &H1D (0001 1101). Bits 0-1 are 01, so 1A = 1.
                            ' (&H1D And &HC) = &HC, not &H4, so 1B = 0. Bits 4-5 are 01, so 2A =
                            ' 1. Bits 6-7 are 00, so 2B = 0.
                            If (CANopen_TPDO(5).Data(2) And &HC) = &H4 Then
                                ui_outStat1B = 1
                            Else
                                ui_outStat1B = 0
                            End If
                            'P2
                            If (CANopen_TPDO(5).Data(2) And &H30) = &H10 Then
                                ui_outStat2A = 1
                            Else
                                ui_outStat2A = 0
                            End If

                            ' The top field is 01 only for byte values &H40 to &H7F; from &H80
                            ' upward the masked result is &H80 or &HC0, so 2B reads 0.
                            If (CANopen_TPDO(5).Data(2) And &HC0) = &H40 Then
                                ui_outStat2B = 1
                            Else
                                ui_outStat2B = 0
                            End If
                            'P3
                            If (CANopen_TPDO(5).Data(3) And &H3) = &H1 Then
                                ui_outStat3A = 1
                            Else
                                ui_outStat3A = 0
                            End If

                            ' Data(3) is laid out like Data(2): P3 sits in the low nibble and P4
                            ' in the high nibble.
                            If (CANopen_TPDO(5).Data(3) And &HC) = &H4 Then
                                ui_outStat3B = 1
                            Else
                                ui_outStat3B = 0
                            End If
                            'P4
                            If (CANopen_TPDO(5).Data(3) And &H30) = &H10 Then
                                ui_outStat4A = 1
                            Else
                                ui_outStat4A = 0
                            End If

                            If (CANopen_TPDO(5).Data(3) And &HC0) = &H40 Then
                                ui_outStat4B = 1
                            Else
                                ui_outStat4B = 0
                            End If

                            'Update Output status of DLS Family
                            'SP5
                            If (CANopen_TPDO(5).Data(4) And &H3) = &H1 Then
                                ' These four flags read only the fields at masks &H3 and &H30 of
                                ' Data(4) and Data(5); the &HC and &HC0 fields of those bytes are
                                ' not used in this case.
                                ui_valSPStat5 = True
                            Else
                                ui_valSPStat5 = False
                            End If

                            ' Example: Data(4) = &H21 gives (&H21 And &H30) = &H20, not &H10, so
                            ' SP6 is False, while bits 0-1 are 01, so SP5 above is True.
                            If (CANopen_TPDO(5).Data(4) And &H30) = &H10 Then
                                ui_valSPStat6 = True
                            Else
                                ui_valSPStat6 = False
                            End If

                            If (CANopen_TPDO(5).Data(5) And &H3) = &H1 Then
                                ui_valSPStat7 = True
                            Else
                                ui_valSPStat7 = False
                            End If

                            If (CANopen_TPDO(5).Data(5) And &H30) = &H10 Then
                                ui_valSPStat8 = True
                            Else
                                ui_valSPStat8 = False
                            End If
                        ' Here the payload is read as little-endian word values instead of status
                        ' bits, and only for ports whose PortConfig entry selects them; a port
                        ' with any other setting keeps its previous values.
                        Case Is = 2
                            ' PortConfig(12) gates the two words in Data(0) to Data(3); settings
                            ' other than 7 or 8 skip them.
                            If (PortConfig(12) = 7) Or (PortConfig(12) = 8) Then
                                ' The high byte is multiplied by 256 and the low byte added:
                                ' Data(1) = &H12 and Data(0) = &H34 give 18 * 256 + 52 = 4660
                                ' (&H1234). The second value for the same port comes from Data(2)
                                ' and Data(3) in the same way.
                                ui_lblInput7A = CANopen_TPDO(5).Data(1) * 256 + CANopen_TPDO(5).Data(0)
                                ui_dcsp7A = CANopen_TPDO(5).Data(3) * 256 + CANopen_TPDO(5).Data(2)
                            End If

                            If (PortConfig(14) = 7) Or (PortConfig(14) = 8) Then
                                ' Bytes 4 to 7 serve the entry at PortConfig(14) in the same way
                                ' that bytes 0 to 3 serve PortConfig(12).
                                ui_lblInput8A = CANopen_TPDO(5).Data(5) * 256 + CANopen_TPDO(5).Data(4)
                                ui_dcsp8A = CANopen_TPDO(5).Data(7) * 256 + CANopen_TPDO(5).Data(6)
                            End If

                            ' A setting of 10 cannot also pass the 7-or-8 test above, so at most
                            ' one of the two writes to ui_lblInput7A happens per call, and
                            ' ui_dcsp7A is left unchanged in this mode.
                            If (PortConfig(12) = 10) Then
                                ' BitConverter.ToUInt32 reads Data(0) to Data(3) in the machine's
                                ' byte order, which on little-endian hardware makes Data(0) the
                                ' lowest byte; the result is stored as decimal text.
                                ui_lblInput7A = BitConverter.ToUInt32(CANopen_TPDO(5).Data, 0).ToString()
                            End If
                        ' Cases 3, 4 and 5 decode the same eight output pairs, P1 to P8, from
                        ' Data(2) to Data(5), two pairs per byte, so the three branches stay in
                        ' agreement only if they are edited together.
                        Case Is = 3
                            'Update Output status of DPL Family
                            'P1
                            If (CANopen_TPDO(5).Data(2) And &H3) = &H1 Then
                                ui_outStat1A = 1
                            Else
                                ui_outStat1A = 0
                            End If

                            If (CANopen_TPDO(5).Data(2) And &HC) = &H4 Then
                                ui_outStat1B = 1
                            Else
                                ui_outStat1B = 0
                            End If
                            'P2
                            If (CANopen_TPDO(5).Data(2) And &H30) = &H10 Then
                                ui_outStat2A = 1
                            Else
                                ui_outStat2A = 0
                            End If

                            If (CANopen_TPDO(5).Data(2) And &HC0) = &H40 Then
                                ui_outStat2B = 1
                            Else
                                ui_outStat2B = 0
                            End If
                            'P3
                            If (CANopen_TPDO(5).Data(3) And &H3) = &H1 Then
                                ui_outStat3A = 1
                            Else
                                ui_outStat3A = 0
                            End If

                            If (CANopen_TPDO(5).Data(3) And &HC) = &H4 Then
                                ui_outStat3B = 1
                            Else
                                ui_outStat3B = 0
                            End If
                            'P4
                            If (CANopen_TPDO(5).Data(3) And &H30) = &H10 Then
                                ui_outStat4A = 1
                            Else
                                ui_outStat4A = 0
                            End If

                            If (CANopen_TPDO(5).Data(3) And &HC0) = &H40 Then
                                ui_outStat4B = 1
                            Else
                                ui_outStat4B = 0
                            End If
                            'P5
                            If (CANopen_TPDO(5).Data(4) And &H3) = &H1 Then
                                ' P5 and P6 come from Data(4), and P7 and P8 from Data(5), using
                                ' the same test for 01 in each field.
                                ui_outStat5A = 1
                            Else
                                ui_outStat5A = 0
                            End If

                            If (CANopen_TPDO(5).Data(4) And &HC) = &H4 Then
                                ui_outStat5B = 1
                            Else
                                ui_outStat5B = 0
                            End If
                            'P6
                            If (CANopen_TPDO(5).Data(4) And &H30) = &H10 Then
                                ui_outStat6A = 1
                            Else
                                ui_outStat6A = 0
                            End If

                            If (CANopen_TPDO(5).Data(4) And &HC0) = &H40 Then
                                ui_outStat6B = 1
                            Else
                                ui_outStat6B = 0
                            End If
                            'P7
                            If (CANopen_TPDO(5).Data(5) And &H3) = &H1 Then
                                ui_outStat7A = 1
                            Else
                                ui_outStat7A = 0
                            End If

                            If (CANopen_TPDO(5).Data(5) And &HC) = &H4 Then
                                ui_outStat7B = 1
                            Else
                                ui_outStat7B = 0
                            End If
                            'P8
                            If (CANopen_TPDO(5).Data(5) And &H30) = &H10 Then
                                ui_outStat8A = 1
                            Else
                                ui_outStat8A = 0
                            End If

                            If (CANopen_TPDO(5).Data(5) And &HC0) = &H40 Then
                                ui_outStat8B = 1
                            Else
                                ui_outStat8B = 0
                            End If
                        ' Field for field, this is the same decoding as the HardwareID 3 branch.
                        Case Is = 4
                            'Update Output status of DPL Family
                            'P1
                            If (CANopen_TPDO(5).Data(2) And &H3) = &H1 Then
                                ui_outStat1A = 1
                            Else
                                ui_outStat1A = 0
                            End If

                            If (CANopen_TPDO(5).Data(2) And &HC) = &H4 Then
                                ui_outStat1B = 1
                            Else
                                ui_outStat1B = 0
                            End If
                            'P2
                            If (CANopen_TPDO(5).Data(2) And &H30) = &H10 Then
                                ui_outStat2A = 1
                            Else
                                ui_outStat2A = 0
                            End If

                            If (CANopen_TPDO(5).Data(2) And &HC0) = &H40 Then
                                ui_outStat2B = 1
                            Else
                                ui_outStat2B = 0
                            End If
                            'P3
                            If (CANopen_TPDO(5).Data(3) And &H3) = &H1 Then
                                ui_outStat3A = 1
                            Else
                                ui_outStat3A = 0
                            End If

                            If (CANopen_TPDO(5).Data(3) And &HC) = &H4 Then
                                ui_outStat3B = 1
                            Else
                                ui_outStat3B = 0
                            End If
                            'P4
                            If (CANopen_TPDO(5).Data(3) And &H30) = &H10 Then
                                ui_outStat4A = 1
                            Else
                                ui_outStat4A = 0
                            End If

                            If (CANopen_TPDO(5).Data(3) And &HC0) = &H40 Then
                                ui_outStat4B = 1
                            Else
                                ui_outStat4B = 0
                            End If
                            'P5
                            If (CANopen_TPDO(5).Data(4) And &H3) = &H1 Then
                                ui_outStat5A = 1
                            Else
                                ui_outStat5A = 0
                            End If

                            If (CANopen_TPDO(5).Data(4) And &HC) = &H4 Then
                                ui_outStat5B = 1
                            Else
                                ui_outStat5B = 0
                            End If
                            'P6
                            If (CANopen_TPDO(5).Data(4) And &H30) = &H10 Then
                                ui_outStat6A = 1
                            Else
                                ui_outStat6A = 0
                            End If

                            If (CANopen_TPDO(5).Data(4) And &HC0) = &H40 Then
                                ui_outStat6B = 1
                            Else
                                ui_outStat6B = 0
                            End If
                            'P7
                            If (CANopen_TPDO(5).Data(5) And &H3) = &H1 Then
                                ui_outStat7A = 1
                            Else
                                ui_outStat7A = 0
                            End If

                            If (CANopen_TPDO(5).Data(5) And &HC) = &H4 Then
                                ui_outStat7B = 1
                            Else
                                ui_outStat7B = 0
                            End If
                            'P8
                            If (CANopen_TPDO(5).Data(5) And &H30) = &H10 Then
                                ui_outStat8A = 1
                            Else
                                ui_outStat8A = 0
                            End If

                            If (CANopen_TPDO(5).Data(5) And &HC0) = &H40 Then
                                ui_outStat8B = 1
                            Else
                                ui_outStat8B = 0
                            End If
                        ' Field for field, this is the same decoding as the HardwareID 3 branch.
                        Case Is = 5
                            'Update Output status of DPL Family
                            'P1
                            If (CANopen_TPDO(5).Data(2) And &H3) = &H1 Then
                                ui_outStat1A = 1
                            Else
                                ui_outStat1A = 0
                            End If

                            If (CANopen_TPDO(5).Data(2) And &HC) = &H4 Then
                                ui_outStat1B = 1
                            Else
                                ui_outStat1B = 0
                            End If
                            'P2
                            If (CANopen_TPDO(5).Data(2) And &H30) = &H10 Then
                                ui_outStat2A = 1
                            Else
                                ui_outStat2A = 0
                            End If

                            If (CANopen_TPDO(5).Data(2) And &HC0) = &H40 Then
                                ui_outStat2B = 1
                            Else
                                ui_outStat2B = 0
                            End If
                            'P3
                            If (CANopen_TPDO(5).Data(3) And &H3) = &H1 Then
                                ui_outStat3A = 1
                            Else
                                ui_outStat3A = 0
                            End If

                            If (CANopen_TPDO(5).Data(3) And &HC) = &H4 Then
                                ui_outStat3B = 1
                            Else
                                ui_outStat3B = 0
                            End If
                            'P4
                            If (CANopen_TPDO(5).Data(3) And &H30) = &H10 Then
                                ui_outStat4A = 1
                            Else
                                ui_outStat4A = 0
                            End If

                            If (CANopen_TPDO(5).Data(3) And &HC0) = &H40 Then
                                ui_outStat4B = 1
                            Else
                                ui_outStat4B = 0
                            End If
                            'P5
                            If (CANopen_TPDO(5).Data(4) And &H3) = &H1 Then
                                ui_outStat5A = 1
                            Else
                                ui_outStat5A = 0
                            End If

                            If (CANopen_TPDO(5).Data(4) And &HC) = &H4 Then
                                ui_outStat5B = 1
                            Else
                                ui_outStat5B = 0
                            End If
                            'P6
                            If (CANopen_TPDO(5).Data(4) And &H30) = &H10 Then
                                ui_outStat6A = 1
                            Else
                                ui_outStat6A = 0
                            End If

                            If (CANopen_TPDO(5).Data(4) And &HC0) = &H40 Then
                                ui_outStat6B = 1
                            Else
                                ui_outStat6B = 0
                            End If
                            'P7
                            If (CANopen_TPDO(5).Data(5) And &H3) = &H1 Then
                                ui_outStat7A = 1
                            Else
                                ui_outStat7A = 0
                            End If

                            If (CANopen_TPDO(5).Data(5) And &HC) = &H4 Then
                                ui_outStat7B = 1
                            Else
                                ui_outStat7B = 0
                            End If
                            'P8
                            If (CANopen_TPDO(5).Data(5) And &H30) = &H10 Then
                                ui_outStat8A = 1
                            Else
                                ui_outStat8A = 0
                            End If

                            If (CANopen_TPDO(5).Data(5) And &HC0) = &H40 Then
                                ui_outStat8B = 1
                            Else
                                ui_outStat8B = 0
                            End If
                    End Select

                    ' HardwareID 2 ends the call here, so the view labels below are never
                    ' refreshed for it; every other ID continues, including IDs that matched no
                    ' case above.
                    If HardwareID = 2 Then
                        Exit Sub
                    End If

                    ' The formatting reads .Data, the received payload itself, not the copy in
                    ' CANopen_TPDO(5), so it still shows real bits when Timeout is zero and the
                    ' copy stays blank. Bytes 0 to 6 are split into 28 two-bit values numbered
                    ' from the low bits of byte 0 upward, and byte 7 is shown whole.
                    Select Case Form1.cbViewType.SelectedIndex
                        ' The fields appear as plain numbers from 0 to 3, and byte 7 as a number
                        ' from 0 to 255.
                        Case 0
                            'View as decimal
                            ui_lblDPLF1_d1 = .Data(0) And 3
                            ' Example: Data(0) = &HB4 (1011 0100) gives d1 = 0, d2 = &H04 >> 2 =
                            ' 1, d3 = &H30 >> 4 = 3 and d4 = &H80 >> 6 = 2.
                            ui_lblDPLF1_d2 = (.Data(0) And &HC) >> 2
                            ui_lblDPLF1_d3 = (.Data(0) And &H30) >> 4
                            ' Shifting after masking brings each field down to the range 0 to 3;
                            ' without the shift, d4 would show 0, 64, 128 or 192.
                            ui_lblDPLF1_d4 = (.Data(0) And &HC0) >> 6

                            ui_lblDPLF1_d5 = .Data(1) And 3
                            ui_lblDPLF1_d6 = (.Data(1) And &HC) >> 2
                            ui_lblDPLF1_d7 = (.Data(1) And &H30) >> 4
                            ui_lblDPLF1_d8 = (.Data(1) And &HC0) >> 6

                            ui_lblDPLF1_d9 = .Data(2) And 3
                            ui_lblDPLF1_d10 = (.Data(2) And &HC) >> 2
                            ui_lblDPLF1_d11 = (.Data(2) And &H30) >> 4
                            ui_lblDPLF1_d12 = (.Data(2) And &HC0) >> 6

                            ui_lblDPLF1_d13 = .Data(3) And 3
                            ui_lblDPLF1_d14 = (.Data(3) And &HC) >> 2
                            ui_lblDPLF1_d15 = (.Data(3) And &H30) >> 4
                            ui_lblDPLF1_d16 = (.Data(3) And &HC0) >> 6

                            ui_lblDPLF1_d17 = .Data(4) And 3
                            ui_lblDPLF1_d18 = (.Data(4) And &HC) >> 2
                            ui_lblDPLF1_d19 = (.Data(4) And &H30) >> 4
                            ui_lblDPLF1_d20 = (.Data(4) And &HC0) >> 6

                            ui_lblDPLF1_d21 = .Data(5) And 3
                            ui_lblDPLF1_d22 = (.Data(5) And &HC) >> 2
                            ui_lblDPLF1_d23 = (.Data(5) And &H30) >> 4
                            ui_lblDPLF1_d24 = (.Data(5) And &HC0) >> 6

                            ui_lblDPLF1_d25 = .Data(6) And 3
                            ui_lblDPLF1_d26 = (.Data(6) And &HC) >> 2
                            ui_lblDPLF1_d27 = (.Data(6) And &H30) >> 4
                            ui_lblDPLF1_d28 = (.Data(6) And &HC0) >> 6
                            ' Byte 7 is not split into fields; it is shown as a single value.
                            ui_lblDPLFSC = .Data(7)
                        Case 1
                            'View as hex
                            ui_lblDPLF1_d1 = "0x" & Hex$(.Data(0) And 3)
                            ui_lblDPLF1_d2 = "0x" & Hex$((.Data(0) And &HC) >> 2)
                            ui_lblDPLF1_d3 = "0x" & Hex$((.Data(0) And &H30) >> 4)
                            ui_lblDPLF1_d4 = "0x" & Hex$((.Data(0) And &HC0) >> 6)

                            ui_lblDPLF1_d5 = "0x" & Hex$(.Data(1) And 3)
                            ui_lblDPLF1_d6 = "0x" & Hex$((.Data(1) And &HC) >> 2)
                            ui_lblDPLF1_d7 = "0x" & Hex$((.Data(1) And &H30) >> 4)
                            ui_lblDPLF1_d8 = "0x" & Hex$((.Data(1) And &HC0) >> 6)

                            ui_lblDPLF1_d9 = "0x" & Hex$(.Data(2) And 3)
                            ui_lblDPLF1_d10 = "0x" & Hex$((.Data(2) And &HC) >> 2)
                            ui_lblDPLF1_d11 = "0x" & Hex$((.Data(2) And &H30) >> 4)
                            ui_lblDPLF1_d12 = "0x" & Hex$((.Data(2) And &HC0) >> 6)

                            ui_lblDPLF1_d13 = "0x" & Hex$(.Data(3) And 3)
                            ui_lblDPLF1_d14 = "0x" & Hex$((.Data(3) And &HC) >> 2)
                            ui_lblDPLF1_d15 = "0x" & Hex$((.Data(3) And &H30) >> 4)
                            ui_lblDPLF1_d16 = "0x" & Hex$((.Data(3) And &HC0) >> 6)

                            ui_lblDPLF1_d17 = "0x" & Hex$(.Data(4) And 3)
                            ui_lblDPLF1_d18 = "0x" & Hex$((.Data(4) And &HC) >> 2)
                            ui_lblDPLF1_d19 = "0x" & Hex$((.Data(4) And &H30) >> 4)
                            ui_lblDPLF1_d20 = "0x" & Hex$((.Data(4) And &HC0) >> 6)

                            ui_lblDPLF1_d21 = "0x" & Hex$(.Data(5) And 3)
                            ui_lblDPLF1_d22 = "0x" & Hex$((.Data(5) And &HC) >> 2)
                            ui_lblDPLF1_d23 = "0x" & Hex$((.Data(5) And &H30) >> 4)
                            ui_lblDPLF1_d24 = "0x" & Hex$((.Data(5) And &HC0) >> 6)

                            ui_lblDPLF1_d25 = "0x" & Hex$(.Data(6) And 3)
                            ui_lblDPLF1_d26 = "0x" & Hex$((.Data(6) And &HC) >> 2)
                            ui_lblDPLF1_d27 = "0x" & Hex$((.Data(6) And &H30) >> 4)
                            ui_lblDPLF1_d28 = "0x" & Hex$((.Data(6) And &HC0) >> 6)
                            ui_lblDPLFSC = "0x" & Hex$(.Data(7))
                        Case 2
                            'View as binary
                            ui_lblDPLF1_d1 = "0b" & toBinary(.Data(0) And 3, 2)
                            ui_lblDPLF1_d2 = "0b" & toBinary((.Data(0) And &HC) >> 2, 2)
                            ui_lblDPLF1_d3 = "0b" & toBinary((.Data(0) And &H30) >> 4, 2)
                            ui_lblDPLF1_d4 = "0b" & toBinary((.Data(0) And &HC0) >> 6, 2)

                            ui_lblDPLF1_d5 = "0b" & toBinary(.Data(1) And 3, 2)
                            ui_lblDPLF1_d6 = "0b" & toBinary((.Data(1) And &HC) >> 2, 2)
                            ui_lblDPLF1_d7 = "0b" & toBinary((.Data(1) And &H30) >> 4, 2)
                            ui_lblDPLF1_d8 = "0b" & toBinary((.Data(1) And &HC0) >> 6, 2)

                            ui_lblDPLF1_d9 = "0b" & toBinary(.Data(2) And 3, 2)
                            ui_lblDPLF1_d10 = "0b" & toBinary((.Data(2) And &HC) >> 2, 2)
                            ui_lblDPLF1_d11 = "0b" & toBinary((.Data(2) And &H30) >> 4, 2)
                            ui_lblDPLF1_d12 = "0b" & toBinary((.Data(2) And &HC0) >> 6, 2)

                            ui_lblDPLF1_d13 = "0b" & toBinary(.Data(3) And 3, 2)
                            ui_lblDPLF1_d14 = "0b" & toBinary((.Data(3) And &HC) >> 2, 2)
                            ui_lblDPLF1_d15 = "0b" & toBinary((.Data(3) And &H30) >> 4, 2)
                            ui_lblDPLF1_d16 = "0b" & toBinary((.Data(3) And &HC0) >> 6, 2)

                            ui_lblDPLF1_d17 = "0b" & toBinary(.Data(4) And 3, 2)
                            ui_lblDPLF1_d18 = "0b" & toBinary((.Data(4) And &HC) >> 2, 2)
                            ui_lblDPLF1_d19 = "0b" & toBinary((.Data(4) And &H30) >> 4, 2)
                            ui_lblDPLF1_d20 = "0b" & toBinary((.Data(4) And &HC0) >> 6, 2)

                            ui_lblDPLF1_d21 = "0b" & toBinary(.Data(5) And 3, 2)
                            ui_lblDPLF1_d22 = "0b" & toBinary((.Data(5) And &HC) >> 2, 2)
                            ui_lblDPLF1_d23 = "0b" & toBinary((.Data(5) And &H30) >> 4, 2)
                            ui_lblDPLF1_d24 = "0b" & toBinary((.Data(5) And &HC0) >> 6, 2)

                            ui_lblDPLF1_d25 = "0b" & toBinary(.Data(6) And 3, 2)
                            ui_lblDPLF1_d26 = "0b" & toBinary((.Data(6) And &HC) >> 2, 2)
                            ui_lblDPLF1_d27 = "0b" & toBinary((.Data(6) And &H30) >> 4, 2)
                            ui_lblDPLF1_d28 = "0b" & toBinary((.Data(6) And &HC0) >> 6, 2)
                            ui_lblDPLFSC = "0b" & toBinary(.Data(7), 8)
                        ' Any other index, including -1 when the combo box has no selection,
                        ' leaves every view label as it was.
                        Case Else
                    End Select
                End With
            End If
        End With
    End Sub
End Module
