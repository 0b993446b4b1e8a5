' Decodes received CAN frames for TPDO10, TPDO11 and four J1939 analogue messages into display
' text. Each routine builds a lookup key from a stored four-byte identifier and AddressOffset,
' fetches the matching frame from IncomingCANMessages, and turns its little-endian 16-bit byte
' pairs into scaled, formatted strings in ui_ variables. HardwareID chooses which outputs a frame
' feeds, and for the analogue inputs PortConfig chooses the scale or suppresses the update. The
' TPDO routines first copy the frame into CANopen_TPDO(n).Data, while the J1939 routines read the
' frame directly. None of the routines calls another; they only share these module-level values,
' which must be populated before any routine runs.
Option Strict Off
Option Explicit On

Imports elveTec.modCAN
Imports elveTec.modCANopen
Imports elveTec.modSupport

Partial Module modProcessUI

    ''' <summary>
    ''' Fetches the TPDO10 frame and buffers its eight bytes in CANopen_TPDO(9). For HardwareID 3 or
    ''' 4 it shows the four 16-bit words with three decimals; any other ID writes no outputs.
    ''' </summary>
    Sub Process_MSG_CANOPEN_TPDO10()
        ' An empty collection returns before the ReDim below, so this is the one path where
        ' CANopen_TPDO(9).Data keeps its previous contents.
        If IncomingCANMessages.Count = 0 Then Exit Sub
        With Form1

            Dim ProcessMSG As String
            Dim TempMSG As CAN_Message
            Dim index As Integer

            ' The bytes are reversed so that, on a little-endian host, MSGCO_TPDO10(0) becomes the
            ' most significant byte. AddressOffset is added to the whole 32-bit value, so it can
            ' carry into higher bytes. Str gives a leading space for non-negative numbers, which
            ' Trim strips to leave plain digits. Example: bytes {0,0,1,&H8A} read as &H18A = 394,
            ' and an offset of 1 gives the key "395".
            ProcessMSG = Trim(Str(BitConverter.ToUInt32({MSGCO_TPDO10(3), MSGCO_TPDO10(2), MSGCO_TPDO10(1), MSGCO_TPDO10(0)}, 0) + AddressOffset))

            ' ReDim without Preserve allocates a fresh array, indexes 0 to 8, filled with default
            ' values. This runs before the Contains check, so a missing frame still leaves the
            ' buffer cleared. Only indexes 0 to 7 are filled below.
            ReDim CANopen_TPDO(9).Data(8)

            ' If no frame is stored under the key, no ui_ value is touched and each keeps its last
            ' text.
            If IncomingCANMessages.Contains(ProcessMSG) Then
                TempMSG = IncomingCANMessages(ProcessMSG)

                ' Bytes are copied only while the slot's Timeout is positive. Otherwise Data stays
                ' at the defaults from the ReDim, and the words below decode to "0.000".
                If CANopen_TPDO(9).Timeout > 0 Then
                    For index = 0 To 7
                        ' TempMSG.Data must hold at least eight entries, or this copy raises an
                        ' index exception.
                        CANopen_TPDO(9).Data(index) = TempMSG.Data(index)
                    Next index
                Else
                    For Each index In CANopen_TPDO(9).Data
                    Next
                End If

                ' A Case with no statements does nothing, because Visual Basic Select Case never
                ' falls through. Case 2 does not run Case 3's code.
                Select Case HardwareID

                    Case 1
                    Case 2
                    Case 3
                        ' Each word is high byte times 256 plus low byte, divided by 1000.
                        ' Example: Data(0)=210 and Data(1)=4 give 1234, shown as "1.234". The
                        ' largest 16-bit value, 65535, gives "65.535". Format uses the current
                        ' culture's decimal separator.
                        ui_outFeed5A = Format(((CANopen_TPDO(9).Data(1) * (256) + CANopen_TPDO(9).Data(0)) / 1000), "0.000")
                        ui_outFeed5B = Format(((CANopen_TPDO(9).Data(3) * (256) + CANopen_TPDO(9).Data(2)) / 1000), "0.000")
                        ui_outFeed6A = Format(((CANopen_TPDO(9).Data(5) * (256) + CANopen_TPDO(9).Data(4)) / 1000), "0.000")
                        ui_outFeed6B = Format(((CANopen_TPDO(9).Data(7) * (256) + CANopen_TPDO(9).Data(6)) / 1000), "0.000")
                    Case 4
                        ' HardwareID 4 maps the same four words to feeds 1A, 1B, 3A and 3B instead
                        ' of 5 and 6.
                        ui_outFeed1A = Format(((CANopen_TPDO(9).Data(1) * (256) + CANopen_TPDO(9).Data(0)) / 1000), "0.000")
                        ui_outFeed1B = Format(((CANopen_TPDO(9).Data(3) * (256) + CANopen_TPDO(9).Data(2)) / 1000), "0.000")
                        ui_outFeed3A = Format(((CANopen_TPDO(9).Data(5) * (256) + CANopen_TPDO(9).Data(4)) / 1000), "0.000")
                        ui_outFeed3B = Format(((CANopen_TPDO(9).Data(7) * (256) + CANopen_TPDO(9).Data(6)) / 1000), "0.000")
                    Case 5
                End Select ' HARDWARE TYPE

            End If

        End With

    End Sub

    ''' <summary>
    ''' Works the same way as the TPDO10 routine, but uses slot 10 and the MSGCO_TPDO11 identifier.
    ''' Only HardwareID 3 writes outputs, to feeds 7A to 8B.
    ''' </summary>
    Sub Process_MSG_CANOPEN_TPDO11()
        If IncomingCANMessages.Count = 0 Then Exit Sub
        With Form1

            Dim ProcessMSG As String
            Dim TempMSG As CAN_Message
            Dim index As Integer

            ' Key rule as for TPDO10: reversed bytes plus AddressOffset on the full 32-bit value,
            ' written as trimmed decimal text.
            ProcessMSG = Trim(Str(BitConverter.ToUInt32({MSGCO_TPDO11(3), MSGCO_TPDO11(2), MSGCO_TPDO11(1), MSGCO_TPDO11(0)}, 0) + AddressOffset))

            ' The slot is cleared before the frame lookup, so it reads as defaults whenever the
            ' frame is absent.
            ReDim CANopen_TPDO(10).Data(8)

            If IncomingCANMessages.Contains(ProcessMSG) Then

                TempMSG = IncomingCANMessages(ProcessMSG)

                ' With Timeout zero or negative, Data stays cleared and feeds 7A to 8B show
                ' "0.000".
                If CANopen_TPDO(10).Timeout > 0 Then
                    For index = 0 To 7
                        CANopen_TPDO(10).Data(index) = TempMSG.Data(index)
                    Next index
                Else
                    For Each index In CANopen_TPDO(10).Data
                    Next
                End If

                Select Case HardwareID

                    Case 3
                        ' Bytes 0-1, 2-3, 4-5 and 6-7 feed 7A, 7B, 8A and 8B in that order.
                        ui_outFeed7A = Format(((CANopen_TPDO(10).Data(1) * (256) + CANopen_TPDO(10).Data(0)) / 1000), "0.000")
                        ui_outFeed7B = Format(((CANopen_TPDO(10).Data(3) * (256) + CANopen_TPDO(10).Data(2)) / 1000), "0.000")
                        ui_outFeed8A = Format(((CANopen_TPDO(10).Data(5) * (256) + CANopen_TPDO(10).Data(4)) / 1000), "0.000")
                        ui_outFeed8B = Format(((CANopen_TPDO(10).Data(7) * (256) + CANopen_TPDO(10).Data(6)) / 1000), "0.000")

                End Select ' HARDWARE TYPE

            End If

        End With

    End Sub


    ''' <summary>
    ''' Decodes the AD2 frame straight from TempMSG without buffering it. HardwareID 2 and 42 update
    ''' input labels 1B and 2B according to PortConfig. IDs 41, 45 and 81 update feeds 1A to 2B with
    ''' fixed scaling.
    ''' </summary>
    Sub Process_MSG_J1939_AD2()
        If IncomingCANMessages.Count = 0 Then Exit Sub
        With Form1

            Dim ProcessMSG As String
            Dim TempMSG As CAN_Message
            Dim index As Integer

            ' AddressOffset is added only to the low-order byte, with no carry into the other
            ' bytes. CByte raises an OverflowException if the sum leaves 0 to 255. Example: a low
            ' byte of &HF0 with offset &H0F gives &HFF, but offset &H10 gives 256 and throws.
            ProcessMSG = Trim(Str(BitConverter.ToUInt32({CByte(MSG_J939_AD2(3) + AddressOffset), MSG_J939_AD2(2), MSG_J939_AD2(1), MSG_J939_AD2(0)}, 0)))

            ' An absent frame leaves every label and feed at its previous text.
            If IncomingCANMessages.Contains(ProcessMSG) Then
                TempMSG = IncomingCANMessages(ProcessMSG)
                Select Case HardwareID
                    Case 1
                    Case 2
                        ' PortConfig is indexed as 2*(input-1), plus 1 for the B channel, so
                        ' Input1B reads PortConfig(1) and Input2B reads PortConfig(3). Code 9
                        ' divides by 10, and codes 3 to 6 divide by 1000; any other code leaves
                        ' the label unchanged. Example: a raw 1234 shows "123.40" under code 9 and
                        ' "1.23" under code 5.
                        If PortConfig(1) = 9 Then
                            ' For HardwareID 2 only the B words, bytes 2-3 and 6-7, are read.
                            ' Bytes 0-1 and 4-5 are ignored.
                            ui_lblInput1B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 10)
                        ElseIf PortConfig(1) = 5 Or PortConfig(1) = 4 Or PortConfig(1) = 6 Or PortConfig(1) = 3 Then
                            ui_lblInput1B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 1000)
                        End If
                        If PortConfig(3) = 9 Then
                            ui_lblInput2B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 10)
                        ElseIf PortConfig(3) = 5 Or PortConfig(3) = 4 Or PortConfig(3) = 6 Or PortConfig(3) = 3 Then
                            ui_lblInput2B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 1000)
                        End If
                    ' HardwareID 3 matches this empty Case, so the frame is read but nothing is
                    ' written.
                    Case 3
                    Case 41
                        ' HardwareID 41 writes all four words to feeds 1A, 1B, 2A and 2B, scaled
                        ' by 1000 and shown with three decimals.
                        ui_outFeed1A = Format(((TempMSG.Data(1) * (256) + TempMSG.Data(0)) / 1000), "0.000")
                        ui_outFeed1B = Format(((TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 1000), "0.000")
                        ui_outFeed2A = Format(((TempMSG.Data(5) * (256) + TempMSG.Data(4)) / 1000), "0.000")
                        ui_outFeed2B = Format(((TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 1000), "0.000")
                    Case 42
                        ' Case 42 repeats the Case 2 logic line for line, so a change to one needs
                        ' the same change in the other.
                        If PortConfig(1) = 9 Then
                            ui_lblInput1B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 10)
                        ElseIf PortConfig(1) = 5 Or PortConfig(1) = 4 Or PortConfig(1) = 6 Or PortConfig(1) = 3 Then
                            ui_lblInput1B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 1000)
                        End If
                        If PortConfig(3) = 9 Then
                            ui_lblInput2B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 10)
                        ElseIf PortConfig(3) = 5 Or PortConfig(3) = 4 Or PortConfig(3) = 6 Or PortConfig(3) = 3 Then
                            ui_lblInput2B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 1000)
                        End If
                    ' Cases 43 and 44 are empty and do not share Case 45's code, since there is no
                    ' fall-through.
                    Case 43
                    Case 44
                    Case 45
                        ' HardwareID 45 scales by 10 with one decimal. Example: a raw 1234 shows
                        ' "123.4", and 65535 shows "6553.5".
                        ui_outFeed1A = Format(((TempMSG.Data(1) * (256) + TempMSG.Data(0)) / 10), "0.0")
                        ui_outFeed1B = Format(((TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 10), "0.0")
                        ui_outFeed2A = Format(((TempMSG.Data(5) * (256) + TempMSG.Data(4)) / 10), "0.0")
                        ui_outFeed2B = Format(((TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 10), "0.0")

                    Case 81
                        ' Case 81 produces the same feed outputs as Case 41.
                        ui_outFeed1A = Format(((TempMSG.Data(1) * (256) + TempMSG.Data(0)) / 1000), "0.000")
                        ui_outFeed1B = Format(((TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 1000), "0.000")
                        ui_outFeed2A = Format(((TempMSG.Data(5) * (256) + TempMSG.Data(4)) / 1000), "0.000")
                        ui_outFeed2B = Format(((TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 1000), "0.000")
                End Select  ' HARDWARE TYPE
            End If


        End With

    End Sub

    ''' <summary>
    ''' Decodes the AD3 frame into inputs 3 and 4, which read PortConfig(4) to PortConfig(7).
    ''' HardwareID 2 updates only the B channels, while 41, 42 and 81 update all four labels.
    ''' HardwareID 45 instead fills feeds 3A to 4B at a scale of 10.
    ''' </summary>
    Sub Process_MSG_J1939_AD3()
        If IncomingCANMessages.Count = 0 Then Exit Sub
        With Form1

            Dim ProcessMSG As String
            Dim TempMSG As CAN_Message
            Dim index As Integer

            ' Same key rule as AD2: the offset goes into the low byte through CByte, which throws
            ' if the sum exceeds 255.
            ProcessMSG = Trim(Str(BitConverter.ToUInt32({CByte(MSG_J939_AD3(3) + AddressOffset), MSG_J939_AD3(2), MSG_J939_AD3(1), MSG_J939_AD3(0)}, 0)))

            If IncomingCANMessages.Contains(ProcessMSG) Then
                TempMSG = IncomingCANMessages(ProcessMSG)
                Select Case HardwareID
                    Case 1
                    Case 2
                        ' For HardwareID 2 only Input3B (PortConfig(5), bytes 2-3) and Input4B
                        ' (PortConfig(7), bytes 6-7) are updated. The A labels keep their old
                        ' text.
                        If PortConfig(5) = 9 Then
                            ui_lblInput3B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 10)
                        ElseIf PortConfig(5) = 5 Or PortConfig(5) = 4 Or PortConfig(5) = 6 Or PortConfig(5) = 3 Then
                            ui_lblInput3B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 1000)
                        End If
                        If PortConfig(7) = 9 Then
                            ui_lblInput4B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 10)
                        ElseIf PortConfig(7) = 5 Or PortConfig(7) = 4 Or PortConfig(7) = 6 Or PortConfig(7) = 3 Then
                            ui_lblInput4B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 1000)
                        End If
                    Case 42
                        ' Byte pairs 0-1, 2-3, 4-5 and 6-7 pair with PortConfig 4, 5, 6 and 7 for
                        ' labels 3A, 3B, 4A and 4B. Each label is skipped when its code is neither
                        ' 9 nor 3 to 6.
                        If PortConfig(4) = 9 Then
                            ui_lblInput3A = String.Format("{0:0.00}", (TempMSG.Data(1) * (256) + TempMSG.Data(0)) / 10)
                        ElseIf PortConfig(4) = 5 Or PortConfig(4) = 4 Or PortConfig(4) = 6 Or PortConfig(4) = 3 Then
                            ui_lblInput3A = String.Format("{0:0.00}", (TempMSG.Data(1) * (256) + TempMSG.Data(0)) / 1000)
                        End If
                        If PortConfig(5) = 9 Then
                            ui_lblInput3B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 10)
                        ElseIf PortConfig(5) = 5 Or PortConfig(5) = 4 Or PortConfig(5) = 6 Or PortConfig(5) = 3 Then
                            ui_lblInput3B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 1000)
                        End If
                        If PortConfig(6) = 9 Then
                            ui_lblInput4A = String.Format("{0:0.00}", (TempMSG.Data(5) * (256) + TempMSG.Data(4)) / 10)
                        ElseIf PortConfig(6) = 5 Or PortConfig(6) = 4 Or PortConfig(6) = 6 Or PortConfig(6) = 3 Then
                            ui_lblInput4A = String.Format("{0:0.00}", (TempMSG.Data(5) * (256) + TempMSG.Data(4)) / 1000)
                        End If
                        If PortConfig(7) = 9 Then
                            ui_lblInput4B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 10)
                        ElseIf PortConfig(7) = 5 Or PortConfig(7) = 4 Or PortConfig(7) = 6 Or PortConfig(7) = 3 Then
                            ui_lblInput4B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 1000)
                        End If
                    ' Case 41 is identical to Case 42 and Case 81; keep the three in step when
                    ' editing.
                    Case 41
                        If PortConfig(4) = 9 Then
                            ui_lblInput3A = String.Format("{0:0.00}", (TempMSG.Data(1) * (256) + TempMSG.Data(0)) / 10)
                        ElseIf PortConfig(4) = 5 Or PortConfig(4) = 4 Or PortConfig(4) = 6 Or PortConfig(4) = 3 Then
                            ui_lblInput3A = String.Format("{0:0.00}", (TempMSG.Data(1) * (256) + TempMSG.Data(0)) / 1000)
                        End If
                        If PortConfig(5) = 9 Then
                            ui_lblInput3B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 10)
                        ElseIf PortConfig(5) = 5 Or PortConfig(5) = 4 Or PortConfig(5) = 6 Or PortConfig(5) = 3 Then
                            ui_lblInput3B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 1000)
                        End If
                        If PortConfig(6) = 9 Then
                            ui_lblInput4A = String.Format("{0:0.00}", (TempMSG.Data(5) * (256) + TempMSG.Data(4)) / 10)
                        ElseIf PortConfig(6) = 5 Or PortConfig(6) = 4 Or PortConfig(6) = 6 Or PortConfig(6) = 3 Then
                            ui_lblInput4A = String.Format("{0:0.00}", (TempMSG.Data(5) * (256) + TempMSG.Data(4)) / 1000)
                        End If
                        If PortConfig(7) = 9 Then
                            ui_lblInput4B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 10)
                        ElseIf PortConfig(7) = 5 Or PortConfig(7) = 4 Or PortConfig(7) = 6 Or PortConfig(7) = 3 Then
                            ui_lblInput4B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 1000)
                        End If
                    Case 43
                    Case 44
                    Case 45
                        ' HardwareID 45 writes feeds 3A to 4B with one decimal, not input labels.
                        ' Example: a raw 500 shows "50.0".
                        ui_outFeed3A = Format(((TempMSG.Data(1) * (256) + TempMSG.Data(0)) / 10), "0.0")
                        ui_outFeed3B = Format(((TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 10), "0.0")
                        ui_outFeed4A = Format(((TempMSG.Data(5) * (256) + TempMSG.Data(4)) / 10), "0.0")
                        ui_outFeed4B = Format(((TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 10), "0.0")
                    Case 81
                        ' HardwareID 81 decodes the four input labels exactly as 41 and 42 do.
                        If PortConfig(4) = 9 Then
                            ui_lblInput3A = String.Format("{0:0.00}", (TempMSG.Data(1) * (256) + TempMSG.Data(0)) / 10)
                        ElseIf PortConfig(4) = 5 Or PortConfig(4) = 4 Or PortConfig(4) = 6 Or PortConfig(4) = 3 Then
                            ui_lblInput3A = String.Format("{0:0.00}", (TempMSG.Data(1) * (256) + TempMSG.Data(0)) / 1000)
                        End If
                        If PortConfig(5) = 9 Then
                            ui_lblInput3B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 10)
                        ElseIf PortConfig(5) = 5 Or PortConfig(5) = 4 Or PortConfig(5) = 6 Or PortConfig(5) = 3 Then
                            ui_lblInput3B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 1000)
                        End If
                        If PortConfig(6) = 9 Then
                            ui_lblInput4A = String.Format("{0:0.00}", (TempMSG.Data(5) * (256) + TempMSG.Data(4)) / 10)
                        ElseIf PortConfig(6) = 5 Or PortConfig(6) = 4 Or PortConfig(6) = 6 Or PortConfig(6) = 3 Then
                            ui_lblInput4A = String.Format("{0:0.00}", (TempMSG.Data(5) * (256) + TempMSG.Data(4)) / 1000)
                        End If
                        If PortConfig(7) = 9 Then
                            ui_lblInput4B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 10)
                        ElseIf PortConfig(7) = 5 Or PortConfig(7) = 4 Or PortConfig(7) = 6 Or PortConfig(7) = 3 Then
                            ui_lblInput4B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 1000)
                        End If
                End Select ' HARDWARE TYPE
            End If


        End With

    End Sub

    ''' <summary>
    ''' Decodes the AD4 frame into inputs 5 and 6, using PortConfig(8) to PortConfig(11). Only
    ''' HardwareID 1 and 2 produce output; every other ID matches no Case.
    ''' </summary>
    Sub Process_MSG_J1939_AD4()
        If IncomingCANMessages.Count = 0 Then Exit Sub
        With Form1

            Dim ProcessMSG As String
            Dim TempMSG As CAN_Message
            Dim index As Integer

            ProcessMSG = Trim(Str(BitConverter.ToUInt32({CByte(MSG_J939_AD4(3) + AddressOffset), MSG_J939_AD4(2), MSG_J939_AD4(1), MSG_J939_AD4(0)}, 0)))

            If IncomingCANMessages.Contains(ProcessMSG) Then
                TempMSG = IncomingCANMessages(ProcessMSG)
                Select Case HardwareID
                    Case 1
                        ' The A channels of HardwareID 1 accept only codes 3 to 6, scaled by 1000.
                        ' A code of 9 on PortConfig(8) or PortConfig(10) leaves the label
                        ' unchanged, unlike the B channels.
                        If PortConfig(8) = 5 Or PortConfig(8) = 4 Or PortConfig(8) = 6 Or PortConfig(8) = 3 Then
                            ui_lblInput5A = String.Format("{0:0.00}", (TempMSG.Data(1) * (256) + TempMSG.Data(0)) / 1000)
                        End If
                        ' B channels also accept code 9, which divides by 10. Example: a raw 250
                        ' shows "25.00" under code 9 and "0.25" under code 4.
                        If PortConfig(9) = 9 Then
                            ui_lblInput5B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 10)
                        ElseIf PortConfig(9) = 5 Or PortConfig(9) = 4 Or PortConfig(9) = 6 Or PortConfig(9) = 3 Then
                            ui_lblInput5B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 1000)
                        End If
                        If PortConfig(10) = 5 Or PortConfig(10) = 4 Or PortConfig(10) = 6 Or PortConfig(10) = 3 Then
                            ui_lblInput6A = String.Format("{0:0.00}", (TempMSG.Data(5) * (256) + TempMSG.Data(4)) / 1000)
                        End If
                        If PortConfig(11) = 9 Then
                            ui_lblInput6B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 10)
                        ElseIf PortConfig(11) = 5 Or PortConfig(11) = 4 Or PortConfig(11) = 6 Or PortConfig(11) = 3 Then
                            ui_lblInput6B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 1000)
                        End If
                    ' HardwareID 2 updates only the B labels 5B and 6B, reading bytes 2-3 and 6-7.
                    Case 2
                        If PortConfig(9) = 9 Then
                            ui_lblInput5B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 10)
                        ElseIf PortConfig(9) = 5 Or PortConfig(9) = 4 Or PortConfig(9) = 6 Or PortConfig(9) = 3 Then
                            ui_lblInput5B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 1000)
                        End If
                        If PortConfig(11) = 9 Then
                            ui_lblInput6B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 10)
                        ElseIf PortConfig(11) = 5 Or PortConfig(11) = 4 Or PortConfig(11) = 6 Or PortConfig(11) = 3 Then
                            ui_lblInput6B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 1000)
                        End If
                End Select ' HARDWARE TYPE
            End If

        End With
    End Sub

    ''' <summary>
    ''' Decodes the AD5 frame into inputs 7 and 8, using PortConfig(12) to PortConfig(15). As with
    ''' AD4, only HardwareID 1 and 2 write anything.
    ''' </summary>
    Sub Process_MSG_J1939_AD5()
        If IncomingCANMessages.Count = 0 Then Exit Sub
        With Form1

            Dim ProcessMSG As String
            Dim TempMSG As CAN_Message
            Dim index As Integer

            ProcessMSG = Trim(Str(BitConverter.ToUInt32({CByte(MSG_J939_AD5(3) + AddressOffset), MSG_J939_AD5(2), MSG_J939_AD5(1), MSG_J939_AD5(0)}, 0)))

            If IncomingCANMessages.Contains(ProcessMSG) Then
                TempMSG = IncomingCANMessages(ProcessMSG)
                Select Case HardwareID
                    Case 1
                        ' PortConfig(12) and PortConfig(14) guard the A labels and accept only
                        ' codes 3 to 6. PortConfig(13) and PortConfig(15) guard the B labels and
                        ' also accept 9.
                        If PortConfig(12) = 5 Or PortConfig(12) = 4 Or PortConfig(12) = 6 Or PortConfig(12) = 3 Then
                            ui_lblInput7A = String.Format("{0:0.00}", (TempMSG.Data(1) * (256) + TempMSG.Data(0)) / 1000)
                        End If
                        If PortConfig(13) = 9 Then
                            ui_lblInput7B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 10)
                        ElseIf PortConfig(13) = 5 Or PortConfig(13) = 4 Or PortConfig(13) = 6 Or PortConfig(13) = 3 Then
                            ui_lblInput7B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 1000)
                        End If
                        If PortConfig(14) = 5 Or PortConfig(14) = 4 Or PortConfig(14) = 6 Or PortConfig(14) = 3 Then
                            ui_lblInput8A = String.Format("{0:0.00}", (TempMSG.Data(5) * (256) + TempMSG.Data(4)) / 1000)
                        End If
                        If PortConfig(15) = 9 Then
                            ui_lblInput8B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 10)
                        ElseIf PortConfig(15) = 5 Or PortConfig(15) = 4 Or PortConfig(15) = 6 Or PortConfig(15) = 3 Then
                            ui_lblInput8B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 1000)
                        End If
                    ' HardwareID 2 updates only 7B and 8B, so labels 7A and 8A keep their previous
                    ' text.
                    Case 2
                        If PortConfig(13) = 9 Then
                            ui_lblInput7B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 10)
                        ElseIf PortConfig(13) = 5 Or PortConfig(13) = 4 Or PortConfig(13) = 6 Or PortConfig(13) = 3 Then
                            ui_lblInput7B = String.Format("{0:0.00}", (TempMSG.Data(3) * (256) + TempMSG.Data(2)) / 1000)
                        End If
                        If PortConfig(15) = 9 Then
                            ui_lblInput8B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 10)
                        ElseIf PortConfig(15) = 5 Or PortConfig(15) = 4 Or PortConfig(15) = 6 Or PortConfig(15) = 3 Then
                            ui_lblInput8B = String.Format("{0:0.00}", (TempMSG.Data(7) * (256) + TempMSG.Data(6)) / 1000)
                        End If
                End Select ' HARDWARE TYPE
            End If

        End With
    End Sub

End Module
