' Moves device configuration between the CANopen_Records table and Form1's controls and arrays.
' LoadCANopenSettings unpacks record subindices, which hold bit fields, nibble-packed port modes
' and scaled integers, into checkboxes, numeric controls, the form's Kp, Ki and AmpLimit arrays,
' and the PortConfig and Delta arrays. Send_CANopen_Configuration_1 goes the other way, making one
' SDO write per call, chosen by CO_ConfigState_1 for the group and CO_ConfigSubState_1 for the
' subindex. The send routine never changes either value except in its final state, so its caller
' must step them. HardwareID selects which fields exist and at which subindex, and both routines
' must use the same layout so that a load followed by a send writes back the same values.
Partial Module modCANopen

    ''' <summary>
    ''' Fills Form1 from the in-memory record table. PortConfig and Delta are not read through
    ''' Form1, so a send that runs without this load first packs whatever those arrays already hold.
    ''' </summary>
    Public Sub LoadCANopenSettings()

        'copies the records from the 'live' factory configuration data to the graphical interface

        With Form1

            ' Subindex 0 of these two records holds a single value each, copied to its control
            ' unscaled.
            .numInhibit.Value = CANopen_Records(I1015).SubIndex(0)
            .numHeartbeat.Value = CANopen_Records(I1017).SubIndex(0)
            ' Subindex 5 of each receive-PDO record is copied unscaled, and the five records map
            ' in order to numRPDO1 to numRPDO5.
            .numRPDO1.Value = CANopen_Records(I1400).SubIndex(5)
            .numRPDO2.Value = CANopen_Records(I1401).SubIndex(5)
            .numRPDO3.Value = CANopen_Records(I1402).SubIndex(5)
            .numRPDO4.Value = CANopen_Records(I1403).SubIndex(5)
            .numRPDO5.Value = CANopen_Records(I1404).SubIndex(5)

            ' The transmit-PDO controls map to different records by hardware. Heated_Mirror and
            ' Heated_Gauges fill numTPDO1 to numTPDO10 from records 1800 to 1809. Other hardware
            ' fills only numTPDO1 to numTPDO8, from 1804 to 180B, so numTPDO1 shows record 1804
            ' there and numTPDO9 and numTPDO10 are left as they were.
            Select Case HardwareID

                Case MCP.Heated_Mirror, MCP.Heated_Gauges

                    .numTPDO1.Value = CANopen_Records(I1800).SubIndex(5)
                    .numTPDO2.Value = CANopen_Records(I1801).SubIndex(5)
                    .numTPDO3.Value = CANopen_Records(I1802).SubIndex(5)
                    .numTPDO4.Value = CANopen_Records(I1803).SubIndex(5)
                    .numTPDO5.Value = CANopen_Records(I1804).SubIndex(5)
                    .numTPDO6.Value = CANopen_Records(I1805).SubIndex(5)
                    .numTPDO7.Value = CANopen_Records(I1806).SubIndex(5)
                    .numTPDO8.Value = CANopen_Records(I1807).SubIndex(5)
                    .numTPDO9.Value = CANopen_Records(I1808).SubIndex(5)
                    .numTPDO10.Value = CANopen_Records(I1809).SubIndex(5)

                Case Else

                    .numTPDO1.Value = CANopen_Records(I1804).SubIndex(5)
                    .numTPDO2.Value = CANopen_Records(I1805).SubIndex(5)
                    .numTPDO3.Value = CANopen_Records(I1806).SubIndex(5)
                    .numTPDO4.Value = CANopen_Records(I1807).SubIndex(5)
                    .numTPDO5.Value = CANopen_Records(I1808).SubIndex(5)
                    .numTPDO6.Value = CANopen_Records(I1809).SubIndex(5)
                    .numTPDO7.Value = CANopen_Records(I180A).SubIndex(5)
                    .numTPDO8.Value = CANopen_Records(I180B).SubIndex(5)

            End Select

            ' Subindices 1 and 2 of record 2000 are packed two-bit fields. Bits 0 to 1 hold fault
            ' reset in subindex 1 and 24 V in subindex 2, bits 2 to 3 hold raw AD, and bits 4 to 5
            ' hold sensor power. A box is checked only when its field equals exactly 1, so a field
            ' of 2 or 3 loads as unchecked; for example, subindex 2 = &H15 checks 24 V, raw AD and
            ' sensor power.
            If (CANopen_Records(I2000).SubIndex(1) And &H3) = 1 Then .cbFaultReset.Checked = True Else .cbFaultReset.Checked = False
            If (CANopen_Records(I2000).SubIndex(2) And &H3) = 1 Then .cb24v.Checked = True Else .cb24v.Checked = False
            If (CANopen_Records(I2000).SubIndex(2) And &HC) = 4 Then .cbADRaw.Checked = True Else .cbADRaw.Checked = False

            ' From subindex 3 on, the layout of record 2000 depends on hardware. The user ID sits
            ' at subindex 5, 4 or 3, after however many mode fields come first, and this must
            ' match state 1 of the send routine. Hardware values not listed load none of these
            ' fields.
            Select Case HardwareID

                Case MCP.Heated_Mirror

                    If (CANopen_Records(I2000).SubIndex(2) And &H30) = &H10 Then .cbSensorPower.Checked = True Else .cbSensorPower.Checked = False

                    ' Stored mode numbers are used directly as list positions, so mode 0 selects
                    ' the first entry.
                    .cbOutMode.SelectedIndex = CANopen_Records(I2000).SubIndex(3)
                    .cbInMode.SelectedIndex = CANopen_Records(I2000).SubIndex(4)
                    .numUserID.Value = CANopen_Records(I2000).SubIndex(5)

                Case MCP.Heated_Gauges

                    If (CANopen_Records(I2000).SubIndex(2) And &H30) = &H10 Then .cbSensorPower.Checked = True Else .cbSensorPower.Checked = False

                    .cbInMode.SelectedIndex = CANopen_Records(I2000).SubIndex(3)
                    .numUserID.Value = CANopen_Records(I2000).SubIndex(4)

                Case MCP.Heated_Wiper

                    .cbOutMode.SelectedIndex = CANopen_Records(I2000).SubIndex(3)
                    .numUserID.Value = CANopen_Records(I2000).SubIndex(4)

                Case MCP.Punching

                    .cbOutMode.SelectedIndex = CANopen_Records(I2000).SubIndex(3)
                    .numUserID.Value = CANopen_Records(I2000).SubIndex(4)

                Case MCP.Stand_Alone_AD

                    .numUserID.Value = CANopen_Records(I2000).SubIndex(3)

            End Select

            ' Record 2001 holds sixteen port modes as nibbles, two per subindex with the low
            ' nibble first. For example, subindex 1 = &H21 gives PortConfig(0) = 1 and
            ' PortConfig(1) = 2. Punching and the default case decode the same way.
            Select Case HardwareID

                Case MCP.Punching

                    PortConfig(0) = CANopen_Records(I2001).SubIndex(1) And &HF
                    PortConfig(1) = (CANopen_Records(I2001).SubIndex(1) >> 4) And &HF

                    PortConfig(2) = CANopen_Records(I2001).SubIndex(2) And &HF
                    PortConfig(3) = (CANopen_Records(I2001).SubIndex(2) >> 4) And &HF

                    PortConfig(4) = CANopen_Records(I2001).SubIndex(3) And &HF
                    PortConfig(5) = (CANopen_Records(I2001).SubIndex(3) >> 4) And &HF

                    PortConfig(6) = CANopen_Records(I2001).SubIndex(4) And &HF
                    PortConfig(7) = (CANopen_Records(I2001).SubIndex(4) >> 4) And &HF

                    PortConfig(8) = CANopen_Records(I2001).SubIndex(5) And &HF
                    PortConfig(9) = (CANopen_Records(I2001).SubIndex(5) >> 4) And &HF

                    PortConfig(10) = CANopen_Records(I2001).SubIndex(6) And &HF
                    PortConfig(11) = (CANopen_Records(I2001).SubIndex(6) >> 4) And &HF

                    PortConfig(12) = CANopen_Records(I2001).SubIndex(7) And &HF
                    PortConfig(13) = (CANopen_Records(I2001).SubIndex(7) >> 4) And &HF

                    PortConfig(14) = CANopen_Records(I2001).SubIndex(8) And &HF
                    PortConfig(15) = (CANopen_Records(I2001).SubIndex(8) >> 4) And &HF

                Case MCP.Stand_Alone_AD

                    ' Stand_Alone_AD ignores record 2001 and sets every port mode to 1. State 2 of
                    ' the send routine skips this hardware, so these values are never written
                    ' back.
                    PortConfig(0) = 1
                    PortConfig(1) = 1
                    PortConfig(2) = 1
                    PortConfig(3) = 1
                    PortConfig(4) = 1
                    PortConfig(5) = 1
                    PortConfig(6) = 1
                    PortConfig(7) = 1
                    PortConfig(8) = 1
                    PortConfig(9) = 1
                    PortConfig(10) = 1
                    PortConfig(11) = 1
                    PortConfig(12) = 1
                    PortConfig(13) = 1
                    PortConfig(14) = 1
                    PortConfig(15) = 1

                Case Else

                    PortConfig(0) = CANopen_Records(I2001).SubIndex(1) And &HF
                    PortConfig(1) = (CANopen_Records(I2001).SubIndex(1) >> 4) And &HF

                    PortConfig(2) = CANopen_Records(I2001).SubIndex(2) And &HF
                    PortConfig(3) = (CANopen_Records(I2001).SubIndex(2) >> 4) And &HF

                    PortConfig(4) = CANopen_Records(I2001).SubIndex(3) And &HF
                    PortConfig(5) = (CANopen_Records(I2001).SubIndex(3) >> 4) And &HF

                    PortConfig(6) = CANopen_Records(I2001).SubIndex(4) And &HF
                    PortConfig(7) = (CANopen_Records(I2001).SubIndex(4) >> 4) And &HF

                    PortConfig(8) = CANopen_Records(I2001).SubIndex(5) And &HF
                    PortConfig(9) = (CANopen_Records(I2001).SubIndex(5) >> 4) And &HF

                    PortConfig(10) = CANopen_Records(I2001).SubIndex(6) And &HF
                    PortConfig(11) = (CANopen_Records(I2001).SubIndex(6) >> 4) And &HF

                    PortConfig(12) = CANopen_Records(I2001).SubIndex(7) And &HF
                    PortConfig(13) = (CANopen_Records(I2001).SubIndex(7) >> 4) And &HF

                    PortConfig(14) = CANopen_Records(I2001).SubIndex(8) And &HF
                    PortConfig(15) = (CANopen_Records(I2001).SubIndex(8) >> 4) And &HF

            End Select

            'PI
            .Kp(0) = CANopen_Records(I2002).SubIndex(1) / 100
            ' Record 2002 holds sixteen Kp/Ki pairs as integers in hundredths, with Kp at odd
            ' subindices and Ki at even ones, so a stored 125 loads as 1.25. All sixteen pairs
            ' load whatever the hardware, although state 3 of the send routine writes back only
            ' some of them.
            .Ki(0) = CANopen_Records(I2002).SubIndex(2) / 100
            .Kp(1) = CANopen_Records(I2002).SubIndex(3) / 100
            .Ki(1) = CANopen_Records(I2002).SubIndex(4) / 100
            .Kp(2) = CANopen_Records(I2002).SubIndex(5) / 100
            .Ki(2) = CANopen_Records(I2002).SubIndex(6) / 100
            .Kp(3) = CANopen_Records(I2002).SubIndex(7) / 100
            .Ki(3) = CANopen_Records(I2002).SubIndex(8) / 100
            .Kp(4) = CANopen_Records(I2002).SubIndex(9) / 100
            .Ki(4) = CANopen_Records(I2002).SubIndex(10) / 100
            .Kp(5) = CANopen_Records(I2002).SubIndex(11) / 100
            .Ki(5) = CANopen_Records(I2002).SubIndex(12) / 100
            .Kp(6) = CANopen_Records(I2002).SubIndex(13) / 100
            .Ki(6) = CANopen_Records(I2002).SubIndex(14) / 100
            .Kp(7) = CANopen_Records(I2002).SubIndex(15) / 100
            .Ki(7) = CANopen_Records(I2002).SubIndex(16) / 100
            .Kp(8) = CANopen_Records(I2002).SubIndex(17) / 100
            .Ki(8) = CANopen_Records(I2002).SubIndex(18) / 100
            .Kp(9) = CANopen_Records(I2002).SubIndex(19) / 100
            .Ki(9) = CANopen_Records(I2002).SubIndex(20) / 100
            .Kp(10) = CANopen_Records(I2002).SubIndex(21) / 100
            .Ki(10) = CANopen_Records(I2002).SubIndex(22) / 100
            .Kp(11) = CANopen_Records(I2002).SubIndex(23) / 100
            .Ki(11) = CANopen_Records(I2002).SubIndex(24) / 100
            .Kp(12) = CANopen_Records(I2002).SubIndex(25) / 100
            .Ki(12) = CANopen_Records(I2002).SubIndex(26) / 100
            .Kp(13) = CANopen_Records(I2002).SubIndex(27) / 100
            .Ki(13) = CANopen_Records(I2002).SubIndex(28) / 100
            .Kp(14) = CANopen_Records(I2002).SubIndex(29) / 100
            .Ki(14) = CANopen_Records(I2002).SubIndex(30) / 100
            .Kp(15) = CANopen_Records(I2002).SubIndex(31) / 100
            .Ki(15) = CANopen_Records(I2002).SubIndex(32) / 100

            ' Current limits are stored in tenths, so a stored 25 loads as an AmpLimit of 2.5.
            .AmpLimit(0) = CANopen_Records(I2004).SubIndex(1) / 10
            .AmpLimit(1) = CANopen_Records(I2004).SubIndex(2) / 10

            ' numFreq comes from subindex 0 of record 3000, the same place state 7 writes it back
            ' to.
            .numFreq.Value = CANopen_Records(I3000).SubIndex(0)

            ' Any non-zero value checks the save box, while the send side only ever writes 1 or 0.
            If CANopen_Records(I6423).SubIndex(0) = 0 Then .cbSaveConfig.Checked = False Else .cbSaveConfig.Checked = True

            ' Subindices 1 to 16 of record 6426 load into Delta(0) to Delta(15) unscaled. The send
            ' side returns the first 8 for Heated_Mirror and all 16 for Heated_Gauges.
            Delta(0) = CANopen_Records(I6426).SubIndex(1)
            Delta(1) = CANopen_Records(I6426).SubIndex(2)
            Delta(2) = CANopen_Records(I6426).SubIndex(3)
            Delta(3) = CANopen_Records(I6426).SubIndex(4)
            Delta(4) = CANopen_Records(I6426).SubIndex(5)
            Delta(5) = CANopen_Records(I6426).SubIndex(6)
            Delta(6) = CANopen_Records(I6426).SubIndex(7)
            Delta(7) = CANopen_Records(I6426).SubIndex(8)

            Delta(8) = CANopen_Records(I6426).SubIndex(9)
            Delta(9) = CANopen_Records(I6426).SubIndex(10)
            Delta(10) = CANopen_Records(I6426).SubIndex(11)
            Delta(11) = CANopen_Records(I6426).SubIndex(12)
            Delta(12) = CANopen_Records(I6426).SubIndex(13)
            Delta(13) = CANopen_Records(I6426).SubIndex(14)
            Delta(14) = CANopen_Records(I6426).SubIndex(15)
            Delta(15) = CANopen_Records(I6426).SubIndex(16)

        End With

    End Sub

    ''' <summary>
    ''' Because WVar is a fresh local on each call, the whole group is rebuilt from Form1 every
    ''' time, but only WVar(CO_ConfigSubState_1) is sent. Entries that the current hardware does not
    ''' fill stay 0. A state with no matching case, such as 6, sends nothing.
    ''' </summary>
    Public Sub Send_CANopen_Configuration_1()
        'Updates records, just before the update process is launched.
        '-------------------------------------------------------
        'The following routine writes the 'graphical settings' into a 'record file' format.
        'This way the records are up to date. For ease of processing, the record file is
        'loaded into the same format as factory settings upon startup. This means that
        'other routines do not have to convert settings upon start-up.
        '-------------------------------------------------------

        Dim WVar(32) As Integer

        With Form1

            ' WVar is indexed by subindex. Element 0 is unused, and elements 1 to 32 cover the
            ' largest group, the 32 PI entries; a substate above 32 would raise
            ' IndexOutOfRangeException.
            Select Case CO_ConfigState_1

                ' Case 11 sets the state back to 0, so the next call lands here and only clears
                ' CO_Configure_1.
                Case 0

                    CO_Configure_1 = False

                ' Each flag byte starts at 0, so the And branches leave it unchanged and only the
                ' Or branches matter. The bit layout mirrors the load routine; with all four boxes
                ' checked on Heated_Mirror, WVar(1) = 1 and WVar(2) = 1 Or 4 Or &H10 = &H15.
                Case 1  'CONFIG VAR & MODES

                    WVar(1) = 0
                    If .cbFaultReset.Checked = True Then WVar(1) = WVar(1) Or &H1 Else WVar(1) = WVar(1) And &HFC
                    WVar(2) = 0
                    If .cb24v.Checked = True Then WVar(2) = WVar(2) Or &H1 Else WVar(2) = WVar(2) And &HFC
                    If .cbADRaw.Checked = True Then WVar(2) = WVar(2) Or &H4 Else WVar(2) = WVar(2) And &HF3

                    ' The subindex that carries each field depends on hardware, matching the load
                    ' routine. For example, substate 3 sends numUserID on Stand_Alone_AD but the
                    ' output mode on Heated_Wiper.
                    Select Case HardwareID

                        Case MCP.Heated_Mirror

                            If .cbSensorPower.Checked = True Then WVar(2) = WVar(2) Or &H10 Else WVar(2) = WVar(2) And &HCF

                            WVar(3) = .cbOutMode.SelectedIndex
                            WVar(4) = .cbInMode.SelectedIndex

                            WVar(5) = .numUserID.Value

                        Case MCP.Heated_Gauges

                            If .cbSensorPower.Checked = True Then WVar(2) = WVar(2) Or &H10 Else WVar(2) = WVar(2) And &HCF

                            WVar(3) = .cbInMode.SelectedIndex
                            WVar(4) = .numUserID.Value

                        Case MCP.Heated_Wiper

                            WVar(3) = .cbOutMode.SelectedIndex
                            WVar(4) = .numUserID.Value

                        Case MCP.Punching

                            WVar(3) = .cbOutMode.SelectedIndex
                            WVar(4) = .numUserID.Value

                        Case MCP.Stand_Alone_AD

                            WVar(3) = .numUserID.Value

                    End Select

                    ' The array position read equals the subindex written, so substate N sends
                    ' WVar(N) to record 2000, subindex N.
                    WriteSDO(&H2000, CO_ConfigSubState_1, WVar(CO_ConfigSubState_1))

                Case 2  'PORT CONFIG

                    ' Repacks PortConfig two nibbles per byte, the inverse of the load step:
                    ' PortConfig(0) = 1 and PortConfig(1) = 2 give WVar(1) = &H21. A PortConfig
                    ' value above 15 would spill into the neighbouring nibble. Nothing is sent for
                    ' Stand_Alone_AD.
                    If HardwareID <> MCP.Stand_Alone_AD Then

                        WVar(1) = PortConfig(0) Or (PortConfig(1) << 4)
                        WVar(2) = PortConfig(2) Or (PortConfig(3) << 4)
                        WVar(3) = PortConfig(4) Or (PortConfig(5) << 4)
                        WVar(4) = PortConfig(6) Or (PortConfig(7) << 4)
                        WVar(5) = PortConfig(8) Or (PortConfig(9) << 4)
                        WVar(6) = PortConfig(10) Or (PortConfig(11) << 4)
                        WVar(7) = PortConfig(12) Or (PortConfig(13) << 4)
                        WVar(8) = PortConfig(14) Or (PortConfig(15) << 4)

                        WriteSDO(&H2001, CO_ConfigSubState_1, WVar(CO_ConfigSubState_1))

                    End If

                ' Gains are scaled back to hundredths, so a Kp of 1.25 becomes 125. Heated_Mirror
                ' and Punching send eight pairs (subindices 1 to 16) and Heated_Wiper sends all
                ' sixteen (1 to 32). Heated_Gauges and any other hardware send nothing in this
                ' state.
                Case 3  'PI

                    Select Case HardwareID
                        Case MCP.Heated_Gauges
                        Case MCP.Heated_Mirror, MCP.Punching

                            ' Each product is stored in an Integer element, so any part finer than
                            ' a hundredth is lost in the conversion.
                            WVar(1) = .Kp(0) * 100
                            WVar(2) = .Ki(0) * 100

                            WVar(3) = .Kp(1) * 100
                            WVar(4) = .Ki(1) * 100

                            WVar(5) = .Kp(2) * 100
                            WVar(6) = .Ki(2) * 100

                            WVar(7) = .Kp(3) * 100
                            WVar(8) = .Ki(3) * 100

                            WVar(9) = .Kp(4) * 100
                            WVar(10) = .Ki(4) * 100

                            WVar(11) = .Kp(5) * 100
                            WVar(12) = .Ki(5) * 100

                            WVar(13) = .Kp(6) * 100
                            WVar(14) = .Ki(6) * 100

                            WVar(15) = .Kp(7) * 100
                            WVar(16) = .Ki(7) * 100

                            WriteSDO(&H2002, CO_ConfigSubState_1, WVar(CO_ConfigSubState_1))

                        Case MCP.Heated_Wiper

                            WVar(1) = .Kp(0) * 100
                            WVar(2) = .Ki(0) * 100

                            WVar(3) = .Kp(1) * 100
                            WVar(4) = .Ki(1) * 100

                            WVar(5) = .Kp(2) * 100
                            WVar(6) = .Ki(2) * 100

                            WVar(7) = .Kp(3) * 100
                            WVar(8) = .Ki(3) * 100

                            WVar(9) = .Kp(4) * 100
                            WVar(10) = .Ki(4) * 100

                            WVar(11) = .Kp(5) * 100
                            WVar(12) = .Ki(5) * 100

                            WVar(13) = .Kp(6) * 100
                            WVar(14) = .Ki(6) * 100

                            WVar(15) = .Kp(7) * 100
                            WVar(16) = .Ki(7) * 100

                            WVar(17) = .Kp(8) * 100
                            WVar(18) = .Ki(8) * 100

                            WVar(19) = .Kp(9) * 100
                            WVar(20) = .Ki(9) * 100

                            WVar(21) = .Kp(10) * 100
                            WVar(22) = .Ki(10) * 100

                            WVar(23) = .Kp(11) * 100
                            WVar(24) = .Ki(11) * 100

                            WVar(25) = .Kp(12) * 100
                            WVar(26) = .Ki(12) * 100

                            WVar(27) = .Kp(13) * 100
                            WVar(28) = .Ki(13) * 100

                            WVar(29) = .Kp(14) * 100
                            WVar(30) = .Ki(14) * 100

                            WVar(31) = .Kp(15) * 100
                            WVar(32) = .Ki(15) * 100

                            WriteSDO(&H2002, CO_ConfigSubState_1, WVar(CO_ConfigSubState_1))

                    End Select

                ' Record 2003 packs four flags per counter into one byte: on/off in bit 0, reset
                ' in bit 2, roll-over in bit 4 and output link in bit 6. With all four set for
                ' counter 7, WVar(1) = 1 Or 4 Or &H10 Or &H40 = &H55. Only Heated_Mirror and
                ' Heated_Gauges send this record, and the load routine does not read it back.
                Case 4  'CNT

                    Select Case HardwareID

                        Case MCP.Heated_Mirror, MCP.Heated_Gauges

                            WVar(1) = 0

                            ' The byte starts at 0, so every And branch leaves it unchanged and
                            ' only the set flags add bits.
                            If .CntOnOff7 = True Then WVar(1) = WVar(1) Or &H1 Else WVar(1) = WVar(1) And &HFC
                            If .CntReset7 = True Then WVar(1) = WVar(1) Or &H4 Else WVar(1) = WVar(1) And &HF3
                            If .CntRollOver7 = True Then WVar(1) = WVar(1) Or &H10 Else WVar(1) = WVar(1) And &HCF
                            If .CntOutLink7 = True Then WVar(1) = WVar(1) Or &H40 Else WVar(1) = WVar(1) And &H3F

                            WVar(2) = 0

                            If .CntOnOff8 = True Then WVar(2) = WVar(2) Or &H1 Else WVar(2) = WVar(2) And &HFC
                            If .CntReset8 = True Then WVar(2) = WVar(2) Or &H4 Else WVar(2) = WVar(2) And &HF3
                            If .CntRollOver8 = True Then WVar(2) = WVar(2) Or &H10 Else WVar(2) = WVar(2) And &HCF
                            If .CntOutLink8 = True Then WVar(2) = WVar(2) Or &H40 Else WVar(2) = WVar(2) And &H3F

                            WriteSDO(&H2003, CO_ConfigSubState_1, WVar(CO_ConfigSubState_1))

                    End Select

                ' Current limits go back in tenths, so an AmpLimit of 2.5 is sent as 25.
                ' Heated_Mirror and Heated_Gauges send nothing in this state.
                Case 5  'AMPS

                    Select Case HardwareID

                        Case MCP.Heated_Wiper, MCP.Punching, MCP.Stand_Alone_AD

                            WVar(1) = .AmpLimit(0) * 10
                            WVar(2) = .AmpLimit(1) * 10

                            WriteSDO(&H2004, CO_ConfigSubState_1, WVar(CO_ConfigSubState_1))

                    End Select

                ' This state always writes subindex 0 of record 3000 and ignores
                ' CO_ConfigSubState_1, so a call for any substate sends the same frequency value.
                Case 7  'RAMP

                    Select Case HardwareID

                        Case MCP.Heated_Mirror, MCP.Heated_Wiper, MCP.Punching

                            WriteSDO(&H3000, 0, .numFreq.Value)

                    End Select

                ' Counter set-points go to record 3001 on Heated_Mirror but to record 2005 on
                ' Heated_Gauges. Substate 1 sends counter 7's set-point and substate 2 sends
                ' counter 8's; other substates and other hardware send nothing.
                Case 8  'CNT SETPOINTS

                    Select Case HardwareID

                        Case MCP.Heated_Mirror

                            Select Case CO_ConfigSubState_1
                                Case 1

                                    WriteSDO(&H3001, CO_ConfigSubState_1, .CntSetPoint7)

                                Case 2

                                    WriteSDO(&H3001, CO_ConfigSubState_1, .CntSetPoint8)

                            End Select

                        Case MCP.Heated_Gauges

                            Select Case CO_ConfigSubState_1
                                Case 1

                                    WriteSDO(&H2005, CO_ConfigSubState_1, .CntSetPoint7)

                                Case 2

                                    WriteSDO(&H2005, CO_ConfigSubState_1, .CntSetPoint8)

                            End Select

                    End Select

                Case 9  'SAVE FLAG

                    'On the change over files there is a reset 2 menu that will load reset 1 into flash before
                    'updating firmware. Leaving the following in might cause problems - ie: two images of configuration
                    'in flash will not match. So, during the updating loop, it must be edited out.

                    If .cbSaveConfig.Checked = True Then

                        ' A checked box sends 1 and an unchecked box sends 0, always to subindex
                        ' 0, whatever the substate.
                        WriteSDO(&H6423, 0, 1)

                    Else

                        WriteSDO(&H6423, 0, 0)

                    End If

                ' Delta values are sent unscaled: 8 for Heated_Mirror and 16 for Heated_Gauges.
                ' The write sits outside the hardware Select, so on other hardware it still runs
                ' and sends 0, the untouched default of the WVar entry.
                Case 10 'CNT DELTA

                    Select Case HardwareID

                        Case MCP.Heated_Mirror

                            WVar(1) = Delta(0)
                            WVar(2) = Delta(1)
                            WVar(3) = Delta(2)
                            WVar(4) = Delta(3)
                            WVar(5) = Delta(4)
                            WVar(6) = Delta(5)
                            WVar(7) = Delta(6)
                            WVar(8) = Delta(7)

                        Case MCP.Heated_Gauges

                            WVar(1) = Delta(0)
                            WVar(2) = Delta(1)
                            WVar(3) = Delta(2)
                            WVar(4) = Delta(3)
                            WVar(5) = Delta(4)
                            WVar(6) = Delta(5)
                            WVar(7) = Delta(6)
                            WVar(8) = Delta(7)
                            WVar(9) = Delta(8)
                            WVar(10) = Delta(9)

                            WVar(11) = Delta(10)
                            WVar(12) = Delta(11)
                            WVar(13) = Delta(12)
                            WVar(14) = Delta(13)
                            WVar(15) = Delta(14)
                            WVar(16) = Delta(15)

                    End Select

                    WriteSDO(&H6426, CO_ConfigSubState_1, WVar(CO_ConfigSubState_1))

                ' Ends this sequence and primes the second one. The next call here sees state 0
                ' and clears CO_Configure_1, while CO_Configure_2 and CO_ConfigState_2 = 1 start
                ' the other sequence. CO_ConfigSubState_1 is not reset.
                Case 11 '   Restart Variables

                    CO_ConfigState_1 = 0
                    CO_Configure_2 = True
                    CO_ConfigState_2 = 1

            End Select

        End With

    End Sub

End Module
