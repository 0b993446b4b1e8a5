' Loads and saves the block configuration, and sends a few settings to the block from form events.
' LoadConfigFile picks a reader by extension. A .xdbcfg text file goes to ReadXDBCNG, which reads
' values by fixed line positions into controls, the shared arrays (PortConfig, Kp, Ki, AmpLimit,
' TransmissionRates) and the counter fields; a .dcf file switches the form to CANopen first.
' SaveXDBCNG writes the same positions back under a version 1.1 header, so the writer and the 1.1
' reader must change together. SendCounterCnfg copies the counter 7 and 8 controls into the Cnt
' fields and, for non-CANopen hardware, packs them into one 8-byte message for TxRS232.
Imports System.Runtime.InteropServices.ComTypes
Imports Microsoft.Win32
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a numeric box into a 0/1 flag: any value above zero gives 1, and zero or a negative
    ''' value gives 0.
    ''' </summary>
    Private Function IsNumOn(ByVal num As NumericUpDown) As Integer
        If num.Value > 0 Then
            Return 1
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Turns a check box into a 0/1 flag for code that packs settings as integers.
    ''' </summary>
    Private Function IsChecked(ByVal cb As CheckBox) As Integer
        If cb.Checked Then
            Return 1
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Only port numbers 2, 4, 5, 6, 7 and 8 have a direction box here. Any other number, including
    ''' 1, 3 or one out of range, falls to Case Else and gives 0, as an unchecked box would.
    ''' </summary>
    Private Function getDir(ByVal pNum As Integer) As Integer

        Select Case pNum

            Case 2
                If cbDir2B.Checked Then Return 1 Else Return 0
            Case 4
                If cbDir4B.Checked Then Return 1 Else Return 0
            Case 5
                If cbDir5B.Checked Then Return 1 Else Return 0
            Case 6
                If cbDir6B.Checked Then Return 1 Else Return 0
            Case 7
                If cbDir7B.Checked Then Return 1 Else Return 0
            Case 8
                If cbDir8B.Checked Then Return 1 Else Return 0
            Case Else
                Return 0
        End Select

    End Function

    ''' <summary>
    ''' The Cnt fields are refreshed from the controls on every call, even for CANopen hardware
    ''' where nothing is sent. SaveXDBCNG writes those fields and not the controls, so the saved
    ''' counters match the form only after this runs or after a file load sets both.
    ''' </summary>
    Public Sub SendCounterCnfg()
        CntOnOff7 = cbCnt7AOn.Checked
        CntReset7 = cbCnt7AReset.Checked
        CntRollOver7 = cbCnt7AOverFlow.Checked
        CntOutLink7 = cbCnt7AOutput.Checked
        CntSetPoint7 = nmCnt7ASetPoint.Value
        CntOnOff8 = cbCnt8AOn.Checked
        CntReset8 = cbCnt8AReset.Checked
        CntRollOver8 = cbCnt8AOverFlow.Checked
        CntOutLink8 = cbCnt8AOutput.Checked
        CntSetPoint8 = nmCnt8ASetPoint.Value


        If HardwareType <> BlockTypes.CANOpen Then
            ' Header for TxRS232: 24 (&H18), &HEF, the destination address, then ControllerAddress
            ' as the source. Button7_Click builds the same shape, but the destination here is
            ' computed from BlockBaseAddress + AddressOffset rather than taken from a box.
            Dim transmitSettings(3) As Byte
            transmitSettings(0) = 24
            transmitSettings(1) = &HEF
            transmitSettings(2) = BlockBaseAddress + AddressOffset
            transmitSettings(3) = ControllerAddress

            Dim tempByte As Byte
            Dim packet(7) As Byte
            ' Byte 0 selects the message. Bytes 1 and 2 hold the flags for counter 7 and counter
            ' 8, byte 3 holds the output-link bit, and bytes 4-7 hold the two set points, low byte
            ' first.
            packet(0) = &H57

            ' tempByte starts at 0, so the Else masks have nothing to clear. Each flag gets its
            ' own bit: on is bit 0, reset bit 2, rollover bit 4 and output link bit 6. For
            ' example, on plus output link gives &H41 = 65, and all four flags give &H55 = 85.
            tempByte = 0
            'Counter 7
            If CntOnOff7 Then tempByte = tempByte Or &H1 Else tempByte = tempByte And &HFC
            If CntReset7 Then tempByte = tempByte Or &H4 Else tempByte = tempByte And &HF3
            If CntRollOver7 Then tempByte = tempByte Or &H10 Else tempByte = tempByte And &HCF
            If CntOutLink7 Then tempByte = tempByte Or &H40 Else tempByte = tempByte And &H3F
            packet(1) = tempByte

            ' Counter 8 uses the same bit positions in byte 2, starting again from 0.
            tempByte = 0
            'Counter 8
            If CntOnOff8 Then tempByte = tempByte Or &H1 Else tempByte = tempByte And &HFC
            If CntReset8 Then tempByte = tempByte Or &H4 Else tempByte = tempByte And &HF3
            If CntRollOver8 Then tempByte = tempByte Or &H10 Else tempByte = tempByte And &HCF
            If CntOutLink8 Then tempByte = tempByte Or &H40 Else tempByte = tempByte And &H3F
            packet(2) = tempByte

            ' Bit 0 of byte 3 is set when PortConfig(5) or PortConfig(7) holds 8. For HardwareID
            ' 3, PortConfig(5) is also written by the port combo handler below.
            tempByte = 0
            'Only works with Ports 1 and 3 being digital output

            If PortConfig(5) = 8 Or PortConfig(7) = 8 Then
                tempByte = tempByte Or &H1
            Else
                tempByte = tempByte And &HFC
            End If
            'ignoring K & D parameters
            packet(3) = tempByte
            ' "/" is floating division, so Math.Floor is needed to drop the fraction before the
            ' Byte conversion. A set point of 1000 gives 1000 Mod 256 = 232 and Floor(3.90625) =
            ' 3; without Floor the conversion would round 3.90625 to 4.
            packet(4) = Math.Floor(CntSetPoint7 Mod 256)
            packet(5) = Math.Floor(CntSetPoint7 / 256)
            packet(6) = Math.Floor(CntSetPoint8 Mod 256)
            packet(7) = Math.Floor(CntSetPoint8 / 256)
            ' The header and all eight payload bytes go out in one call; the same packet carries
            ' both counters whichever control changed.
            TxRS232(transmitSettings, packet, False, False, 8)
        End If

    End Sub

    ''' <summary>
    ''' All five counter 7 controls share this handler. A send happens only while the changed
    ''' control has the focus, so a change made by code sends nothing here.
    ''' </summary>
    Private Sub cbCnt7A_Changed(sender As Object, e As EventArgs) Handles _
        nmCnt7ASetPoint.ValueChanged, _
        cbCnt7AReset.CheckedChanged, _
        cbCnt7AOverFlow.CheckedChanged, _
        cbCnt7AOutput.CheckedChanged, _
        cbCnt7AOn.CheckedChanged

        ' sender is typed Object, so Focused is resolved late, on the actual control.
        If sender.Focused Then
            SendCounterCnfg()
        End If
    End Sub
    ''' <summary>
    ''' Counter 8 twin of cbCnt7A_Changed. A change to any of its five controls sends the whole
    ''' packet, counter 7 included, but only while the changed control has the focus.
    ''' </summary>
    Private Sub cbCnt8A_Changed(sender As Object, e As EventArgs) Handles _
                   nmCnt8ASetPoint.ValueChanged, _
                   cbCnt8AReset.CheckedChanged, _
                   cbCnt8AOverFlow.CheckedChanged, _
                   cbCnt8AOutput.CheckedChanged, _
                   cbCnt8AOn.CheckedChanged
        If sender.Focused Then
            SendCounterCnfg()
        End If
    End Sub

    ''' <summary>
    ''' Returns False when no file is chosen or when an exception escapes the chosen branch, and
    ''' True otherwise. That includes an extension matching neither case, which reads nothing.
    ''' </summary>
    Public Function LoadConfigFile() As Boolean
        Dim openConfig As New OpenFileDialog With {
               .Filter = "elveTec Configuration|*.xdbcfg;*.dcf",
               .Title = "Open elveTec Configuration"
           }
        ' The dialog result is not checked. On Cancel the new dialog's FileName stays empty, and
        ' that empty name is what leads to the False return.
        openConfig.ShowDialog()
        Dim FilePath As String = (openConfig.FileName)

        Try
            If FilePath <> "" Then
                Select Case Path.GetExtension(FilePath)
                    Case ".xdbcfg"
                        ' ReadXDBCNG catches and reports its own errors, so a bad .xdbcfg file
                        ' still leads to True here. It lays the form out for the file's part
                        ' before it applies the file's values.
                        Me.ReadXDBCNG(FilePath)
                        ' Runs after the read, so it works from the state the file has just set.
                        UpdatePortFields30()
                    Case ".dcf"
                        'This will happen after the file is read. But just in case
                        HardwareType = BlockTypes.CANOpen
                        ' Order for .dcf: the type is set and the layout switched before ReadDCF,
                        ' then the CANopen settings are loaded, enabled and the tab refreshed, and
                        ' the port fields are refreshed last.
                        SwitchBlockHardwareType()
                        Call ReadDCF(FilePath)
                        Call LoadCANopenSettings()
                        Call CANopenEnable(True)
                        Call CANopenUpdateTab()
                        UpdatePortFields30()
                End Select
            Else
                Return False
            End If

        Catch ex As Exception
            ' Exceptions from the .dcf steps or from UpdatePortFields30 end here, and their
            ' message is dropped; only the False return tells the caller.
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' The Boolean result is ignored here; a failed load only shows whatever message the reader
    ''' itself raised.
    ''' </summary>
    Private Sub OpenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem1.Click
        LoadConfigFile()
    End Sub

    ''' <summary>
    ''' The save format follows the current hardware type. A CANopen block goes through ExportDCF,
    ''' and every other type goes to the line-based .xdbcfg format that ReadXDBCNG reads back.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        If HardwareType = BlockTypes.CANOpen Then
            ExportDCF()
        Else
            SaveXDBCNG()
        End If
    End Sub

    Private Sub ExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToolStripMenuItem.Click
        ExportConfigMessages()
    End Sub

    ''' <summary>
    ''' Closing the form disconnects first, in Form1_FormClosing.
    ''' </summary>
    Private Sub ExitToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The boxes show the periods x10, so 50 keeps a rate of 5 periods in TransmissionRates.
    ''' </summary>
    Private Sub numTx_ValueChanged(sender As Object, e As EventArgs) Handles numTxDIGIN.ValueChanged, numTxAD2.ValueChanged, numTxAD3.ValueChanged, numTxAD4.ValueChanged, numTxAD5.ValueChanged
        ' Value changes that arrive before TransmissionRates exists are ignored. Each change
        ' rewrites all five entries from the boxes, so code that sets an entry must also set its
        ' box, as ReadXDBCNG does entry by entry.
        If TransmissionRates Is Nothing Then Exit Sub
        ' A box showing 50 stores 5, and one showing 25 stores 2.5 before any conversion done by
        ' the array's own type.
        TransmissionRates(0) = numTxDIGIN.Value / 10
        TransmissionRates(1) = numTxAD2.Value / 10
        TransmissionRates(2) = numTxAD3.Value / 10
        TransmissionRates(3) = numTxAD4.Value / 10
        TransmissionRates(4) = numTxAD5.Value / 10
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ' Only the display base of the two address boxes changes; their values stay the same.
        numDestSA.Hexadecimal = RadioButton1.Checked
        numNewSA.Hexadecimal = RadioButton1.Checked
    End Sub

    ''' <summary>
    ''' Asks the block at numDestSA to take the address numNewSA, and to reboot (third byte 1) when
    ''' Reboot Hardware is checked, then talks to the block there:
    ''' the J1939 offset and AddressOffset follow the new address as SwitchBlockHardwareType sets
    ''' them, and the two boxes move on as SetupHardwareByID sets them.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Payload bytes: the message code, the new address, the reboot flag, then five zero bytes.
        ' The destination comes straight from numDestSA, not from the stored offset.
        TxRS232(New Byte() {&H18, &HEF, numDestSA.Value, ControllerAddress}, New Byte() {MSG_J939_SETSA, numNewSA.Value, If(cbSAReboot.Checked, 1, 0), 0, 0, 0, 0, 0}, False, False, 8)
        ' Worked example with a base of 128: a new address of 130 makes the offset 2, numDestSA
        ' then shows 130 and numNewSA shows 131.
        J1939_AddressOffset = numNewSA.Value - BlockBaseAddress
        AddressOffset = J1939_AddressOffset
        numDestSA.Value = BlockBaseAddress + AddressOffset
        ' Math.Min stops the next suggested address from exceeding numNewSA.Maximum, which
        ' NumericUpDown would reject with an exception.
        numNewSA.Value = Math.Min(numDestSA.Value + 1, numNewSA.Maximum)
    End Sub


    Private Sub cbSensorPower_CheckedChanged(sender As Object, e As EventArgs) Handles cbSensorPower.CheckedChanged
        ' Only hardware IDs 1 and 2 under CANopen react. The input power group follows the master
        ' box. Unchecking the master clears all eight lead boxes, but checking it again does not
        ' re-check them.
        If HardwareID = 1 Or HardwareID = 2 Then
            If HardwareType = BlockTypes.CANOpen Then
                grpInputPowerCmd.Enabled = cbSensorPower.Checked
                If cbSensorPower.Checked = False Then
                    'turn off power leads
                    cbSensPw1.Checked = False
                    cbSensPw2.Checked = False
                    cbSensPw3.Checked = False
                    cbSensPw4.Checked = False
                    cbSensPw5.Checked = False
                    cbSensPw6.Checked = False
                    cbSensPw7.Checked = False
                    cbSensPw8.Checked = False
                End If
            End If
        End If
    End Sub

    Private Sub cbADRaw_CheckedChanged(sender As Object, e As EventArgs) Handles cbADRaw.CheckedChanged

    End Sub

    ''' <summary>
    ''' Reads three kinds of file. A file whose first line is "xdbcnf-&lt;version&gt;" holds version
    ''' 1.0 or 1.1. A legacy file has at least 55 lines and starts with the current HardwareID.
    ''' Anything else only shows a message. Every exception is caught and reported here, so the
    ''' caller never sees a failure.
    ''' </summary>
    Sub ReadXDBCNG(ByVal FilePath As String)
        ' Holds the version error text; it stays empty when the version is one that can be read.
        Dim version As String = ""
        Dim x As Double = 0
        Try

            If FilePath <> "" Then

                Dim readText() = File.ReadAllLines(FilePath)
                Dim lineCount = readText.GetUpperBound(0)
                If readText Is Nothing Then Exit Sub
                If readText(0).StartsWith("xdbcnf") Then
                    Dim fname As String = Path.GetFileName(FilePath)
                    ' "xdbcnf-1.1" splits into "xdbcnf" and "1.1", giving x = 1.1. A header with
                    ' no dash has no parts(1), which throws to the catch. A non-numeric part
                    ' leaves x at 0, which is then reported as unsupported.
                    Dim parts() As String = readText(0).Split("-")

                    If Not IsNumeric(parts(1)) Then
                        x = 0
                    Else
                        x = CDbl(parts(1))
                    End If

                    ' The cases compare Doubles exactly, so only 1.0 and 1.1 are read. Other
                    ' values at or below 1.1, such as 0 or 1.05, get the unsupported text; 1.2
                    ' gets the newer-than-expected text.
                    If x <= 1.1 Then
                        Select Case x
                            Case 1.0
                                ' Version 1.0 line layout: 1 is the hardware ID, 2-8 are check
                                ' boxes, 9 the user ID, 10-11 mode indexes, 12 the frequency,
                                ' 13-28 port lines, 29-44 Kp, 45-60 Ki, 61-62 AmpLimit, and 63-67
                                ' the optional transmission rates.
                                HardwareID = CInt(readText(1))

                                Select Case HardwareID
                                    Case 1
                                        DeviceString = "34044-1"
                                    Case 2
                                        DeviceString = "34044-2"
                                    Case 3
                                        DeviceString = "34044-3"
                                    Case 4
                                        DeviceString = "34044-4"
                                    Case 5
                                        DeviceString = "34044-5"
                                    Case 6
                                    Case 7
                                        DeviceString = "34044-7"
                                    Case 41
                                        DeviceString = "40044-1"
                                    Case 42
                                        DeviceString = "40044-2"
                                    Case 43
                                    Case 44
                                    Case 45
                                        DeviceString = "40044-5"
                                End Select
                                ' Every .xdbcfg file is treated as J1939, so the type is set
                                ' before the layout switch and CANopen is disabled.
                                HardwareType = BlockTypes.J1939

                                Call SwitchBlockHardwareType()
                                Call SetupHardwareByID(HardwareID)
                                Call CANopenEnable(False)
                                ' CBool reads the "True"/"False" text that SaveXDBCNG writes.
                                ' Other text throws, and the lines already applied before it stay
                                ' applied.
                                cbSaveConfig.Checked = CBool(readText(2))
                                cbXmitF1.Checked = CBool(readText(3))
                                cbXmitF2.Checked = CBool(readText(4))
                                cbXmitTx.Checked = CBool(readText(5))
                                cb24v.Checked = CBool(readText(6))
                                cbFaultReset.Checked = CBool(readText(7))
                                cbADRaw.Checked = CBool(readText(8))
                                ' A value outside the box's Minimum/Maximum throws, and so does an
                                ' out-of-range SelectedIndex below; either ends the load part way.
                                numUserID.Value = CDec(readText(9))

                                cbOutMode.SelectedIndex = CInt(readText(10))
                                cbInMode.SelectedIndex = CInt(readText(11))
                                numFreq.Value = CDec(readText(12))

                                For i = 0 To 15
                                    Dim line As Integer = i + 13
                                    ' Each port line is "config,value"; only the config before the
                                    ' comma is read back, and the saved value is ignored.
                                    Dim parts2() As String = readText(line).Split(",")
                                    PortConfig(i) = CInt(parts2(0))
                                Next

                                For z = 0 To 15
                                    Dim line As Integer = z + 29
                                    Kp(z) = CDbl(readText(line))
                                Next

                                For i = 0 To 15
                                    Dim line As Integer = i + 45
                                    Ki(i) = CDbl(readText(line))
                                Next

                                For i = 0 To 1
                                    Dim line As Integer = i + 61
                                    AmpLimit(i) = CDbl(readText(line))
                                Next


                                'Transmission Rates added after 1.0
                                If readText.GetUpperBound(0) > 63 Then
                                    For i = 0 To 4
                                        Dim line As Integer = i + 63
                                        ' CInt rounds half to even, so a stored "2.5" becomes 2
                                        ' and "3.5" becomes 4.
                                        TransmissionRates(i) = CInt(readText(line))
                                        Select Case i
                                            Case 0
                                                ' The entry is set before its box. The box's change
                                                ' handler then rewrites all five entries from the
                                                ' boxes, and later passes of this loop put the
                                                ' file's values back for the rest.
                                                numTxDIGIN.Value = TransmissionRates(i) * 10
                                            Case 1
                                                numTxAD2.Value = TransmissionRates(i) * 10
                                            Case 2
                                                numTxAD3.Value = TransmissionRates(i) * 10
                                            Case 3
                                                numTxAD4.Value = TransmissionRates(i) * 10
                                            Case 4
                                                numTxAD5.Value = TransmissionRates(i) * 10
                                        End Select
                                    Next
                                Else
                                    ' Without rate lines every box gets 50, which the change
                                    ' handler turns into a rate of 5 for each of the five entries.
                                    numTxDIGIN.Value = 50
                                    numTxAD2.Value = 50
                                    numTxAD3.Value = 50
                                    numTxAD4.Value = 50
                                    numTxAD5.Value = 50
                                End If
                            Case 1.1
                                'read version 1.1
                                HardwareID = CInt(readText(1))

                                Select Case HardwareID
                                    Case 1
                                        DeviceString = "34044-1"
                                    Case 2
                                        DeviceString = "34044-2"
                                    Case 3
                                        DeviceString = "34044-3"
                                    Case 4
                                        DeviceString = "34044-4"
                                    Case 5
                                        DeviceString = "34044-5"
                                    Case 6
                                    Case 7
                                        DeviceString = "34044-7"
                                    Case 41
                                        DeviceString = "40044-1"
                                    Case 42
                                        DeviceString = "40044-2"
                                    Case 43
                                    Case 44
                                    Case 45
                                        DeviceString = "40044-5"
                                End Select
                                HardwareType = BlockTypes.J1939

                                Call SwitchBlockHardwareType()
                                Call SetupHardwareByID(HardwareID)
                                Call CANopenEnable(False)
                                cbSaveConfig.Checked = CBool(readText(2))
                                cbXmitF1.Checked = CBool(readText(3))
                                cbXmitF2.Checked = CBool(readText(4))
                                cbXmitTx.Checked = CBool(readText(5))
                                cb24v.Checked = CBool(readText(6))
                                cbFaultReset.Checked = CBool(readText(7))
                                cbADRaw.Checked = CBool(readText(8))
                                numUserID.Value = CDec(readText(9))

                                cbOutMode.SelectedIndex = CInt(readText(10))
                                cbInMode.SelectedIndex = CInt(readText(11))
                                numFreq.Value = CDec(readText(12))

                                ' Same port, Kp, Ki and AmpLimit positions as version 1.0.
                                For i = 0 To 15
                                    Dim line As Integer = i + 13
                                    Dim parts2() As String = readText(line).Split(",")
                                    PortConfig(i) = CInt(parts2(0))

                                Next

                                For z = 0 To 15
                                    Dim line As Integer = z + 29
                                    Kp(z) = CDbl(readText(line))
                                Next

                                For i = 0 To 15
                                    Dim line As Integer = i + 45
                                    Ki(i) = CDbl(readText(line))
                                Next

                                For i = 0 To 1
                                    Dim line As Integer = i + 61
                                    AmpLimit(i) = CDbl(readText(line))
                                Next


                                'Transmission Rates added after 1.0
                                If readText.GetUpperBound(0) > 63 Then
                                    For i = 0 To 4
                                        Dim line As Integer = i + 63
                                        TransmissionRates(i) = CInt(readText(line))
                                        Select Case i
                                            Case 0
                                                numTxDIGIN.Value = TransmissionRates(i) * 10
                                            Case 1
                                                numTxAD2.Value = TransmissionRates(i) * 10
                                            Case 2
                                                numTxAD3.Value = TransmissionRates(i) * 10
                                            Case 3
                                                numTxAD4.Value = TransmissionRates(i) * 10
                                            Case 4
                                                numTxAD5.Value = TransmissionRates(i) * 10
                                        End Select
                                    Next
                                Else
                                    numTxDIGIN.Value = 50
                                    numTxAD2.Value = 50
                                    numTxAD3.Value = 50
                                    numTxAD4.Value = 50
                                    numTxAD5.Value = 50
                                End If

                                ' Each counter line is set point, on, reset, rollover, output
                                ' link, as in "1000,True,False,False,True". The counter controls
                                ' get them before the Cnt fields do: a focused control's handler
                                ' runs SendCounterCnfg, which copies the controls into the fields.
                                Dim pData() As String = readText(68).Split(",")
                                nmCnt7ASetPoint.Value = CInt(pData(0))
                                cbCnt7AOn.Checked = CBool(pData(1))
                                cbCnt7AReset.Checked = CBool(pData(2))
                                cbCnt7AOverFlow.Checked = CBool(pData(3))
                                cbCnt7AOutput.Checked = CBool(pData(4))
                                CntSetPoint7 = CInt(pData(0))
                                CntOnOff7 = CBool(pData(1))
                                CntReset7 = CBool(pData(2))
                                CntRollOver7 = CBool(pData(3))
                                CntOutLink7 = CBool(pData(4))

                                pData = readText(69).Split(",")
                                nmCnt8ASetPoint.Value = CInt(pData(0))
                                cbCnt8AOn.Checked = CBool(pData(1))
                                cbCnt8AReset.Checked = CBool(pData(2))
                                cbCnt8AOverFlow.Checked = CBool(pData(3))
                                cbCnt8AOutput.Checked = CBool(pData(4))
                                CntSetPoint8 = CInt(pData(0))
                                CntOnOff8 = CBool(pData(1))
                                CntReset8 = CBool(pData(2))
                                CntRollOver8 = CBool(pData(3))
                                CntOutLink8 = CBool(pData(4))

                            Case Else
                                ' Reached for a version at or below 1.1 that is neither 1.0 nor
                                ' 1.1.
                                version = fname & " is unsupported."
                        End Select
                    Else
                        version = fname & " is newer than expected."
                    End If

                    ' The message ends with the expected and read versions to one decimal, so a
                    ' header "xdbcnf-2" reports "read version 2.0", and a non-numeric one reports
                    ' 0.0.
                    If version <> "" Then
                        version = version & vbCrLf & "Check www.updates.example for software updates." & vbCrLf & _
                            "Expected version " & (1.1).ToString("F1") & " but read version " & x.ToString("F1")

                        MessageBox.Show(Me, version, "Revision Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

                ElseIf lineCount < 54 Then

                    ' A file without the header and with fewer than 55 lines (lineCount below 54)
                    ' is rejected with no values applied.
                    MsgBox("This file was created with with an older version and is no longer compadible.", MsgBoxStyle.Critical, "Invalid File")

                ElseIf readText(0) = HardwareID Then
                    ' Legacy layout: the first line must equal the current HardwareID, since this
                    ' branch neither switches the hardware type nor sets up the layout. Positions
                    ' sit one line earlier than in version 1.0: check boxes 1-7, user ID 8, modes
                    ' 9-10, frequency 11, and ports 12-27.
                    cbSaveConfig.Checked = CBool(readText(1))
                    cbXmitF1.Checked = CBool(readText(2))
                    cbXmitF2.Checked = CBool(readText(3))
                    cbXmitTx.Checked = CBool(readText(4))
                    cb24v.Checked = CBool(readText(5))
                    cbFaultReset.Checked = CBool(readText(6))
                    cbADRaw.Checked = CBool(readText(7))
                    numUserID.Value = CDec(readText(8))

                    cbOutMode.SelectedIndex = CInt(readText(9))
                    cbInMode.SelectedIndex = CInt(readText(10))
                    numFreq.Value = CDec(readText(11))


                    For i = 0 To 15
                        Dim line As Integer = i + 12
                        Dim parts2() As String = readText(line).Split(",")
                        PortConfig(i) = CInt(parts2(0))
                    Next

                    'Kp Ki Si & Si limits have been added
                    If readText.Length > 32 Then
                        For z = 0 To 15
                            Dim line As Integer = z + 32
                            Kp(z) = CDbl(readText(line))
                        Next

                        For i = 0 To 15
                            Dim line As Integer = i + 48
                            Ki(i) = CDbl(readText(line))
                        Next
                    End If

                    If readText.Length > 48 Then
                        For i = 0 To 1
                            Dim line As Integer = i + 64
                            AmpLimit(i) = CDbl(readText(line))
                        Next
                    End If

                Else
                    ' A legacy file for a different hardware ID applies nothing, and the message
                    ' includes the file's first line.
                    MessageBox.Show(Me, "This file was saved with an older version and may not contain all the features now available." +
                                    readText(0) + vbCrLf +
                                    "Its required to select a compadible block before opening the file.",
                                    "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

        Catch ex As Exception
            ' Missing files, short files, failed conversions and out-of-range control values all
            ' end here. Any values set before the failing line stay on the form.
            MsgBox("Invalid file format, please check settings." & vbCrLf & vbCrLf & String.Format("Error: {0}", ex.Message), MsgBoxStyle.Critical, "File Error")
        End Try

    End Sub
    ''' <summary>
    ''' Writes the version 1.1 layout one value per line. The order of the WriteLine calls is the
    ''' line index that ReadXDBCNG's 1.1 branch expects, so adding or moving a value means changing
    ''' both.
    ''' </summary>
    Sub SaveXDBCNG()
        Dim saveDialog As New SaveFileDialog With {
               .Filter = "elveTec Configuration|*.xdbcfg",
               .Title = "Save elveTec Configuration"
           }
        saveDialog.ShowDialog()

        ' On Cancel FileName is empty and nothing is written.
        If saveDialog.FileName <> "" Then
            Dim FileToOpen As System.IO.StreamWriter
            FileToOpen = New System.IO.StreamWriter(saveDialog.OpenFile)
            If FileToOpen IsNot Nothing Then
                With FileToOpen
                    .WriteLine("xdbcnf-" & CStr(1.1))
                    .WriteLine(HardwareID)
                    ' Booleans are written as "True" or "False", the text CBool reads back.
                    .WriteLine(cbSaveConfig.Checked)
                    .WriteLine(cbXmitF1.Checked)
                    .WriteLine(cbXmitF2.Checked)
                    .WriteLine(cbXmitTx.Checked)
                    .WriteLine(cb24v.Checked)
                    .WriteLine(cbFaultReset.Checked)
                    .WriteLine(cbADRaw.Checked)
                    .WriteLine(numUserID.Value)

                    .WriteLine(cbOutMode.SelectedIndex)
                    .WriteLine(cbInMode.SelectedIndex)
                    .WriteLine(numFreq.Value)
                    'Write ConfigFrame
                    For i = 0 To 15
                        ' The value after the comma is written for each port, but the reader uses
                        ' only the config before it.
                        .WriteLine(PortConfig(i).ToString & "," & GetPortVal(i).ToString)
                    Next

                    'Kp Ki Si & Si limits have been added
                    For i = 0 To 15
                        .WriteLine(Decimal.Parse(Kp(i)))
                    Next

                    For i = 0 To 15
                        .WriteLine(Decimal.Parse(Ki(i)))
                    Next

                    For i = 0 To 1
                        .WriteLine(Decimal.Parse(AmpLimit(i)))
                    Next

                    For i = 0 To 4
                        .WriteLine(TransmissionRates(i))
                    Next

                    .WriteLine(CntSetPoint7.ToString & "," & CntOnOff7.ToString & "," & CntReset7.ToString & "," & CntRollOver7.ToString & "," & CntOutLink7.ToString)
                    .WriteLine(CntSetPoint8.ToString & "," & CntOnOff8.ToString & "," & CntReset8.ToString & "," & CntRollOver8.ToString & "," & CntOutLink8.ToString)
                    .Close()
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets all eight port hardware boxes to index 0. Each box whose index actually changes raises
    ''' the shared SelectedIndexChanged handler, so it can run up to eight times.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        cbPort1HWCnfg.SelectedIndex = 0
        cbPort2HWCnfg.SelectedIndex = 0
        cbPort3HWCnfg.SelectedIndex = 0
        cbPort4HWCnfg.SelectedIndex = 0

        cbPort5HWCnfg.SelectedIndex = 0
        cbPort6HWCnfg.SelectedIndex = 0
        cbPort7HWCnfg.SelectedIndex = 0
        cbPort8HWCnfg.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Same as Button8_Click, but with index 1.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        cbPort1HWCnfg.SelectedIndex = 1
        cbPort2HWCnfg.SelectedIndex = 1
        cbPort3HWCnfg.SelectedIndex = 1
        cbPort4HWCnfg.SelectedIndex = 1

        cbPort5HWCnfg.SelectedIndex = 1
        cbPort6HWCnfg.SelectedIndex = 1
        cbPort7HWCnfg.SelectedIndex = 1
        cbPort8HWCnfg.SelectedIndex = 1

    End Sub
    ''' <summary>
    ''' Same again, with index 2; for HardwareID 3 this forces PortConfig(1) and PortConfig(5) to 1.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        cbPort1HWCnfg.SelectedIndex = 2
        cbPort2HWCnfg.SelectedIndex = 2
        cbPort3HWCnfg.SelectedIndex = 2
        cbPort4HWCnfg.SelectedIndex = 2

        cbPort5HWCnfg.SelectedIndex = 2
        cbPort6HWCnfg.SelectedIndex = 2
        cbPort7HWCnfg.SelectedIndex = 2
        cbPort8HWCnfg.SelectedIndex = 2

    End Sub
    ''' <summary>
    ''' Only HardwareID 3 changes PortConfig here. Port 1 maps to PortConfig(1) and port 3 to
    ''' PortConfig(5). Index 2 forces the entry to 1; otherwise a cbOutMode index above 0 is copied
    ''' in, and index 0 leaves the entry as it was. For example, port 3 at index 0 with out mode
    ''' index 2 gives PortConfig(5) = 2.
    ''' </summary>
    Private Sub cbPort1HWCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _
                  cbPort1HWCnfg.SelectedIndexChanged,
                  cbPort4HWCnfg.SelectedIndexChanged,
                  cbPort5HWCnfg.SelectedIndexChanged,
                  cbPort8HWCnfg.SelectedIndexChanged,
                  cbPort3HWCnfg.SelectedIndexChanged,
                  cbPort6HWCnfg.SelectedIndexChanged,
                  cbPort7HWCnfg.SelectedIndexChanged,
                  cbPort2HWCnfg.SelectedIndexChanged
        If HardwareID = 3 Then
            'Only works with Ports 1 and 3 being digital output
            If cbPort1HWCnfg.SelectedIndex = 2 Then
                PortConfig(1) = 1
            ElseIf cbOutMode.SelectedIndex > 0 Then
                PortConfig(1) = cbOutMode.SelectedIndex
            End If
            If cbPort3HWCnfg.SelectedIndex = 2 Then
                PortConfig(5) = 1
            ElseIf cbOutMode.SelectedIndex > 0 Then
                PortConfig(5) = cbOutMode.SelectedIndex
            End If

        End If
        ' Runs for every hardware ID, not only for ID 3.
        UpdatePortFields30()
    End Sub

    Private Sub grpCounterCnfg_MouseHover(sender As Object, e As EventArgs) Handles grpCounterCnfg.MouseHover
        ' Only writes the group's current height to the console; nothing on the form changes.
        Console.WriteLine($"Height {grpCounterCnfg.Height}")
    End Sub
    ''' <summary>
    ''' Sets all eight port SP boxes to index 1; Button12_Click sets them back to index 0.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        cbPort1SPCnfg.SelectedIndex = 1
        cbPort2SPCnfg.SelectedIndex = 1
        cbPort3SPCnfg.SelectedIndex = 1
        cbPort4SPCnfg.SelectedIndex = 1

        cbPort5SPCnfg.SelectedIndex = 1
        cbPort6SPCnfg.SelectedIndex = 1
        cbPort7SPCnfg.SelectedIndex = 1
        cbPort8SPCnfg.SelectedIndex = 1

    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        cbPort1SPCnfg.SelectedIndex = 0
        cbPort2SPCnfg.SelectedIndex = 0
        cbPort3SPCnfg.SelectedIndex = 0
        cbPort4SPCnfg.SelectedIndex = 0

        cbPort5SPCnfg.SelectedIndex = 0
        cbPort6SPCnfg.SelectedIndex = 0
        cbPort7SPCnfg.SelectedIndex = 0
        cbPort8SPCnfg.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Checks all eight port SPAO boxes; Button14_Click clears them all.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        cbPort1SPAOCnfg.Checked = True
        cbPort2SPAOCnfg.Checked = True
        cbPort3SPAOCnfg.Checked = True
        cbPort4SPAOCnfg.Checked = True

        cbPort5SPAOCnfg.Checked = True
        cbPort6SPAOCnfg.Checked = True
        cbPort7SPAOCnfg.Checked = True
        cbPort8SPAOCnfg.Checked = True

    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        cbPort1SPAOCnfg.Checked = False
        cbPort2SPAOCnfg.Checked = False
        cbPort3SPAOCnfg.Checked = False
        cbPort4SPAOCnfg.Checked = False

        cbPort5SPAOCnfg.Checked = False
        cbPort6SPAOCnfg.Checked = False
        cbPort7SPAOCnfg.Checked = False
        cbPort8SPAOCnfg.Checked = False

    End Sub

End Class
