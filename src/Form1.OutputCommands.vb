Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Output Object Events"

    ''' <summary>
    ''' One handler serves every output control. Each event rewrites only the buffer bytes tied to
    ''' the sender. Where one byte packs several ports, the whole byte is rebuilt from the current
    ''' state of all the controls it covers. A control only has an effect if it is in the Handles
    ''' list and also matches one of the reference tests below.
    ''' </summary>
    Private Sub UpdateOutput(sender As Object, e As EventArgs) Handles cbSensPw1.CheckedChanged, cbSensPw2.CheckedChanged, cbSensPw3.CheckedChanged, cbSensPw4.CheckedChanged, cbSensPw5.CheckedChanged, cbSensPw6.CheckedChanged, cbSensPw7.CheckedChanged, cbSensPw8.CheckedChanged, cbDir1A.CheckedChanged, cbDir2A.CheckedChanged, cbDir4A.CheckedChanged, cbDir5A.CheckedChanged, cbDir6A.CheckedChanged, cbDir7A.CheckedChanged, cbDir8A.CheckedChanged, nmCmd1A.ValueChanged, nmCmd2A.ValueChanged, nmCmd3A.ValueChanged, nmCmd4A.ValueChanged, nmCmd5A.ValueChanged, nmCmd6A.ValueChanged, nmCmd7A.ValueChanged, nmCmd8A.ValueChanged, cbDir1B.CheckedChanged, cbDir2B.CheckedChanged, cbDir4B.CheckedChanged, cbDir5B.CheckedChanged, cbDir6B.CheckedChanged, cbDir7B.CheckedChanged, cbDir8B.CheckedChanged, nmCmd1B.ValueChanged, nmCmd2B.ValueChanged, nmCmd3B.ValueChanged, nmCmd4B.ValueChanged, nmCmd5B.ValueChanged, nmCmd6B.ValueChanged, nmCmd7B.ValueChanged, nmCmd8B.ValueChanged
        ' Holds the PortConfig entry of whichever port block is running. It is compared only with
        ' Digital_Positive and OnOff, which send that block down the packed on/off path instead of
        ' the scaled two-byte path.
        Dim IDModeCheck As modSupport.IDModes
        ' CommandMult keeps its Integer default of 0 unless the sender's port mode is one of the
        ' modes listed below. An unlisted mode therefore scales any value to 0. On/off ports never
        ' reach the scaled writes, and sensor-power checkboxes never match CheckBoxDir, so neither
        ' uses this value.
        Dim CommandMult As Integer
        ' Holds the index into CAN_Records that CheckIfCANRecordExists returns, or -1 when the
        ' named record is absent. Each block looks the record up again by name before it writes,
        ' so one block finding no record does not stop the next one.
        Dim Instance As Integer
        ' Receives the group array from DoOnOffControl. The packing expressions read only elements
        ' 0 to 3, and every use reassigns it from a fresh call before reading it.
        Dim OutputCtrlData As Integer()

        ' The order is 1A, 1B, 2A, 2B and so on, so an array index is also a PortConfig slot: A at
        ' 2*(n-1), B at 2*(n-1)+1. For example, nmCmd5B is index 9 and reads PortConfig(9), the
        ' same slot its own block tests further down. Reordering this array would apply another
        ' port's scale.
        Dim NumericBoxA As NumericUpDown() =
            {Me.nmCmd1A, Me.nmCmd1B, Me.nmCmd2A, Me.nmCmd2B, Me.nmCmd3A, Me.nmCmd3B, Me.nmCmd4A, Me.nmCmd4B,
             Me.nmCmd5A, Me.nmCmd5B, Me.nmCmd6A, Me.nmCmd6B, Me.nmCmd7A, Me.nmCmd7B, Me.nmCmd8A, Me.nmCmd8B}

        ' This array follows the same order as NumericBoxA. Checkboxes are matched by their Name
        ' string, not by reference, so a checkbox whose name is not listed here leaves CommandMult
        ' at 0. sender.Name is resolved late-bound, because sender is typed as Object.
        Dim CheckBoxDir As String() =
            {"cbDir1A", "cbDir1B", "cbDir2A", "cbDir2B", "cbDir3A", "cbDir3B", "cbDir4A", "cbDir4B",
             "cbDir5A", "cbDir5B", "cbDir6A", "cbDir6B", "cbDir7A", "cbDir7B", "cbDir8A", "cbDir8B"}

        ' Only a NumericUpDown sender recomputes OutputsActive and takes its factor from its own
        ' slot. A CheckBox sender gets its factor in the next If instead.
        If TypeOf sender Is NumericUpDown Then
            ' The flag is cleared first, then set if any of the sixteen value boxes is above zero.
            ' With all boxes at zero it stays False. Only value-box events recompute it, so
            ' checkbox events leave the previous result in place.
            OutputsActive = False
            ' For example, if every box is 0 except nmCmd3B at 0.1, this first test is True and
            ' sets the flag, and the second test cannot clear it because it only ever assigns
            ' True. VB's Or evaluates every operand, so all eight Value reads happen even after
            ' one is found above zero.
            If ((Me.nmCmd1A.Value > 0) Or (Me.nmCmd1B.Value > 0) Or (Me.nmCmd2A.Value > 0) Or (Me.nmCmd2B.Value > 0) _
                Or (Me.nmCmd3A.Value > 0) Or (Me.nmCmd3B.Value > 0) Or (Me.nmCmd4A.Value > 0) Or (Me.nmCmd4B.Value > 0)) Then
                OutputsActive = True
            End If
            ' This half covers ports 5 to 8. Because neither test assigns False, the flag ends
            ' True if either half finds a positive value.
            If ((Me.nmCmd5A.Value > 0) Or (Me.nmCmd5B.Value > 0) Or (Me.nmCmd6A.Value > 0) Or (Me.nmCmd6B.Value > 0) _
                Or (Me.nmCmd7A.Value > 0) Or (Me.nmCmd7B.Value > 0) Or (Me.nmCmd8A.Value > 0) Or (Me.nmCmd8B.Value > 0)) Then
                OutputsActive = True
            End If
            ' This finds the sender's slot and picks the factor that turns the displayed decimal
            ' into the integer units sent on the bus. For example, 12.5 in a PWM mode times 10
            ' gives 125, and 0.25 in Analog times 1000 gives 250. Exit For stops at the first
            ' match.
            For Each Crtl As NumericUpDown In NumericBoxA
                ' Equals on these controls compares references, so only the entry that is the
                ' sender itself matches. Its position in the array, not its name, then selects the
                ' PortConfig slot.
                If Crtl.Equals(sender) Then
                    ' The same mode-to-factor table is repeated for checkbox senders below. Both
                    ' copies must list the same modes and factors, or a value would be scaled
                    ' differently depending on which control fired.
                    Select Case PortConfig(Array.IndexOf(NumericBoxA, Crtl))
                        Case IDModes.PWM_Bipolar, IDModes.PWM_Positive, IDModes.Unipolar_PWM, IDModes.H_Bridge_Centered_PWM,
                            IDModes.H_Bridge_Bipolar_PWM, IDModes.H_Bridge_Unipolar_PWM
                            ' A factor of 10 keeps one decimal place. For example, 37.4 becomes
                            ' 374, which splits into a low byte of 118 and a high byte of 1.
                            CommandMult = 10
                        Case IDModes.AuxIO7_Standard_PWM, IDModes.Potentiometer_Torsion
                            ' A factor of 100 keeps two decimal places. For example, 2.55 becomes
                            ' 255 and fits in the low byte alone, while 2.56 becomes 256, giving a
                            ' low byte of 0 and a high byte of 1.
                            CommandMult = 100
                        Case IDModes.Analog, IDModes.Potentiometer
                            ' A factor of 1000 keeps three decimal places. For example, 4.096
                            ' becomes 4096, giving a low byte of 0 and a high byte of 16.
                            CommandMult = 1000
                        Case IDModes.Digital_Positive
                            ' A factor of 1 passes whole values through unchanged, so 3 stays 3.
                            CommandMult = 1
                    End Select
                    Exit For
                End If
            Next
        End If


        ' A direction checkbox event also rewrites the A-channel value bytes, so those bytes still
        ' need a factor. The factor comes from the A slot of the checkbox's port.
        If TypeOf sender Is CheckBox Then
            For Each Crtl As String In CheckBoxDir
                ' sender.Name yields a String at run time, so String equality applies. That
                ' comparison is ordinal and case-sensitive, so the control's Name must match the
                ' array entry exactly, character for character.
                If Crtl.Equals(sender.Name) Then
                    ' Keep this table identical to the one used for value boxes above.
                    Select Case PortConfig(Array.IndexOf(CheckBoxDir, Crtl) And Not 1)
                        Case IDModes.PWM_Bipolar, IDModes.PWM_Positive, IDModes.Unipolar_PWM, IDModes.H_Bridge_Centered_PWM,
                            IDModes.H_Bridge_Bipolar_PWM, IDModes.H_Bridge_Unipolar_PWM
                            CommandMult = 10
                        Case IDModes.AuxIO7_Standard_PWM, IDModes.Potentiometer_Torsion
                            CommandMult = 100
                        Case IDModes.Analog, IDModes.Potentiometer
                            CommandMult = 1000
                        Case IDModes.Digital_Positive
                            CommandMult = 1
                    End Select
                    ' Leaving the loop at the first match keeps the factor chosen for that name,
                    ' and later entries are not examined.
                    Exit For
                End If
            Next
        End If

        ' For HardwareID 4, all eight direction flags are packed one bit per port into RPDO4 byte
        ' 0: port 1 in bit 0 through port 8 in bit 7. This byte is rebuilt on every event,
        ' whatever the sender. The CANopen value bytes for this hardware carry no direction bits,
        ' so this byte is the only place direction reaches the CANopen buffers.
        If HardwareID = 4 Then
            ' For example, with direction set on ports 1 and 3 only, the terms give 1 and 4, so
            ' byte 0 becomes 5; with all eight set it becomes 255. Each port stays inside its own
            ' bit only while getDir returns 0 or 1.
            RPDO4_Data(0) = (getDir(1) Or (getDir(2) << 1) Or (getDir(3) << 2) Or (getDir(4) << 3) Or
                           ((getDir(5) << 4) Or (getDir(6) << 5) Or (getDir(7) << 6) Or (getDir(8) << 7)))
        End If

        'AUX IO 1, PWM 1 or PWM 2
        ReDim OutputCtrlData(4)

        ' Port 1A uses PortConfig(0). Its direction checkboxes route here as well, because on
        ' layouts that carry direction, the direction bits share the high byte of the A value.
        If (sender Is Me.nmCmd1A) Or (sender Is Me.cbDir1A) Or (sender Is Me.cbDir1B) Then
            ' PortConfig(0) is slot 1A. The B checkbox of port 1 also lands here, which matches
            ' the A-slot factor picked for checkbox senders above.
            IDModeCheck = PortConfig(0)
            ' Digital_Positive and OnOff ports are not scaled. DoOnOffControl returns a group of
            ' four port states. Group 0 goes into byte 1 of the OutputControl record at two bits
            ' per port, using shifts 0, 2, 4 and 6.
            If IDModeCheck = IDModes.Digital_Positive Or IDModeCheck = IDModes.OnOff Then
                ' The on/off path needs the OutputControl record, not a PWM record. If that record
                ' is missing, only this CAN write is skipped and the CANopen write below still
                ' runs.
                Instance = CheckIfCANRecordExists("OutputControl")
                If Instance <> -1 Then
                    OutputCtrlData = DoOnOffControl(0)
                    ' For example, if group 0 comes back as 1, 0, 1, 0, the shifts 0, 2, 4 and 6
                    ' give 1 Or 16 = 17. Each field has room for values 0 to 3, and because the
                    ' whole byte is assigned, all four ports of the group are resent together.
                    CAN_Records(Instance).Data(1) = OutputCtrlData(0) Or (OutputCtrlData(1) << 2) Or (OutputCtrlData(2) << 4) Or (OutputCtrlData(3) << 6)
                End If

                ' RPDO1 byte 0 holds groups 0 and 1 at one bit per port: group 0 in bits 0-3 and
                ' group 1 in bits 4-7. The first line assigns the whole byte and the second ORs in
                ' the upper nibble, so the order must stay as it is. Both groups are re-read even
                ' when only one port changed, because the assignment clears the other nibble.
                If HardwareType = BlockTypes.CANOpen Then
                    ' DoOnOffControl is called again here rather than reusing the earlier result,
                    ' so this write does not depend on the OutputControl record having been found.
                    OutputCtrlData = DoOnOffControl(0)
                    ' For example, group 0 states of 1, 0, 1, 1 give 1 Or 4 Or 8 = 13 in the low
                    ' nibble.
                    RPDO1_Data(0) = OutputCtrlData(0) Or (OutputCtrlData(1) << 1) Or (OutputCtrlData(2) << 2) Or (OutputCtrlData(3) << 3)
                    OutputCtrlData = DoOnOffControl(1)
                    ' Continuing that example, group 1 states of 0, 1, 0, 0 add 1 shifted by 5,
                    ' which is 32, so RPDO1 byte 0 ends as 45.
                    RPDO1_Data(0) = RPDO1_Data(0) Or (OutputCtrlData(0) << 4) Or (OutputCtrlData(1) << 5) Or (OutputCtrlData(2) << 6) Or (OutputCtrlData(3) << 7)
                End If
            Else
                ' HardwareID picks the record name and byte offsets. An ID with no Case here
                ' writes nothing for port 1A, and the buffers keep their previous bytes.
                Select Case HardwareID
                    Case 1, 3
                        ' A return of -1 means no record by that name exists, and the CAN bytes
                        ' are skipped. The CANopen write below does not depend on the record
                        ' existing, so RPDO2 is still filled.
                        Instance = CheckIfCANRecordExists("PWM1")
                        If Instance <> -1 Then
                            ' The scaled value is split low byte first. The low byte is the
                            ' product Mod 256; Mod binds looser than *, so the multiplication
                            ' happens first. The high byte is floor(product / 256). For example,
                            ' 50.0 times 100 is 5000, which gives 136 and 19. Two bytes can only
                            ' represent products up to 65535.
                            CAN_Records(Instance).Data(0) = Math.Floor(Me.nmCmd1A.Value * CommandMult Mod 256)
                            ' Value is Decimal, so the product and the division are exact decimal
                            ' arithmetic, and Math.Floor drops any fraction. For example, 12.5 at
                            ' factor 10 gives 125, so byte 0 is 125 and byte 1 is floor(125 / 256)
                            ' = 0. A value with more decimals than the factor keeps, such as
                            ' 12.55, gives 125.5, and the low byte still floors to 125.
                            CAN_Records(Instance).Data(1) = Math.Floor((Me.nmCmd1A.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            ' RPDO2 bytes 0-1 mirror PWM1 bytes 0-1 for HardwareID 1 and 3. They
                            ' are computed again from the control rather than copied out of the
                            ' record.
                            RPDO2_Data(0) = Math.Floor(Me.nmCmd1A.Value * CommandMult Mod 256)
                            RPDO2_Data(1) = Math.Floor((Me.nmCmd1A.Value * CommandMult) / 256)
                        End If

                    Case 4
                        ' HardwareID 4 carries only A channels. 1A through 4A fill PWM1 bytes 0-7
                        ' two at a time, and 5A through 8A continue in PWM2 further down.
                        Instance = CheckIfCANRecordExists("PWM1")
                        If Instance <> -1 Then
                            ' The low byte carries magnitude only; on this hardware direction
                            ' touches only the high byte.
                            CAN_Records(Instance).Data(0) = Math.Floor(Me.nmCmd1A.Value * CommandMult Mod 256)
                            ' The direction bit is ORed into bit 6 of the high byte. It stays
                            ' separate from the magnitude only while the product is below 16384
                            ' (high byte below 64). A product of exactly 16384 already sets bit 6
                            ' by itself.
                            CAN_Records(Instance).Data(1) = Math.Floor((Me.nmCmd1A.Value * CommandMult) / 256) Or (getDir(1) << 6)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            ' The CANopen copy for this hardware has no direction bit. Direction
                            ' for HardwareID 4 travels in RPDO4 byte 0, built at the top of this
                            ' handler.
                            RPDO2_Data(0) = Math.Floor(Me.nmCmd1A.Value * CommandMult Mod 256)
                            ' For example, 50.0 at factor 100 gives 5000. RPDO2 receives 136 and
                            ' 19 with nothing ORed in, while the PWM1 record's byte 1 becomes 19
                            ' Or 64 = 83 when getDir(1) is 1.
                            RPDO2_Data(1) = Math.Floor((Me.nmCmd1A.Value * CommandMult) / 256)
                        End If

                    Case 7
                        ' HardwareID 7 uses the same PWM1 offsets and direction bit as HardwareID
                        ' 4, but this case writes no RPDO2 copy.
                        Instance = CheckIfCANRecordExists("PWM1")
                        If Instance <> -1 Then
                            CAN_Records(Instance).Data(0) = Math.Floor(Me.nmCmd1A.Value * CommandMult Mod 256)
                            ' For example, a product of 300 with direction 1 gives byte 0 = 44 and
                            ' byte 1 = 1 Or 64 = 65.
                            CAN_Records(Instance).Data(1) = Math.Floor((Me.nmCmd1A.Value * CommandMult) / 256) Or (getDir(1) << 6)
                        End If

                    Case 81
                        ' This case looks up a differently named record, so a configuration that
                        ' has PWM1 but no PWM1_AUXIO7 writes nothing for this ID.
                        Instance = CheckIfCANRecordExists("PWM1_AUXIO7")
                        If Instance <> -1 Then
                            ' The PWM1_AUXIO7 record uses the same byte offsets as HardwareID 1
                            ' for ports 1 and 2, with no direction bits and no CANopen copy.
                            CAN_Records(Instance).Data(0) = Math.Floor(Me.nmCmd1A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(1) = Math.Floor((Me.nmCmd1A.Value * CommandMult) / 256)
                        End If

                    Case 41
                        ' The PWM1_AUXIO6 record carries a two-bit direction field for A channels
                        ' only (see below). B channels write the plain value.
                        Instance = CheckIfCANRecordExists("PWM1_AUXIO6")
                        If Instance <> -1 Then
                            ' The low byte is the plain magnitude; the direction field is ORed
                            ' only into the high byte on the next line.
                            CAN_Records(Instance).Data(0) = Math.Floor(Me.nmCmd1A.Value * CommandMult Mod 256)
                            ' The direction field sits above bit 4 of the high byte. A alone gives
                            ' 0x10 and B alone gives 0x20. Both checked gives the value 4 shifted
                            ' to 0x40 (bit 6), not 0x30. The magnitude's high byte must stay below
                            ' 16, meaning a product below 4096, to keep clear of these bits.
                            CAN_Records(Instance).Data(1) = Math.Floor((Me.nmCmd1A.Value * CommandMult) / 256) Or
                                (If(IsChecked(Me.cbDir1A) = 1 And IsChecked(Me.cbDir1B) = 1, 4, (IsChecked(Me.cbDir1B) << 1) Or IsChecked(Me.cbDir1A)) << 4)
                        End If

                End Select

            End If
        End If
        ' No direction checkbox is routed to B channels here, so only value changes reach this
        ' block. It uses PortConfig(1).
        If (sender Is Me.nmCmd1B) Then
            ' PortConfig(1) is slot 1B. This block is reached only when nmCmd1B is the sender, so
            ' CommandMult came from this same slot.
            IDModeCheck = PortConfig(1)
            ' An on/off B port writes the same group byte as its A port, because the group byte
            ' covers both.
            If IDModeCheck = IDModes.Digital_Positive Or IDModeCheck = IDModes.OnOff Then
                Instance = CheckIfCANRecordExists("OutputControl")
                If Instance <> -1 Then
                    ' The group byte is rebuilt from all four ports of group 0, so the new B state
                    ' lands in whatever field DoOnOffControl gives it; this handler does not
                    ' choose the field.
                    OutputCtrlData = DoOnOffControl(0)
                    CAN_Records(Instance).Data(1) = OutputCtrlData(0) Or (OutputCtrlData(1) << 2) Or (OutputCtrlData(2) << 4) Or (OutputCtrlData(3) << 6)
                End If

                If HardwareType = BlockTypes.CANOpen Then
                    OutputCtrlData = DoOnOffControl(0)
                    ' The same two-step rebuild of RPDO1 byte 0 as for port 1A, so a B change also
                    ' resends the states of ports 1 to 4.
                    RPDO1_Data(0) = OutputCtrlData(0) Or (OutputCtrlData(1) << 1) Or (OutputCtrlData(2) << 2) Or (OutputCtrlData(3) << 3)
                    OutputCtrlData = DoOnOffControl(1)
                    RPDO1_Data(0) = RPDO1_Data(0) Or (OutputCtrlData(0) << 4) Or (OutputCtrlData(1) << 5) Or (OutputCtrlData(2) << 6) Or (OutputCtrlData(3) << 7)
                End If
            Else
                ' On HardwareID 1 and 3, ports 1 and 2 use PWM1 bytes 0-7 in the order 1A, 1B, 2A,
                ' 2B, and RPDO2 uses the same offsets. On HardwareID 4 and 7, only A channels are
                ' carried, packed four to a record.
                Select Case HardwareID
                    ' Case 1 and Case 3 below write identical bytes for 1B; they are simply kept
                    ' as separate branches.
                    Case 1
                        Instance = CheckIfCANRecordExists("PWM1")
                        If Instance <> -1 Then
                            ' For example, 1B at 0.5 in Analog mode gives 500, so PWM1 bytes 2-3
                            ' become 244 and 1.
                            CAN_Records(Instance).Data(2) = Math.Floor(Me.nmCmd1B.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(3) = Math.Floor((Me.nmCmd1B.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            ' RPDO2 bytes 2-3 mirror the record's bytes 2-3 for the same product.
                            RPDO2_Data(2) = Math.Floor(Me.nmCmd1B.Value * CommandMult Mod 256)
                            RPDO2_Data(3) = Math.Floor((Me.nmCmd1B.Value * CommandMult) / 256)
                        End If

                    Case 3
                        Instance = CheckIfCANRecordExists("PWM1")
                        If Instance <> -1 Then
                            CAN_Records(Instance).Data(2) = Math.Floor(Me.nmCmd1B.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(3) = Math.Floor((Me.nmCmd1B.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO2_Data(2) = Math.Floor(Me.nmCmd1B.Value * CommandMult Mod 256)
                            RPDO2_Data(3) = Math.Floor((Me.nmCmd1B.Value * CommandMult) / 256)
                        End If

                    Case 81
                        Instance = CheckIfCANRecordExists("PWM1_AUXIO7")
                        If Instance <> -1 Then
                            ' PWM1_AUXIO7 bytes 2-3 take 1B's magnitude with no direction field,
                            ' at the same offset HardwareID 1 uses.
                            CAN_Records(Instance).Data(2) = Math.Floor(Me.nmCmd1B.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(3) = Math.Floor((Me.nmCmd1B.Value * CommandMult) / 256)
                        End If

                    Case 41
                        Instance = CheckIfCANRecordExists("PWM1_AUXIO6")
                        If Instance <> -1 Then
                            ' HardwareID 41 B channels get no direction field; the high byte is
                            ' the magnitude alone.
                            CAN_Records(Instance).Data(2) = Math.Floor(Me.nmCmd1B.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(3) = Math.Floor((Me.nmCmd1B.Value * CommandMult) / 256)
                        End If
                End Select
            End If
        End If

        'AUX IO 2, PWM 1 or PWM 2
        If (sender Is Me.nmCmd2A) Or (sender Is Me.cbDir2A) Or (sender Is Me.cbDir2B) Then
            ' PortConfig(2) is slot 2A. Port 2 still belongs to on/off group 0, so OutputControl
            ' byte 1 is rewritten just as it is for port 1.
            IDModeCheck = PortConfig(2)
            If IDModeCheck = IDModes.Digital_Positive Or IDModeCheck = IDModes.OnOff Then
                Instance = CheckIfCANRecordExists("OutputControl")
                If Instance <> -1 Then
                    OutputCtrlData = DoOnOffControl(0)
                    ' Same group-0 packing as for port 1, so a change on port 2 also resends port
                    ' 1's states in this byte.
                    CAN_Records(Instance).Data(1) = OutputCtrlData(0) Or (OutputCtrlData(1) << 2) Or (OutputCtrlData(2) << 4) Or (OutputCtrlData(3) << 6)
                End If

                If HardwareType = BlockTypes.CANOpen Then
                    OutputCtrlData = DoOnOffControl(0)
                    RPDO1_Data(0) = OutputCtrlData(0) Or (OutputCtrlData(1) << 1) Or (OutputCtrlData(2) << 2) Or (OutputCtrlData(3) << 3)
                    OutputCtrlData = DoOnOffControl(1)
                    RPDO1_Data(0) = RPDO1_Data(0) Or (OutputCtrlData(0) << 4) Or (OutputCtrlData(1) << 5) Or (OutputCtrlData(2) << 6) Or (OutputCtrlData(3) << 7)
                End If
            Else
                Select Case HardwareID
                    ' Nothing is written for these IDs, so any previous contents of the buffers
                    ' stay as they were.
                    Case 2, 5, 6
                        'PWM not available on these devices.

                    Case 1
                        ' On HardwareID 1, port 2A occupies PWM1 bytes 4-5, after 1A at 0-1 and 1B
                        ' at 2-3.
                        Instance = CheckIfCANRecordExists("PWM1")
                        If Instance <> -1 Then
                            CAN_Records(Instance).Data(4) = Math.Floor(Me.nmCmd2A.Value * CommandMult Mod 256)
                            ' For example, 20.0 at factor 10 gives 200, so byte 4 is 200 and byte
                            ' 5 is 0.
                            CAN_Records(Instance).Data(5) = Math.Floor((Me.nmCmd2A.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            ' RPDO2 bytes 4-5 follow the same offsets as the record.
                            RPDO2_Data(4) = Math.Floor(Me.nmCmd2A.Value * CommandMult Mod 256)
                            RPDO2_Data(5) = Math.Floor((Me.nmCmd2A.Value * CommandMult) / 256)
                        End If
                    Case 3
                        Instance = CheckIfCANRecordExists("PWM1")
                        If Instance <> -1 Then
                            CAN_Records(Instance).Data(4) = Math.Floor(Me.nmCmd2A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(5) = Math.Floor((Me.nmCmd2A.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO2_Data(4) = Math.Floor(Me.nmCmd2A.Value * CommandMult Mod 256)
                            RPDO2_Data(5) = Math.Floor((Me.nmCmd2A.Value * CommandMult) / 256)
                        End If

                    ' On HardwareID 4 and 7, port 2A takes PWM1 bytes 2-3, right after 1A. On
                    ' HardwareID 1 and 3, 1B occupies those bytes and 2A sits at bytes 4-5.
                    Case 4
                        Instance = CheckIfCANRecordExists("PWM1")
                        If Instance <> -1 Then
                            CAN_Records(Instance).Data(2) = Math.Floor(Me.nmCmd2A.Value * CommandMult Mod 256)
                            ' Bit 6 of byte 3 comes from getDir(2). The RPDO2 copy written next
                            ' carries the magnitude only.
                            CAN_Records(Instance).Data(3) = Math.Floor((Me.nmCmd2A.Value * CommandMult) / 256) Or (getDir(2) << 6)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO2_Data(2) = Math.Floor(Me.nmCmd2A.Value * CommandMult Mod 256)
                            RPDO2_Data(3) = Math.Floor((Me.nmCmd2A.Value * CommandMult) / 256)
                        End If

                    Case 7
                        Instance = CheckIfCANRecordExists("PWM1")
                        If Instance <> -1 Then
                            ' HardwareID 7 mirrors HardwareID 4 in the record and, again, writes
                            ' nothing to RPDO2.
                            CAN_Records(Instance).Data(2) = Math.Floor(Me.nmCmd2A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(3) = Math.Floor((Me.nmCmd2A.Value * CommandMult) / 256) Or (getDir(2) << 6)
                        End If

                    Case 81
                        Instance = CheckIfCANRecordExists("PWM1_AUXIO7")
                        If Instance <> -1 Then
                            ' PWM1_AUXIO7 bytes 4-5 take 2A's magnitude, at the same offset as
                            ' HardwareID 1.
                            CAN_Records(Instance).Data(4) = Math.Floor(Me.nmCmd2A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(5) = Math.Floor((Me.nmCmd2A.Value * CommandMult) / 256)
                        End If

                    Case 41
                        Instance = CheckIfCANRecordExists("PWM1_AUXIO6")
                        If Instance <> -1 Then
                            CAN_Records(Instance).Data(4) = Math.Floor(Me.nmCmd2A.Value * CommandMult Mod 256)
                            ' For example, a product of 1000 with only cbDir2B checked gives a
                            ' high byte of 3 and a field of (1 << 1) Or 0 = 2, shifted by 4 to 32,
                            ' so byte 5 is 35 and byte 4 is 232.
                            CAN_Records(Instance).Data(5) = Math.Floor((Me.nmCmd2A.Value * CommandMult) / 256) Or
                                (If(IsChecked(Me.cbDir2A) = 1 And IsChecked(Me.cbDir2B) = 1, 4, (IsChecked(Me.cbDir2B) << 1) Or IsChecked(Me.cbDir2A)) << 4)
                        End If
                End Select
            End If
        End If

        ' PortConfig(3) is slot 2B, and again only the value box reaches this block.
        If (sender Is Me.nmCmd2B) Then
            IDModeCheck = PortConfig(3)
            If IDModeCheck = IDModes.Digital_Positive Or IDModeCheck = IDModes.OnOff Then
                Instance = CheckIfCANRecordExists("OutputControl")
                If Instance <> -1 Then
                    OutputCtrlData = DoOnOffControl(0)
                    CAN_Records(Instance).Data(1) = OutputCtrlData(0) Or (OutputCtrlData(1) << 2) Or (OutputCtrlData(2) << 4) Or (OutputCtrlData(3) << 6)
                End If

                If HardwareType = BlockTypes.CANOpen Then
                    OutputCtrlData = DoOnOffControl(0)
                    RPDO1_Data(0) = OutputCtrlData(0) Or (OutputCtrlData(1) << 1) Or (OutputCtrlData(2) << 2) Or (OutputCtrlData(3) << 3)
                    OutputCtrlData = DoOnOffControl(1)
                    RPDO1_Data(0) = RPDO1_Data(0) Or (OutputCtrlData(0) << 4) Or (OutputCtrlData(1) << 5) Or (OutputCtrlData(2) << 6) Or (OutputCtrlData(3) << 7)
                End If
            Else
                Select Case HardwareID
                    Case 1
                        Instance = CheckIfCANRecordExists("PWM1")
                        If Instance <> -1 Then
                            ' Bytes 6-7 complete the eight-byte PWM1 layout for HardwareID 1: 1A,
                            ' 1B, 2A and 2B at offsets 0, 2, 4 and 6.
                            CAN_Records(Instance).Data(6) = Math.Floor(Me.nmCmd2B.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(7) = Math.Floor((Me.nmCmd2B.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            ' RPDO2 bytes 6-7 mirror the record, so RPDO2 holds the same four
                            ' values as PWM1.
                            RPDO2_Data(6) = Math.Floor(Me.nmCmd2B.Value * CommandMult Mod 256)
                            RPDO2_Data(7) = Math.Floor((Me.nmCmd2B.Value * CommandMult) / 256)
                        End If

                    Case 3
                        Instance = CheckIfCANRecordExists("PWM1")
                        If Instance <> -1 Then
                            CAN_Records(Instance).Data(6) = Math.Floor(Me.nmCmd2B.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(7) = Math.Floor((Me.nmCmd2B.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO2_Data(6) = Math.Floor(Me.nmCmd2B.Value * CommandMult Mod 256)
                            RPDO2_Data(7) = Math.Floor((Me.nmCmd2B.Value * CommandMult) / 256)
                        End If

                    Case 81
                        Instance = CheckIfCANRecordExists("PWM1_AUXIO7")
                        If Instance <> -1 Then
                            ' PWM1_AUXIO7 uses the same four offsets, with bytes 6-7 for 2B.
                            CAN_Records(Instance).Data(6) = Math.Floor(Me.nmCmd2B.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(7) = Math.Floor((Me.nmCmd2B.Value * CommandMult) / 256)
                        End If
                    Case 41
                        Instance = CheckIfCANRecordExists("PWM1_AUXIO6")
                        If Instance <> -1 Then
                            ' PWM1_AUXIO6 bytes 6-7 hold 2B's magnitude with no direction field,
                            ' as for 1B.
                            CAN_Records(Instance).Data(6) = Math.Floor(Me.nmCmd2B.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(7) = Math.Floor((Me.nmCmd2B.Value * CommandMult) / 256)
                        End If
                End Select
            End If
        End If

        'AUX IO 3, PWM 1 or PWM 2
        If (sender Is Me.nmCmd3A) Then
            ' Ports 3 and 4 form on/off group 1, written to OutputControl byte 2.
            IDModeCheck = PortConfig(4)
            ' PortConfig(4) is slot 3A. Its on/off path uses group 1 and OutputControl byte 2,
            ' instead of group 0 and byte 1.
            If IDModeCheck = IDModes.Digital_Positive Or IDModeCheck = IDModes.OnOff Then
                Instance = CheckIfCANRecordExists("OutputControl")
                If Instance <> -1 Then
                    ' DoOnOffControl(1) supplies group 1, which is packed two bits per port
                    ' exactly like group 0.
                    OutputCtrlData = DoOnOffControl(1)
                    CAN_Records(Instance).Data(2) = OutputCtrlData(0) Or (OutputCtrlData(1) << 2) Or (OutputCtrlData(2) << 4) Or (OutputCtrlData(3) << 6)
                End If

                ' RPDO1 byte 0 is still rebuilt from both groups 0 and 1, for the same reason as
                ' for ports 1 and 2.
                If HardwareType = BlockTypes.CANOpen Then
                    OutputCtrlData = DoOnOffControl(0)
                    RPDO1_Data(0) = OutputCtrlData(0) Or (OutputCtrlData(1) << 1) Or (OutputCtrlData(2) << 2) Or (OutputCtrlData(3) << 3)
                    OutputCtrlData = DoOnOffControl(1)
                    RPDO1_Data(0) = RPDO1_Data(0) Or (OutputCtrlData(0) << 4) Or (OutputCtrlData(1) << 5) Or (OutputCtrlData(2) << 6) Or (OutputCtrlData(3) << 7)
                End If
            Else
                ' HardwareID 1 and 3 move ports 3 and 4 to the PWM2 record and RPDO3.
                Select Case HardwareID
                    Case 1, 3
                        ' PWM2 starts the second record for HardwareID 1 and 3 with the same
                        ' layout as PWM1: 3A, 3B, 4A and 4B at offsets 0, 2, 4 and 6.
                        Instance = CheckIfCANRecordExists("PWM2")
                        If Instance <> -1 Then
                            CAN_Records(Instance).Data(0) = Math.Floor(Me.nmCmd3A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(1) = Math.Floor((Me.nmCmd3A.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            ' RPDO3 bytes 0-1 mirror PWM2 bytes 0-1, just as RPDO2 mirrors PWM1.
                            RPDO3_Data(0) = Math.Floor(Me.nmCmd3A.Value * CommandMult Mod 256)
                            RPDO3_Data(1) = Math.Floor((Me.nmCmd3A.Value * CommandMult) / 256)
                        End If

                    ' HardwareID 4 and 7 keep 3A in PWM1 bytes 4-5, continuing the A-only packing.
                    Case 4
                        Instance = CheckIfCANRecordExists("PWM1")
                        If Instance <> -1 Then
                            ' On HardwareID 4, port 3A takes PWM1 bytes 4-5, with direction from
                            ' getDir(3) in bit 6 of byte 5.
                            CAN_Records(Instance).Data(4) = Math.Floor(Me.nmCmd3A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(5) = Math.Floor((Me.nmCmd3A.Value * CommandMult) / 256) Or (getDir(3) << 6)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO2_Data(4) = Math.Floor(Me.nmCmd3A.Value * CommandMult Mod 256)
                            ' The RPDO2 copy leaves out the direction bit, which travels in RPDO4
                            ' byte 0.
                            RPDO2_Data(5) = Math.Floor((Me.nmCmd3A.Value * CommandMult) / 256)
                        End If

                    Case 7
                        Instance = CheckIfCANRecordExists("PWM1")
                        If Instance <> -1 Then
                            ' HardwareID 7 writes the same record bytes and has no RPDO2 copy.
                            CAN_Records(Instance).Data(4) = Math.Floor(Me.nmCmd3A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(5) = Math.Floor((Me.nmCmd3A.Value * CommandMult) / 256) Or (getDir(3) << 6)
                        End If
                End Select
            End If
        End If

        ' PortConfig(5) is slot 3B. Only HardwareID 1 and 3 carry a B value for port 3; any other
        ' ID writes nothing on the scaled path.
        If (sender Is Me.nmCmd3B) Then
            IDModeCheck = PortConfig(5)
            If IDModeCheck = IDModes.Digital_Positive Or IDModeCheck = IDModes.OnOff Then
                Instance = CheckIfCANRecordExists("OutputControl")
                If Instance <> -1 Then
                    ' Group 1 again, since ports 3 and 4 share OutputControl byte 2.
                    OutputCtrlData = DoOnOffControl(1)
                    CAN_Records(Instance).Data(2) = OutputCtrlData(0) Or (OutputCtrlData(1) << 2) Or (OutputCtrlData(2) << 4) Or (OutputCtrlData(3) << 6)
                End If

                If HardwareType = BlockTypes.CANOpen Then
                    OutputCtrlData = DoOnOffControl(0)
                    RPDO1_Data(0) = OutputCtrlData(0) Or (OutputCtrlData(1) << 1) Or (OutputCtrlData(2) << 2) Or (OutputCtrlData(3) << 3)
                    OutputCtrlData = DoOnOffControl(1)
                    RPDO1_Data(0) = RPDO1_Data(0) Or (OutputCtrlData(0) << 4) Or (OutputCtrlData(1) << 5) Or (OutputCtrlData(2) << 6) Or (OutputCtrlData(3) << 7)
                End If
            Else
                Select Case HardwareID
                    Case 1
                        Instance = CheckIfCANRecordExists("PWM2")
                        If Instance <> -1 Then
                            ' PWM2 bytes 2-3 hold 3B, and the RPDO3 write below uses the same
                            ' offsets.
                            CAN_Records(Instance).Data(2) = Math.Floor(Me.nmCmd3B.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(3) = Math.Floor((Me.nmCmd3B.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO3_Data(2) = Math.Floor(Me.nmCmd3B.Value * CommandMult Mod 256)
                            RPDO3_Data(3) = Math.Floor((Me.nmCmd3B.Value * CommandMult) / 256)
                        End If

                    Case 3
                        Instance = CheckIfCANRecordExists("PWM2")
                        If Instance <> -1 Then
                            CAN_Records(Instance).Data(2) = Math.Floor(Me.nmCmd3B.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(3) = Math.Floor((Me.nmCmd3B.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO3_Data(2) = Math.Floor(Me.nmCmd3B.Value * CommandMult Mod 256)
                            RPDO3_Data(3) = Math.Floor((Me.nmCmd3B.Value * CommandMult) / 256)
                        End If
                End Select
            End If
        End If

        'AUX IO 4, PWM 1 or PWM 2
        If (sender Is Me.nmCmd4A) Or (sender Is Me.cbDir4A) Or (sender Is Me.cbDir4B) Then
            ' PortConfig(6) is slot 4A. It also belongs to group 1, so the same byte 2 is rebuilt.
            IDModeCheck = PortConfig(6)
            If IDModeCheck = IDModes.Digital_Positive Or IDModeCheck = IDModes.OnOff Then
                Instance = CheckIfCANRecordExists("OutputControl")
                If Instance <> -1 Then
                    OutputCtrlData = DoOnOffControl(1)
                    CAN_Records(Instance).Data(2) = OutputCtrlData(0) Or (OutputCtrlData(1) << 2) Or (OutputCtrlData(2) << 4) Or (OutputCtrlData(3) << 6)
                End If

                If HardwareType = BlockTypes.CANOpen Then
                    OutputCtrlData = DoOnOffControl(0)
                    RPDO1_Data(0) = OutputCtrlData(0) Or (OutputCtrlData(1) << 1) Or (OutputCtrlData(2) << 2) Or (OutputCtrlData(3) << 3)
                    OutputCtrlData = DoOnOffControl(1)
                    RPDO1_Data(0) = RPDO1_Data(0) Or (OutputCtrlData(0) << 4) Or (OutputCtrlData(1) << 5) Or (OutputCtrlData(2) << 6) Or (OutputCtrlData(3) << 7)
                End If
            Else
                Select Case HardwareID
                    Case 1
                        Instance = CheckIfCANRecordExists("PWM2")
                        If Instance <> -1 Then
                            ' PWM2 bytes 4-5 hold 4A on HardwareID 1 and 3.
                            CAN_Records(Instance).Data(4) = Math.Floor(Me.nmCmd4A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(5) = Math.Floor((Me.nmCmd4A.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO3_Data(4) = Math.Floor(Me.nmCmd4A.Value * CommandMult Mod 256)
                            RPDO3_Data(5) = Math.Floor((Me.nmCmd4A.Value * CommandMult) / 256)
                        End If

                    Case 3
                        Instance = CheckIfCANRecordExists("PWM2")
                        If Instance <> -1 Then
                            CAN_Records(Instance).Data(4) = Math.Floor(Me.nmCmd4A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(5) = Math.Floor((Me.nmCmd4A.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO3_Data(4) = Math.Floor(Me.nmCmd4A.Value * CommandMult Mod 256)
                            RPDO3_Data(5) = Math.Floor((Me.nmCmd4A.Value * CommandMult) / 256)
                        End If

                    Case 4
                        Instance = CheckIfCANRecordExists("PWM1")
                        If Instance <> -1 Then
                            ' On HardwareID 4, bytes 6-7 of PWM1 are its last A slot, holding 4A
                            ' with direction from getDir(4) in bit 6 of byte 7.
                            CAN_Records(Instance).Data(6) = Math.Floor(Me.nmCmd4A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(7) = Math.Floor((Me.nmCmd4A.Value * CommandMult) / 256) Or (getDir(4) << 6)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO2_Data(6) = Math.Floor(Me.nmCmd4A.Value * CommandMult Mod 256)
                            ' RPDO2 bytes 6-7 complete the magnitude-only copy of ports 1A through
                            ' 4A.
                            RPDO2_Data(7) = Math.Floor((Me.nmCmd4A.Value * CommandMult) / 256)
                        End If
                    Case 7
                        Instance = CheckIfCANRecordExists("PWM1")
                        If Instance <> -1 Then
                            CAN_Records(Instance).Data(6) = Math.Floor(Me.nmCmd4A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(7) = Math.Floor((Me.nmCmd4A.Value * CommandMult) / 256) Or (getDir(4) << 6)
                        End If
                End Select
            End If
        End If

        ' PortConfig(7) is slot 4B.
        If (sender Is Me.nmCmd4B) Then
            IDModeCheck = PortConfig(7)
            ' The extra parentheses do not change the test; it matches the one in every other
            ' block.
            If (IDModeCheck = IDModes.Digital_Positive Or IDModeCheck = IDModes.OnOff) Then
                Instance = CheckIfCANRecordExists("OutputControl")
                If Instance <> -1 Then
                    OutputCtrlData = DoOnOffControl(1)
                    CAN_Records(Instance).Data(2) = OutputCtrlData(0) Or (OutputCtrlData(1) << 2) Or (OutputCtrlData(2) << 4) Or (OutputCtrlData(3) << 6)
                End If

                If HardwareType = BlockTypes.CANOpen Then
                    OutputCtrlData = DoOnOffControl(0)
                    RPDO1_Data(0) = OutputCtrlData(0) Or (OutputCtrlData(1) << 1) Or (OutputCtrlData(2) << 2) Or (OutputCtrlData(3) << 3)
                    OutputCtrlData = DoOnOffControl(1)
                    RPDO1_Data(0) = RPDO1_Data(0) Or (OutputCtrlData(0) << 4) Or (OutputCtrlData(1) << 5) Or (OutputCtrlData(2) << 6) Or (OutputCtrlData(3) << 7)
                End If
            Else
                Select Case HardwareID
                    Case 1
                        Instance = CheckIfCANRecordExists("PWM2")
                        If Instance <> -1 Then
                            ' PWM2 bytes 6-7 hold 4B, the last pair of the record.
                            CAN_Records(Instance).Data(6) = Math.Floor(Me.nmCmd4B.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(7) = Math.Floor((Me.nmCmd4B.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO3_Data(6) = Math.Floor(Me.nmCmd4B.Value * CommandMult Mod 256)
                            RPDO3_Data(7) = Math.Floor((Me.nmCmd4B.Value * CommandMult) / 256)
                        End If

                    Case 3
                        Instance = CheckIfCANRecordExists("PWM2")
                        If Instance <> -1 Then
                            CAN_Records(Instance).Data(6) = Math.Floor(Me.nmCmd4B.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(7) = Math.Floor((Me.nmCmd4B.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO3_Data(6) = Math.Floor(Me.nmCmd4B.Value * CommandMult Mod 256)
                            RPDO3_Data(7) = Math.Floor((Me.nmCmd4B.Value * CommandMult) / 256)
                        End If

                End Select
            End If
        End If

        'AUX IO 5, PWM 3
        If (sender Is Me.nmCmd5A) Or (sender Is Me.cbDir5A) Or (sender Is Me.cbDir5B) Then
            ' Ports 5 and 6 form on/off group 2, written to OutputControl byte 3.
            IDModeCheck = PortConfig(8)
            ' PortConfig(8) is slot 5A. Ports 5 and 6 use group 2 and OutputControl byte 3.
            If IDModeCheck = IDModes.Digital_Positive Or IDModeCheck = IDModes.OnOff Then
                Instance = CheckIfCANRecordExists("OutputControl")
                If Instance <> -1 Then
                    ' DoOnOffControl(2) returns the four states of group 2, packed with the same
                    ' two-bit shifts as groups 0 and 1.
                    OutputCtrlData = DoOnOffControl(2)
                    CAN_Records(Instance).Data(3) = OutputCtrlData(0) Or (OutputCtrlData(1) << 2) Or (OutputCtrlData(2) << 4) Or (OutputCtrlData(3) << 6)
                End If

                ' RPDO1 byte 1 holds groups 2 and 3 (ports 5-8), with the same nibble layout and
                ' the same assign-then-OR order as byte 0.
                If HardwareType = BlockTypes.CANOpen Then
                    OutputCtrlData = DoOnOffControl(2)
                    ' For example, group 2 states of 0, 1, 1, 0 give 2 Or 4 = 6 in the low nibble
                    ' of RPDO1 byte 1.
                    RPDO1_Data(1) = OutputCtrlData(0) Or (OutputCtrlData(1) << 1) Or (OutputCtrlData(2) << 2) Or (OutputCtrlData(3) << 3)
                    OutputCtrlData = DoOnOffControl(3)
                    ' Continuing that example, a group 3 state of 1 for its first port adds 16, so
                    ' byte 1 ends as 22.
                    RPDO1_Data(1) = RPDO1_Data(1) Or (OutputCtrlData(0) << 4) Or (OutputCtrlData(1) << 5) Or (OutputCtrlData(2) << 6) Or (OutputCtrlData(3) << 7)
                End If
            Else
                ' HardwareID 3 places ports 5 and 6 in PWM3 and RPDO4. On HardwareID 4, RPDO4 byte
                ' 0 instead holds the packed direction bits, so the two layouts use RPDO4
                ' differently.
                Select Case HardwareID
                    Case 3
                        ' On HardwareID 3, the PWM3 record holds ports 5 and 6 at the same offsets
                        ' that PWM1 and PWM2 use.
                        Instance = CheckIfCANRecordExists("PWM3")
                        If Instance <> -1 Then
                            CAN_Records(Instance).Data(0) = Math.Floor(Me.nmCmd5A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(1) = Math.Floor((Me.nmCmd5A.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            ' On HardwareID 3, RPDO4 bytes 0-1 carry 5A's magnitude; the direction
                            ' byte at the top of the handler is built only when HardwareID is 4.
                            RPDO4_Data(0) = Math.Floor(Me.nmCmd5A.Value * CommandMult Mod 256)
                            RPDO4_Data(1) = Math.Floor((Me.nmCmd5A.Value * CommandMult) / 256)
                        End If

                    ' HardwareID 4 and 7 start the PWM2 record with 5A at bytes 0-1. The CANopen
                    ' copy goes to RPDO3.
                    Case 4
                        Instance = CheckIfCANRecordExists("PWM2")
                        If Instance <> -1 Then
                            ' On HardwareID 4, PWM2 bytes 0-1 hold 5A, with direction from
                            ' getDir(5) in bit 6 of byte 1.
                            CAN_Records(Instance).Data(0) = Math.Floor(Me.nmCmd5A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(1) = Math.Floor((Me.nmCmd5A.Value * CommandMult) / 256) Or (getDir(5) << 6)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            ' RPDO3 bytes 0-1 take the magnitude only, starting the CANopen copy
                            ' of ports 5A through 8A.
                            RPDO3_Data(0) = Math.Floor(Me.nmCmd5A.Value * CommandMult Mod 256)
                            RPDO3_Data(1) = Math.Floor((Me.nmCmd5A.Value * CommandMult) / 256)
                        End If
                    Case 7
                        Instance = CheckIfCANRecordExists("PWM2")
                        If Instance <> -1 Then
                            ' HardwareID 7 writes the same PWM2 bytes and has no RPDO3 copy.
                            CAN_Records(Instance).Data(0) = Math.Floor(Me.nmCmd5A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(1) = Math.Floor((Me.nmCmd5A.Value * CommandMult) / 256) Or (getDir(5) << 6)
                        End If
                End Select
            End If
        End If

        If (sender Is Me.nmCmd5B) Then
            ' PortConfig(9) is slot 5B. Only HardwareID 3 writes a scaled value for this port.
            IDModeCheck = PortConfig(9)
            If IDModeCheck = IDModes.Digital_Positive Or IDModeCheck = IDModes.OnOff Then
                Instance = CheckIfCANRecordExists("OutputControl")
                If Instance <> -1 Then
                    OutputCtrlData = DoOnOffControl(2)
                    CAN_Records(Instance).Data(3) = OutputCtrlData(0) Or (OutputCtrlData(1) << 2) Or (OutputCtrlData(2) << 4) Or (OutputCtrlData(3) << 6)
                End If

                If HardwareType = BlockTypes.CANOpen Then
                    OutputCtrlData = DoOnOffControl(2)
                    RPDO1_Data(1) = OutputCtrlData(0) Or (OutputCtrlData(1) << 1) Or (OutputCtrlData(2) << 2) Or (OutputCtrlData(3) << 3)
                    OutputCtrlData = DoOnOffControl(3)
                    RPDO1_Data(1) = RPDO1_Data(1) Or (OutputCtrlData(0) << 4) Or (OutputCtrlData(1) << 5) Or (OutputCtrlData(2) << 6) Or (OutputCtrlData(3) << 7)
                End If
            Else
                Select Case HardwareID
                    Case 3
                        Instance = CheckIfCANRecordExists("PWM3")
                        If Instance <> -1 Then
                            ' PWM3 bytes 2-3 hold 5B, and RPDO4 bytes 2-3 mirror them below.
                            CAN_Records(Instance).Data(2) = Math.Floor(Me.nmCmd5B.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(3) = Math.Floor((Me.nmCmd5B.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO4_Data(2) = Math.Floor(Me.nmCmd5B.Value * CommandMult Mod 256)
                            RPDO4_Data(3) = Math.Floor((Me.nmCmd5B.Value * CommandMult) / 256)
                        End If
                End Select
            End If
        End If

        'AUX IO 6, PWM 3
        If (sender Is Me.nmCmd6A) Or (sender Is Me.cbDir6A) Or (sender Is Me.cbDir6B) Then
            ' PortConfig(10) is slot 6A. It belongs to group 2, so OutputControl byte 3 and RPDO1
            ' byte 1 are rebuilt.
            IDModeCheck = PortConfig(10)
            If IDModeCheck = IDModes.Digital_Positive Or IDModeCheck = IDModes.OnOff Then
                Instance = CheckIfCANRecordExists("OutputControl")
                If Instance <> -1 Then
                    OutputCtrlData = DoOnOffControl(2)
                    CAN_Records(Instance).Data(3) = OutputCtrlData(0) Or (OutputCtrlData(1) << 2) Or (OutputCtrlData(2) << 4) Or (OutputCtrlData(3) << 6)
                End If

                If HardwareType = BlockTypes.CANOpen Then
                    OutputCtrlData = DoOnOffControl(2)
                    RPDO1_Data(1) = OutputCtrlData(0) Or (OutputCtrlData(1) << 1) Or (OutputCtrlData(2) << 2) Or (OutputCtrlData(3) << 3)
                    OutputCtrlData = DoOnOffControl(3)
                    RPDO1_Data(1) = RPDO1_Data(1) Or (OutputCtrlData(0) << 4) Or (OutputCtrlData(1) << 5) Or (OutputCtrlData(2) << 6) Or (OutputCtrlData(3) << 7)
                End If
            Else
                Select Case HardwareID
                    Case 3
                        Instance = CheckIfCANRecordExists("PWM3")
                        If Instance <> -1 Then
                            ' PWM3 bytes 4-5 hold 6A on HardwareID 3, mirrored to RPDO4 bytes 4-5.
                            CAN_Records(Instance).Data(4) = Math.Floor(Me.nmCmd6A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(5) = Math.Floor((Me.nmCmd6A.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO4_Data(4) = Math.Floor(Me.nmCmd6A.Value * CommandMult Mod 256)
                            RPDO4_Data(5) = Math.Floor((Me.nmCmd6A.Value * CommandMult) / 256)
                        End If

                    Case 4
                        Instance = CheckIfCANRecordExists("PWM2")
                        If Instance <> -1 Then
                            ' On HardwareID 4, PWM2 bytes 2-3 hold 6A, with direction from
                            ' getDir(6) in bit 6 of byte 3.
                            CAN_Records(Instance).Data(2) = Math.Floor(Me.nmCmd6A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(3) = Math.Floor((Me.nmCmd6A.Value * CommandMult) / 256) Or (getDir(6) << 6)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            ' RPDO3 bytes 2-3 carry the magnitude only.
                            RPDO3_Data(2) = Math.Floor(Me.nmCmd6A.Value * CommandMult Mod 256)
                            RPDO3_Data(3) = Math.Floor((Me.nmCmd6A.Value * CommandMult) / 256)
                        End If

                    Case 7
                        Instance = CheckIfCANRecordExists("PWM2")
                        If Instance <> -1 Then
                            ' HardwareID 7 writes the same PWM2 bytes and has no RPDO3 copy.
                            CAN_Records(Instance).Data(2) = Math.Floor(Me.nmCmd6A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(3) = Math.Floor((Me.nmCmd6A.Value * CommandMult) / 256) Or (getDir(6) << 6)
                        End If

                End Select
            End If
        End If

        If (sender Is Me.nmCmd6B) Then
            ' PortConfig(11) is slot 6B.
            IDModeCheck = PortConfig(11)
            If IDModeCheck = IDModes.Digital_Positive Or IDModeCheck = IDModes.OnOff Then
                Instance = CheckIfCANRecordExists("OutputControl")
                If Instance <> -1 Then
                    OutputCtrlData = DoOnOffControl(2)
                    CAN_Records(Instance).Data(3) = OutputCtrlData(0) Or (OutputCtrlData(1) << 2) Or (OutputCtrlData(2) << 4) Or (OutputCtrlData(3) << 6)
                End If

                If HardwareType = BlockTypes.CANOpen Then
                    OutputCtrlData = DoOnOffControl(2)
                    RPDO1_Data(1) = OutputCtrlData(0) Or (OutputCtrlData(1) << 1) Or (OutputCtrlData(2) << 2) Or (OutputCtrlData(3) << 3)
                    OutputCtrlData = DoOnOffControl(3)
                    RPDO1_Data(1) = RPDO1_Data(1) Or (OutputCtrlData(0) << 4) Or (OutputCtrlData(1) << 5) Or (OutputCtrlData(2) << 6) Or (OutputCtrlData(3) << 7)
                End If
            Else
                Select Case HardwareID
                    Case 3
                        Instance = CheckIfCANRecordExists("PWM3")
                        If Instance <> -1 Then
                            ' PWM3 bytes 6-7 hold 6B, the last pair of that record, mirrored to
                            ' RPDO4 bytes 6-7.
                            CAN_Records(Instance).Data(6) = Math.Floor(Me.nmCmd6B.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(7) = Math.Floor((Me.nmCmd6B.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO4_Data(6) = Math.Floor(Me.nmCmd6B.Value * CommandMult Mod 256)
                            RPDO4_Data(7) = Math.Floor((Me.nmCmd6B.Value * CommandMult) / 256)
                        End If

                End Select
            End If
        End If

        'AUX IO 7, PWM 4
        If (sender Is Me.nmCmd7A) Or (sender Is Me.cbDir7A) Or (sender Is Me.cbDir7B) Then
            ' Ports 7 and 8 form on/off group 3, written to OutputControl byte 4. RPDO1 byte 1 is
            ' still rebuilt from groups 2 and 3.
            IDModeCheck = PortConfig(12)
            ' The on/off path for port 7 reads group 3 from DoOnOffControl(3) and writes it to
            ' OutputControl byte 4.
            If IDModeCheck = IDModes.Digital_Positive Or IDModeCheck = IDModes.OnOff Then
                Instance = CheckIfCANRecordExists("OutputControl")
                If Instance <> -1 Then
                    OutputCtrlData = DoOnOffControl(3)
                    CAN_Records(Instance).Data(4) = OutputCtrlData(0) Or (OutputCtrlData(1) << 2) Or (OutputCtrlData(2) << 4) Or (OutputCtrlData(3) << 6)
                End If

                If HardwareType = BlockTypes.CANOpen Then
                    OutputCtrlData = DoOnOffControl(2)
                    RPDO1_Data(1) = OutputCtrlData(0) Or (OutputCtrlData(1) << 1) Or (OutputCtrlData(2) << 2) Or (OutputCtrlData(3) << 3)
                    OutputCtrlData = DoOnOffControl(3)
                    RPDO1_Data(1) = RPDO1_Data(1) Or (OutputCtrlData(0) << 4) Or (OutputCtrlData(1) << 5) Or (OutputCtrlData(2) << 6) Or (OutputCtrlData(3) << 7)
                End If
            Else
                ' HardwareID 3 places ports 7 and 8 in PWM4 and RPDO5, at the same A/B offsets
                ' used for the earlier pairs.
                Select Case HardwareID
                    Case 3
                        ' PWM4 bytes 0-1 hold 7A on HardwareID 3, mirrored to RPDO5 bytes 0-1.
                        Instance = CheckIfCANRecordExists("PWM4")
                        If Instance <> -1 Then
                            CAN_Records(Instance).Data(0) = Math.Floor(Me.nmCmd7A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(1) = Math.Floor((Me.nmCmd7A.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO5_Data(0) = Math.Floor(Me.nmCmd7A.Value * CommandMult Mod 256)
                            RPDO5_Data(1) = Math.Floor((Me.nmCmd7A.Value * CommandMult) / 256)
                        End If

                    Case 4
                        Instance = CheckIfCANRecordExists("PWM2")
                        If Instance <> -1 Then
                            ' On HardwareID 4, PWM2 bytes 4-5 hold 7A, with direction from
                            ' getDir(7) in bit 6 of byte 5.
                            CAN_Records(Instance).Data(4) = Math.Floor(Me.nmCmd7A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(5) = Math.Floor((Me.nmCmd7A.Value * CommandMult) / 256) Or (getDir(7) << 6)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            ' RPDO3 bytes 4-5 carry the magnitude only.
                            RPDO3_Data(4) = Math.Floor(Me.nmCmd7A.Value * CommandMult Mod 256)
                            RPDO3_Data(5) = Math.Floor((Me.nmCmd7A.Value * CommandMult) / 256)
                        End If

                    Case 7
                        Instance = CheckIfCANRecordExists("PWM2")
                        If Instance <> -1 Then
                            ' HardwareID 7 writes the same PWM2 bytes and has no RPDO3 copy.
                            CAN_Records(Instance).Data(4) = Math.Floor(Me.nmCmd7A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(5) = Math.Floor((Me.nmCmd7A.Value * CommandMult) / 256) Or (getDir(7) << 6)
                        End If

                End Select
            End If
        End If

        If (sender Is Me.nmCmd7B) Then
            ' PortConfig(13) is slot 7B.
            IDModeCheck = PortConfig(13)
            If IDModeCheck = IDModes.Digital_Positive Or IDModeCheck = IDModes.OnOff Then
                Instance = CheckIfCANRecordExists("OutputControl")
                If Instance <> -1 Then
                    ' Group 3 again, since ports 7 and 8 share OutputControl byte 4.
                    OutputCtrlData = DoOnOffControl(3)
                    CAN_Records(Instance).Data(4) = OutputCtrlData(0) Or (OutputCtrlData(1) << 2) Or (OutputCtrlData(2) << 4) Or (OutputCtrlData(3) << 6)
                End If

                If HardwareType = BlockTypes.CANOpen Then
                    OutputCtrlData = DoOnOffControl(2)
                    RPDO1_Data(1) = OutputCtrlData(0) Or (OutputCtrlData(1) << 1) Or (OutputCtrlData(2) << 2) Or (OutputCtrlData(3) << 3)
                    OutputCtrlData = DoOnOffControl(3)
                    RPDO1_Data(1) = RPDO1_Data(1) Or (OutputCtrlData(0) << 4) Or (OutputCtrlData(1) << 5) Or (OutputCtrlData(2) << 6) Or (OutputCtrlData(3) << 7)
                End If
            Else
                Select Case HardwareID
                    Case 3
                        Instance = CheckIfCANRecordExists("PWM4")
                        If Instance <> -1 Then
                            ' PWM4 bytes 2-3 hold 7B, mirrored to RPDO5 bytes 2-3.
                            CAN_Records(Instance).Data(2) = Math.Floor(Me.nmCmd7B.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(3) = Math.Floor((Me.nmCmd7B.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO5_Data(2) = Math.Floor(Me.nmCmd7B.Value * CommandMult Mod 256)
                            RPDO5_Data(3) = Math.Floor((Me.nmCmd7B.Value * CommandMult) / 256)
                        End If
                End Select
            End If
        End If

        'AUX IO 8, PWM 4
        If (sender Is Me.nmCmd8A) Or (sender Is Me.cbDir8A) Or (sender Is Me.cbDir8B) Then
            ' PortConfig(14) is slot 8A, the last A slot.
            IDModeCheck = PortConfig(14)
            If IDModeCheck = IDModes.Digital_Positive Or IDModeCheck = IDModes.OnOff Then
                Instance = CheckIfCANRecordExists("OutputControl")
                If Instance <> -1 Then
                    ' Group 3 packing, the same as for port 7, so both ports of this pair are
                    ' resent together.
                    OutputCtrlData = DoOnOffControl(3)
                    CAN_Records(Instance).Data(4) = OutputCtrlData(0) Or (OutputCtrlData(1) << 2) Or (OutputCtrlData(2) << 4) Or (OutputCtrlData(3) << 6)
                End If

                If HardwareType = BlockTypes.CANOpen Then
                    OutputCtrlData = DoOnOffControl(2)
                    RPDO1_Data(1) = OutputCtrlData(0) Or (OutputCtrlData(1) << 1) Or (OutputCtrlData(2) << 2) Or (OutputCtrlData(3) << 3)
                    OutputCtrlData = DoOnOffControl(3)
                    RPDO1_Data(1) = RPDO1_Data(1) Or (OutputCtrlData(0) << 4) Or (OutputCtrlData(1) << 5) Or (OutputCtrlData(2) << 6) Or (OutputCtrlData(3) << 7)
                End If
            Else
                Select Case HardwareID
                    Case 3
                        Instance = CheckIfCANRecordExists("PWM4")
                        If Instance <> -1 Then
                            ' PWM4 bytes 4-5 hold 8A on HardwareID 3, mirrored to RPDO5 bytes 4-5.
                            CAN_Records(Instance).Data(4) = Math.Floor(Me.nmCmd8A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(5) = Math.Floor((Me.nmCmd8A.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO5_Data(4) = Math.Floor(Me.nmCmd8A.Value * CommandMult Mod 256)
                            RPDO5_Data(5) = Math.Floor((Me.nmCmd8A.Value * CommandMult) / 256)
                        End If

                    Case 4
                        Instance = CheckIfCANRecordExists("PWM2")
                        If Instance <> -1 Then
                            ' On HardwareID 4, PWM2 bytes 6-7 hold 8A, the last A slot, with
                            ' direction from getDir(8) in bit 6 of byte 7.
                            CAN_Records(Instance).Data(6) = Math.Floor(Me.nmCmd8A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(7) = Math.Floor((Me.nmCmd8A.Value * CommandMult) / 256) Or (getDir(8) << 6)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            ' RPDO3 bytes 6-7 complete the magnitude-only copy of ports 5A through
                            ' 8A.
                            RPDO3_Data(6) = Math.Floor(Me.nmCmd8A.Value * CommandMult Mod 256)
                            RPDO3_Data(7) = Math.Floor((Me.nmCmd8A.Value * CommandMult) / 256)
                        End If

                    Case 7
                        Instance = CheckIfCANRecordExists("PWM2")
                        If Instance <> -1 Then
                            ' HardwareID 7 writes the same PWM2 bytes and has no RPDO3 copy.
                            CAN_Records(Instance).Data(6) = Math.Floor(Me.nmCmd8A.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(7) = Math.Floor((Me.nmCmd8A.Value * CommandMult) / 256) Or (getDir(8) << 6)
                        End If

                End Select
            End If
        End If

        If (sender Is Me.nmCmd8B) Then
            ' PortConfig(15) is slot 8B, the last slot in the table.
            IDModeCheck = PortConfig(15)
            If IDModeCheck = IDModes.Digital_Positive Or IDModeCheck = IDModes.OnOff Then
                Instance = CheckIfCANRecordExists("OutputControl")
                If Instance <> -1 Then
                    OutputCtrlData = DoOnOffControl(3)
                    CAN_Records(Instance).Data(4) = OutputCtrlData(0) Or (OutputCtrlData(1) << 2) Or (OutputCtrlData(2) << 4) Or (OutputCtrlData(3) << 6)
                End If

                If HardwareType = BlockTypes.CANOpen Then
                    OutputCtrlData = DoOnOffControl(2)
                    RPDO1_Data(1) = OutputCtrlData(0) Or (OutputCtrlData(1) << 1) Or (OutputCtrlData(2) << 2) Or (OutputCtrlData(3) << 3)
                    OutputCtrlData = DoOnOffControl(3)
                    RPDO1_Data(1) = RPDO1_Data(1) Or (OutputCtrlData(0) << 4) Or (OutputCtrlData(1) << 5) Or (OutputCtrlData(2) << 6) Or (OutputCtrlData(3) << 7)
                End If
            Else
                Select Case HardwareID
                    Case 3
                        Instance = CheckIfCANRecordExists("PWM4")
                        If Instance <> -1 Then
                            ' PWM4 bytes 6-7 hold 8B, completing that record; RPDO5 bytes 6-7
                            ' mirror them.
                            CAN_Records(Instance).Data(6) = Math.Floor(Me.nmCmd8B.Value * CommandMult Mod 256)
                            CAN_Records(Instance).Data(7) = Math.Floor((Me.nmCmd8B.Value * CommandMult) / 256)
                        End If
                        If HardwareType = BlockTypes.CANOpen Then
                            RPDO5_Data(6) = Math.Floor(Me.nmCmd8B.Value * CommandMult Mod 256)
                            RPDO5_Data(7) = Math.Floor((Me.nmCmd8B.Value * CommandMult) / 256)
                        End If
                End Select
            End If
        End If

        'Sensor Power (RPDO 1 ---> Byte 2) - Documented Issue: Output  "Sensor Power" only available on AUX 5~8 for AUX4 and below use "SW. Sensor Power" from RPDO1 - Byte 3
        If (sender Is Me.cbSensPw1) Or (sender Is Me.cbSensPw2) Or (sender Is Me.cbSensPw3) Or (sender Is Me.cbSensPw4) Or (sender Is Me.cbSensPw5) Or (sender Is Me.cbSensPw6) Or (sender Is Me.cbSensPw7) Or
            (sender Is Me.cbSensPw8) Then
            ' In the CAN record, sensor power uses two bits per sensor: byte 5 for sensors 1-4 and
            ' byte 6 for sensors 5-8. RPDO1 byte 2 uses one bit per sensor. Whole bytes are
            ' recomputed from all eight checkboxes, whichever one changed.
            Select Case HardwareID
                ' HardwareID 1 only sends sensors 5-8. Its RPDO1 byte 2 has them in bits 4-7, and
                ' the assignment forces bits 0-3 to zero.
                Case 1
                    ' For HardwareID 1, only OutputControl byte 6 is written, so byte 5 keeps
                    ' whatever it held before.
                    Instance = CheckIfCANRecordExists("OutputControl")
                    If Instance <> -1 Then
                        ' For example, with sensors 5 and 7 checked, the byte is 1 Or 16 = 17,
                        ' each sensor landing in the low bit of its two-bit field.
                        CAN_Records(Instance).Data(6) = IsChecked(Me.cbSensPw5) Or (IsChecked(Me.cbSensPw6) << 2) Or (IsChecked(Me.cbSensPw7) << 4) Or (IsChecked(Me.cbSensPw8) << 6)
                    End If
                    If HardwareType = BlockTypes.CANOpen Then
                        ' For example, with sensors 5 and 8 checked, the byte is 16 Or 128 = 144.
                        RPDO1_Data(2) = (IsChecked(Me.cbSensPw5) << 4) Or (IsChecked(Me.cbSensPw6) << 5) Or (IsChecked(Me.cbSensPw7) << 6) Or (IsChecked(Me.cbSensPw8) << 7)
                    End If

                ' From here on, the CAN bytes and the RPDO byte are built the same way for every
                ' ID that writes them.
                Case 2
                    Instance = CheckIfCANRecordExists("OutputControl")
                    If Instance <> -1 Then
                        ' For example, with sensors 1 and 4 checked, byte 5 is 1 Or 64 = 65.
                        CAN_Records(Instance).Data(5) = IsChecked(Me.cbSensPw1) Or (IsChecked(Me.cbSensPw2) << 2) Or (IsChecked(Me.cbSensPw3) << 4) Or (IsChecked(Me.cbSensPw4) << 6)
                        CAN_Records(Instance).Data(6) = IsChecked(Me.cbSensPw5) Or (IsChecked(Me.cbSensPw6) << 2) Or (IsChecked(Me.cbSensPw7) << 4) Or (IsChecked(Me.cbSensPw8) << 6)
                    End If
                    If HardwareType = BlockTypes.CANOpen Then
                        ' For example, with sensors 1, 2 and 8 checked, RPDO1 byte 2 is 1 Or 2 Or
                        ' 128 = 131.
                        RPDO1_Data(2) = IsChecked(Me.cbSensPw1) Or (IsChecked(Me.cbSensPw2) << 1) Or (IsChecked(Me.cbSensPw3) << 2) Or (IsChecked(Me.cbSensPw4) << 3) Or
                            (IsChecked(Me.cbSensPw5) << 4) Or (IsChecked(Me.cbSensPw6) << 5) Or (IsChecked(Me.cbSensPw7) << 6) Or (IsChecked(Me.cbSensPw8) << 7)
                    End If

                ' HardwareID 7 writes OutputControl bytes 5 and 6 only; this case has no RPDO1
                ' write.
                Case 7
                    Instance = CheckIfCANRecordExists("OutputControl")
                    If Instance <> -1 Then
                        CAN_Records(Instance).Data(5) = IsChecked(Me.cbSensPw1) Or (IsChecked(Me.cbSensPw2) << 2) Or (IsChecked(Me.cbSensPw3) << 4) Or (IsChecked(Me.cbSensPw4) << 6)
                        CAN_Records(Instance).Data(6) = IsChecked(Me.cbSensPw5) Or (IsChecked(Me.cbSensPw6) << 2) Or (IsChecked(Me.cbSensPw7) << 4) Or (IsChecked(Me.cbSensPw8) << 6)
                    End If

                ' HardwareID 41 builds both CAN bytes and RPDO1 byte 2 from all eight sensors.
                Case 41
                    Instance = CheckIfCANRecordExists("OutputControl")
                    If Instance <> -1 Then
                        CAN_Records(Instance).Data(5) = IsChecked(Me.cbSensPw1) Or (IsChecked(Me.cbSensPw2) << 2) Or (IsChecked(Me.cbSensPw3) << 4) Or (IsChecked(Me.cbSensPw4) << 6)
                        CAN_Records(Instance).Data(6) = IsChecked(Me.cbSensPw5) Or (IsChecked(Me.cbSensPw6) << 2) Or (IsChecked(Me.cbSensPw7) << 4) Or (IsChecked(Me.cbSensPw8) << 6)
                    End If
                    If HardwareType = BlockTypes.CANOpen Then
                        RPDO1_Data(2) = IsChecked(Me.cbSensPw1) Or (IsChecked(Me.cbSensPw2) << 1) Or (IsChecked(Me.cbSensPw3) << 2) Or (IsChecked(Me.cbSensPw4) << 3) Or
                            (IsChecked(Me.cbSensPw5) << 4) Or (IsChecked(Me.cbSensPw6) << 5) Or (IsChecked(Me.cbSensPw7) << 6) Or (IsChecked(Me.cbSensPw8) << 7)
                    End If

                ' HardwareID 42 has a Case only in this sensor-power block, so its value and
                ' direction controls match no Case above.
                Case 42
                    Instance = CheckIfCANRecordExists("OutputControl")
                    If Instance <> -1 Then
                        CAN_Records(Instance).Data(5) = IsChecked(Me.cbSensPw1) Or (IsChecked(Me.cbSensPw2) << 2) Or (IsChecked(Me.cbSensPw3) << 4) Or (IsChecked(Me.cbSensPw4) << 6)
                        CAN_Records(Instance).Data(6) = IsChecked(Me.cbSensPw5) Or (IsChecked(Me.cbSensPw6) << 2) Or (IsChecked(Me.cbSensPw7) << 4) Or (IsChecked(Me.cbSensPw8) << 6)
                    End If
                    If HardwareType = BlockTypes.CANOpen Then
                        RPDO1_Data(2) = IsChecked(Me.cbSensPw1) Or (IsChecked(Me.cbSensPw2) << 1) Or (IsChecked(Me.cbSensPw3) << 2) Or (IsChecked(Me.cbSensPw4) << 3) Or
                            (IsChecked(Me.cbSensPw5) << 4) Or (IsChecked(Me.cbSensPw6) << 5) Or (IsChecked(Me.cbSensPw7) << 6) Or (IsChecked(Me.cbSensPw8) << 7)
                    End If

                ' HardwareID 81 fills the same bytes as 41 and 42.
                Case 81
                    Instance = CheckIfCANRecordExists("OutputControl")
                    If Instance <> -1 Then
                        CAN_Records(Instance).Data(5) = IsChecked(Me.cbSensPw1) Or (IsChecked(Me.cbSensPw2) << 2) Or (IsChecked(Me.cbSensPw3) << 4) Or (IsChecked(Me.cbSensPw4) << 6)
                        CAN_Records(Instance).Data(6) = IsChecked(Me.cbSensPw5) Or (IsChecked(Me.cbSensPw6) << 2) Or (IsChecked(Me.cbSensPw7) << 4) Or (IsChecked(Me.cbSensPw8) << 6)
                    End If
                    If HardwareType = BlockTypes.CANOpen Then
                        RPDO1_Data(2) = IsChecked(Me.cbSensPw1) Or (IsChecked(Me.cbSensPw2) << 1) Or (IsChecked(Me.cbSensPw3) << 2) Or (IsChecked(Me.cbSensPw4) << 3) Or
                            (IsChecked(Me.cbSensPw5) << 4) Or (IsChecked(Me.cbSensPw6) << 5) Or (IsChecked(Me.cbSensPw7) << 6) Or (IsChecked(Me.cbSensPw8) << 7)
                    End If

            End Select
        End If
    End Sub

#End Region

End Class
