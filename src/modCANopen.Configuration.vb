' Runs a step-by-step CANopen configuration sequence and keeps Form1's CANopen tab matched to the
' connected hardware type. Send_CANopen_Configuration_2 makes at most one SDO write per call,
' chosen by the shared counter CO_ConfigState_2, and takes each value from a numeric control on
' Form1. CANopenUpdateTab shows, hides and relabels those RPDO and TPDO controls for each
' HardwareID, so the visible controls match the writes the sequence makes for that hardware.
' CANopenEnable switches Form1 between its CANopen and non-CANopen control sets, and it clears
' OperationalState when CANopen is turned off.
Partial Module modCANopen

    ' CANopen Configuration State Machine

    ' CANopen Standby State

    Public Structure CANopen_Record
        Dim Index As String
        Dim SubIndex() As Integer
        Dim SubCount As Integer
        Dim Timeout As Integer
    End Structure

    Public Structure PDO_Record
        Dim Index As String
        Dim SubIndex() As Integer
        Dim SubCount As Integer
        Dim Timeout As Integer
        Dim Data() As Byte
    End Structure

    ''' <summary>
    ''' Performs the one configuration step that CO_ConfigState_2 selects. It never advances that
    ''' counter; it only resets it to 0 in each hardware's end state. States 0 to 2 are the same for
    ''' all hardware. States from 3 up mean something different for each HardwareID, so one state
    ''' number can write different objects on different hardware. For a HardwareID not listed below,
    ''' states above 2 do nothing, and no end state resets the counter.
    ''' </summary>
    Public Sub Send_CANopen_Configuration_2()
        ' The shared states run first. The hardware Select below has no case for 1 or 2, so a call
        ' in those states makes exactly one write.
        Select Case CO_ConfigState_2
            Case 0
                ' State 0 is idle: clearing CO_Configure_2 and re-enabling the Configure button
                ' puts the UI back at rest.
                CO_Configure_2 = False
                Form1.btnConfigure.Enabled = True
            Case 1      ' Inhibit Time
                ' Object 0x1015 subindex 0 gets the inhibit time from numInhibit. This step runs
                ' for every hardware type, listed or not.
                WriteSDO(&H1015, 0, Form1.numInhibit.Value)
            Case 2      ' Heartbeat Time
                ' Object 0x1017 subindex 0 gets the heartbeat time from numHeartbeat, again for
                ' every hardware type.
                WriteSDO(&H1017, 0, Form1.numHeartbeat.Value)
        End Select

        ' In CANopen, RPDO communication records start at object 0x1400 and TPDO records at
        ' 0x1800. Every write here goes to subindex 5 of one of these records. Each branch writes
        ' its RPDOs first, then its TPDOs, then has an end state one past its last write.
        Select Case HardwareID
            ' VELDADEX Ascending Car specific CANopen processing
            Case HardwareTypes.KONEASCENDING
                ' Three RPDO writes (states 3 to 5) and ten TPDO writes to 0x1800 through 0x1809
                ' (states 6 to 15), so the end state is 16. These are the same controls
                ' CANopenUpdateTab shows for this hardware.
                Select Case CO_ConfigState_2
                    Case 0
                        CO_Configure_2 = False
                    Case 3
                        WriteSDO(&H1400, 5, Form1.numRPDO1.Value)
                    Case 4
                        WriteSDO(&H1401, 5, Form1.numRPDO2.Value)
                    Case 5
                        WriteSDO(&H1402, 5, Form1.numRPDO3.Value)
                    Case 6
                        WriteSDO(&H1800, 5, Form1.numTPDO1.Value)
                    Case 7
                        WriteSDO(&H1801, 5, Form1.numTPDO2.Value)
                    Case 8
                        WriteSDO(&H1802, 5, Form1.numTPDO3.Value)
                    Case 9
                        WriteSDO(&H1803, 5, Form1.numTPDO4.Value)
                    Case 10
                        WriteSDO(&H1804, 5, Form1.numTPDO5.Value)
                    Case 11
                        WriteSDO(&H1805, 5, Form1.numTPDO6.Value)
                    Case 12
                        WriteSDO(&H1806, 5, Form1.numTPDO7.Value)
                    Case 13
                        WriteSDO(&H1807, 5, Form1.numTPDO8.Value)
                    Case 14
                        WriteSDO(&H1808, 5, Form1.numTPDO9.Value)
                    Case 15
                        WriteSDO(&H1809, 5, Form1.numTPDO10.Value)
                    ' The end state number must stay one past the last write. If a write is added,
                    ' this case number has to move up, or the sequence never finishes.
                    Case 16     ' End of Processing
                        ' Clearing the flag, resetting the counter to 0 and re-enabling Configure
                        ' ends the run, so the next call behaves as idle.
                        CO_Configure_2 = False
                        CO_ConfigState_2 = 0
                        Form1.btnConfigure.Enabled = True
                End Select
                ' VELDADEX Cubic Transition specific CANopen processing
            Case HardwareTypes.VELDADEX_Cubic_Transition
                ' One RPDO write (state 3) and ten TPDO writes from 0x1800 (states 4 to 13),
                ' ending at state 14.
                Select Case CO_ConfigState_2
                    Case 0
                        CO_Configure_2 = False
                    Case 3
                        WriteSDO(&H1400, 5, Form1.numRPDO1.Value)
                    Case 4
                        WriteSDO(&H1800, 5, Form1.numTPDO1.Value)
                    Case 5
                        WriteSDO(&H1801, 5, Form1.numTPDO2.Value)
                    Case 6
                        WriteSDO(&H1802, 5, Form1.numTPDO3.Value)
                    Case 7
                        WriteSDO(&H1803, 5, Form1.numTPDO4.Value)
                    Case 8
                        WriteSDO(&H1804, 5, Form1.numTPDO5.Value)
                    Case 9
                        WriteSDO(&H1805, 5, Form1.numTPDO6.Value)
                    Case 10
                        WriteSDO(&H1806, 5, Form1.numTPDO7.Value)
                    Case 11
                        WriteSDO(&H1807, 5, Form1.numTPDO8.Value)
                    Case 12
                        WriteSDO(&H1808, 5, Form1.numTPDO9.Value)
                    Case 13
                        WriteSDO(&H1809, 5, Form1.numTPDO10.Value)
                    Case 14      ' End of Processing
                        CO_Configure_2 = False
                        CO_ConfigState_2 = 0
                        Form1.btnConfigure.Enabled = True
                End Select
                ' VELDADEX Cubic Rig specific CANopen processing
            Case HardwareTypes.VELDADEX_Cubic_Rig
                ' Five RPDO writes (states 3 to 7), then eight TPDO writes that start at 0x1804,
                ' not 0x1800. Counting from 0x1800, numTPDO1 writes the fifth TPDO record, which
                ' is why CANopenUpdateTab labels it TPDO5 for this hardware. In the same way,
                ' numTPDO8 writes 0x180B and is labelled TPDO12. The end state is 16.
                Select Case CO_ConfigState_2
                    Case 0
                        CO_Configure_2 = False
                    Case 3
                        WriteSDO(&H1400, 5, Form1.numRPDO1.Value)
                    Case 4
                        WriteSDO(&H1401, 5, Form1.numRPDO2.Value)
                    Case 5
                        WriteSDO(&H1402, 5, Form1.numRPDO3.Value)
                    Case 6
                        WriteSDO(&H1403, 5, Form1.numRPDO4.Value)
                    Case 7
                        WriteSDO(&H1404, 5, Form1.numRPDO5.Value)
                    Case 8
                        WriteSDO(&H1804, 5, Form1.numTPDO1.Value)
                    Case 9
                        WriteSDO(&H1805, 5, Form1.numTPDO2.Value)
                    Case 10
                        WriteSDO(&H1806, 5, Form1.numTPDO3.Value)
                    Case 11
                        WriteSDO(&H1807, 5, Form1.numTPDO4.Value)
                    Case 12
                        WriteSDO(&H1808, 5, Form1.numTPDO5.Value)
                    Case 13
                        WriteSDO(&H1809, 5, Form1.numTPDO6.Value)
                    Case 14
                        WriteSDO(&H180A, 5, Form1.numTPDO7.Value)
                    Case 15
                        WriteSDO(&H180B, 5, Form1.numTPDO8.Value)
                    Case 16     ' End of Processing
                        CO_Configure_2 = False
                        CO_ConfigState_2 = 0
                        Form1.btnConfigure.Enabled = True
                End Select
                ' VELDADEX Cubic Rig 2 specific CANopen processing
            Case HardwareTypes.VELDADEX_Cubic_Rig_2
                ' Four RPDO writes (states 3 to 6) and seven TPDO writes to 0x1804 through 0x180A
                ' (states 7 to 13), ending at 14. numTPDO7 writes 0x180A, which the tab labels
                ' TPDO11.
                Select Case CO_ConfigState_2
                    Case 0
                        CO_Configure_2 = False
                    Case 3
                        WriteSDO(&H1400, 5, Form1.numRPDO1.Value)
                    Case 4
                        WriteSDO(&H1401, 5, Form1.numRPDO2.Value)
                    Case 5
                        WriteSDO(&H1402, 5, Form1.numRPDO3.Value)
                    Case 6
                        WriteSDO(&H1403, 5, Form1.numRPDO4.Value)
                    Case 7
                        WriteSDO(&H1804, 5, Form1.numTPDO1.Value)
                    Case 8
                        WriteSDO(&H1805, 5, Form1.numTPDO2.Value)
                    Case 9
                        WriteSDO(&H1806, 5, Form1.numTPDO3.Value)
                    Case 10
                        WriteSDO(&H1807, 5, Form1.numTPDO4.Value)
                    Case 11
                        WriteSDO(&H1808, 5, Form1.numTPDO5.Value)
                    Case 12
                        WriteSDO(&H1809, 5, Form1.numTPDO6.Value)
                    Case 13
                        WriteSDO(&H180A, 5, Form1.numTPDO7.Value)
                    Case 14      ' End of Processing
                        CO_Configure_2 = False
                        CO_ConfigState_2 = 0
                        Form1.btnConfigure.Enabled = True
                End Select
                ' VELDADEX Descending specific CANopen processing
            Case HardwareTypes.VELDADEX_Descending
                ' One RPDO write (state 3) and six TPDO writes to 0x1804 through 0x1809 (states 4
                ' to 9), ending at state 10. This matches the six relabelled TPDO controls the tab
                ' shows for this hardware.
                Select Case CO_ConfigState_2
                    Case 0
                        CO_Configure_2 = False
                    Case 3
                        WriteSDO(&H1400, 5, Form1.numRPDO1.Value)
                    Case 4
                        WriteSDO(&H1804, 5, Form1.numTPDO1.Value)
                    Case 5
                        WriteSDO(&H1805, 5, Form1.numTPDO2.Value)
                    Case 6
                        WriteSDO(&H1806, 5, Form1.numTPDO3.Value)
                    Case 7
                        WriteSDO(&H1807, 5, Form1.numTPDO4.Value)
                    Case 8
                        WriteSDO(&H1808, 5, Form1.numTPDO5.Value)
                    Case 9
                        WriteSDO(&H1809, 5, Form1.numTPDO6.Value)
                    Case 10      ' End of Processing
                        CO_Configure_2 = False
                        CO_ConfigState_2 = 0
                        Form1.btnConfigure.Enabled = True
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Switches Form1 into CANopen mode when Enabled is True, and back to the other mode when it is
    ''' False.
    ''' </summary>
    Public Sub CANopenEnable(ByVal Enabled As Boolean)
        ' The command and transmit check boxes always take the opposite of Enabled, so they can be
        ' used only while CANopen is off.
        Form1.cbInvalidConfig.Enabled = Not Enabled
        Form1.CheckBox1.Enabled = Not Enabled
        Form1.cbCmd52.Enabled = Not Enabled
        Form1.cbCmd53.Enabled = Not Enabled
        Form1.cbCmd54.Enabled = Not Enabled
        Form1.cbCmd55.Enabled = Not Enabled
        Form1.cbCmd56.Enabled = Not Enabled
        Form1.cbCmd57.Enabled = Not Enabled
        Form1.cbCmd58.Enabled = Not Enabled
        Form1.cbXmitF1.Enabled = Not Enabled
        Form1.cbXmitF2.Enabled = Not Enabled
        Form1.cbXmitTx.Enabled = Not Enabled

        If Enabled = True Then
            ' The two CANopen panels are enabled only in this mode; the Else branch disables them
            ' again.
            Form1.TableLayoutPanel5.Enabled = True
            Form1.TableLayoutPanel6.Enabled = True
            ' In CANopen mode, cbSaveConfig is reused as an analog-interrupt switch. Its caption
            ' changes for every hardware type, but it is enabled only for these two types.
            If HardwareID = HardwareTypes.KONEASCENDING Or _
                HardwareID = HardwareTypes.VELDADEX_Cubic_Transition Then
                Form1.cbSaveConfig.Enabled = True
                Form1.cbSaveConfig.Text = "Analog Interrupt Enable"
            Else
                Form1.cbSaveConfig.Enabled = False
                Form1.cbSaveConfig.Text = "Analog Interrupt Enable"
            End If

            ' The sensor power box is visible for every hardware type in CANopen mode, but it is
            ' enabled only for the same two types as cbSaveConfig.
            Form1.cbSensorPower.Visible = True
            Form1.cbSensorPower.Text = "Sensor Power Control"
            Select Case HardwareID
                Case HardwareTypes.KONEASCENDING, _
                     HardwareTypes.VELDADEX_Cubic_Transition
                    Form1.cbSensorPower.Enabled = True
                Case Else
                    Form1.cbSensorPower.Enabled = False
            End Select
        Else
            ' Leaving CANopen mode gives cbSaveConfig back its Save Configuration caption and
            ' enables it for every hardware type, undoing the reuse above.
            Form1.cbSaveConfig.Enabled = True
            Form1.cbSaveConfig.Text = "Save Configuration"
            Form1.cbSensorPower.Enabled = False
            Form1.cbSensorPower.Visible = False
            Form1.TableLayoutPanel5.Enabled = False
            Form1.TableLayoutPanel6.Enabled = False
            ' Clearing OperationalState here means that a later return to CANopen mode starts with
            ' the flag False.
            OperationalState = False
        End If
    End Sub
    '+ Check the visibility and editability of the Number Up/Down controls
    Public Sub CANopenUpdateTab()
        ' Only RPDO1 to RPDO5 and TPDO7 to TPDO10 are shown or hidden here. TPDO1 to TPDO6 keep
        ' whatever enabled and visible state they already have, but every case sets their label
        ' text.
        Select Case HardwareID
            ' Three RPDO and ten TPDO controls are available, matching states 3 to 15 of
            ' Send_CANopen_Configuration_2 for this hardware.
            Case HardwareTypes.KONEASCENDING
                Form1.lblRPDO1.Enabled = True
                Form1.numRPDO1.Enabled = True
                Form1.lblRPDO1.Visible = True
                Form1.numRPDO1.Visible = True

                Form1.lblRPDO2.Enabled = True
                Form1.numRPDO2.Enabled = True
                Form1.lblRPDO2.Visible = True
                Form1.numRPDO2.Visible = True

                Form1.lblRPDO3.Enabled = True
                Form1.numRPDO3.Enabled = True
                Form1.lblRPDO3.Visible = True
                Form1.numRPDO3.Visible = True

                Form1.lblRPDO4.Enabled = False
                Form1.numRPDO4.Enabled = False
                Form1.lblRPDO4.Visible = False
                Form1.numRPDO4.Visible = False

                Form1.lblRPDO5.Enabled = False
                Form1.numRPDO5.Enabled = False
                Form1.lblRPDO5.Visible = False
                Form1.numRPDO5.Visible = False

                ' All ten labels are set back to their default names because the Rig and
                ' Descending branches rename them. Without this, switching hardware would leave a
                ' label such as TPDO5 on the first control.
                Form1.lblTPDO1.Text = "TPDO1"
                Form1.lblTPDO2.Text = "TPDO2"
                Form1.lblTPDO3.Text = "TPDO3"
                Form1.lblTPDO4.Text = "TPDO4"
                Form1.lblTPDO5.Text = "TPDO5"
                Form1.lblTPDO6.Text = "TPDO6"
                Form1.lblTPDO7.Text = "TPDO7"
                Form1.lblTPDO8.Text = "TPDO8"
                Form1.lblTPDO9.Text = "TPDO9"
                Form1.lblTPDO10.Text = "TPDO10"

                Form1.lblTPDO7.Enabled = True
                Form1.lblTPDO7.Visible = True
                Form1.numTPDO7.Enabled = True
                Form1.numTPDO7.Visible = True

                Form1.lblTPDO8.Enabled = True
                Form1.lblTPDO8.Visible = True
                Form1.numTPDO8.Enabled = True
                Form1.numTPDO8.Visible = True

                Form1.lblTPDO9.Enabled = True
                Form1.lblTPDO9.Visible = True
                Form1.numTPDO9.Enabled = True
                Form1.numTPDO9.Visible = True

                Form1.lblTPDO10.Enabled = True
                Form1.lblTPDO10.Visible = True
                Form1.numTPDO10.Enabled = True
                Form1.numTPDO10.Visible = True
            ' Only RPDO1 plus all ten TPDO controls are available, matching the one RPDO write and
            ' ten TPDO writes for this hardware.
            Case HardwareTypes.VELDADEX_Cubic_Transition
                Form1.lblRPDO1.Enabled = True
                Form1.numRPDO1.Enabled = True
                Form1.lblRPDO1.Visible = True
                Form1.numRPDO1.Visible = True

                Form1.lblRPDO2.Enabled = False
                Form1.numRPDO2.Enabled = False
                Form1.lblRPDO2.Visible = False
                Form1.numRPDO2.Visible = False

                Form1.lblRPDO3.Enabled = False
                Form1.numRPDO3.Enabled = False
                Form1.lblRPDO3.Visible = False
                Form1.numRPDO3.Visible = False

                Form1.lblRPDO4.Enabled = False
                Form1.numRPDO4.Enabled = False
                Form1.lblRPDO4.Visible = False
                Form1.numRPDO4.Visible = False

                Form1.lblRPDO5.Enabled = False
                Form1.numRPDO5.Enabled = False
                Form1.lblRPDO5.Visible = False
                Form1.numRPDO5.Visible = False

                Form1.lblTPDO1.Text = "TPDO1"
                Form1.lblTPDO2.Text = "TPDO2"
                Form1.lblTPDO3.Text = "TPDO3"
                Form1.lblTPDO4.Text = "TPDO4"
                Form1.lblTPDO5.Text = "TPDO5"
                Form1.lblTPDO6.Text = "TPDO6"
                Form1.lblTPDO7.Text = "TPDO7"
                Form1.lblTPDO8.Text = "TPDO8"
                Form1.lblTPDO9.Text = "TPDO9"
                Form1.lblTPDO10.Text = "TPDO10"

                Form1.lblTPDO7.Enabled = True
                Form1.lblTPDO7.Visible = True
                Form1.numTPDO7.Enabled = True
                Form1.numTPDO7.Visible = True

                Form1.lblTPDO8.Enabled = True
                Form1.lblTPDO8.Visible = True
                Form1.numTPDO8.Enabled = True
                Form1.numTPDO8.Visible = True

                Form1.lblTPDO9.Enabled = True
                Form1.lblTPDO9.Visible = True
                Form1.numTPDO9.Enabled = True
                Form1.numTPDO9.Visible = True

                Form1.lblTPDO10.Enabled = True
                Form1.lblTPDO10.Visible = True
                Form1.numTPDO10.Enabled = True
                Form1.numTPDO10.Visible = True
            ' All five RPDO controls and TPDO1 to TPDO8 are available.
            Case HardwareTypes.VELDADEX_Cubic_Rig
                Form1.lblRPDO1.Enabled = True
                Form1.numRPDO1.Enabled = True
                Form1.lblRPDO1.Visible = True
                Form1.numRPDO1.Visible = True

                Form1.lblRPDO2.Enabled = True
                Form1.numRPDO2.Enabled = True
                Form1.lblRPDO2.Visible = True
                Form1.numRPDO2.Visible = True

                Form1.lblRPDO3.Enabled = True
                Form1.numRPDO3.Enabled = True
                Form1.lblRPDO3.Visible = True
                Form1.numRPDO3.Visible = True

                Form1.lblRPDO4.Enabled = True
                Form1.numRPDO4.Enabled = True
                Form1.lblRPDO4.Visible = True
                Form1.numRPDO4.Visible = True

                Form1.lblRPDO5.Enabled = True
                Form1.numRPDO5.Enabled = True
                Form1.lblRPDO5.Visible = True
                Form1.numRPDO5.Visible = True

                ' Labels are shifted up by four so that each one names the TPDO record its control
                ' writes. For example, numTPDO3 writes 0x1806 and is labelled TPDO7.
                Form1.lblTPDO1.Text = "TPDO5"
                Form1.lblTPDO2.Text = "TPDO6"
                Form1.lblTPDO3.Text = "TPDO7"
                Form1.lblTPDO4.Text = "TPDO8"
                Form1.lblTPDO5.Text = "TPDO9"
                Form1.lblTPDO6.Text = "TPDO10"
                Form1.lblTPDO7.Text = "TPDO11"
                Form1.lblTPDO8.Text = "TPDO12"

                Form1.lblTPDO7.Enabled = True
                Form1.lblTPDO7.Visible = True
                Form1.numTPDO7.Enabled = True
                Form1.numTPDO7.Visible = True

                Form1.lblTPDO8.Enabled = True
                Form1.lblTPDO8.Visible = True
                Form1.numTPDO8.Enabled = True
                Form1.numTPDO8.Visible = True

                ' lblTPDO9 and lblTPDO10 keep their old text, but they are hidden, so that text is
                ' never seen for this hardware.
                Form1.lblTPDO9.Enabled = False
                Form1.lblTPDO9.Visible = False
                Form1.numTPDO9.Enabled = False
                Form1.numTPDO9.Visible = False

                Form1.lblTPDO10.Enabled = False
                Form1.lblTPDO10.Visible = False
                Form1.numTPDO10.Enabled = False
                Form1.numTPDO10.Visible = False
            ' Four RPDO and seven TPDO controls, labelled TPDO5 to TPDO11 to match objects 0x1804
            ' to 0x180A in the configuration sequence.
            Case HardwareTypes.VELDADEX_Cubic_Rig_2
                Form1.lblRPDO1.Enabled = True
                Form1.numRPDO1.Enabled = True
                Form1.lblRPDO1.Visible = True
                Form1.numRPDO1.Visible = True

                Form1.lblRPDO2.Enabled = True
                Form1.numRPDO2.Enabled = True
                Form1.lblRPDO2.Visible = True
                Form1.numRPDO2.Visible = True

                Form1.lblRPDO3.Enabled = True
                Form1.numRPDO3.Enabled = True
                Form1.lblRPDO3.Visible = True
                Form1.numRPDO3.Visible = True

                Form1.lblRPDO4.Enabled = True
                Form1.numRPDO4.Enabled = True
                Form1.lblRPDO4.Visible = True
                Form1.numRPDO4.Visible = True

                Form1.lblRPDO5.Enabled = False
                Form1.lblRPDO5.Visible = False
                Form1.numRPDO5.Enabled = False
                Form1.numRPDO5.Visible = False

                Form1.lblTPDO1.Text = "TPDO5"
                Form1.lblTPDO2.Text = "TPDO6"
                Form1.lblTPDO3.Text = "TPDO7"
                Form1.lblTPDO4.Text = "TPDO8"
                Form1.lblTPDO5.Text = "TPDO9"
                Form1.lblTPDO6.Text = "TPDO10"
                Form1.lblTPDO7.Text = "TPDO11"

                Form1.lblTPDO7.Enabled = True
                Form1.lblTPDO7.Visible = True
                Form1.numTPDO7.Enabled = True
                Form1.numTPDO7.Visible = True

                Form1.lblTPDO8.Enabled = False
                Form1.lblTPDO8.Visible = False
                Form1.numTPDO8.Enabled = False
                Form1.numTPDO8.Visible = False

                Form1.lblTPDO9.Enabled = False
                Form1.lblTPDO9.Visible = False
                Form1.numTPDO9.Enabled = False
                Form1.numTPDO9.Visible = False

                Form1.lblTPDO10.Enabled = False
                Form1.lblTPDO10.Visible = False
                Form1.numTPDO10.Enabled = False
                Form1.numTPDO10.Visible = False
            ' One RPDO and six TPDO controls, labelled TPDO5 to TPDO10 to match objects 0x1804 to
            ' 0x1809 in the configuration sequence.
            Case HardwareTypes.VELDADEX_Descending
                Form1.lblRPDO1.Enabled = True
                Form1.numRPDO1.Enabled = True
                Form1.lblRPDO1.Visible = True
                Form1.numRPDO1.Visible = True

                Form1.lblRPDO2.Enabled = False
                Form1.numRPDO2.Enabled = False
                Form1.lblRPDO2.Visible = False
                Form1.numRPDO2.Visible = False

                Form1.lblRPDO3.Enabled = False
                Form1.numRPDO3.Enabled = False
                Form1.lblRPDO3.Visible = False
                Form1.numRPDO3.Visible = False

                Form1.lblRPDO4.Enabled = False
                Form1.numRPDO4.Enabled = False
                Form1.lblRPDO4.Visible = False
                Form1.numRPDO4.Visible = False

                Form1.lblRPDO5.Enabled = False
                Form1.numRPDO5.Enabled = False
                Form1.lblRPDO5.Visible = False
                Form1.numRPDO5.Visible = False

                Form1.lblTPDO1.Text = "TPDO5"
                Form1.lblTPDO2.Text = "TPDO6"
                Form1.lblTPDO3.Text = "TPDO7"
                Form1.lblTPDO4.Text = "TPDO8"
                Form1.lblTPDO5.Text = "TPDO9"
                Form1.lblTPDO6.Text = "TPDO10"

                Form1.lblTPDO7.Enabled = False
                Form1.lblTPDO7.Visible = False
                Form1.numTPDO7.Enabled = False
                Form1.numTPDO7.Visible = False

                Form1.lblTPDO8.Enabled = False
                Form1.lblTPDO8.Visible = False
                Form1.numTPDO8.Enabled = False
                Form1.numTPDO8.Visible = False

                Form1.lblTPDO9.Enabled = False
                Form1.lblTPDO9.Visible = False
                Form1.numTPDO9.Enabled = False
                Form1.numTPDO9.Visible = False

                Form1.lblTPDO10.Enabled = False
                Form1.lblTPDO10.Visible = False
                Form1.numTPDO10.Enabled = False
                Form1.numTPDO10.Visible = False
            ' For any other HardwareID, every RPDO control and TPDO7 to TPDO10 are hidden and the
            ' default labels are restored. Send_CANopen_Configuration_2 has no PDO steps for such
            ' hardware.
            Case Else
                Form1.lblRPDO1.Enabled = False
                Form1.numRPDO1.Enabled = False
                Form1.lblRPDO1.Visible = False
                Form1.numRPDO1.Visible = False

                Form1.lblRPDO2.Enabled = False
                Form1.numRPDO2.Enabled = False
                Form1.lblRPDO2.Visible = False
                Form1.numRPDO2.Visible = False

                Form1.lblRPDO3.Enabled = False
                Form1.numRPDO3.Enabled = False
                Form1.lblRPDO3.Visible = False
                Form1.numRPDO3.Visible = False

                Form1.lblRPDO4.Enabled = False
                Form1.numRPDO4.Enabled = False
                Form1.lblRPDO4.Visible = False
                Form1.numRPDO4.Visible = False

                Form1.lblRPDO5.Enabled = False
                Form1.numRPDO5.Enabled = False
                Form1.lblRPDO5.Visible = False
                Form1.numRPDO5.Visible = False

                Form1.lblTPDO1.Text = "TPDO1"
                Form1.lblTPDO2.Text = "TPDO2"
                Form1.lblTPDO3.Text = "TPDO3"
                Form1.lblTPDO4.Text = "TPDO4"
                Form1.lblTPDO5.Text = "TPDO5"
                Form1.lblTPDO6.Text = "TPDO6"
                Form1.lblTPDO7.Text = "TPDO7"
                Form1.lblTPDO8.Text = "TPDO8"
                Form1.lblTPDO9.Text = "TPDO9"
                Form1.lblTPDO10.Text = "TPDO10"

                Form1.lblTPDO7.Enabled = False
                Form1.lblTPDO7.Visible = False
                Form1.numTPDO7.Enabled = False
                Form1.numTPDO7.Visible = False

                Form1.lblTPDO8.Enabled = False
                Form1.lblTPDO8.Visible = False
                Form1.numTPDO8.Enabled = False
                Form1.numTPDO8.Visible = False

                Form1.lblTPDO9.Enabled = False
                Form1.lblTPDO9.Visible = False
                Form1.numTPDO9.Enabled = False
                Form1.numTPDO9.Visible = False

                Form1.lblTPDO10.Enabled = False
                Form1.lblTPDO10.Visible = False
                Form1.numTPDO10.Enabled = False
                Form1.numTPDO10.Visible = False
        End Select
    End Sub
End Module
