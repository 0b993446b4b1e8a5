Partial Module modProcessUI

    ''' <summary>
    ''' Updates the output and valve status flags for the current HardwareID from one received
    ''' message. It then refreshes the 28 field labels and the byte-7 label in the format chosen in
    ''' cbViewType.
    ''' </summary>
    Public Sub Process_MSG_J939_DPLF1()
        ' Without any received messages there is nothing to look up, so all flags and labels keep
        ' their current values.
        If IncomingCANMessages.Count = 0 Then
            Exit Sub
        End If
        ' The With block is needed only for .cbViewType further down. The ui_ names are written
        ' without a leading dot, so they are not reached through Form1 by this block.
        With Form1
            ' Builds the lookup key for this message from the four ID bytes, plus AddressOffset on
            ' the last one. BitConverter reads the array low byte first on little-endian Windows,
            ' so MSG_J939_DPLF1(0) becomes the most significant byte. For example, bytes {0, 1, 2,
            ' 3} with offset 0 give {3, 2, 1, 0}, which reads as &H00010203 = 66051 and makes the
            ' key "66051". Str puts a leading space before non-negative numbers, and Trim removes
            ' it so the key matches the stored decimal string. MSG_J939_DPLF1(3) + AddressOffset
            ' must stay within 0–255 to fit in one byte of the array.
            Dim PGN As String = Trim(Str(BitConverter.ToUInt32((New Byte() {MSG_J939_DPLF1(3) + AddressOffset, MSG_J939_DPLF1(2), MSG_J939_DPLF1(1), MSG_J939_DPLF1(0)}), 0)))
            ' When no message with this key has arrived, the method returns before touching any
            ' flag or label.
            If IncomingCANMessages.Contains(PGN) = False Then
                Exit Sub
            End If
            ' msg is fetched with the same key that was just tested, so this lookup runs only for
            ' a key already in the collection. The flag cases below read msg.Data at indexes 2
            ' through 5 at most. The display block reads every index from 0 through 7.
            Dim msg As CAN_Message = IncomingCANMessages(PGN)

            ' HardwareID decides which flags this message updates and which data bits feed them.
            ' Any flag a case does not assign keeps its previous value, including values left by a
            ' message handled under another HardwareID. IDs with no case, and cases 6, 43 and 44,
            ' change no flags. In every case the display update below still runs.
            Select Case HardwareID
                ' Case 1 writes twelve flags in all: eight output flags from bytes 2 and 3, and
                ' four valve flags from bytes 4 and 5.
                Case 1
                    ' Each flag comes from one two-bit field and is set only when that field
                    ' equals 01. The values 00, 10 and 11 all clear it. For example, Data(2) =
                    ' &H19 (0001 1001) gives 1A = 1, 1B = 0 (field 10), 2A = 1 and 2B = 0.
                    If (msg.Data(2) And &H3) = &H1 Then
                        ' Output flags take the numbers 1 and 0, while the valve flags further
                        ' down take True and False. Masking with &H3 clears the other six bits, so
                        ' the comparison sees only bits 0-1 of byte 2.
                        ui_outStat1A = 1
                    Else
                        ui_outStat1A = 0
                    End If

                    ' &H4 is the pattern 01 moved up into bits 2-3, so the mask and the target
                    ' line up. For example, Data(2) = &H0D (0000 1101) gives &H0D And &HC = &HC,
                    ' which is not &H4. 1B is therefore cleared even though both of its bits are
                    ' set, while the same byte gives 1A = 1.
                    If (msg.Data(2) And &HC) = &H4 Then
                        ui_outStat1B = 1
                    Else
                        ui_outStat1B = 0
                    End If

                    ' &H10 is 01 in bits 4-5. For example, Data(2) = &H30 masks to &H30, which is
                    ' field 11, and clears 2A.
                    If (msg.Data(2) And &H30) = &H10 Then
                        ui_outStat2A = 1
                    Else
                        ui_outStat2A = 0
                    End If

                    ' &H40 is 01 in bits 6-7. For example, Data(2) = &H80 masks to &H80, which is
                    ' field 10, and clears 2B.
                    If (msg.Data(2) And &HC0) = &H40 Then
                        ui_outStat2B = 1
                    Else
                        ui_outStat2B = 0
                    End If

                    ' Byte 3 repeats the byte 2 layout one flag pair higher: bits 0-1 feed 3A,
                    ' bits 2-3 feed 3B, bits 4-5 feed 4A and bits 6-7 feed 4B.
                    If (msg.Data(3) And &H3) = &H1 Then
                        ui_outStat3A = 1
                    Else
                        ui_outStat3A = 0
                    End If

                    If (msg.Data(3) And &HC) = &H4 Then
                        ui_outStat3B = 1
                    Else
                        ui_outStat3B = 0
                    End If

                    If (msg.Data(3) And &H30) = &H10 Then
                        ui_outStat4A = 1
                    Else
                        ui_outStat4A = 0
                    End If

                    ' 4B uses the top two bits of byte 3. For example, Data(3) = &H40 sets 4B and
                    ' clears 3A, 3B and 4A, because the lower three fields are 00.
                    If (msg.Data(3) And &HC0) = &H40 Then
                        ui_outStat4B = 1
                    Else
                        ui_outStat4B = 0
                    End If

                    ' This model takes valve flags 5–8 only from bits 0-1 and 4-5 of bytes 4 and
                    ' 5. Bits 2-3 and 6-7 of those bytes are ignored. Valve flags 1–4 and output
                    ' flags 5A–8B are not written for this model.
                    If (msg.Data(4) And &H3) = &H1 Then
                        ' For example, Data(4) = &H11 (0001 0001) sets valve 5 and valve 6 True.
                        ' Data(4) = &H1D gives the same result, because its bits 2-3 hold 11 and
                        ' are never tested.
                        ui_valSPStat5 = True
                    Else
                        ui_valSPStat5 = False
                    End If

                    If (msg.Data(4) And &H30) = &H10 Then
                        ui_valSPStat6 = True
                    Else
                        ui_valSPStat6 = False
                    End If

                    ' Byte 5 uses the same two bit positions for valves 7 and 8 that byte 4 uses
                    ' for valves 5 and 6.
                    If (msg.Data(5) And &H3) = &H1 Then
                        ui_valSPStat7 = True
                    Else
                        ui_valSPStat7 = False
                    End If

                    If (msg.Data(5) And &H30) = &H10 Then
                        ui_valSPStat8 = True
                    Else
                        ui_valSPStat8 = False
                    End If
                ' Valve flags 1–8 come from bits 0-1 and 4-5 of bytes 2 through 5, two flags per
                ' byte. Bits 2-3 and 6-7 are ignored, and no output flag is written.
                Case 2
                    ' For example, Data(2) = &H10 gives valve 1 False, because bits 0-1 are 00,
                    ' and valve 2 True, because bits 4-5 are 01.
                    If (msg.Data(2) And &H3) = &H1 Then
                        ui_valSPStat1 = True
                    Else
                        ui_valSPStat1 = False
                    End If

                    If (msg.Data(2) And &H30) = &H10 Then
                        ui_valSPStat2 = True
                    Else
                        ui_valSPStat2 = False
                    End If

                    ' For example, Data(3) = &H31 (0011 0001) gives valve 3 True and valve 4
                    ' False, because bits 4-5 hold 11.
                    If (msg.Data(3) And &H3) = &H1 Then
                        ui_valSPStat3 = True
                    Else
                        ui_valSPStat3 = False
                    End If

                    If (msg.Data(3) And &H30) = &H10 Then
                        ui_valSPStat4 = True
                    Else
                        ui_valSPStat4 = False
                    End If

                    ' Valves 5–8 use the same bytes and bit positions as in Case 1. The same
                    ' message therefore gives the same four valve values under HardwareID 1 and 2.
                    If (msg.Data(4) And &H3) = &H1 Then
                        ui_valSPStat5 = True
                    Else
                        ui_valSPStat5 = False
                    End If

                    If (msg.Data(4) And &H30) = &H10 Then
                        ui_valSPStat6 = True
                    Else
                        ui_valSPStat6 = False
                    End If

                    If (msg.Data(5) And &H3) = &H1 Then
                        ui_valSPStat7 = True
                    Else
                        ui_valSPStat7 = False
                    End If

                    If (msg.Data(5) And &H30) = &H10 Then
                        ui_valSPStat8 = True
                    Else
                        ui_valSPStat8 = False
                    End If
                ' Fills all sixteen output flags from bytes 2 through 5, four fields per byte in
                ' low-to-high bit order. Cases 4 and 5 use the same mapping.
                Case 3
                    ' For example, Data(5) = &H55 (0101 0101) sets 7A, 7B, 8A and 8B to 1, while
                    ' Data(5) = &HFF, where every field is 11, sets all four to 0.
                    If (msg.Data(2) And &H3) = &H1 Then
                        ui_outStat1A = 1
                    Else
                        ui_outStat1A = 0
                    End If

                    If (msg.Data(2) And &HC) = &H4 Then
                        ui_outStat1B = 1
                    Else
                        ui_outStat1B = 0
                    End If

                    If (msg.Data(2) And &H30) = &H10 Then
                        ui_outStat2A = 1
                    Else
                        ui_outStat2A = 0
                    End If

                    If (msg.Data(2) And &HC0) = &H40 Then
                        ui_outStat2B = 1
                    Else
                        ui_outStat2B = 0
                    End If

                    If (msg.Data(3) And &H3) = &H1 Then
                        ui_outStat3A = 1
                    Else
                        ui_outStat3A = 0
                    End If

                    If (msg.Data(3) And &HC) = &H4 Then
                        ui_outStat3B = 1
                    Else
                        ui_outStat3B = 0
                    End If

                    If (msg.Data(3) And &H30) = &H10 Then
                        ui_outStat4A = 1
                    Else
                        ui_outStat4A = 0
                    End If

                    If (msg.Data(3) And &HC0) = &H40 Then
                        ui_outStat4B = 1
                    Else
                        ui_outStat4B = 0
                    End If

                    ' Byte 4 gives 5A–6B in the same order that byte 2 gives 1A–2B. Byte b feeds
                    ' flag numbers 2(b-2)+1 and 2(b-2)+2, so byte 4 gives 5 and 6.
                    If (msg.Data(4) And &H3) = &H1 Then
                        ui_outStat5A = 1
                    Else
                        ui_outStat5A = 0
                    End If

                    If (msg.Data(4) And &HC) = &H4 Then
                        ui_outStat5B = 1
                    Else
                        ui_outStat5B = 0
                    End If

                    If (msg.Data(4) And &H30) = &H10 Then
                        ui_outStat6A = 1
                    Else
                        ui_outStat6A = 0
                    End If

                    If (msg.Data(4) And &HC0) = &H40 Then
                        ui_outStat6B = 1
                    Else
                        ui_outStat6B = 0
                    End If

                    ' Byte 5 fills the last four output flags, 7A through 8B, which completes all
                    ' sixteen.
                    If (msg.Data(5) And &H3) = &H1 Then
                        ui_outStat7A = 1
                    Else
                        ui_outStat7A = 0
                    End If

                    If (msg.Data(5) And &HC) = &H4 Then
                        ui_outStat7B = 1
                    Else
                        ui_outStat7B = 0
                    End If

                    If (msg.Data(5) And &H30) = &H10 Then
                        ui_outStat8A = 1
                    Else
                        ui_outStat8A = 0
                    End If

                    If (msg.Data(5) And &HC0) = &H40 Then
                        ui_outStat8B = 1
                    Else
                        ui_outStat8B = 0
                    End If
                ' Case 4 repeats the Case 3 assignments line for line. A change to this mapping
                ' has to be made in Cases 3, 4 and 5 to keep the three models alike.
                Case 4
                    If (msg.Data(2) And &H3) = &H1 Then
                        ui_outStat1A = 1
                    Else
                        ui_outStat1A = 0
                    End If

                    If (msg.Data(2) And &HC) = &H4 Then
                        ui_outStat1B = 1
                    Else
                        ui_outStat1B = 0
                    End If

                    If (msg.Data(2) And &H30) = &H10 Then
                        ui_outStat2A = 1
                    Else
                        ui_outStat2A = 0
                    End If

                    If (msg.Data(2) And &HC0) = &H40 Then
                        ui_outStat2B = 1
                    Else
                        ui_outStat2B = 0
                    End If

                    If (msg.Data(3) And &H3) = &H1 Then
                        ui_outStat3A = 1
                    Else
                        ui_outStat3A = 0
                    End If

                    If (msg.Data(3) And &HC) = &H4 Then
                        ui_outStat3B = 1
                    Else
                        ui_outStat3B = 0
                    End If

                    If (msg.Data(3) And &H30) = &H10 Then
                        ui_outStat4A = 1
                    Else
                        ui_outStat4A = 0
                    End If

                    If (msg.Data(3) And &HC0) = &H40 Then
                        ui_outStat4B = 1
                    Else
                        ui_outStat4B = 0
                    End If

                    If (msg.Data(4) And &H3) = &H1 Then
                        ui_outStat5A = 1
                    Else
                        ui_outStat5A = 0
                    End If

                    If (msg.Data(4) And &HC) = &H4 Then
                        ui_outStat5B = 1
                    Else
                        ui_outStat5B = 0
                    End If

                    If (msg.Data(4) And &H30) = &H10 Then
                        ui_outStat6A = 1
                    Else
                        ui_outStat6A = 0
                    End If

                    If (msg.Data(4) And &HC0) = &H40 Then
                        ui_outStat6B = 1
                    Else
                        ui_outStat6B = 0
                    End If

                    If (msg.Data(5) And &H3) = &H1 Then
                        ui_outStat7A = 1
                    Else
                        ui_outStat7A = 0
                    End If

                    If (msg.Data(5) And &HC) = &H4 Then
                        ui_outStat7B = 1
                    Else
                        ui_outStat7B = 0
                    End If

                    If (msg.Data(5) And &H30) = &H10 Then
                        ui_outStat8A = 1
                    Else
                        ui_outStat8A = 0
                    End If

                    If (msg.Data(5) And &HC0) = &H40 Then
                        ui_outStat8B = 1
                    Else
                        ui_outStat8B = 0
                    End If
                ' These are the same sixteen assignments as in Cases 3 and 4, from bytes 2 through
                ' 5.
                Case 5
                    If (msg.Data(2) And &H3) = &H1 Then
                        ui_outStat1A = 1
                    Else
                        ui_outStat1A = 0
                    End If

                    If (msg.Data(2) And &HC) = &H4 Then
                        ui_outStat1B = 1
                    Else
                        ui_outStat1B = 0
                    End If

                    If (msg.Data(2) And &H30) = &H10 Then
                        ui_outStat2A = 1
                    Else
                        ui_outStat2A = 0
                    End If

                    If (msg.Data(2) And &HC0) = &H40 Then
                        ui_outStat2B = 1
                    Else
                        ui_outStat2B = 0
                    End If

                    If (msg.Data(3) And &H3) = &H1 Then
                        ui_outStat3A = 1
                    Else
                        ui_outStat3A = 0
                    End If

                    If (msg.Data(3) And &HC) = &H4 Then
                        ui_outStat3B = 1
                    Else
                        ui_outStat3B = 0
                    End If

                    If (msg.Data(3) And &H30) = &H10 Then
                        ui_outStat4A = 1
                    Else
                        ui_outStat4A = 0
                    End If

                    If (msg.Data(3) And &HC0) = &H40 Then
                        ui_outStat4B = 1
                    Else
                        ui_outStat4B = 0
                    End If

                    If (msg.Data(4) And &H3) = &H1 Then
                        ui_outStat5A = 1
                    Else
                        ui_outStat5A = 0
                    End If

                    If (msg.Data(4) And &HC) = &H4 Then
                        ui_outStat5B = 1
                    Else
                        ui_outStat5B = 0
                    End If

                    If (msg.Data(4) And &H30) = &H10 Then
                        ui_outStat6A = 1
                    Else
                        ui_outStat6A = 0
                    End If

                    If (msg.Data(4) And &HC0) = &H40 Then
                        ui_outStat6B = 1
                    Else
                        ui_outStat6B = 0
                    End If

                    If (msg.Data(5) And &H3) = &H1 Then
                        ui_outStat7A = 1
                    Else
                        ui_outStat7A = 0
                    End If

                    If (msg.Data(5) And &HC) = &H4 Then
                        ui_outStat7B = 1
                    Else
                        ui_outStat7B = 0
                    End If

                    If (msg.Data(5) And &H30) = &H10 Then
                        ui_outStat8A = 1
                    Else
                        ui_outStat8A = 0
                    End If

                    If (msg.Data(5) And &HC0) = &H40 Then
                        ui_outStat8B = 1
                    Else
                        ui_outStat8B = 0
                    End If
                ' In this layout each byte alternates valve and output fields. Bits 0-1 and 4-5
                ' set valve flags, and bits 2-3 and 6-7 set the "A" output flags. The "B" output
                ' flags are never written here.
                Case 7
                    ' For example, Data(2) = &H45 (0100 0101) gives valve 1 True (bits 0-1 are 01)
                    ' and 1A = 1 (bits 2-3 are 01). It also gives valve 2 False (bits 4-5 are 00)
                    ' and 2A = 1 (bits 6-7 are 01).
                    If (msg.Data(2) And &H3) = &H1 Then
                        ui_valSPStat1 = True
                    Else
                        ui_valSPStat1 = False
                    End If

                    ' Bits 2-3 feed 1A here, whereas in Cases 1, 3, 4 and 5 the same bits feed 1B.
                    If (msg.Data(2) And &HC) = &H4 Then
                        ui_outStat1A = 1
                    Else
                        ui_outStat1A = 0
                    End If

                    If (msg.Data(2) And &H30) = &H10 Then
                        ui_valSPStat2 = True
                    Else
                        ui_valSPStat2 = False
                    End If

                    If (msg.Data(2) And &HC0) = &H40 Then
                        ui_outStat2A = 1
                    Else
                        ui_outStat2A = 0
                    End If

                    If (msg.Data(3) And &H3) = &H1 Then
                        ui_valSPStat3 = True
                    Else
                        ui_valSPStat3 = False
                    End If

                    If (msg.Data(3) And &HC) = &H4 Then
                        ui_outStat3A = 1
                    Else
                        ui_outStat3A = 0
                    End If

                    If (msg.Data(3) And &H30) = &H10 Then
                        ui_valSPStat4 = True
                    Else
                        ui_valSPStat4 = False
                    End If

                    If (msg.Data(3) And &HC0) = &H40 Then
                        ui_outStat4A = 1
                    Else
                        ui_outStat4A = 0
                    End If

                    ' Byte 4 continues the alternation, giving valves 5 and 6 and outputs 5A and
                    ' 6A.
                    If (msg.Data(4) And &H3) = &H1 Then
                        ui_valSPStat5 = True
                    Else
                        ui_valSPStat5 = False
                    End If

                    If (msg.Data(4) And &HC) = &H4 Then
                        ui_outStat5A = 1
                    Else
                        ui_outStat5A = 0
                    End If

                    If (msg.Data(4) And &H30) = &H10 Then
                        ui_valSPStat6 = True
                    Else
                        ui_valSPStat6 = False
                    End If

                    If (msg.Data(4) And &HC0) = &H40 Then
                        ui_outStat6A = 1
                    Else
                        ui_outStat6A = 0
                    End If

                    ' For example, Data(5) = &H44 (0100 0100) gives valves 7 and 8 False while 7A
                    ' and 8A are set to 1.
                    If (msg.Data(5) And &H3) = &H1 Then
                        ui_valSPStat7 = True
                    Else
                        ui_valSPStat7 = False
                    End If

                    If (msg.Data(5) And &HC) = &H4 Then
                        ui_outStat7A = 1
                    Else
                        ui_outStat7A = 0
                    End If

                    If (msg.Data(5) And &H30) = &H10 Then
                        ui_valSPStat8 = True
                    Else
                        ui_valSPStat8 = False
                    End If

                    If (msg.Data(5) And &HC0) = &H40 Then
                        ui_outStat8A = 1
                    Else
                        ui_outStat8A = 0
                    End If
                ' Only bytes 2 and 3 are read, setting output flags 1A–4B. Flags 5A–8B keep their
                ' previous values. Cases 45 and 81 use the same mapping.
                Case 41
                    ' For example, Data(2) = &H41 (0100 0001) sets 1A = 1 and 2B = 1, and clears
                    ' 1B and 2A.
                    If (msg.Data(2) And &H3) = &H1 Then
                        ui_outStat1A = 1
                    Else
                        ui_outStat1A = 0
                    End If

                    If (msg.Data(2) And &HC) = &H4 Then
                        ui_outStat1B = 1
                    Else
                        ui_outStat1B = 0
                    End If

                    If (msg.Data(2) And &H30) = &H10 Then
                        ui_outStat2A = 1
                    Else
                        ui_outStat2A = 0
                    End If

                    If (msg.Data(2) And &HC0) = &H40 Then
                        ui_outStat2B = 1
                    Else
                        ui_outStat2B = 0
                    End If

                    ' Byte 3 feeds 3A–4B. Bytes 4 and 5 are not read under this HardwareID, so
                    ' their fields appear only in the display labels.
                    If (msg.Data(3) And &H3) = &H1 Then
                        ui_outStat3A = 1
                    Else
                        ui_outStat3A = 0
                    End If

                    If (msg.Data(3) And &HC) = &H4 Then
                        ui_outStat3B = 1
                    Else
                        ui_outStat3B = 0
                    End If

                    If (msg.Data(3) And &H30) = &H10 Then
                        ui_outStat4A = 1
                    Else
                        ui_outStat4A = 0
                    End If

                    If (msg.Data(3) And &HC0) = &H40 Then
                        ui_outStat4B = 1
                    Else
                        ui_outStat4B = 0
                    End If

                ' Unlike the other layouts, this one ignores bytes 2 and 3. Valve flags 1–4 come
                ' from the upper two fields of byte 4 and the lower two fields of byte 5.
                Case 42
                    ' For example, Data(4) = &H50 (0101 0000) sets valves 1 and 2 True. Bits 0-3
                    ' of byte 4 and bits 4-7 of byte 5 affect no flag in this case.
                    If (msg.Data(4) And &H30) = &H10 Then
                        ui_valSPStat1 = True
                    Else
                        ui_valSPStat1 = False
                    End If

                    If (msg.Data(4) And &HC0) = &H40 Then
                        ui_valSPStat2 = True
                    Else
                        ui_valSPStat2 = False
                    End If

                    ' For example, Data(5) = &H05 (0000 0101) sets valves 3 and 4 True.
                    If (msg.Data(5) And &H3) = &H1 Then
                        ui_valSPStat3 = True
                    Else
                        ui_valSPStat3 = False
                    End If

                    If (msg.Data(5) And &HC) = &H4 Then
                        ui_valSPStat4 = True
                    Else
                        ui_valSPStat4 = False
                    End If

                ' These are the same eight assignments as in Case 41, from bytes 2 and 3 only.
                Case 45
                    If (msg.Data(2) And &H3) = &H1 Then
                        ui_outStat1A = 1
                    Else
                        ui_outStat1A = 0
                    End If

                    If (msg.Data(2) And &HC) = &H4 Then
                        ui_outStat1B = 1
                    Else
                        ui_outStat1B = 0
                    End If

                    If (msg.Data(2) And &H30) = &H10 Then
                        ui_outStat2A = 1
                    Else
                        ui_outStat2A = 0
                    End If

                    If (msg.Data(2) And &HC0) = &H40 Then
                        ui_outStat2B = 1
                    Else
                        ui_outStat2B = 0
                    End If

                    If (msg.Data(3) And &H3) = &H1 Then
                        ui_outStat3A = 1
                    Else
                        ui_outStat3A = 0
                    End If

                    If (msg.Data(3) And &HC) = &H4 Then
                        ui_outStat3B = 1
                    Else
                        ui_outStat3B = 0
                    End If

                    If (msg.Data(3) And &H30) = &H10 Then
                        ui_outStat4A = 1
                    Else
                        ui_outStat4A = 0
                    End If

                    If (msg.Data(3) And &HC0) = &H40 Then
                        ui_outStat4B = 1
                    Else
                        ui_outStat4B = 0
                    End If

                ' These are again the Case 41 assignments for output flags 1A–4B. Output flags
                ' 5A–8B and every valve flag are left unchanged.
                Case 81
                    If (msg.Data(2) And &H3) = &H1 Then
                        ui_outStat1A = 1
                    Else
                        ui_outStat1A = 0
                    End If

                    If (msg.Data(2) And &HC) = &H4 Then
                        ui_outStat1B = 1
                    Else
                        ui_outStat1B = 0
                    End If

                    If (msg.Data(2) And &H30) = &H10 Then
                        ui_outStat2A = 1
                    Else
                        ui_outStat2A = 0
                    End If

                    If (msg.Data(2) And &HC0) = &H40 Then
                        ui_outStat2B = 1
                    Else
                        ui_outStat2B = 0
                    End If

                    If (msg.Data(3) And &H3) = &H1 Then
                        ui_outStat3A = 1
                    Else
                        ui_outStat3A = 0
                    End If

                    If (msg.Data(3) And &HC) = &H4 Then
                        ui_outStat3B = 1
                    Else
                        ui_outStat3B = 0
                    End If

                    If (msg.Data(3) And &H30) = &H10 Then
                        ui_outStat4A = 1
                    Else
                        ui_outStat4A = 0
                    End If

                    If (msg.Data(3) And &HC0) = &H40 Then
                        ui_outStat4B = 1
                    Else
                        ui_outStat4B = 0
                    End If

                ' These models have no flag mapping, so only the display fields below are
                ' refreshed for them.
                Case 6
                ' Visual Basic Case blocks do not fall through, so each of these empty bodies ends
                ' the Select without running anything. With no Case Else, listing them has the
                ' same effect on the flags as leaving them out.
                Case 43
                Case 44
            End Select

            ' Shows bytes 0–6 as 28 two-bit fields, four per byte, starting with the low-order
            ' pair: d1 is bits 0-1 of byte 0 and d4 is bits 6-7. Byte 7 is shown whole in
            ' ui_lblDPLFSC. Index 0 is decimal, 1 is hex and 2 is binary. Any other index,
            ' including -1 when nothing is selected, leaves the labels as they were. Data(0)
            ' through Data(7) are all read, so the message must carry eight data bytes.
            Select Case .cbViewType.SelectedIndex
                ' Each two-bit field is masked and then shifted down, so every value lies in 0–3.
                ' For example, Data(0) = &HB4 (1011 0100) gives d1 = 0, d2 = 1, d3 = 3 and d4 = 2.
                Case 0
                    ' The mask and shift have already limited each value to 0–3 before CByte
                    ' converts it, so the conversion stays within Byte range. The lowest field of
                    ' each byte needs no shift.
                    ui_lblDPLF1_d1 = CByte(msg.Data(0) And &H3)
                    ' The >> 2 step drops bits 0-1 and moves bits 2-3 down to 0-1. For example,
                    ' Data(0) = &H0C gives (&H0C And &HC) >> 2 = 3.
                    ui_lblDPLF1_d2 = CByte((msg.Data(0) And &HC) >> 2)
                    ui_lblDPLF1_d3 = CByte((msg.Data(0) And &H30) >> 4)
                    ui_lblDPLF1_d4 = CByte((msg.Data(0) And &HC0) >> 6)
                    ' Field dn comes from byte (n-1)\4 at pair position (n-1) Mod 4. For example,
                    ' d22 gives 21\4 = 5 and 21 Mod 4 = 1, which is bits 2-3 of byte 5.
                    ui_lblDPLF1_d5 = CByte(msg.Data(1) And &H3)
                    ui_lblDPLF1_d6 = CByte((msg.Data(1) And &HC) >> 2)
                    ui_lblDPLF1_d7 = CByte((msg.Data(1) And &H30) >> 4)
                    ui_lblDPLF1_d8 = CByte((msg.Data(1) And &HC0) >> 6)
                    ' Fields d9–d24 come from bytes 2–5, the same bytes the flag mappings read.
                    ' Under Case 3, for example, d9 shows 1 exactly when ui_outStat1A is 1.
                    ui_lblDPLF1_d9 = CByte(msg.Data(2) And &H3)
                    ui_lblDPLF1_d10 = CByte((msg.Data(2) And &HC) >> 2)
                    ui_lblDPLF1_d11 = CByte((msg.Data(2) And &H30) >> 4)
                    ui_lblDPLF1_d12 = CByte((msg.Data(2) And &HC0) >> 6)
                    ui_lblDPLF1_d13 = CByte(msg.Data(3) And &H3)
                    ui_lblDPLF1_d14 = CByte((msg.Data(3) And &HC) >> 2)
                    ui_lblDPLF1_d15 = CByte((msg.Data(3) And &H30) >> 4)
                    ui_lblDPLF1_d16 = CByte((msg.Data(3) And &HC0) >> 6)
                    ' d17–d20 come from byte 4. Under Case 42, valve 1 follows d19 and valve 2
                    ' follows d20, and each valve is True only when its field shows 1.
                    ui_lblDPLF1_d17 = CByte(msg.Data(4) And &H3)
                    ui_lblDPLF1_d18 = CByte((msg.Data(4) And &HC) >> 2)
                    ui_lblDPLF1_d19 = CByte((msg.Data(4) And &H30) >> 4)
                    ui_lblDPLF1_d20 = CByte((msg.Data(4) And &HC0) >> 6)
                    ' d21–d24 come from byte 5. Under Case 7, valve 7 follows d21 and 7A follows
                    ' d22.
                    ui_lblDPLF1_d21 = CByte(msg.Data(5) And &H3)
                    ui_lblDPLF1_d22 = CByte((msg.Data(5) And &HC) >> 2)
                    ui_lblDPLF1_d23 = CByte((msg.Data(5) And &H30) >> 4)
                    ui_lblDPLF1_d24 = CByte((msg.Data(5) And &HC0) >> 6)
                    ' Bytes 0, 1 and 6 feed these labels only, because none of the flag mappings
                    ' above reads them.
                    ui_lblDPLF1_d25 = CByte(msg.Data(6) And &H3)
                    ui_lblDPLF1_d26 = CByte((msg.Data(6) And &HC) >> 2)
                    ui_lblDPLF1_d27 = CByte((msg.Data(6) And &H30) >> 4)
                    ui_lblDPLF1_d28 = CByte((msg.Data(6) And &HC0) >> 6)
                    ' Byte 7 is shown as its full value, 0–255, rather than split into fields.
                    ui_lblDPLFSC = msg.Data(7)
                ' The fields and their order match Case 0. Only the text form changes, with each
                ' value prefixed by "0x".
                Case 1
                    ' Hex adds no leading zeros, so each field shows a single digit from 0x0 to
                    ' 0x3. Byte 7 shows one or two digits, for example 0x5 rather than 0x05.
                    ui_lblDPLF1_d1 = "0x" & Hex(CByte(msg.Data(0) And &H3))
                    ' Field values 0–3 give the strings "0x0" through "0x3". For example, Data(0)
                    ' = &H08 gives (8 And &HC) >> 2 = 2, which is shown as "0x2".
                    ui_lblDPLF1_d2 = "0x" & Hex(CByte((msg.Data(0) And &HC) >> 2))
                    ui_lblDPLF1_d3 = "0x" & Hex(CByte((msg.Data(0) And &H30) >> 4))
                    ui_lblDPLF1_d4 = "0x" & Hex(CByte((msg.Data(0) And &HC0) >> 6))
                    ui_lblDPLF1_d5 = "0x" & Hex(CByte(msg.Data(1) And &H3))
                    ui_lblDPLF1_d6 = "0x" & Hex(CByte((msg.Data(1) And &HC) >> 2))
                    ui_lblDPLF1_d7 = "0x" & Hex(CByte((msg.Data(1) And &H30) >> 4))
                    ui_lblDPLF1_d8 = "0x" & Hex(CByte((msg.Data(1) And &HC0) >> 6))
                    ui_lblDPLF1_d9 = "0x" & Hex(CByte(msg.Data(2) And &H3))
                    ui_lblDPLF1_d10 = "0x" & Hex(CByte((msg.Data(2) And &HC) >> 2))
                    ui_lblDPLF1_d11 = "0x" & Hex(CByte((msg.Data(2) And &H30) >> 4))
                    ui_lblDPLF1_d12 = "0x" & Hex(CByte((msg.Data(2) And &HC0) >> 6))
                    ui_lblDPLF1_d13 = "0x" & Hex(CByte(msg.Data(3) And &H3))
                    ui_lblDPLF1_d14 = "0x" & Hex(CByte((msg.Data(3) And &HC) >> 2))
                    ui_lblDPLF1_d15 = "0x" & Hex(CByte((msg.Data(3) And &H30) >> 4))
                    ui_lblDPLF1_d16 = "0x" & Hex(CByte((msg.Data(3) And &HC0) >> 6))
                    ui_lblDPLF1_d17 = "0x" & Hex(CByte(msg.Data(4) And &H3))
                    ui_lblDPLF1_d18 = "0x" & Hex(CByte((msg.Data(4) And &HC) >> 2))
                    ui_lblDPLF1_d19 = "0x" & Hex(CByte((msg.Data(4) And &H30) >> 4))
                    ui_lblDPLF1_d20 = "0x" & Hex(CByte((msg.Data(4) And &HC0) >> 6))
                    ui_lblDPLF1_d21 = "0x" & Hex(CByte(msg.Data(5) And &H3))
                    ui_lblDPLF1_d22 = "0x" & Hex(CByte((msg.Data(5) And &HC) >> 2))
                    ui_lblDPLF1_d23 = "0x" & Hex(CByte((msg.Data(5) And &H30) >> 4))
                    ui_lblDPLF1_d24 = "0x" & Hex(CByte((msg.Data(5) And &HC0) >> 6))
                    ui_lblDPLF1_d25 = "0x" & Hex(CByte(msg.Data(6) And &H3))
                    ui_lblDPLF1_d26 = "0x" & Hex(CByte((msg.Data(6) And &HC) >> 2))
                    ui_lblDPLF1_d27 = "0x" & Hex(CByte((msg.Data(6) And &H30) >> 4))
                    ui_lblDPLF1_d28 = "0x" & Hex(CByte((msg.Data(6) And &HC0) >> 6))
                    ' Hex returns uppercase digits, so Data(7) = 200 shows as "0xC8".
                    ui_lblDPLFSC = "0x" & Hex(msg.Data(7))
                ' Each field is passed to toBinary with a width of 2 and then prefixed with "0b".
                Case 2
                    ' The lowest field in each byte needs only the &H3 mask and no shift, because
                    ' it already occupies bits 0-1.
                    ui_lblDPLF1_d1 = "0b" & toBinary(msg.Data(0) And &H3, 2)
                    ' The field is shifted down before it is passed, so toBinary receives 0–3
                    ' rather than the in-place value, which for this field would be 0, 4, 8 or
                    ' &HC.
                    ui_lblDPLF1_d2 = "0b" & toBinary(CByte((msg.Data(0) And &HC) >> 2), 2)
                    ui_lblDPLF1_d3 = "0b" & toBinary(CByte((msg.Data(0) And &H30) >> 4), 2)
                    ui_lblDPLF1_d4 = "0b" & toBinary(CByte((msg.Data(0) And &HC0) >> 6), 2)
                    ' As with d1, the lowest field of byte 1 is passed straight from the mask,
                    ' without CByte.
                    ui_lblDPLF1_d5 = "0b" & toBinary(msg.Data(1) And &H3, 2)
                    ui_lblDPLF1_d6 = "0b" & toBinary(CByte((msg.Data(1) And &HC) >> 2), 2)
                    ui_lblDPLF1_d7 = "0b" & toBinary(CByte((msg.Data(1) And &H30) >> 4), 2)
                    ui_lblDPLF1_d8 = "0b" & toBinary(CByte((msg.Data(1) And &HC0) >> 6), 2)
                    ui_lblDPLF1_d9 = "0b" & toBinary(msg.Data(2) And &H3, 2)
                    ui_lblDPLF1_d10 = "0b" & toBinary(CByte((msg.Data(2) And &HC) >> 2), 2)
                    ui_lblDPLF1_d11 = "0b" & toBinary(CByte((msg.Data(2) And &H30) >> 4), 2)
                    ui_lblDPLF1_d12 = "0b" & toBinary(CByte((msg.Data(2) And &HC0) >> 6), 2)
                    ui_lblDPLF1_d13 = "0b" & toBinary(msg.Data(3) And &H3, 2)
                    ui_lblDPLF1_d14 = "0b" & toBinary(CByte((msg.Data(3) And &HC) >> 2), 2)
                    ui_lblDPLF1_d15 = "0b" & toBinary(CByte((msg.Data(3) And &H30) >> 4), 2)
                    ui_lblDPLF1_d16 = "0b" & toBinary(CByte((msg.Data(3) And &HC0) >> 6), 2)
                    ui_lblDPLF1_d17 = "0b" & toBinary(msg.Data(4) And &H3, 2)
                    ui_lblDPLF1_d18 = "0b" & toBinary(CByte((msg.Data(4) And &HC) >> 2), 2)
                    ui_lblDPLF1_d19 = "0b" & toBinary(CByte((msg.Data(4) And &H30) >> 4), 2)
                    ui_lblDPLF1_d20 = "0b" & toBinary(CByte((msg.Data(4) And &HC0) >> 6), 2)
                    ui_lblDPLF1_d21 = "0b" & toBinary(msg.Data(5) And &H3, 2)
                    ui_lblDPLF1_d22 = "0b" & toBinary(CByte((msg.Data(5) And &HC) >> 2), 2)
                    ui_lblDPLF1_d23 = "0b" & toBinary(CByte((msg.Data(5) And &H30) >> 4), 2)
                    ui_lblDPLF1_d24 = "0b" & toBinary(CByte((msg.Data(5) And &HC0) >> 6), 2)
                    ' The last four fields come from byte 6, in the same low-to-high order as the
                    ' other bytes.
                    ui_lblDPLF1_d25 = "0b" & toBinary(msg.Data(6) And &H3, 2)
                    ui_lblDPLF1_d26 = "0b" & toBinary(CByte((msg.Data(6) And &HC) >> 2), 2)
                    ui_lblDPLF1_d27 = "0b" & toBinary(CByte((msg.Data(6) And &H30) >> 4), 2)
                    ' d28 is bits 6-7 of byte 6, the last two-bit field. For example, Data(6) =
                    ' &HC0 gives (&HC0 And &HC0) >> 6 = 3.
                    ui_lblDPLF1_d28 = "0b" & toBinary(CByte((msg.Data(6) And &HC0) >> 6), 2)
                    ' Byte 7 is passed with a width of 8, while each two-bit field above is passed
                    ' with a width of 2.
                    ui_lblDPLFSC = "0b" & toBinary(msg.Data(7), 8)
            End Select

        End With
    End Sub


End Module
