' Turns the form's controls and shared fields into the device's configuration CAN messages,
' exports those together with the stored CAN_Records to a text file, and keeps the application
' settings in a comma-separated file. BuildConfigMessages feeds ExportConfigMessages, and the two
' share BlockBaseAddress, AddressOffset and ControllerAddress for the message header.
' LoadMySettings sets SettingsFile, so it must run before SaveMySettings, which tsSettings_Click
' calls after the settings dialog closes with OK. The EEPROM reset uses the HaltTxServer and
' ThreadIsTransmitting flags to pause the transmit thread before it sends its own frame.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the command value of the numeric control for a port. Port 2k maps to nmCmd(k+1)A and
    ''' port 2k+1 maps to nmCmd(k+1)B, so port 5 gives nmCmd3B.Value. The result is -1 when the
    ''' hardware, the port's function or the port number has no match. The function declares no
    ''' return type, so it returns Object.
    ''' </summary>
    Private Function GetPortVal(ByVal port As Integer)
        ' Only WH4 and WH6 are handled here; every other HardwareID falls through to the final
        ' Return -1.
        Select Case HardwareID
            Case HardwareType.WH4
                ' Both WH4 branches use the same port-to-control mapping. The split only decides
                ' which function codes produce a value, and only ports 0 to 7 exist on WH4.
                Select Case PortConfig(port)
                    Case FuncType.AnalogOutFloat
                        Select Case port
                            Case 0
                                Return nmCmd1A.Value
                            Case 1
                                Return nmCmd1B.Value
                            Case 2
                                Return nmCmd2A.Value
                            Case 3
                                Return nmCmd2B.Value
                            Case 4
                                Return nmCmd3A.Value
                            Case 5
                                Return nmCmd3B.Value
                            Case 6
                                Return nmCmd4A.Value
                            Case 7
                                Return nmCmd4B.Value
                        End Select
                    Case FuncType.AnalogOutShort, FuncType.DigitalOut, FuncType.PwmOut
                        Select Case port
                            Case 0
                                Return nmCmd1A.Value
                            Case 1
                                Return nmCmd1B.Value
                            Case 2
                                Return nmCmd2A.Value
                            Case 3
                                Return nmCmd2B.Value
                            Case 4
                                Return nmCmd3A.Value
                            Case 5
                                Return nmCmd3B.Value
                            Case 6
                                Return nmCmd4A.Value
                            Case 7
                                Return nmCmd4B.Value
                        End Select
                End Select
            Case HardwareType.WH6
                ' WH6 extends the mapping to ports 0 to 15 (nmCmd1A to nmCmd8B), but only for
                ' AnalogOutFloat and Counter ports.
                Select Case PortConfig(port)
                    Case FuncType.AnalogOutFloat
                        Select Case port
                            Case 0
                                Return nmCmd1A.Value
                            Case 1
                                Return nmCmd1B.Value
                            Case 2
                                Return nmCmd2A.Value
                            Case 3
                                Return nmCmd2B.Value
                            Case 4
                                Return nmCmd3A.Value
                            Case 5
                                Return nmCmd3B.Value
                            Case 6
                                Return nmCmd4A.Value
                            Case 7
                                Return nmCmd4B.Value
                            Case 8
                                Return nmCmd5A.Value
                            Case 9
                                Return nmCmd5B.Value
                            Case 10
                                Return nmCmd6A.Value
                            Case 11
                                Return nmCmd6B.Value
                            Case 12
                                Return nmCmd7A.Value
                            Case 13
                                Return nmCmd7B.Value
                            Case 14
                                Return nmCmd8A.Value
                            Case 15
                                Return nmCmd8B.Value
                        End Select
                    Case FuncType.Counter
                        Select Case port
                            Case 0
                                Return nmCmd1A.Value
                            Case 1
                                Return nmCmd1B.Value
                            Case 2
                                Return nmCmd2A.Value
                            Case 3
                                Return nmCmd2B.Value
                            Case 4
                                Return nmCmd3A.Value
                            Case 5
                                Return nmCmd3B.Value
                            Case 6
                                Return nmCmd4A.Value
                            Case 7
                                Return nmCmd4B.Value
                            Case 8
                                Return nmCmd5A.Value
                            Case 9
                                Return nmCmd5B.Value
                            Case 10
                                Return nmCmd6A.Value
                            Case 11
                                Return nmCmd6B.Value
                            Case 12
                                Return nmCmd7A.Value
                            Case 13
                                Return nmCmd7B.Value
                            Case 14
                                Return nmCmd8A.Value
                            Case 15
                                Return nmCmd8B.Value
                        End Select
                End Select
        End Select
        ' Reached for unhandled hardware, an unlisted function code, or a port outside the listed
        ' range.
        Return -1
    End Function

    ''' <summary>
    ''' Builds the configuration messages 0x52 to 0x5A from the form, as Configure sends them and
    ''' ExportConfigMessages writes them. Nine slots, msgtemp(0) to msgtemp(8); slots a hardware
    ''' type does not fill keep Data(0) = 0.
    ''' </summary>
    Function BuildConfigMessages() As CAN_Record()
        ' Each slot holds the message whose first data byte is 0x52 plus the slot index, so 0x57
        ' is in slot 5 and 0x59 is in slot 7.
        Dim msgtemp(8) As CAN_Record
        Dim Data() As Byte

        ' Every slot gets the same header bytes and its own eight-byte data array before any
        ' payload is written. Unused slots therefore still have Data(0) = 0, and that zero is what
        ' ExportConfigMessages tests.
        For i = 0 To 8
            msgtemp(i).CAN_ID_0 = &H18
            msgtemp(i).CAN_ID_1 = &HEF
            msgtemp(i).CAN_ID_2 = BlockBaseAddress + AddressOffset
            msgtemp(i).CAN_ID_3 = ControllerAddress
            ReDim msgtemp(i).Data(7)
        Next

        ' One scratch buffer serves every message. Array.Copy moves its bytes into each slot's own
        ' array, and each message rewrites all eight bytes, so nothing carries over from the
        ' previous message.
        Data = New Byte(7) {}
        Data(0) = &H52
        ' Each checkbox owns a two-bit field at bits 0, 2, 4 and 6. Checked sets the field's low
        ' bit and unchecked clears the field, so all four checked gives 0x55.
        Data(1) = 0
        If (cbFaultReset.Checked = True) Then
            Data(1) = Data(1) Or &H1
        Else
            Data(1) = Data(1) And &HFC
        End If
        If (cbXmitF1.Checked = True) Then
            Data(1) = Data(1) Or &H4
        Else
            Data(1) = Data(1) And &HF3
        End If
        If (cbXmitF2.Checked = True) Then
            Data(1) = Data(1) Or &H10
        Else
            Data(1) = Data(1) And &HCF
        End If
        If (cbXmitTx.Checked = True) Then
            Data(1) = Data(1) Or &H40
        Else
            Data(1) = Data(1) And &H3F
        End If
        ' Same two-bit field layout for the 24 V, save-config and raw A/D flags, using bits 0, 2
        ' and 4.
        Data(2) = 0
        If (cb24v.Checked = True) Then
            Data(2) = Data(2) Or &H1
        Else
            Data(2) = Data(2) And &HFC
        End If
        If (cbSaveConfig.Checked = True) Then
            Data(2) = Data(2) Or &H4
        Else
            Data(2) = Data(2) And &HF3
        End If
        If (cbADRaw.Checked = True) Then
            Data(2) = Data(2) Or &H10
        Else
            Data(2) = Data(2) And &HCF
        End If

        Data(3) = 0

        'the frequency is a double byte (16 bits) so two 8 bit bytes are used
        Data(4) = (Math.Floor(numFreq.Value Mod 256))
        ' The frequency is split little-endian. For example, 1000 gives byte 4 = 1000 Mod 256 =
        ' 232 and byte 5 = Floor(1000 / 256) = 3. Values above 65535 make the high byte exceed
        ' 255, and the Byte conversion then throws.
        Data(5) = (Math.Floor(numFreq.Value / 256))

        'now for the combination modes
        Data(6) = (cbOutMode.SelectedIndex) Or (cbInMode.SelectedIndex << 4)
        ' Byte 6 above puts the output mode index in the low nibble and the input mode index in
        ' the high nibble, so indexes 2 and 1 give 0x12. Byte 7 takes the user ID, which must fit
        ' in 0 to 255.
        Data(7) = numUserID.Value

        'copy the data into the message 1
        Array.Copy(Data, msgtemp(0).Data, Data.Length)
        ' Port function codes are packed two per byte: the even port in the low nibble and the odd
        ' port in the high nibble. PortConfig(0) = 2 with PortConfig(1) = 4 gives 0x42, so each
        ' code must fit in four bits.
        Data(0) = &H53
        Data(1) = PortConfig(0) Or (PortConfig(1) << 4)
        Data(2) = PortConfig(2) Or (PortConfig(3) << 4)
        Data(3) = PortConfig(4) Or (PortConfig(5) << 4)
        Data(4) = PortConfig(6) Or (PortConfig(7) << 4)
        Data(5) = PortConfig(8) Or (PortConfig(9) << 4)
        Data(6) = PortConfig(10) Or (PortConfig(11) << 4)
        Data(7) = PortConfig(12) Or (PortConfig(13) << 4)
        'copy into 2'nd message
        Array.Copy(Data, msgtemp(1).Data, Data.Length)
        ' Message 0x54 finishes the port codes with ports 14 and 15 and then starts the per-loop
        ' gains.
        Data(0) = &H54
        Data(1) = PortConfig(14) Or (PortConfig(15) << 4)
        ' Gains are sent multiplied by 100, so Kp = 0.25 is sent as 25. Each scaled gain must fit
        ' in a byte, or the conversion throws.
        Data(2) = Kp(0) * 100
        Data(3) = Ki(0) * 100
        Data(4) = Kp(1) * 100
        Data(5) = Ki(1) * 100
        Data(6) = Kp(2) * 100
        Data(7) = Ki(2) * 100

        Array.Copy(Data, msgtemp(2).Data, Data.Length)


        ' Only WH10 and WH6 send the extra gain messages. WH10 fills slots 3, 4, 7 and 8, while
        ' WH6 fills slots 3 and 4. Other hardware leaves those slots empty.
        Select Case HardwareID
            Case HardwareType.WH10
                Data(0) = &H55
                Data(1) = Kp(3) * 100
                Data(2) = Ki(3) * 100
                Data(3) = Kp(4) * 100
                Data(4) = Ki(4) * 100
                Data(5) = Kp(5) * 100
                Data(6) = Ki(5) * 100
                Data(7) = 0
                Array.Copy(Data, msgtemp(3).Data, Data.Length)
                Data(0) = &H56
                Data(1) = Kp(6) * 100
                Data(2) = Ki(6) * 100
                Data(3) = Kp(7) * 100
                Data(4) = Ki(7) * 100
                Data(5) = Kp(8) * 100
                Data(6) = Ki(8) * 100
                Data(7) = Kp(9) * 100
                Array.Copy(Data, msgtemp(4).Data, Data.Length)
                ' This message goes into slot 7 because its ID is 0x59. The loop 9 gains are split
                ' across two messages: Kp(9) ends message 0x56 and Ki(9) opens this one.
                Data(0) = &H59
                Data(1) = Ki(9) * 100
                Data(2) = Kp(10) * 100
                Data(3) = Ki(10) * 100
                Data(4) = Kp(11) * 100
                Data(5) = Ki(11) * 100
                Data(6) = Kp(12) * 100
                Data(7) = Ki(12) * 100
                Array.Copy(Data, msgtemp(7).Data, Data.Length)
                Data(0) = &H5A
                Data(1) = Kp(13) * 100
                Data(2) = Ki(13) * 100
                Data(3) = Kp(14) * 100
                Data(4) = Ki(14) * 100
                Data(5) = Kp(15) * 100
                Data(6) = Ki(15) * 100
                Data(7) = 0
                Array.Copy(Data, msgtemp(8).Data, Data.Length)
            ' WH6 carries gains for loops 3 to 7 only, and zero-fills the rest of message 0x56.
            Case HardwareType.WH6
                Data(0) = &H55
                Data(1) = Kp(3) * 100
                Data(2) = Ki(3) * 100
                Data(3) = Kp(4) * 100
                Data(4) = Ki(4) * 100
                Data(5) = Kp(5) * 100
                Data(6) = Ki(5) * 100
                Data(7) = 0
                Array.Copy(Data, msgtemp(3).Data, Data.Length)
                Data(0) = &H56
                Data(1) = Kp(6) * 100
                Data(2) = Ki(6) * 100
                Data(3) = Kp(7) * 100
                Data(4) = Ki(7) * 100
                Data(5) = 0
                Data(6) = 0
                Data(7) = 0
                Array.Copy(Data, msgtemp(4).Data, Data.Length)
        End Select


        ' Message 0x57 is built for every hardware type. It encodes counters 7 and 8 with the same
        ' two-bit flag layout as message 0x52: on/off, reset, roll-over and output link at bits 0,
        ' 2, 4 and 6.
        Data(0) = &H57
        Data(1) = 0
        If (CntOnOff7 = True) Then
            Data(1) = Data(1) Or &H1
        Else
            Data(1) = Data(1) And &HFC
        End If
        If (CntReset7 = True) Then
            Data(1) = Data(1) Or &H4
        Else
            Data(1) = Data(1) And &HF3
        End If
        If (CntRollOver7 = True) Then
            Data(1) = Data(1) Or &H10
        Else
            Data(1) = Data(1) And &HCF
        End If
        If (CntOutLink7 = True) Then
            Data(1) = Data(1) Or &H40
        Else
            Data(1) = Data(1) And &H3F
        End If
        Data(2) = 0
        If (CntOnOff8 = True) Then
            Data(2) = Data(2) Or &H1
        Else
            Data(2) = Data(2) And &HFC
        End If
        If (CntReset8 = True) Then
            Data(2) = Data(2) Or &H4
        Else
            Data(2) = Data(2) And &HF3
        End If
        If (CntRollOver8 = True) Then
            Data(2) = Data(2) Or &H10
        Else
            Data(2) = Data(2) And &HCF
        End If
        If (CntOutLink8 = True) Then
            Data(2) = Data(2) Or &H40
        Else
            Data(2) = Data(2) And &H3F
        End If
        Data(3) = 0

        ' Each set point is sent low byte first. For example, 300 gives 44 and then 1.
        Data(4) = (Math.Floor(CntSetPoint7 Mod 256))
        Data(5) = (Math.Floor(CntSetPoint7 / 256))
        Data(6) = (Math.Floor(CntSetPoint8 Mod 256))
        Data(7) = (Math.Floor(CntSetPoint8 / 256))

        Array.Copy(Data, msgtemp(5).Data, Data.Length)

        ' Message 0x58 is sent only for WH6, WH8 and WH10. For other hardware, slot 6 keeps
        ' Data(0) = 0 and is left out of the export.
        Select Case HardwareID
            Case HardwareType.WH6, HardwareType.WH8, HardwareType.WH10
                'Message 7
                Data(0) = &H58
                ' Current limits are sent multiplied by 10, so 2.5 is sent as 25. The other bytes
                ' are kept zero.
                Data(1) = AmpLimit(0) * 10
                Data(2) = 0
                Data(3) = 0
                Data(4) = 0
                Data(5) = AmpLimit(1) * 10
                Data(6) = 0
                Data(7) = 0

                Array.Copy(Data, msgtemp(6).Data, Data.Length)
        End Select

        Return msgtemp
    End Function

    ''' <summary>
    ''' Writes the configuration to a text file in two sections, decimal and hexadecimal. Each
    ''' section lists the non-empty configuration slots first and then the qualifying CAN_Records,
    ''' numbered from 1.
    ''' </summary>
    Sub ExportConfigMessages()

        Dim dlg As New SaveFileDialog
        Dim fsWriter As StreamWriter
        ' The nine slots BuildConfigMessages fills; slots a hardware type does not fill keep
        ' Data(0) = 0 and are skipped when writing.
        Dim msgtemp() As CAN_Record
        Dim idx As Integer

        dlg.Title = "Export elveTec Configuration"
        dlg.Filter = "Text Files|*.txt"
        ' The default file name is built from the block name shown in tsBlock.
        dlg.FileName = tsBlock.Text & "-Configuration.txt"

        ' Cancelling the dialog, or returning without a file name, leaves without creating or
        ' opening any file.
        If dlg.ShowDialog() <> DialogResult.OK OrElse dlg.FileName = "" Then
            Exit Sub
        End If

        ' The stream is opened before the Try block, so the Finally only ever closes a writer that
        ' exists, even when building or writing the messages throws.
        fsWriter = New StreamWriter(dlg.OpenFile())
        Try

        msgtemp = BuildConfigMessages()

        idx = 1
        fsWriter.WriteLine("Decimal:")

        For Each Message In msgtemp
            ' Slots that the current hardware type did not fill have Data(0) = 0 and are skipped.
            If (Message.Data(0) <> 0) Then
                Dim outputline As String = idx.ToString & ") "
                ' Each decimal line reads "n) PGN x", where x combines CAN_ID_1 shifted left by 8
                ' with CAN_ID_2. The line then lists all eight data bytes as three-digit decimals.
                outputline = outputline & "PGN " & ((Message.CAN_ID_1 << 8) + (Message.CAN_ID_2)).ToString & " "
                For i = 0 To Message.Data.Length - 1
                    outputline = outputline & Message.Data(i).ToString("D3") & " "
                Next
                fsWriter.WriteLine(outputline)
                idx = idx + 1
            End If
        Next

        For Each Message In CAN_Records
            ' VB's And evaluates all three conditions. Every record therefore needs a Data array,
            ' even records marked with CAN_ID_0 = 255 or named EMPTY.
            If Message.CAN_ID_0 <> 255 And Message.Name <> "EMPTY" And Message.Data(0) <> 0 Then
                Dim outputline As String = idx.ToString & ") "
                outputline = outputline & "PGN " & ((Message.CAN_ID_1 << 8) + (Message.CAN_ID_2)).ToString & " "
                For i = 0 To Message.Data.Length - 1
                    outputline = outputline & Message.Data(i).ToString("D3") & " "
                Next
                fsWriter.WriteLine(outputline)
                idx = idx + 1
            End If
        Next

        fsWriter.WriteLine("")
        ' The numbering restarts at 1, and the hexadecimal section applies the same filters as the
        ' decimal one, so both sections give each message the same number.
        idx = 1
        fsWriter.WriteLine("Hexadecimal:")

        For Each Message In msgtemp
            If (Message.Data(0) <> 0) Then
                Dim outputline As String = idx.ToString & ") "
                ' The first three ID bytes are printed as hex digits with no separator, followed
                ' by the literal "(SA)" in place of the fourth byte.
                outputline = outputline & Message.CAN_ID_0.ToString("X2") & Message.CAN_ID_1.ToString("X2") & Message.CAN_ID_2.ToString("X2") & "(SA) "
                For i = 0 To Message.Data.Length - 1
                    outputline = outputline & Message.Data(i).ToString("X2") & " "
                Next
                fsWriter.WriteLine(outputline)
                idx = idx + 1
            End If
        Next

        For Each Message In CAN_Records
            If Message.CAN_ID_0 <> 255 And Message.Name <> "EMPTY" And Message.Data(0) <> 0 Then
                Dim outputline As String = idx.ToString & ") "
                outputline = outputline & Message.CAN_ID_0.ToString("X2") & Message.CAN_ID_1.ToString("X2") & Message.CAN_ID_2.ToString("X2") & "(SA) "
                For i = 0 To Message.Data.Length - 1
                    outputline = outputline & Message.Data(i).ToString("X2") & " "
                Next
                fsWriter.WriteLine(outputline)
                idx = idx + 1
            End If
        Next

        Finally
            fsWriter.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The field order here must match the indexes LoadMySettings reads. The leading 1 is the
    ''' format marker that LoadMySettings requires in field 0.
    ''' </summary>
    Sub SaveMySettings()
        'SettingsFile contents:
        'Version1, MyCanDevice, MyBitRate, MyComPort, IAmAnExpert, AdvancedMode

        MySettings = 1.ToString & "," & MyCanDevice.ToString & "," & MyBitRate.ToString & "," & MyComPort.ToString & "," & IAmAnExpert.ToString & "," & AdvancedMode.ToString

        ' Overwrites the whole file, since append is False. SettingsFile is set only by
        ' LoadMySettings, so that method must have run first.
        My.Computer.FileSystem.WriteAllText(SettingsFile, MySettings, False)

    End Sub

    ''' <summary>
    ''' Reads settings.dat from the application folder into the shared settings fields. When the
    ''' file is missing it is recreated from DefaultSettings, and when it has the wrong shape it is
    ''' deleted and rebuilt.
    ''' </summary>
    Sub LoadMySettings()


        Dim TempSettings() As String


        SettingsFile = My.Application.Info.DirectoryPath & "\settings.dat"

        ' The loop exits only through Exit Sub, which requires a file that splits into exactly six
        ' fields with "1" first. A bad file is deleted, so the next pass writes DefaultSettings
        ' and parses that instead.
        Do
            If File.Exists(SettingsFile) Then
                MySettings = My.Computer.FileSystem.ReadAllText(SettingsFile)
            Else
                MySettings = DefaultSettings
                My.Computer.FileSystem.WriteAllText(SettingsFile, MySettings, False)
            End If

            TempSettings = MySettings.Split(",")

            ' The field count is checked before any field is indexed, so a short file cannot cause
            ' an out-of-range read.
            If TempSettings.GetUpperBound(0) + 1 <> 6 Then
                MsgBox("settings.dat is outdated, resetting to defaults.", vbInformation + vbOKOnly)
                My.Computer.FileSystem.DeleteFile(SettingsFile)
            Else
                If TempSettings(0) = CStr(1) Then
                    ' Each field is converted implicitly from text into its target field. Boolean
                    ' fields read back the "True" or "False" that SaveMySettings wrote.
                    MyCanDevice = (TempSettings(1))
                    MyBitRate = (TempSettings(2))
                    MyComPort = (TempSettings(3))
                    IAmAnExpert = (TempSettings(4))
                    AdvancedMode = (TempSettings(5))
                    Exit Sub
                Else
                    MsgBox("settings.dat is outdated, resetting to defaults.", vbInformation + vbOKOnly)
                    My.Computer.FileSystem.DeleteFile(SettingsFile)
                End If
            End If
        Loop

    End Sub

    ''' <summary>
    ''' OK stores and saves the dialog's values and applies them as Form1_Load does. While connected,
    ''' the device and bit rate apply at the next connect.
    ''' </summary>
    Private Sub tsSettings_Click(sender As Object, e As EventArgs) Handles tsSettings.Click
        If diaSettings.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Stores the dialog's values and writes them to disk before applying them, so the file
        ' matches what is now in effect.
        MyCanDevice = diaSettings.cbDevice.SelectedIndex
        MyBitRate = diaSettings.cbBitRate.SelectedItem
        MyComPort = CInt(diaSettings.nudComPort.Value)
        IAmAnExpert = diaSettings.cbExpert.Checked
        AdvancedMode = diaSettings.cbAdvanced.Checked
        SaveMySettings()

        ' A COM port of 0 selects automatic port detection.
        AutoCOMPort = (MyComPort = 0)
        ComPort = MyComPort
        ' The CAN device is switched only while disconnected, so an open link keeps its current
        ' interface. Device index 0 means not PCAN.
        If Not Connected Then UsePCAN = (MyCanDevice <> 0)
        ' The suffix is removed before it is re-added, so toggling the setting repeatedly never
        ' stacks " Advanced Mode" onto the title.
        Me.Text = Me.Text.Replace(" Advanced Mode", "")
        If AdvancedMode Then Me.Text = Me.Text & " Advanced Mode"
    End Sub

    Private Sub tsConfigMod_Click(sender As Object, e As EventArgs) Handles tsConfigMod.Click
        ' Show opens the monitor without blocking, so the main form stays usable while it is open.
        frmMonitor.Show()
    End Sub

    ''' <summary>
    ''' Acts only while connected and after the user confirms. The button stays disabled while the
    ''' reset runs, so it cannot be triggered twice.
    ''' </summary>
    Private Sub bntResetEEPROM_Click(sender As System.Object, e As System.EventArgs) Handles bntResetEEPROM.Click
        If Connected = True Then
            If (MsgBox("Are you sure you want to reset EEPROM?" & vbCrLf & "You may need to adjust the address offset to regain communication.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                bntResetEEPROM.Enabled = False
                ' Setting HaltTxServer stops the transmit thread from starting new frames. The
                ' empty loop then waits until any frame already in progress is finished, so the
                ' reset frame is not interleaved with regular traffic.
                HaltTxServer = True
                Do Until ThreadIsTransmitting = False
                Loop
                ResetEEPROM()
                ' Clears the halt so the transmit thread resumes normal traffic once the reset
                ' frame has been handed to TxRS232.
                HaltTxServer = False
                bntResetEEPROM.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks the CANopen node at AddressOffset to restore its default parameters (0x1011 sub 1,
    ''' "load"), as Restore All does.
    ''' </summary>
    Private Sub ResetEEPROM()
        TxRS232(New Byte() {0, 0, 6, AddressOffset}, New Byte() {&H23, &H11, &H10, 1, &H6C, &H6F, &H61, &H64}, False, True, 8)
    End Sub

    Private Sub bCnfg8B_ClientSizeChanged(sender As System.Object, e As System.EventArgs) Handles bCnfg8B.ClientSizeChanged

    End Sub
End Class
