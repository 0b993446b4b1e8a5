' Decodes the latest stored CANopen TPDO4 and TPDO5 frames into module-level ui_ values. Each
' handler builds a string key from the first four bytes of its MSGCO_ array plus AddressOffset and
' looks it up in IncomingCANMessages. It then clears its CANopen_TPDO slot and copies the frame's
' eight bytes into it only while that slot's Timeout is positive. Finally it decodes the bytes
' according to HardwareID and PortConfig. Both handlers return at once when IncomingCANMessages is
' empty, and they change no ui_ value when no frame matches the key.
Option Strict Off
Option Explicit On

Partial Module modProcessUI

    ''' <summary>
    ''' Uses slot 3 of CANopen_TPDO. For HardwareID 1 it reads four raw 16-bit words, each gated on
    ''' a port mode of 7 or 8. For HardwareID 2 it produces two scaled readings, and any other ID
    ''' decodes nothing.
    ''' </summary>
    Public Sub Process_MSG_CANOPEN_TPDO4()
        Dim MSGIndex As String
        Dim Msg As CAN_Message
        Dim i As Integer

        If IncomingCANMessages.Count = 0 Then Exit Sub

        With Form1

            ' The bytes are passed in reverse, so on a little-endian machine element 0 becomes the
            ' most significant byte. For example, {0, 0, 1, 128} gives 384, and AddressOffset 1
            ' then gives 385. Str adds a leading space for positive numbers, and Trim strips it so
            ' the key reads "385".
            MSGIndex = Trim(Str(BitConverter.ToUInt32(New Byte() {MSGCO_TPDO4(3), MSGCO_TPDO4(2), MSGCO_TPDO4(1), MSGCO_TPDO4(0)}, 0) + AddressOffset))

            'initialise the message
            ReDim CANopen_TPDO(3).Data(8)

            'check to see if we have a latest message object for this message
            If IncomingCANMessages.Contains(MSGIndex) Then

                Msg = IncomingCANMessages(MSGIndex)

                ' The ReDim above left nine zeroed bytes, indexes 0 to 8, so a non-positive
                ' Timeout makes everything below decode as zero rather than as stale data.
                ' Msg.Data must hold at least eight elements, or the copy fails on its index.
                If CANopen_TPDO(3).Timeout > 0 Then
                    For i = 0 To 7
                        CANopen_TPDO(3).Data(i) = Msg.Data(i)
                    Next
                Else
                    For Each CANByte In CANopen_TPDO(3).Data

                    Next
                End If

                Select Case HardwareID

                    Case 1   'BLDC Switch

                        If PortConfig(12) = 7 Or PortConfig(12) = 8 Then
                            ' Each value is a little-endian 16-bit word, with the low byte first.
                            ' For example, Data(0)=44 and Data(1)=1 give 300.
                            ui_lblInput7A = CANopen_TPDO(3).Data(1) * 256 + CANopen_TPDO(3).Data(0)
                        End If

                        If PortConfig(12) = 7 Or PortConfig(12) = 8 Then
                            ui_dcsp7A = CANopen_TPDO(3).Data(3) * 256 + CANopen_TPDO(3).Data(2)
                        End If

                        If PortConfig(14) = 7 Or PortConfig(14) = 8 Then
                            ui_lblInput8A = CANopen_TPDO(3).Data(5) * 256 + CANopen_TPDO(3).Data(4)
                        End If
                        If PortConfig(14) = 7 Or PortConfig(14) = 8 Then
                            ui_dcsp8A = CANopen_TPDO(3).Data(7) * 256 + CANopen_TPDO(3).Data(6)
                        End If

                    Case 2   'Heat Pump

                        If PortConfig(9) = 9 Then
                            ' Mode 9 divides by 10, while modes 3 to 6 divide by 1000. Both are
                            ' shown with two decimals, so 1234 becomes "123.40" or "1.23". Any
                            ' other mode leaves the label's previous text in place, and bytes 0,
                            ' 1, 4 and 5 are not read here.
                            ui_lblInput5B = String.Format("{0:0.00}", (CANopen_TPDO(3).Data(3) * 256 + CANopen_TPDO(3).Data(2)) / 10)
                        ElseIf PortConfig(9) = 5 Or PortConfig(9) = 4 Or PortConfig(9) = 6 Or PortConfig(9) = 3 Then
                            ui_lblInput5B = String.Format("{0:0.00}", (CANopen_TPDO(3).Data(3) * 256 + CANopen_TPDO(3).Data(2)) / 1000)
                        End If
                        If PortConfig(11) = 9 Then
                            ui_lblInput6B = String.Format("{0:0.00}", (CANopen_TPDO(3).Data(7) * 256 + CANopen_TPDO(3).Data(6)) / 10)
                        ElseIf PortConfig(11) = 5 Or PortConfig(11) = 4 Or PortConfig(11) = 6 Or PortConfig(11) = 3 Then
                            ui_lblInput6B = String.Format("{0:0.00}", (CANopen_TPDO(3).Data(7) * 256 + CANopen_TPDO(3).Data(6)) / 1000)
                        End If
                    Case Else

                End Select
            End If
        End With

    End Sub

    Public Sub Process_MSG_CANOPEN_TPDO5()

        Dim MSGIndex As String
        Dim Msg As CAN_Message
        Dim i As Integer

        If IncomingCANMessages.Count = 0 Then Exit Sub

        With Form1

            ' Builds the key the same way as TPDO4, here from MSGCO_TPDO5, and it fills slot 4.
            MSGIndex = Trim(Str(BitConverter.ToUInt32(New Byte() {MSGCO_TPDO5(3), MSGCO_TPDO5(2), MSGCO_TPDO5(1), MSGCO_TPDO5(0)}, 0) + AddressOffset))

            'initialise the message
            ReDim CANopen_TPDO(4).Data(8)

            'check to see if we have a latest message object for this message
            If IncomingCANMessages.Contains(MSGIndex) Then

                Msg = IncomingCANMessages(MSGIndex)

                If CANopen_TPDO(4).Timeout > 0 Then
                    For i = 0 To 7
                        CANopen_TPDO(4).Data(i) = Msg.Data(i)
                    Next
                Else
                    For Each CANByte In CANopen_TPDO(4).Data

                    Next
                End If

                Select Case HardwareID

                    Case 1, 3, 4, 5

                        ' Byte 0 packs four 2-bit fields, and byte 1 holds two more. Each flag is
                        ' true only when its field equals binary 01, so 00, 10 and 11 all give
                        ' False. For example, Data(0)=&H45 sets FactoryDefault, ConfigSaved and
                        ' NodeAlive, and clears AltConfig.
                        ui_lblFaultCode = CANopen_TPDO(4).Data(2)
                        ui_lblUserID = CANopen_TPDO(4).Data(3)
                        If (CANopen_TPDO(4).Data(0) And 3) = 1 Then
                            ui_cbFactoryDefault = True
                        Else : ui_cbFactoryDefault = False
                        End If
                        If (CANopen_TPDO(4).Data(0) And 12) = 4 Then
                            ui_cbConfigSaved = True
                        Else : ui_cbConfigSaved = False
                        End If
                        If (CANopen_TPDO(4).Data(0) And 48) = 16 Then
                            ui_cbAltConfig = True
                        Else : ui_cbAltConfig = False
                        End If
                        If (CANopen_TPDO(4).Data(0) And 192) = 64 Then
                            ui_cbNodeAlive = True
                        Else : ui_cbNodeAlive = False
                        End If
                        If (CANopen_TPDO(4).Data(1) And 3) = 1 Then
                            ui_cbNodeFault = True
                        Else : ui_cbNodeFault = False
                        End If
                        If (CANopen_TPDO(4).Data(1) And 12) = 4 Then
                            ui_cbFaultCount = True
                        Else : ui_cbFaultCount = False
                        End If


                    Case 2   'Heat Pump
                        ' Uses the same scaling rules as TPDO4's heat pump case, reading bytes 2-3
                        ' for port 13 and bytes 6-7 for port 15. HardwareIDs not listed in this
                        ' Select change nothing.
                        If PortConfig(13) = 9 Then
                            ui_lblInput7B = String.Format("{0:0.00}", (CANopen_TPDO(4).Data(3) * 256 + CANopen_TPDO(4).Data(2)) / 10)
                        ElseIf PortConfig(13) = 5 Or PortConfig(13) = 4 Or PortConfig(13) = 6 Or PortConfig(13) = 3 Then
                            ui_lblInput7B = String.Format("{0:0.00}", (CANopen_TPDO(4).Data(3) * 256 + CANopen_TPDO(4).Data(2)) / 1000)
                        End If

                        If PortConfig(15) = 9 Then
                            ui_lblInput8B = String.Format("{0:0.00}", (CANopen_TPDO(4).Data(7) * 256 + CANopen_TPDO(4).Data(6)) / 10)
                        ElseIf PortConfig(15) = 5 Or PortConfig(15) = 4 Or PortConfig(15) = 6 Or PortConfig(15) = 3 Then
                            ui_lblInput8B = String.Format("{0:0.00}", (CANopen_TPDO(4).Data(7) * 256 + CANopen_TPDO(4).Data(6)) / 1000)
                        End If

                End Select
            End If
        End With

    End Sub

End Module
