' Holds module-wide display state for a CAN node and decodes three CANopen transmit PDOs into the
' per-input label strings. Each Process_MSG_CANOPEN_TPDOn sub builds a string key from a four-byte
' identifier plus AddressOffset, looks the frame up in IncomingCANMessages, copies its eight
' payload bytes into slot n-1 of CANopen_TPDO when that slot's Timeout is positive, and then picks
' a layout by HardwareID. PortConfig decides per channel whether a label is written at all: codes
' 1 and 2 take a 0/1 bit from TPDO1, while codes 3 to 6 and 9 take a scaled 16-bit word from TPDO2
' or TPDO3, so for a given configuration each label has at most one writer among these subs. A
' label whose code matches none of these keeps its previous text. The configuration state,
' constants and other display fields are not read or written by these subs.
Option Explicit On

Imports System.Threading

Partial Module modProcessUI
    'State Machine to proceedure the config message sending.
    'this tells which state of the state machine we are in
    Public CnfgState_ID_40010_1 As Integer = 0
    ''' <summary>
    ''' Upper bound 7 gives eight bytes, index 0 to 7, the same length as the payloads the subs
    ''' below copy.
    ''' </summary>
    Public CnfgDataOut(7) As Byte
    Public CNFG_RESPONSE_MSG As CAN_Message
    Public SendingConfig As Boolean 'tells if the system is performing a configration sequence

    '/*
    ' ** Display Constants
    ' */
    Public Const UI_TXT_DISABLED As String = ""
    ''' <summary>
    ''' Unit suffixes for display text. The volts suffix is lowercase, and the duty, count and hertz
    ''' strings carry their own leading or trailing space, so the spacing is part of the constant.
    ''' </summary>
    Public Const UI_TXT_AMPS As String = "A"
    Public Const UI_TXT_VOLTS As String = "v"
    Public Const UI_TXT_PERCENT As String = "%"
    Public Const UI_TXT_BIT As String = "b"
    Public Const UI_TXT_MA As String = "mA"
    Public Const UI_TXT_DUTY As String = " Duty"
    Public Const UI_TXT_HZ As String = "Hz "
    Public Const UI_TXT_COUNT As String = " Count"
    Public Const GREEN_HOLD_TIME As Integer = 25
    ''' <summary>
    ''' Module-level text and flag values for the display. They start empty or False, so anything
    ''' read before the first update shows blank text and unchecked state.
    ''' </summary>
    Public ui_lblFirmware As String = ""
    Public ui_lblHardware As String = ""
    Public ui_lblFaultCode As String = ""
    Public ui_lblUserID As String = ""
    Public ui_cbFactoryDefault As Boolean = False
    Public ui_cbConfigSaved As Boolean = False
    Public ui_cbAltConfig As Boolean = False
    Public ui_cbNodeAlive As Boolean = False
    Public ui_cbNodeFault As Boolean = False
    Public ui_cbFaultCount As Boolean = False
    Public ui_cbCmd52 As Boolean = False
    Public ui_cbCmd53 As Boolean = False
    Public ui_cbCmd54 As Boolean = False
    Public ui_cbCmd55 As Boolean = False
    Public ui_cbCmd56 As Boolean = False
    Public ui_cbCmd57 As Boolean = False
    Public ui_cbCmd58 As Boolean = False
    Public ui_cbInvalidConfig As Boolean = False

    ''' <summary>
    ''' One text slot per output, numbered 1 to 8, with an A and a B channel each, matching the
    ''' input naming further down.
    ''' </summary>
    Public ui_outFeed1A As String = ""
    Public ui_outFeed1B As String = ""
    Public ui_outFeed2A As String = ""
    Public ui_outFeed2B As String = ""

    Public ui_outFeed3A As String = ""
    Public ui_outFeed3B As String = ""
    Public ui_outFeed4A As String = ""
    Public ui_outFeed4B As String = ""

    Public ui_outFeed5A As String = ""
    Public ui_outFeed5B As String = ""
    Public ui_outFeed6A As String = ""
    Public ui_outFeed6B As String = ""

    Public ui_outFeed7A As String = ""
    Public ui_outFeed7B As String = ""
    Public ui_outFeed8A As String = ""
    Public ui_outFeed8B As String = ""


    ''' <summary>
    ''' Written by the three TPDO subs. Channel nA is controlled by PortConfig(2*(n-1)) and channel
    ''' nB by PortConfig(2*(n-1)+1); for example, input 6B uses PortConfig(11). Each holds "0"/"1"
    ''' for digital codes or a two-decimal number for analog codes.
    ''' </summary>
    Public ui_lblInput1A As String = ""
    Public ui_lblInput1B As String = ""
    Public ui_lblInput2A As String = ""
    Public ui_lblInput2B As String = ""

    Public ui_lblInput3A As String = ""
    Public ui_lblInput3B As String = ""
    Public ui_lblInput4A As String = ""
    Public ui_lblInput4B As String = ""

    Public ui_lblInput5A As String = ""
    Public ui_lblInput5B As String = ""
    Public ui_lblInput6A As String = ""
    Public ui_lblInput6B As String = ""

    Public ui_lblInput7A As String = ""
    Public ui_lblInput7B As String = ""
    Public ui_lblInput8A As String = ""
    Public ui_lblInput8B As String = ""


    ''' <summary>
    ''' Status text per output channel, laid out the same way as the feed slots: eight outputs with
    ''' A and B each.
    ''' </summary>
    Public ui_outStat1A As String = ""
    Public ui_outStat1B As String = ""
    Public ui_outStat2A As String = ""
    Public ui_outStat2B As String = ""

    Public ui_outStat3A As String = ""
    Public ui_outStat3B As String = ""
    Public ui_outStat4A As String = ""
    Public ui_outStat4B As String = ""

    Public ui_outStat5A As String = ""
    Public ui_outStat5B As String = ""
    Public ui_outStat6A As String = ""
    Public ui_outStat6B As String = ""

    Public ui_outStat7A As String = ""
    Public ui_outStat7B As String = ""
    Public ui_outStat8A As String = ""
    Public ui_outStat8B As String = ""

    ''' <summary>
    ''' One flag per port number 1 to 8, with no A/B split, unlike the text fields around it.
    ''' </summary>
    Public ui_valSPStat1 As Boolean = False
    Public ui_valSPStat2 As Boolean = False
    Public ui_valSPStat3 As Boolean = False
    Public ui_valSPStat4 As Boolean = False
    Public ui_valSPStat5 As Boolean = False
    Public ui_valSPStat6 As Boolean = False
    Public ui_valSPStat7 As Boolean = False
    Public ui_valSPStat8 As Boolean = False

    ''' <summary>
    ''' Twenty-eight numbered text slots plus ui_lblDPLFSC, all starting empty; nothing in this file
    ''' writes them.
    ''' </summary>
    Public ui_lblDPLF1_d1 As String = ""
    Public ui_lblDPLF1_d2 As String = ""
    Public ui_lblDPLF1_d3 As String = ""
    Public ui_lblDPLF1_d4 As String = ""
    Public ui_lblDPLF1_d5 As String = ""
    Public ui_lblDPLF1_d6 As String = ""
    Public ui_lblDPLF1_d7 As String = ""
    Public ui_lblDPLF1_d8 As String = ""
    Public ui_lblDPLF1_d9 As String = ""
    Public ui_lblDPLF1_d10 As String = ""
    Public ui_lblDPLF1_d11 As String = ""
    Public ui_lblDPLF1_d12 As String = ""
    Public ui_lblDPLF1_d13 As String = ""
    Public ui_lblDPLF1_d14 As String = ""
    Public ui_lblDPLF1_d15 As String = ""
    Public ui_lblDPLF1_d16 As String = ""
    Public ui_lblDPLF1_d17 As String = ""
    Public ui_lblDPLF1_d18 As String = ""
    Public ui_lblDPLF1_d19 As String = ""
    Public ui_lblDPLF1_d20 As String = ""
    Public ui_lblDPLF1_d21 As String = ""
    Public ui_lblDPLF1_d22 As String = ""
    Public ui_lblDPLF1_d23 As String = ""
    Public ui_lblDPLF1_d24 As String = ""
    Public ui_lblDPLF1_d25 As String = ""
    Public ui_lblDPLF1_d26 As String = ""
    Public ui_lblDPLF1_d27 As String = ""
    Public ui_lblDPLF1_d28 As String = ""
    Public ui_lblDPLFSC As String = ""

    ''' <summary>
    ''' Covers only six channel pairs (3A, 4A, 3B, 4B, 7A, 8A), not all sixteen.
    ''' </summary>
    Public ui_dcsp3A As String = ""
    Public ui_dcsp4A As String = ""
    Public ui_dcsp3B As String = ""
    Public ui_dcsp4B As String = ""
    Public ui_dcsp7A As String = ""
    Public ui_dcsp8A As String = ""

    ''' <summary>
    ''' Five text slots, all starting empty and not set by the subs in this file.
    ''' </summary>
    Public ui_lblDPLF2_CNFG1 As String = ""
    Public ui_lblDPLF2_CNFG2 As String = ""
    Public ui_lblDPLF2_BATT As String = ""
    Public ui_lblDPLF2_TEMP As String = ""
    Public ui_lblDPLF2_CNFG3 As String = ""


    ''' <summary>
    ''' Decodes the digital input bits of the first TPDO into the ui_lblInput strings. Only channels
    ''' whose PortConfig code is 1 or 2 are updated. With HardwareID 1 the eight bits of byte 0
    ''' cover inputs 5 to 8; with HardwareID 2 byte 0 covers inputs 1 to 4 and byte 1 covers inputs
    ''' 5 to 8.
    ''' </summary>
    Public Sub Process_MSG_CANOPEN_TPDO1() 'Input status
        ' With no frames stored, no lookup is attempted and every label keeps its last text.
        If IncomingCANMessages.Count = 0 Then Exit Sub
        With Form1
            Dim TempMSGString As String
            ' The bytes go in reversed, so on a little-endian machine MSGCO_TPDO1(0) becomes the
            ' most significant byte. For example, stored bytes {0,0,1,128} give 128 + 1*256 = 384;
            ' with an AddressOffset of 5 the key is "389". Trim strips the leading space that Str
            ' puts before a positive number, so the key matches a plain digit string.
            Dim tempID As ULong = System.BitConverter.ToUInt32(New Byte() {MSGCO_TPDO1(3), MSGCO_TPDO1(2), MSGCO_TPDO1(1), MSGCO_TPDO1(0)}, 0)

            'Data request was sent to Bus return responce message
            TempMSGString = Trim(Str(tempID + AddressOffset))
            ' Upper bound 8 gives nine zeroed bytes on every call, so stale data from an earlier
            ' frame never survives into this decode.
            ReDim CANopen_TPDO(0).Data(8)

            ' If no frame is stored under this key, nothing below runs and all labels stay as they
            ' were.
            If IncomingCANMessages.Contains(TempMSGString) Then
                Dim tempMSG As CAN_Message = IncomingCANMessages(TempMSGString)
                ' A positive Timeout lets the frame's bytes through. This needs tempMSG.Data to
                ' hold at least eight elements, or the copy throws.
                If CANopen_TPDO(0).Timeout > 0 Then
                    For i As Integer = 0 To 8 - 1
                        CANopen_TPDO(0).Data(i) = tempMSG.Data(i)
                    Next
                Else
                    ' Data already holds the zeros from the ReDim above, so on this path every
                    ' configured channel below decodes as 0.
                    For Each Message As Byte In CANopen_TPDO(0).Data
                        Message = 0
                    Next
                End If

                ' HardwareID picks the bit layout. Any value other than 1 or 2 leaves every label
                ' untouched even though the frame was found.
                Select Case HardwareID
                    Case 1
                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 5
                        '///////////////////////////////////////////////////////////////////////////////
                        Dim TempInt As Integer = PortConfig(8)
                        ' Only codes 1 and 2 are treated as digital here. Other codes fall
                        ' through, leaving the label to the analog subs or to its previous text.
                        Select Case PortConfig(8)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(0) And &H1) = &H1 Then
                                    ' With implicit conversion the integer becomes the string "1";
                                    ' the 0 in the Else branch likewise becomes "0".
                                    ui_lblInput5A = 1
                                Else
                                    ui_lblInput5A = 0
                                End If
                        End Select
                        Select Case PortConfig(9)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(0) And &H2) = &H2 Then
                                    ui_lblInput5B = 1
                                Else
                                    ui_lblInput5B = 0
                                End If
                        End Select

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 6
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(10)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(0) And &H4) = &H4 Then
                                    ui_lblInput6A = 1
                                Else
                                    ui_lblInput6A = 0
                                End If
                        End Select
                        Select Case PortConfig(11)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(0) And &H8) = &H8 Then
                                    ui_lblInput6B = 1
                                Else
                                    ui_lblInput6B = 0
                                End If
                        End Select

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 7
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(12)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(0) And &H10) = &H10 Then
                                    ui_lblInput7A = 1
                                Else
                                    ui_lblInput7A = 0
                                End If
                        End Select
                        Select Case PortConfig(13)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(0) And &H20) = &H20 Then
                                    ui_lblInput7B = 1
                                Else
                                    ui_lblInput7B = 0
                                End If
                        End Select

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 8
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(14)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(0) And &H40) = &H40 Then
                                    ui_lblInput8A = 1
                                Else
                                    ui_lblInput8A = 0
                                End If
                        End Select
                        Select Case PortConfig(15)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(0) And &H80) = &H80 Then
                                    ui_lblInput8B = 1
                                Else
                                    ui_lblInput8B = 0
                                End If
                        End Select

                    ' On this hardware the same bit masks repeat for inputs 1 to 4 in byte 0 and
                    ' again for inputs 5 to 8 in byte 1.
                    Case 2

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 1
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(0)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(0) And &H1) = &H1 Then
                                    ui_lblInput1A = 1
                                Else
                                    ui_lblInput1A = 0
                                End If
                        End Select
                        Select Case PortConfig(1)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(0) And &H2) = &H2 Then
                                    ui_lblInput1B = 1
                                Else
                                    ui_lblInput1B = 0
                                End If
                        End Select

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 2
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(2)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(0) And &H4) = &H4 Then
                                    ui_lblInput2A = 1
                                Else
                                    ui_lblInput2A = 0
                                End If
                        End Select
                        Select Case PortConfig(3)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(0) And &H8) = &H8 Then
                                    ui_lblInput2B = 1
                                Else
                                    ui_lblInput2B = 0
                                End If
                        End Select

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 3
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(4)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(0) And &H10) = &H10 Then
                                    ui_lblInput3A = 1
                                Else
                                    ui_lblInput3A = 0
                                End If
                        End Select
                        Select Case PortConfig(5)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(0) And &H20) = &H20 Then
                                    ui_lblInput3B = 1
                                Else
                                    ui_lblInput3B = 0
                                End If
                        End Select

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 4
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(6)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(0) And &H40) = &H40 Then
                                    ui_lblInput4A = 1
                                Else
                                    ui_lblInput4A = 0
                                End If
                        End Select
                        Select Case PortConfig(7)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(0) And &H80) = &H80 Then
                                    ui_lblInput4B = 1
                                Else
                                    ui_lblInput4B = 0
                                End If
                        End Select

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 5
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(8)
                            Case 2, 1
                                ' From here on the bits come from byte 1: bit 0 is input 5A and
                                ' bit 7 (&H80) is input 8B, the same order as byte 0 used for
                                ' inputs 1 to 4.
                                If (CANopen_TPDO(0).Data(1) And &H1) = &H1 Then
                                    ui_lblInput5A = 1
                                Else
                                    ui_lblInput5A = 0
                                End If
                        End Select
                        Select Case PortConfig(9)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(1) And &H2) = &H2 Then
                                    ui_lblInput5B = 1
                                Else
                                    ui_lblInput5B = 0
                                End If
                        End Select

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 6
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(10)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(1) And &H4) = &H4 Then
                                    ui_lblInput6A = 1
                                Else
                                    ui_lblInput6A = 0
                                End If
                        End Select
                        Select Case PortConfig(11)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(1) And &H8) = &H8 Then
                                    ui_lblInput6B = 1
                                Else
                                    ui_lblInput6B = 0
                                End If
                        End Select

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 7
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(12)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(1) And &H10) = &H10 Then
                                    ui_lblInput7A = 1
                                Else
                                    ui_lblInput7A = 0
                                End If
                        End Select
                        Select Case PortConfig(13)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(1) And &H20) = &H20 Then
                                    ui_lblInput7B = 1
                                Else
                                    ui_lblInput7B = 0
                                End If
                        End Select

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 8
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(14)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(1) And &H40) = &H40 Then
                                    ui_lblInput8A = 1
                                Else
                                    ui_lblInput8A = 0
                                End If
                        End Select
                        Select Case PortConfig(15)
                            Case 2, 1
                                If (CANopen_TPDO(0).Data(1) And &H80) = &H80 Then
                                    ui_lblInput8B = 1
                                Else
                                    ui_lblInput8B = 0
                                End If
                        End Select
                End Select
            End If
        End With
ExitSub:
    End Sub

    ''' <summary>
    ''' Decodes 16-bit little-endian words from the second TPDO into analog input labels. Codes 3 to
    ''' 6 are divided by 1000 and code 9 by 10, then formatted with two decimals. With HardwareID 1
    ''' the four words feed inputs 5A, 5B, 6A and 6B; with HardwareID 2 only bytes 2-3 and 6-7 are
    ''' read, for inputs 1B and 2B.
    ''' </summary>
    Public Sub Process_MSG_CANOPEN_TPDO2() 'Analog input feedback
        If IncomingCANMessages.Count = 0 Then Exit Sub
        With Form1
            Dim TempMSGString As String
            ' Same key derivation as in the digital sub, using the MSGCO_TPDO2 bytes.
            Dim tempID As ULong = System.BitConverter.ToUInt32(New Byte() {MSGCO_TPDO2(3), MSGCO_TPDO2(2), MSGCO_TPDO2(1), MSGCO_TPDO2(0)}, 0)

            'Data request was sent to Bus return responce message
            TempMSGString = Trim(Str(tempID + AddressOffset))
            ReDim CANopen_TPDO(1).Data(8)

            If IncomingCANMessages.Contains(TempMSGString) Then
                Dim tempMSG As CAN_Message = IncomingCANMessages(TempMSGString)
                ' Copies only when Timeout is positive; otherwise the zeroed buffer from the ReDim
                ' is decoded, and configured channels show 0.00.
                If CANopen_TPDO(1).Timeout > 0 Then
                    For i As Integer = 0 To 8 - 1
                        CANopen_TPDO(1).Data(i) = tempMSG.Data(i)
                    Next
                Else
                    For Each Message As Byte In CANopen_TPDO(1).Data
                        Message = 0
                    Next
                End If

                ' Values of HardwareID other than 1 and 2 write nothing, leaving every analog
                ' label as it was.
                Select Case HardwareID
                    Case 1
                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 5
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(8)
                            Case 5, 4, 6, 3
                                ' Byte 1 is the high byte. A Byte times the Integer 256 widens to
                                ' Integer, so the largest word, 65535, cannot overflow. For
                                ' example, bytes 0 = 210 and 1 = 4 give 4*256 + 210 = 1234, then
                                ' 1.234, shown as "1.23".
                                ui_lblInput5A = String.Format("{0:0.00}", ((CANopen_TPDO(1).Data(1) * 256) + CANopen_TPDO(1).Data(0)) / 1000)
                        End Select
                        Select Case PortConfig(9)
                            ' Code 9 uses a coarser scale. The same bytes 2 = 210 and 3 = 4 give
                            ' 1234 / 10 = 123.4, shown as "123.40". Only B channels accept code 9;
                            ' A channels match only 3 to 6.
                            Case 9
                                ui_lblInput5B = String.Format("{0:0.00}", ((CANopen_TPDO(1).Data(3) * 256) + CANopen_TPDO(1).Data(2)) / 10)
                            Case 5, 4, 6, 3
                                ui_lblInput5B = String.Format("{0:0.00}", ((CANopen_TPDO(1).Data(3) * 256) + CANopen_TPDO(1).Data(2)) / 1000)
                        End Select

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 6
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(10)
                            Case 5, 4, 6, 3
                                ui_lblInput6A = String.Format("{0:0.00}", ((CANopen_TPDO(1).Data(5) * 256) + CANopen_TPDO(1).Data(4)) / 1000)
                        End Select
                        Select Case PortConfig(11)
                            Case 9
                                ui_lblInput6B = String.Format("{0:0.00}", ((CANopen_TPDO(1).Data(7) * 256) + CANopen_TPDO(1).Data(6)) / 10)
                            Case 5, 4, 6, 3
                                ui_lblInput6B = String.Format("{0:0.00}", ((CANopen_TPDO(1).Data(7) * 256) + CANopen_TPDO(1).Data(6)) / 1000)
                        End Select

                    ' Only the B channels of inputs 1 and 2 are decoded here. Bytes 0, 1, 4 and 5
                    ' of this frame are ignored on this hardware, and the A labels are never set
                    ' by this sub.
                    Case 2

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 1
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(1)
                            Case 9
                                ui_lblInput1B = String.Format("{0:0.00}", ((CANopen_TPDO(1).Data(3) * 256) + CANopen_TPDO(1).Data(2)) / 10)
                            Case 5, 4, 6, 3
                                ui_lblInput1B = String.Format("{0:0.00}", ((CANopen_TPDO(1).Data(3) * 256) + CANopen_TPDO(1).Data(2)) / 1000)
                        End Select

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 2
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(3)
                            Case 9
                                ui_lblInput2B = String.Format("{0:0.00}", ((CANopen_TPDO(1).Data(7) * 256) + CANopen_TPDO(1).Data(6)) / 10)
                            Case 5, 4, 6, 3
                                ui_lblInput2B = String.Format("{0:0.00}", ((CANopen_TPDO(1).Data(7) * 256) + CANopen_TPDO(1).Data(6)) / 1000)
                        End Select

                End Select
            End If
        End With
ExitSub:
    End Sub

    ''' <summary>
    ''' Same decoding as the second TPDO, applied to the third frame. With HardwareID 1 the four
    ''' words map to inputs 7A, 7B, 8A and 8B; with HardwareID 2 only bytes 2-3 and 6-7 are used,
    ''' for inputs 3B and 4B.
    ''' </summary>
    Public Sub Process_MSG_CANOPEN_TPDO3() 'Analog input feedback
        If IncomingCANMessages.Count = 0 Then Exit Sub
        With Form1
            Dim TempMSGString As String
            Dim tempID As ULong = System.BitConverter.ToUInt32(New Byte() {MSGCO_TPDO3(3), MSGCO_TPDO3(2), MSGCO_TPDO3(1), MSGCO_TPDO3(0)}, 0)

            'Data request was sent to Bus return responce message
            TempMSGString = Trim(Str(tempID + AddressOffset))
            ReDim CANopen_TPDO(2).Data(8)

            If IncomingCANMessages.Contains(TempMSGString) Then
                Dim tempMSG As CAN_Message = IncomingCANMessages(TempMSGString)
                ' Slot 2 of CANopen_TPDO has its own Timeout, so this frame can be shown as zeros
                ' while the other two still decode live data.
                If CANopen_TPDO(2).Timeout > 0 Then
                    For i As Integer = 0 To 8 - 1
                        CANopen_TPDO(2).Data(i) = tempMSG.Data(i)
                    Next
                Else
                    For Each Message As Byte In CANopen_TPDO(2).Data
                        Message = 0
                    Next
                End If

                Select Case HardwareID
                    Case 1
                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 7
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(12)
                            Case 5, 4, 6, 3
                                ' The word in bytes 0-1 divided by 1000. For example, a word of
                                ' 65535 becomes 65.535 before two-decimal formatting.
                                ui_lblInput7A = String.Format("{0:0.00}", ((CANopen_TPDO(2).Data(1) * 256) + CANopen_TPDO(2).Data(0)) / 1000)
                        End Select
                        Select Case PortConfig(13)
                            Case 9
                                ui_lblInput7B = String.Format("{0:0.00}", ((CANopen_TPDO(2).Data(3) * 256) + CANopen_TPDO(2).Data(2)) / 10)
                            Case 5, 4, 6, 3
                                ui_lblInput7B = String.Format("{0:0.00}", ((CANopen_TPDO(2).Data(3) * 256) + CANopen_TPDO(2).Data(2)) / 1000)
                        End Select

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 8
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(14)
                            Case 5, 4, 6, 3
                                ui_lblInput8A = String.Format("{0:0.00}", ((CANopen_TPDO(2).Data(5) * 256) + CANopen_TPDO(2).Data(4)) / 1000)
                        End Select
                        Select Case PortConfig(15)
                            Case 9
                                ' The last word, bytes 6-7, divided by 10. A word of 65535 becomes
                                ' 6553.5, shown as "6553.50".
                                ui_lblInput8B = String.Format("{0:0.00}", ((CANopen_TPDO(2).Data(7) * 256) + CANopen_TPDO(2).Data(6)) / 10)
                            Case 5, 4, 6, 3
                                ui_lblInput8B = String.Format("{0:0.00}", ((CANopen_TPDO(2).Data(7) * 256) + CANopen_TPDO(2).Data(6)) / 1000)
                        End Select

                    ' Mirrors the HardwareID 2 branch of the second TPDO sub but for inputs 3B and
                    ' 4B, so the four B channels of inputs 1 to 4 are split across the two analog
                    ' frames.
                    Case 2

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 3
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(5)
                            Case 9
                                ui_lblInput3B = String.Format("{0:0.00}", ((CANopen_TPDO(2).Data(3) * 256) + CANopen_TPDO(2).Data(2)) / 10)
                            Case 5, 4, 6, 3
                                ui_lblInput3B = String.Format("{0:0.00}", ((CANopen_TPDO(2).Data(3) * 256) + CANopen_TPDO(2).Data(2)) / 1000)
                        End Select

                        '///////////////////////////////////////////////////////////////////////////////
                        '      INPUT 4
                        '///////////////////////////////////////////////////////////////////////////////
                        Select Case PortConfig(7)
                            Case 9
                                ui_lblInput4B = String.Format("{0:0.00}", ((CANopen_TPDO(2).Data(7) * 256) + CANopen_TPDO(2).Data(6)) / 10)
                            Case 5, 4, 6, 3
                                ui_lblInput4B = String.Format("{0:0.00}", ((CANopen_TPDO(2).Data(7) * 256) + CANopen_TPDO(2).Data(6)) / 1000)
                        End Select

                End Select
            End If
        End With
ExitSub:
    End Sub

    ''' <summary>
    ''' Button background colours held as module state. Both start Transparent, and nothing in this
    ''' file changes them.
    ''' </summary>
    Public ui_btnSaveRestore_BackColor As Color = Color.Transparent
    Public ui_btnConfigure_BackColor As Color = Color.Transparent

    ''' <summary>
    ''' Integer counter that starts at 0. GREEN_HOLD_TIME (25) is the constant of the same kind
    ''' declared above; neither is read by the subs in this file.
    ''' </summary>
    Public GreenHoldTimer As Integer = 0
    Public StatTimeouter As Integer = 0

    ''' <summary>
    ''' Text holder that starts empty; the shown subs neither read nor write it.
    ''' </summary>
    Public HWCfng_CNFG2_Stat As String = ""

End Module
