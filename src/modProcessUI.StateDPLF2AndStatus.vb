' Decodes two kinds of CAN reply into the ui_ properties: a DPLF2 reading and a status reply. The
' DPLF2 reading gives configuration bytes, battery voltage and temperature. The status reply gives
' configuration echoes, firmware, port modes, status bits and command flags. Each routine builds a
' decimal-text key from a four-byte identifier array plus AddressOffset and looks it up in
' IncomingCANMessages; when no matching entry exists, nothing is changed. The status routine also
' tries a second key with one byte forced to 255 to pick up a faulted reply, and records which key
' matched in FaultedBlock. Hardware labels and CorrectBlock for the newer devices depend on
' PortModeID, which only a 0xE1 reply fills, so those checks use the latest 0xE1 reply seen.
Option Explicit On

Imports System.IO.File
Imports System.Security.Cryptography

Partial Module modProcessUI


    '==================================================================
    ' define variables
    '==================================================================
    '===================================================================


#Region "process UI state variables"


#End Region

    '==================================================================
    ' define properties used by UI form controls
    ' These properties are meant to hold UI text and settings either by
    ' assigning them to form controls, or to be used by ElveTec
    '==================================================================
#Region "define properties for UI controls"
    '-----------------------------------------------------------------------------------------------
    '(text strings and control color only)

#End Region

#Region "define properties for UI checkboxes and option buttons"
    '-----------------------------------------------------------------------------------------------
    '(display checked if true)

#End Region

#Region "Device Package Level Information"
    '-----------------------------------------------------------------------------------------------
    '(Configure text strings)
#End Region

#Region "define properties for Configure button"
    '-----------------------------------------------------------------------------------------------

#End Region

#Region "supporting variables"
    '-----------------------------------------------------------------------------------------------

#End Region

    '==================================================================
    ' process CAN responses and assign values to properties
    '==================================================================

    Public Sub Process_MSG_J939_DPLF2()

        ' Reads the DPLF2 reply for the address in MSG_J939_DPLF2 and turns its data bytes into
        ' label text. Bytes 0, 1 and 6 are raw configuration values, bytes 2 and 3 give a 10-bit
        ' battery voltage, and bytes 4 and 5 give a 12-bit temperature shown in °F or °C according
        ' to cbTempType. When the key is absent the routine returns and every label keeps its
        ' previous text.
        Dim CANAddress As String
        ' Holds the 32-bit identifier assembled from the four address bytes; only its decimal text
        ' is used, as the lookup key.
        Dim AddressScratchPad As ULong

        ' Check to see if there are any incoming CAN responses

        If IncomingCANMessages.Count = 0 Then Exit Sub

        ' The key reverses MSG_J939_DPLF2(0..3) into a byte array, so element 3 plus AddressOffset
        ' becomes the low byte on a little-endian machine, and that sum has to fit in a Byte. Str
        ' puts a leading space before positive numbers, which Trim$ strips. For example, bytes 18
        ' FF 12 34 (hex) with offset 0 give 0x18FF1234 and the key "419369524". Form1 is only used
        ' for the temperature-unit selector.
        With Form1

#Region "get Status"
            '----------------------------------------------------------
            'get config response
            AddressScratchPad = BitConverter.ToUInt32(New Byte() {MSG_J939_DPLF2(3) + AddressOffset, MSG_J939_DPLF2(2), MSG_J939_DPLF2(1), MSG_J939_DPLF2(0)}, 0)

            ' assign the respond message to utility property
            CANAddress = Trim$(Str(AddressScratchPad))

            ' is there a message to process?
            If Not IncomingCANMessages.Contains(CANAddress) Then Exit Sub
            ' get incoming message
            Dim msg As CAN_Message = CType(IncomingCANMessages(CANAddress), CAN_Message)

            ' Configuration bytes 0 and 1 are stored as received, with no scaling or masking.
            ui_lblDPLF2_CNFG1 = msg.Data(0)
            ui_lblDPLF2_CNFG2 = msg.Data(1)
            ' HWCfng_CNFG2_Stat receives the same CNFG2 byte. The battery reading below puts the
            ' low two bits of byte 3 above byte 2, a count of 0 to 1023, and divides by 10 as
            ' Decimal so the text keeps one decimal place. Bytes 2 = 0x2C and 3 = 0x01 give 300
            ' and "30 V"; 0x2D in byte 2 gives "30.1 V". The upper six bits of byte 3 are ignored.
            HWCfng_CNFG2_Stat = ui_lblDPLF2_CNFG2
            'Conversion to 100*((256*(data.[3] & 0x03)) + data.[2])/1000 factor of 10 (1*2*5) and coefficient of 100
            ui_lblDPLF2_BATT = CStr(((((msg.Data(3) And &H3) << 8) Or msg.Data(2)) / 10D)) + " V"
            ' Index 0 of cbTempType selects Fahrenheit; any other index, including -1 when nothing
            ' is selected, selects Celsius. The raw value is the low nibble of byte 5 above byte 4
            ' (0 to 4095), times 0.1 minus 100, so it spans -100 to about 310 °F before CInt
            ' rounds it. Example: byte 4 = 0xA4 and byte 5 = 0x06 give raw 1700 and "70 °F".
            If .cbTempType.SelectedIndex = 0 Then
                'Conversions perform .1 * ((4096 * (data.[5] and 15) + data.[4]) - 1000
                ' which uses only the 12-bit resolution for temperature so bits [4095 or 0FFF] and 100 factor
                ui_lblDPLF2_TEMP = CStr(CInt((((msg.Data(5) And &HF) << 8) Or msg.Data(4)) * 0.1 - 100)) + " °F"
            Else
                ' Celsius starts from the Fahrenheit value already rounded by CInt, applies (F -
                ' 32) / 1.8 and rounds again with Math.Round's default round-half-to-even rule.
                ' For instance 70 °F gives 21.11, shown as "21 °C".
                ui_lblDPLF2_TEMP = CStr(Math.Round((CInt((((msg.Data(5) And &HF) << 8) Or msg.Data(4)) * 0.1 - 100) - 32) / 1.8, 0)) + " °C"
            End If
            ' Byte 6 is stored raw; byte 7 of the DPLF2 reply is not read.
            ui_lblDPLF2_CNFG3 = msg.Data(6)
#End Region

        End With
    End Sub

    ''' <summary>
    ''' Looks up the status reply for MSG_J939_STATUS and dispatches on its first data byte. Bytes
    ''' 0x52 to 0x55 and 0x5B are configuration echoes that advance CnfgState_ID_40010_1 or report
    ''' an error. Byte 0xE1 carries firmware and port modes, 0x00 and 0xFF carry status bits, and
    ''' any other value is a running-state frame that also holds command flags. After any normal
    ''' reply, the Configure button colour is set from the command flags for the current HardwareID.
    ''' When only the faulted variant of the key is present, only firmware, fault code and user ID
    ''' are taken from it.
    ''' </summary>
    Public Sub Process_MSG_J939_STATUS()
        ' CANAddress is the decimal-text key for the normal reply. The routine returns at once
        ' when IncomingCANMessages is empty, before either key is built.
        Dim CANAddress As String
        Dim AddressScratchPad As ULong
        ' Same identifier as the normal key but with the second address byte forced to 0xFF; a
        ' reply stored under it sets FaultedBlock True.
        Dim FaultedAddress As ULong
        Dim FaultedAddressString As String
        Dim portIndex As Byte
        ' Receives the index from CheckIfCANRecordExists, where -1 means no record. It is reset to
        ' -1 before any lookup, so a skipped lookup cannot leave an old index behind.
        Dim BlockToBeCompared As Integer

        ' Check to see if there are any incoming CAN responses

        If IncomingCANMessages.Count = 0 Then Exit Sub

        With Form1

#Region "get Status"
            '----------------------------------------------------------
            'get config response
            AddressScratchPad = BitConverter.ToUInt32(New Byte() {MSG_J939_STATUS(3) + AddressOffset, MSG_J939_STATUS(2), MSG_J939_STATUS(1), MSG_J939_STATUS(0)}, 0)
            ' Both keys use element 3 plus AddressOffset as the low byte. The faulted key replaces
            ' element 2 with 255, which lands in bits 8 to 15. For bytes 18 FE 20 05 and offset 0,
            ' the normal identifier is 0x18FE2005 and the faulted one is 0x18FEFF05. If element 2
            ' is already 255, the two keys are equal and the normal branch handles the reply.
            FaultedAddress = BitConverter.ToUInt32(New Byte() {MSG_J939_STATUS(3) + AddressOffset, 255, MSG_J939_STATUS(1), MSG_J939_STATUS(0)}, 0)
            ' assign the respond message to utility property
            CANAddress = Trim$(Str(AddressScratchPad))
            'Assign faulted 
            FaultedAddressString = Trim$(Str(FaultedAddress))

            ' is there a message to process?
            BlockToBeCompared = -1

            ' The normal key is tried first, so when both replies are present only the normal one
            ' is read. FaultedBlock records which key matched and is left unchanged when neither
            ' does.
            If IncomingCANMessages.Contains(CANAddress) Then
                FaultedBlock = False
                ' get incoming message
                CNFG_RESPONSE_MSG = CType(IncomingCANMessages.Item(CANAddress), CAN_Message)
                ' The matched reply is kept in CNFG_RESPONSE_MSG, which is not local to this
                ' routine, so it still holds the last matched reply after the call returns.
                ' CNFG_RESPONSE_MSG2 receives the upper nibble of data byte 7 in the status
                ' branches.
                Dim CNFG_RESPONSE_MSG2 As Integer
                ' Starts empty and is passed to ShowConfigError together with the sent and
                ' received bytes; whatever text it holds afterwards becomes the body of the error
                ' box.
                Dim lblLED2Text As String = ""

                ' Data(0) selects the frame kind. A configuration echo counts only when it repeats
                ' the command byte in CnfgDataOut(0) and HardwareID is 0x51; other devices take no
                ' action. A passing check sets CnfgState_ID_40010_1 by command: 0x53 to 1, 0x54 to
                ' 2, 0x55 to 3, 0x5B to 4 and 0x52 to 5.
                Select Case CNFG_RESPONSE_MSG.Data(0)
                    Case &H53
                        If CnfgDataOut(0) = CNFG_RESPONSE_MSG.Data(0) Then
                            Select Case HardwareID
                                Case &H51
                                    ' check for correct response data
                                    If ShowConfigError(CnfgDataOut, CNFG_RESPONSE_MSG.Data, lblLED2Text) Then
                                        ' A True result from ShowConfigError marks step 1 as done.
                                        CnfgState_ID_40010_1 = 1
                                    Else
                                        ' Display 2nd message
                                        If SendingConfig = True Then
                                            ' SendingConfig is cleared before the box appears, so
                                            ' later failing replies to the same send find it False
                                            ' and raise no second box. MsgBox is modal and holds
                                            ' this routine until the user closes it.
                                            SendingConfig = False
                                            MsgBox(lblLED2Text, MsgBoxStyle.Critical, "Configuration Error")
                                        End If
                                    End If
                            End Select
                        End If

                    Case &H54
                        If CnfgDataOut(0) = CNFG_RESPONSE_MSG.Data(0) Then
                            Select Case HardwareID
                                Case &H51
                                    ' check for correct response data
                                    If ShowConfigError(CnfgDataOut, CNFG_RESPONSE_MSG.Data, lblLED2Text) Then
                                        ' Step 2, reached only for an echo of command 0x54.
                                        CnfgState_ID_40010_1 = 2
                                    Else
                                        ' Display 2nd message
                                        If SendingConfig = True Then
                                            ' Same one-time error box as for command 0x53.
                                            SendingConfig = False
                                            MsgBox(lblLED2Text, MsgBoxStyle.Critical, "Configuration Error")
                                        End If
                                    End If
                            End Select
                        End If

                    Case &H55
                        If CnfgDataOut(0) = CNFG_RESPONSE_MSG.Data(0) Then
                            Select Case HardwareID
                                Case &H51
                                    ' check for correct response data
                                    If ShowConfigError(CnfgDataOut, CNFG_RESPONSE_MSG.Data, lblLED2Text) Then
                                        ' Step 3, reached only for an echo of command 0x55.
                                        CnfgState_ID_40010_1 = 3
                                    Else
                                        ' Display 2nd message
                                        If SendingConfig = True Then
                                            SendingConfig = False
                                            MsgBox(lblLED2Text, MsgBoxStyle.Critical, "Configuration Error")
                                        End If
                                    End If
                            End Select
                        End If

                    Case &H5B
                        If CnfgDataOut(0) = CNFG_RESPONSE_MSG.Data(0) Then
                            Select Case HardwareID
                                Case &H51
                                    ' check for correct response data
                                    If ShowConfigError(CnfgDataOut, CNFG_RESPONSE_MSG.Data, lblLED2Text) Then
                                        ' Step 4, reached only for an echo of command 0x5B.
                                        CnfgState_ID_40010_1 = 4
                                    Else
                                        ' Display 2nd message
                                        If SendingConfig = True Then
                                            SendingConfig = False
                                            MsgBox(lblLED2Text, MsgBoxStyle.Critical, "Configuration Error")
                                        End If
                                    End If
                            End Select
                        End If

                    Case &H52
                        If CnfgDataOut(0) = CNFG_RESPONSE_MSG.Data(0) Then
                            Select Case HardwareID
                                Case &H51
                                    ' check for correct response data
                                    If ShowConfigError(CnfgDataOut, CNFG_RESPONSE_MSG.Data, lblLED2Text) Then
                                        ' Step 5, reached only for an echo of command 0x52.
                                        CnfgState_ID_40010_1 = 5
                                    Else
                                        ' Display 2nd message
                                        If SendingConfig = True Then
                                            SendingConfig = False
                                            MsgBox(lblLED2Text, MsgBoxStyle.Critical, "Configuration Error")
                                        End If
                                    End If
                            End Select
                        End If

                    ' A 0xE1 reply carries firmware in bytes 1 and 2, printed as two hex digits
                    ' each; for example 0x01 and 0x0A give "01.0A". For a HardwareID outside the
                    ' six listed, the firmware label keeps its previous text.
                    Case &HE1
                        Select Case HardwareID
                            Case &H29, &H2A, &H2B, &H2C, &H2D, &H51
                                ui_lblFirmware = CNFG_RESPONSE_MSG.Data(1).ToString("X2") + "." + CNFG_RESPONSE_MSG.Data(2).ToString("X2")
                            Case Else
                                ' default firmware
                        End Select


                        ' Bytes 3 to 7 fill PortModeID(0) to PortModeID(4). Later 0x00/0xFF and
                        ' running-state frames compare these stored values against
                        ' ExpectedPortModeID.
                        PortModeID(0) = CNFG_RESPONSE_MSG.Data(3)
                        PortModeID(1) = CNFG_RESPONSE_MSG.Data(4)
                        PortModeID(2) = CNFG_RESPONSE_MSG.Data(5)
                        PortModeID(3) = CNFG_RESPONSE_MSG.Data(6)
                        PortModeID(4) = CNFG_RESPONSE_MSG.Data(7)
                        ' Default is 0.32 on button Press.
                        BlockToBeCompared = CheckIfCANRecordExists("OutputControl")
                        ' CheckIfCANRecordExists returns -1 when there is no "OutputControl"
                        ' record, and then nothing is cleared. Otherwise that record's first data
                        ' byte is set to 0 on every 0xE1 reply.
                        If BlockToBeCompared <> -1 Then
                            CAN_Records(BlockToBeCompared).Data(0) = &H0
                        End If

                        ' All six PortModeID elements must equal ExpectedPortModeID; And evaluates
                        ' every comparison with no short-circuit. On a match, the hardware label
                        ' follows HardwareID and CorrectBlock becomes True. A HardwareID not
                        ' listed keeps its old label but still sets CorrectBlock True.
                        If PortModeID(0) = ExpectedPortModeID(0) And PortModeID(1) = ExpectedPortModeID(1) And PortModeID(2) = ExpectedPortModeID(2) And PortModeID(3) = ExpectedPortModeID(3) And PortModeID(4) = ExpectedPortModeID(4) And PortModeID(5) = ExpectedPortModeID(5) Then
                            Select Case HardwareID
                                Case &H29
                                    ui_lblHardware = "40044-01"
                                Case &H2A
                                    ui_lblHardware = "40044-02"
                                Case &H2B
                                    ui_lblHardware = "40044-03"
                                Case &H2C
                                    ui_lblHardware = "40044-04"
                                Case &H2D
                                    ui_lblHardware = "40044-05"
                                Case &H51
                                    ui_lblHardware = "40010-01"
                            End Select

                            ' Used for verifying a correct block.
                            CorrectBlock = True
                        Else
                            ' A mismatch clears CorrectBlock but leaves ui_lblHardware as it was.
                            CorrectBlock = False
                        End If
                    ' 0x00 and 0xFF frames carry the fault code in byte 4 and the user ID in byte
                    ' 5. The hardware code is the upper nibble of byte 7, found by integer
                    ' division by 16, so 0x42 gives 4.
                    Case &H0, &HFF
#Region "Output Configuration State"
                        ui_lblFaultCode = CNFG_RESPONSE_MSG.Data(4)
                        ui_lblUserID = CNFG_RESPONSE_MSG.Data(5)
                        CNFG_RESPONSE_MSG2 = CNFG_RESPONSE_MSG.Data(7) \ 16

                        Select Case HardwareID
                            Case &H29, &H2A, &H2B, &H2C, &H2D, &H51
                                ' For the newer IDs the check uses PortModeID from the latest 0xE1
                                ' reply; the bytes of this frame take no part in it.
                                If PortModeID(0) = ExpectedPortModeID(0) And PortModeID(1) = ExpectedPortModeID(1) And
                                    PortModeID(2) = ExpectedPortModeID(2) And PortModeID(3) = ExpectedPortModeID(3) And
                                    PortModeID(4) = ExpectedPortModeID(4) And PortModeID(5) = ExpectedPortModeID(5) Then

                                    Select Case HardwareID
                                        Case &H29
                                            ui_lblHardware = "40044-01"
                                        Case &H2A
                                            ui_lblHardware = "40044-02"
                                        Case &H2B
                                            ui_lblHardware = "40044-03"
                                        Case &H2C
                                            ui_lblHardware = "40044-04"
                                        Case &H2D
                                            ui_lblHardware = "40044-05"
                                        Case &H51
                                            ui_lblHardware = "40010-01"
                                    End Select

                                    ' Used for verifying a correct block.
                                    CorrectBlock = True
                                Else
                                    CorrectBlock = False
                                End If

                            ' HardwareID 1 to 5 and 7 are identified by the upper nibble of byte 7
                            ' instead of by port modes, and their firmware is read from bytes 0
                            ' and 1.
                            Case &H1, &H2, &H3, &H4, &H5, &H7
                                ' capture current faulted state
                                ui_lblFirmware = CNFG_RESPONSE_MSG.Data(0).ToString("X2") + "." + CNFG_RESPONSE_MSG.Data(1).ToString("X2")
                                ui_lblFaultCode = CNFG_RESPONSE_MSG.Data(4)
                                ui_lblUserID = CNFG_RESPONSE_MSG.Data(5)
                                CNFG_RESPONSE_MSG2 = CNFG_RESPONSE_MSG.Data(7) \ 16

                                ' Nibbles 1 to 5 and 7 map to fixed labels; any other nibble, such
                                ' as 0 or 6, is shown as its number.
                                Select Case CNFG_RESPONSE_MSG2
                                    Case &H1
                                        ui_lblHardware = "34044-1"
                                    Case &H2
                                        ui_lblHardware = "34044-2"
                                    Case &H3
                                        ui_lblHardware = "34044-3"
                                    Case &H4
                                        ui_lblHardware = "34044-4"
                                    Case &H5
                                        ui_lblHardware = "34044-5"
                                    Case &H7
                                        ui_lblHardware = "34044-7"
                                    Case Else
                                        ui_lblHardware = CNFG_RESPONSE_MSG2
                                End Select

                                ' CorrectBlock is True only when the nibble equals HardwareID.
                                ' Nibble 4 with HardwareID 4 passes; nibble 4 with HardwareID 3
                                ' fails, even though the label "34044-4" was already shown.
                                If CNFG_RESPONSE_MSG2 = HardwareID Then

                                    ' Used for verifying a correct block.
                                    CorrectBlock = True
                                Else
                                    CorrectBlock = False
                                End If
                        End Select

                        ' Data(2) and Data(3) are read as 2-bit fields, and a flag is True only
                        ' when its field holds 01; 00, 10 and 11 all read False. Example: Data(2)
                        ' = 0x45 (0100 0101) gives factory default True, config saved True,
                        ' alternate config False and node alive True.
                        If (CNFG_RESPONSE_MSG.Data(2) And &H3) = &H1 Then
                            ui_cbFactoryDefault = True
                        Else
                            ui_cbFactoryDefault = False
                        End If

                        If (CNFG_RESPONSE_MSG.Data(2) And &HC) = &H4 Then
                            ui_cbConfigSaved = True
                        Else
                            ui_cbConfigSaved = False
                        End If

                        If (CNFG_RESPONSE_MSG.Data(2) And &H30) = &H10 Then
                            ui_cbAltConfig = True
                        Else
                            ui_cbAltConfig = False
                        End If

                        If (CNFG_RESPONSE_MSG.Data(2) And &HC0) = &H40 Then
                            ui_cbNodeAlive = True
                        Else
                            ui_cbNodeAlive = False
                        End If

                        ' Data(3) bits 0-1 give node fault and bits 2-3 the fault-count flag; its
                        ' bits 4-7 are read only in the running-state branch.
                        If (CNFG_RESPONSE_MSG.Data(3) And &H3) = &H1 Then
                            ui_cbNodeFault = True
                        Else
                            ui_cbNodeFault = False
                        End If

                        If (CNFG_RESPONSE_MSG.Data(3) And &HC) = &H4 Then
                            ui_cbFaultCount = True
                        Else
                            ui_cbFaultCount = False
                        End If

                        ui_lblFaultCode = CNFG_RESPONSE_MSG.Data(4)
                        ui_lblUserID = CNFG_RESPONSE_MSG.Data(5)

#End Region
                    ' Any other Data(0) value is a running-state frame. Here Data(0) and Data(1)
                    ' are the firmware version for the legacy IDs, and command flags are decoded
                    ' as well as status flags.
                    Case Else
#Region " Normal Running State "
                        ' HardwareID 0x51 is in neither list, so in running state its label and
                        ' CorrectBlock are left unchanged.
                        Select Case HardwareID
                            Case &H1, &H2, &H3, &H4, &H5, &H7
                                ' capture current faulted state
                                ui_lblFirmware = CNFG_RESPONSE_MSG.Data(0).ToString("X2") + "." + CNFG_RESPONSE_MSG.Data(1).ToString("X2")
                                ui_lblFaultCode = CNFG_RESPONSE_MSG.Data(4)
                                ui_lblUserID = CNFG_RESPONSE_MSG.Data(5)
                                CNFG_RESPONSE_MSG2 = CNFG_RESPONSE_MSG.Data(7) \ 16

                                Select Case CNFG_RESPONSE_MSG2
                                    Case &H1
                                        ui_lblHardware = "34044-1"
                                    Case &H2
                                        ui_lblHardware = "34044-2"
                                    Case &H3
                                        ui_lblHardware = "34044-3"
                                    Case &H4
                                        ui_lblHardware = "34044-4"
                                    Case &H5
                                        ui_lblHardware = "34044-5"
                                    Case &H7
                                        ui_lblHardware = "34044-7"
                                    Case Else
                                        ui_lblHardware = CNFG_RESPONSE_MSG2
                                End Select

                                If CNFG_RESPONSE_MSG2 = HardwareID Then

                                    ' Used for verifying a correct block.
                                    CorrectBlock = True
                                Else
                                    CorrectBlock = False
                                End If


                            ' For 0x29 to 0x2D the firmware label is not touched here; only the
                            ' 0xE1 reply sets it.
                            Case &H29, &H2A, &H2B, &H2C, &H2D
                                ui_lblFaultCode = CNFG_RESPONSE_MSG.Data(4)
                                ui_lblUserID = CNFG_RESPONSE_MSG.Data(5)
                                CNFG_RESPONSE_MSG2 = CNFG_RESPONSE_MSG.Data(7) \ 16

                                If PortModeID(0) = ExpectedPortModeID(0) And PortModeID(1) = ExpectedPortModeID(1) And
                                PortModeID(2) = ExpectedPortModeID(2) And PortModeID(3) = ExpectedPortModeID(3) And
                                PortModeID(4) = ExpectedPortModeID(4) And PortModeID(5) = ExpectedPortModeID(5) Then

                                    Select Case HardwareID
                                        Case &H29
                                            ui_lblHardware = "40044-01"
                                        Case &H2A
                                            ui_lblHardware = "40044-02"
                                        Case &H2B
                                            ui_lblHardware = "40044-03"
                                        Case &H2C
                                            ui_lblHardware = "40044-04"
                                        Case &H2D
                                            ui_lblHardware = "40044-05"
                                        Case &H51
                                            ui_lblHardware = "40010-01"
                                    End Select

                                    ' Used for verifying a correct block.
                                    CorrectBlock = True
                                Else
                                    CorrectBlock = False
                                End If
                        End Select

                        ' The status flags follow the same rule as in the 0x00/0xFF branch: True
                        ' only for the 01 pattern.
                        If (CNFG_RESPONSE_MSG.Data(2) And &H3) = &H1 Then
                            ui_cbFactoryDefault = True
                        Else
                            ui_cbFactoryDefault = False
                        End If

                        If (CNFG_RESPONSE_MSG.Data(2) And &HC) = &H4 Then
                            ui_cbConfigSaved = True
                        Else
                            ui_cbConfigSaved = False
                        End If

                        If (CNFG_RESPONSE_MSG.Data(2) And &H30) = &H10 Then
                            ui_cbAltConfig = True
                        Else
                            ui_cbAltConfig = False
                        End If

                        If (CNFG_RESPONSE_MSG.Data(2) And &HC0) = &H40 Then
                            ui_cbNodeAlive = True
                        Else
                            ui_cbNodeAlive = False
                        End If

                        If (CNFG_RESPONSE_MSG.Data(3) And &H3) = &H1 Then
                            ui_cbNodeFault = True
                        Else
                            ui_cbNodeFault = False
                        End If

                        If (CNFG_RESPONSE_MSG.Data(3) And &HC) = &H4 Then
                            ui_cbFaultCount = True
                        Else
                            ui_cbFaultCount = False
                        End If

                        ' Command flags: Data(6) holds commands 52 to 55 in bits 0-1, 2-3, 4-5 and
                        ' 6-7. Data(7) bits 0-1 and 2-3 hold 56 and 57, while the upper nibble of
                        ' the same byte is the hardware code read above. Data(3) bits 4-5 and 6-7
                        ' hold 58 and the invalid-config flag. Example: Data(6) = 0x55 sets 52 to
                        ' 55 all True, while 0xAA sets them all False.
                        If (CNFG_RESPONSE_MSG.Data(6) And &H3) = &H1 Then
                            ui_cbCmd52 = True
                        Else
                            ui_cbCmd52 = False
                        End If

                        If (CNFG_RESPONSE_MSG.Data(6) And &HC) = &H4 Then
                            ui_cbCmd53 = True
                        Else
                            ui_cbCmd53 = False
                        End If

                        If (CNFG_RESPONSE_MSG.Data(6) And &H30) = &H10 Then
                            ui_cbCmd54 = True
                        Else
                            ui_cbCmd54 = False
                        End If

                        If (CNFG_RESPONSE_MSG.Data(6) And &HC0) = &H40 Then
                            ui_cbCmd55 = True
                        Else
                            ui_cbCmd55 = False
                        End If

                        If (CNFG_RESPONSE_MSG.Data(7) And &H3) = &H1 Then
                            ui_cbCmd56 = True
                        Else
                            ui_cbCmd56 = False
                        End If

                        If (CNFG_RESPONSE_MSG.Data(7) And &HC) = &H4 Then
                            ui_cbCmd57 = True
                        Else
                            ui_cbCmd57 = False
                        End If

                        ' Data(3) bits 4-7 are decoded only in this branch; the 0x00/0xFF branch
                        ' leaves ui_cbCmd58 and ui_cbInvalidConfig unchanged.
                        If (CNFG_RESPONSE_MSG.Data(3) And &H30) = &H10 Then
                            ui_cbCmd58 = True
                        Else
                            ui_cbCmd58 = False
                        End If

                        If (CNFG_RESPONSE_MSG.Data(3) And &HC0) = &H40 Then
                            ui_cbInvalidConfig = True
                        Else
                            ui_cbInvalidConfig = False
                        End If
#End Region
                End Select


                ' DPLF2: Display Button is always enabled
                ' Enable/Disable Command Buttons
                Select Case HardwareID
                    ' This colour step runs after every normal reply, but the ui_cbCmd flags
                    ' change only in the running-state branch. After a configuration echo, a 0xE1
                    ' reply or a 0x00/0xFF reply, it therefore works from the flags of the last
                    ' running-state frame. HardwareID 6, 0x2B and 0x2C leave the colour as it is.
                    Case 6 'DPLF2
                        ' Keep buttons enabled
                    Case 43     ' 0x2B - Legacy DPL: DPL7F2
                        ' Keep buttons enabled
                    Case 44     ' 0x2C
#Region "DEFROSTERS"
                    ' Each device case requires its own set of command flags. When all of them are
                    ' True, the button turns green and GreenHoldTimer is reloaded; otherwise it
                    ' returns to Transparent only once the timer is zero or below. This routine
                    ' never lowers the timer, so the green lasts until other code counts it down.
                    ' ID 1 requires commands 52 through 57.
                    Case 1  'Defroster1 Has CMD 52, 53, 54, 55, 56, 57, 58 (No Door Support)
                        ' check for disable condition
                        If ui_cbCmd52 = True And ui_cbCmd53 = True And ui_cbCmd54 = True And ui_cbCmd55 = True And
                            ui_cbCmd56 = True And ui_cbCmd57 = True Then
                            ' turn text green, reset timer
                            ui_btnConfigure_BackColor = System.Drawing.Color.Green
                            ' Example: a frame with all six flags set reloads the timer, and a
                            ' following frame without 56 leaves the button green while the timer
                            ' is still above zero.
                            GreenHoldTimer = GREEN_HOLD_TIME
                        Else
                            ' turn text green, but check for color hold
                            If GreenHoldTimer <= 0 Then
                                ui_btnConfigure_BackColor = System.Drawing.Color.Transparent
                            End If
                        End If

                    ' ID 2 requires commands 52, 53, 54 and 57.
                    Case 2  'Defroster2 Has CMD 52, 53, 54, 57 (No Door Support)
                        ' check for disable condition
                        If ui_cbCmd52 = True And ui_cbCmd53 = True And ui_cbCmd54 = True And ui_cbCmd57 = True Then
                            ' turn text green, reset timer
                            ui_btnConfigure_BackColor = System.Drawing.Color.Green
                            GreenHoldTimer = GREEN_HOLD_TIME
                        Else
                            ' turn text green, but check for color hold
                            If GreenHoldTimer <= 0 Then
                                ui_btnConfigure_BackColor = System.Drawing.Color.Transparent
                            End If
                        End If

                    ' ID 3 requires commands 52, 53 and 54.
                    Case 3  'Defroster3 Has CMD 52, 53, 54 (Door Support can be no door)
                        ' check for disable condition
                        If ui_cbCmd52 = True And ui_cbCmd53 = True And ui_cbCmd54 = True Then
                            ' turn text green, reset timer
                            ui_btnConfigure_BackColor = System.Drawing.Color.Green
                            GreenHoldTimer = GREEN_HOLD_TIME
                        Else
                            ' turn text green, but check for color hold
                            If GreenHoldTimer <= 0 Then
                                ui_btnConfigure_BackColor = System.Drawing.Color.Transparent
                            End If
                        End If

                    ' ID 4 requires commands 52 to 56 and 58, but not 57.
                    Case 4  'Defroster4 Has CMD 52, 53, 54, 55, 56, 58 (With Door Support)
                        ' check for disable condition
                        If ui_cbCmd52 = True And ui_cbCmd53 = True And ui_cbCmd54 = True And ui_cbCmd55 = True And
                            ui_cbCmd56 = True And ui_cbCmd58 = True Then
                            ' turn text green, reset timer
                            ui_btnConfigure_BackColor = System.Drawing.Color.Green
                            GreenHoldTimer = GREEN_HOLD_TIME
                        Else
                            ' turn text green, but check for color hold
                            If GreenHoldTimer <= 0 Then
                                ui_btnConfigure_BackColor = System.Drawing.Color.Transparent
                            End If
                        End If

                    ' ID 5 requires only commands 52 and 58.
                    Case 5  'Defroster5 Has CMD 52, 58
                        ' check for disable condition
                        If ui_cbCmd52 = True And ui_cbCmd58 = True Then
                            ' turn text green, reset timer
                            ui_btnConfigure_BackColor = System.Drawing.Color.Green
                            GreenHoldTimer = GREEN_HOLD_TIME
                        Else
                            ' turn text green, but check for color hold
                            If GreenHoldTimer <= 0 Then
                                ui_btnConfigure_BackColor = System.Drawing.Color.Transparent
                            End If
                        End If

                    ' ID 7 uses the same three flags as ID 3: commands 52, 53 and 54.
                    Case 7  'Defroster6 ***Currently no CMD52, CMD53, CMD54
                        ' check for disable condition
                        If ui_cbCmd52 = True And ui_cbCmd53 = True And ui_cbCmd54 = True Then
                            ' turn text green, reset timer
                            ui_btnConfigure_BackColor = System.Drawing.Color.Green
                            GreenHoldTimer = GREEN_HOLD_TIME
                        Else
                            ' turn text green, but check for color hold
                            If GreenHoldTimer <= 0 Then
                                ui_btnConfigure_BackColor = System.Drawing.Color.Transparent
                            End If
                        End If

                        'Notice: If we add more DL's we should add them between the defrosters because they're the most common
                        ' so that we can minimize the amount of time it takes to find the specific block we're looking for.
#End Region
                    ' 0x29 requires commands 52 to 55 and 57.
                    Case &H29 '41    ' 9x/EFL-1
#Region "9x/EFL-1"
                        ' check for disable condition
                        If ui_cbCmd52 = True And ui_cbCmd53 = True And ui_cbCmd54 = True And ui_cbCmd55 = True And ui_cbCmd57 = True Then
                            ' turn text green, reset timer
                            ui_btnConfigure_BackColor = System.Drawing.Color.Green
                            GreenHoldTimer = GREEN_HOLD_TIME
                        Else
                            ' turn text green, but check for color hold
                            If GreenHoldTimer <= 0 Then
                                ui_btnConfigure_BackColor = System.Drawing.Color.Transparent
                            End If
                        End If
#End Region
                    ' 0x2A requires commands 52, 53 and 57.
                    Case &H2A '42    ' EFL-2
#Region "EFL-2"
                        ' check for disable condition
                        If ui_cbCmd52 = True And ui_cbCmd53 = True And ui_cbCmd57 = True Then
                            ' turn text green, reset timer
                            ui_btnConfigure_BackColor = System.Drawing.Color.Green
                            GreenHoldTimer = GREEN_HOLD_TIME
                        Else
                            ' turn text green, but check for color hold
                            If GreenHoldTimer <= 0 Then
                                ui_btnConfigure_BackColor = System.Drawing.Color.Transparent
                            End If
                        End If

#End Region
                    ' 0x2D needs only commands 52 and 53.
                    Case &H2D '45    ' EFL-2 (elveTec) &H2D
#Region "EFL-2 elveTec"
                        ' check for disable condition
                        If ui_cbCmd52 = True And ui_cbCmd53 = True Then
                            ' turn text green, reset timer
                            ui_btnConfigure_BackColor = System.Drawing.Color.Green
                            GreenHoldTimer = GREEN_HOLD_TIME
                        Else
                            ' turn text green, but check for color hold
                            If GreenHoldTimer <= 0 Then
                                ui_btnConfigure_BackColor = System.Drawing.Color.Transparent
                            End If
                        End If

#End Region
                    ' 0x51 never turns the button green here. The colour returns to Transparent
                    ' only when GreenHoldTimer is exactly 0, so a negative timer leaves the colour
                    ' unchanged.
                    Case &H51 '81    ' 40010
#Region "40010"
                        ' check for disable condition
                        If GreenHoldTimer = 0 Then
                            If GreenHoldTimer <= 0 Then
                                ui_btnConfigure_BackColor = System.Drawing.Color.Transparent
                            End If
                        End If
#End Region

                End Select


            ElseIf IncomingCANMessages.Contains(CStr(FaultedAddress)) Then

                ' Reached only when the normal key is absent and the faulted key is present.
                ' CStr(FaultedAddress) and FaultedAddressString hold the same decimal text,
                ' because CStr of a ULong adds no leading space. Status flags, command flags,
                ' CorrectBlock and the button colour keep their previous values.
                FaultedBlock = True

                Dim msg As CAN_Message = CType(IncomingCANMessages(FaultedAddressString), CAN_Message)

                'capture current faulted state
                ui_lblFirmware = msg.Data(0).ToString("X2") + "." + msg.Data(1).ToString("X2")

                ' Fault code and user ID come from bytes 4 and 5, the same positions as in the
                ' normal status frames.
                ui_lblFaultCode = msg.Data(4)
                ui_lblUserID = msg.Data(5)
            End If
#End Region

        End With

    End Sub

End Module
