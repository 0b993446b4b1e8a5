' Holds the tool's shared state (connection flags, hardware identity, mode and port enums,
' settings defaults) and runs the periodic tick plus the CANopen device-information exchange. Each
' call to TimedEvent counts down GreenHoldTimer, NodeTimeout and CO_Timeout, polls for a CAN
' adapter or COM port while not connected, and ages the stored incoming messages. It also turns
' the save and configure buttons green when a verified SDO write reply arrives.
' CANopen_GetDeviceInfo sends one request for the object in CO_Index, and Process_CANOpenRead
' takes each reply, advances the segment counters and calls CANopen_GetDeviceInfo again. The two
' alternate until the name, hardware and software strings are assembled. HaltTxServer and
' ThreadIsTransmitting pass the transmit path between the sender thread and this module.
Imports System.IO.Ports
Imports System.Text
Imports elveTec.Peak.Can.Basic

Module modSupport
    ''' <summary>
    ''' Set True by CANopen_GetDeviceInfo before it sends and False after; it then spins until
    ''' ThreadIsTransmitting reads False, so its frame is not sent while the transmit thread is
    ''' mid-frame.
    ''' </summary>
    Public HaltTxServer As Boolean
    Public ThreadIsTransmitting As Boolean

    ''' <summary>
    ''' Implicit values give None 0, J1939 1, CANOpen 2 and DPLogic 3; this numbering is separate
    ''' from the J1939/DPLOGIC/CANOPEN constants further down, which run 0, 1, 2.
    ''' </summary>
    Enum BlockTypes
        None = 0
        J1939
        CANOpen
        DPLogic
        ' Read as HardwareType.WHn but compared with HardwareID (ExportConfigMessages, GetPortVal); no
        ' part is tied to them, so they take values no part has.
        WH4 = 104
        WH6 = 106
        WH8 = 108
        WH10 = 110
    End Enum

    ''' <summary>
    ''' Values run from Disabled 0 to Encoder 10 in declaration order.
    ''' </summary>
    Friend Enum InModes
        Disabled
        [Digital_Positive]
        [Digital_Ground]
        [Analog_4_to_20ma]
        [Analog_0_to_5v]
        [Analog_0_to_10v]
        [Analog_0_to_32v]
        [Frequency]
        [Counter]
        [RatioMetric]
        [Encoder]
    End Enum

    ''' <summary>
    ''' Values run from Disabled 0 to Analog_0_10 7.
    ''' </summary>
    Friend Enum OutModes
        Disabled
        OnOff
        Data
        [Percent]
        [PWMi]
        [Ratiometric_20_80]
        [Ratiometric_50]
        [Analog_0_10]
    End Enum
    ''' <summary>
    ''' Implicit members count on from the member before them, so Analog_0_to_10v is 5, Frequency 7,
    ''' Counter 8, Encoder 10, OnOff 11, Ratiometric_50 16 and Analog_0_10 17; no member takes 14.
    ''' </summary>
    Friend Enum IDModes
        Disabled
        [Digital_Positive]
        [Digital_Ground]
        ' The command-factor names UpdateOutput uses share the mode codes whose command boxes
        ' UpdatePortFields30 gives 1 (x10), 2 (x100) or 3 (x1000) decimal places. Each stands just
        ' before or after its twin so that ToString still gives the twin's name.
        PWM_Bipolar = 3
        [Analog_4_to_20ma] = 3
        Analog = 4
        [Analog_0_to_5v] = 4
        [Analog_0_to_10v]
        Unipolar_PWM = 5
        [Analog_0_to_32v]
        H_Bridge_Centered_PWM = 6
        [Frequency]
        AuxIO7_Standard_PWM = 7
        [Counter]
        [RatioMetric]
        [Encoder]
        [OnOff]
        PWM_Positive = 12
        [Percent] = 12
        Potentiometer = 13
        [PWMi] = 13
        [Ratiometric_20_80] = 15
        [Ratiometric_50]
        [Analog_0_10]
        ' No mode code is left for these three, so their branches stay unreachable.
        H_Bridge_Bipolar_PWM = 100
        H_Bridge_Unipolar_PWM = 101
        Potentiometer_Torsion = 102
    End Enum

    ''' <summary>
    ''' TimedEvent compares HardwareID with the ID_ constants and Select Case values 1 to 5, while
    ''' HardwareType decides whether the CANopen-only paths run at all.
    ''' </summary>
    Public HardwareID As Integer
    Public HardwareType As BlockTypes

    ''' <summary>
    ''' Part identifiers: 34044 variants take 1 to 7, 40044 variants 41 to 45, and the 40010 part
    ''' 81, so a family can be told apart by range.
    ''' </summary>
    Friend Const ID_NONE As Integer = 0
    Friend Const ID_34044_1 As Integer = 1
    Friend Const ID_34044_2 As Integer = 2
    Friend Const ID_34044_3 As Integer = 3
    Friend Const ID_34044_4 As Integer = 4
    Friend Const ID_34044_5 As Integer = 5
    Friend Const ID_34044_7 As Integer = 7
    Friend Const ID_40044_1 As Integer = 41
    Friend Const ID_40044_2 As Integer = 42
    Friend Const ID_40044_3 As Integer = 43
    Friend Const ID_40044_4 As Integer = 44
    Friend Const ID_40044_5 As Integer = 45
    Friend Const ID_40010_1 As Integer = 81

    ' The model names DefaultMainForm30 selects on; its comments give their parts. ID_6072 stands
    ' with 43 and 44 as 6 does in the other per-part Selects.
    Friend Const ID_PROTOTYPE As Integer = ID_34044_1
    Friend Const ID_2072 As Integer = ID_34044_2
    Friend Const ID_4072 As Integer = ID_34044_3
    Friend Const ID_6032 As Integer = ID_34044_4
    Friend Const ID_8072 As Integer = ID_34044_5
    Friend Const ID_3072 As Integer = ID_34044_7
    Friend Const ID_5072SP As Integer = ID_40044_1
    Friend Const ID_6082 As Integer = ID_40044_2
    Friend Const ID_5072LM As Integer = ID_40044_5
    Friend Const ID_6072 As Integer = 6

    ''' <summary>
    ''' The parts the bulk mode handlers (cbXXXMode_SelectedIndexChanged) lay out, by the ports and
    ''' mode lists of each part's layout in DefaultMainForm30.
    ''' </summary>
    Friend Enum IDModels
        IDM96Cmd = ID_34044_1
        IDM30MNET = ID_34044_2
        IDP6000 = ID_34044_3
        IDM3012 = ID_34044_4
        IDW4000 = ID_34044_7
        IDM366 = ID_40044_1
        IDZ3000 = ID_40044_2
        IDN8448 = ID_40010_1
    End Enum

    ''' <summary>
    ''' The CANopen parts 1 to 5, by sensor power, mode boxes, gains and counters each one loads.
    ''' </summary>
    Friend Enum MCP
        Heated_Mirror = ID_34044_1
        Heated_Gauges = ID_34044_2
        Heated_Wiper = ID_34044_3
        Punching = ID_34044_4
        Stand_Alone_AD = ID_34044_5
    End Enum

    ''' <summary>
    ''' The CANopen parts 1 to 5, by the RPDOs each one drives and the TPDOs it maps.
    ''' </summary>
    Friend Enum HardwareTypes
        KONEASCENDING = ID_34044_1
        VELDADEX_Cubic_Transition = ID_34044_2
        VELDADEX_Cubic_Rig = ID_34044_3
        VELDADEX_Cubic_Rig_2 = ID_34044_4
        VELDADEX_Descending = ID_34044_5
    End Enum

    ''' <summary>
    ''' No file ties these models to an offered part, so each has a value no part has.
    ''' </summary>
    Friend Enum eHWID
        PMD_IO = 100
        ''' <summary>
        ''' Implicit values follow on from 100, so SINGLE_FEED is 101 and UNDEFINED 108.
        ''' </summary>
        SINGLE_FEED
        Single_PMD_Feed
        Thermal
        Thermal_5_Relay
        Dual_5_Feed
        high_density_feed
        blender
        UNDEFINED
    End Enum

    ''' <summary>
    ''' Port modes of the frequency inputs, as the CANopen TPDO decoders read them: 7 and 8 give
    ''' frequency and duty, 10 one 32-bit value.
    ''' </summary>
    Friend Enum ePort_Type
        PT_PWM_DSP_In = 7
        PT_Dedicated_PWM_In = 8
        PT_Freq_In = 10
    End Enum

    ''' <summary>
    ''' Port functions of the WHn types only, which no part reaches.
    ''' </summary>
    Friend Enum FuncType
        AnalogOutFloat = 100
        ''' <summary>
        ''' Implicit values follow on from 100, giving AnalogOutShort 101 through Counter 104.
        ''' </summary>
        AnalogOutShort
        DigitalOut
        PwmOut
        Counter
    End Enum


    Enum PortTypes
        Disabled
        Input
        Output
        HiAmpOutput
        PortID
    End Enum


    ''' <summary>
    ''' Returns False on every call without reading any port configuration.
    ''' </summary>
    Public Function CheckPortsForDOut() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Set only by TimedEvent, and only while HardwareType is CANOpen, by matching DeviceName
    ''' against HardwareID.
    ''' </summary>
    Public CorrectBlock As Boolean
    Public FaultedBlock As Boolean
    Public OutputsActive As Boolean
    ''' <summary>
    ''' Each call moves every countdown in this module down one step, so the meaning of values such
    ''' as GreenHoldTimer = 25 is a count of calls to this routine.
    ''' </summary>
    Public Sub TimedEvent()
        ' The configuration-module menu item is disabled for CANopen blocks and whenever a
        ' non-zero address offset is in use.
        If (HardwareType = modSupport.BlockTypes.CANOpen) Or (AddressOffset > 0) Then
            Form1.tsConfigMod.Enabled = False
        Else
            Form1.tsConfigMod.Enabled = True
        End If

        ' GreenHoldTimer is loaded with 25 when a write is verified; the buttons are only set back
        ' to transparent once it has reached 0, so green stays up for at least 25 calls.
        If GreenHoldTimer > 0 Then
            GreenHoldTimer -= 1
        End If
        ' Adapter presence is polled only while no connection is open.
        If Connected = False Then
            ' Serial path: ComPort 3 becomes "COM3", which must appear in the system port list.
            ' ComPort 0 counts as connected without any check. Busy is always cleared because no
            ' occupancy is queried for serial ports.
            If MyCanDevice = 0 Then
                Dim portNames As String() = SerialPort.GetPortNames()
                Dim MOD_COMPort As String = "COM" & ComPort
                If ComPort = 0 Then
                    CanDevicedConnected = True
                Else
                    If portNames.Contains(MOD_COMPort) Then
                        CanDevicedConnected = True
                    Else
                        CanDevicedConnected = False
                    End If
                End If
                CanDevicedBuzy = False
            Else
                ' PCAN path: the first call reads how many channels are attached, and the second
                ' fills an array of that size. A status of 0 is PCAN_ERROR_OK. If either call
                ' fails, both flags keep their previous values.
                Dim ArraySize As UInt32
                Dim Status As TPCANStatus
                Status = PCANBasic.GetValue(PCANBasic.PCAN_NONEBUS, TPCANParameter.PCAN_ATTACHED_CHANNELS_COUNT, ArraySize, CUInt(Runtime.InteropServices.Marshal.SizeOf(ArraySize)))
                If (Status = 0) Then
                    Dim APIVersion(ArraySize - 1) As TPCANChannelInformation
                    Status = PCANBasic.GetValue(PCANBasic.PCAN_NONEBUS, TPCANParameter.PCAN_ATTACHED_CHANNELS, APIVersion)
                    If (Status = 0) Then
                        Dim Value As TPCANChannelInformation
                        CanDevicedConnected = False
                        CanDevicedBuzy = False

                        ' Connected becomes True if any channel has a non-zero handle, and busy if
                        ' any channel reports occupied; one match is enough for each.
                        For Each Value In APIVersion
                            If (Value.channel_condition = TPCANChannelCondition.PCAN_CHANNEL_OCCUPIED) Then CanDevicedBuzy = True
                            If (Value.channel_handle > 0) Then CanDevicedConnected = True
                        Next
                    End If
                End If
            End If

        End If


        ' NodeTimeout is reloaded with CO_ONLINETIMEOUT when a device-name read completes; once it
        ' reaches 0, the button colors below are reset to transparent.
        If NodeTimeout > 0 Then
            NodeTimeout -= 1
        End If

        If HardwareType = BlockTypes.CANOpen Then
            ' CO_Timeout is armed by CANopen_GetDeviceInfo and disarmed when a handshake reply
            ' matches; when it runs out here, the enable flag drops, so it stops counting.
            If CO_TimeoutEN Then
                If CO_Timeout > 0 Then
                    CO_Timeout -= 1
                End If
                If CO_Timeout = 0 Then
                    CO_TimeoutEN = False
                End If
            End If
            ' DeviceName, read from object 0x1008, is checked against the selected part:
            ' "34044_3_200" with HardwareID 3 sets CorrectBlock True and with any other ID sets it
            ' False. A name outside these five cases leaves CorrectBlock unchanged.
            Select Case DeviceName
                Case "34044_1_200"
                    If HardwareID = ID_34044_1 Then
                        CorrectBlock = True
                    Else
                        CorrectBlock = False
                    End If
                Case "34044_2_200"
                    If HardwareID = ID_34044_2 Then
                        CorrectBlock = True
                    Else
                        CorrectBlock = False
                    End If
                Case "34044_3_200"
                    If HardwareID = ID_34044_3 Then
                        CorrectBlock = True
                    Else
                        CorrectBlock = False
                    End If
                Case "34044_4_200"
                    If HardwareID = ID_34044_4 Then
                        CorrectBlock = True
                    Else
                        CorrectBlock = False
                    End If
                Case "34044_5_200"
                    If HardwareID = ID_34044_5 Then
                        CorrectBlock = True
                    Else
                        CorrectBlock = False
                    End If
            End Select
        End If

        ' Each stored message ages one step per call unless HoldForConfig is set. With Timeout 3,
        ' the first three calls take it to 0 and the fourth zeroes all 8 data bytes, which stay
        ' zeroed on later calls until the message is refreshed elsewhere.
        For Each CanMsg As CAN_Message In IncomingCANMessages
            With CanMsg
                If Not HoldForConfig Then
                    If (.Timeout > 0) Then
                        .Timeout -= 1
                    Else
                        .Data(0) = 0
                        .Data(1) = 0
                        .Data(2) = 0
                        .Data(3) = 0
                        .Data(4) = 0
                        .Data(5) = 0
                        .Data(6) = 0
                        .Data(7) = 0
                    End If
                End If
                ' Button colors are only judged for CANopen blocks, while the node is online, and
                ' only for frames carrying the SDO reply ID at this node's offset.
                If HardwareType = modSupport.BlockTypes.CANOpen Then
                    If NodeTimeout = 0 Then
                        ui_btnSaveRestore_BackColor = Color.Transparent
                        ui_btnConfigure_BackColor = Color.Transparent
                    Else
                        If .ID(2) = MSGCO_READ(2) And .ID(3) = MSGCO_READ(3) + AddressOffset Then
                            Dim DataLenght As Int16 = CInt(.Data(2) And &HFF) << 8 And .Data(1)
                            Dim DefineLength As Byte = .Data(3)
                            ' 0x60 in the first data byte is the CANopen SDO download (write)
                            ' acknowledge. Save (0x1010) and restore (0x1011) replies are checked
                            ' first and light the save/restore button.
                            If (.Data(0) = &H60) Then
                                If WriteSDOVerify(&H1010, CO_SaveSelected, CanMsg) = True Then
                                    GreenHoldTimer = 25
                                    ui_btnSaveRestore_BackColor = Color.Green
                                ElseIf WriteSDOVerify(&H1011, CO_RestoreSelected, CanMsg) = True Then
                                    GreenHoldTimer = 25
                                    ui_btnSaveRestore_BackColor = Color.Green
                                End If
                                ' Which write counts as a configure confirmation depends on the
                                ' open tab and HardwareID. On the CANopen tab, IDs 1, 2 and 5
                                ' check 0x1809, ID 3 checks 0x180B and ID 4 checks 0x180A. On the
                                ' configuration tab, each ID has its own object. Other IDs light
                                ' nothing.
                                If Form1.TabControl1.SelectedTab Is Form1.tabCANopen Then
                                    Select Case HardwareID
                                        Case 1 'DPLogic
                                            If WriteSDOVerify(&H1809, 5, CanMsg) = True Then
                                                GreenHoldTimer = 25
                                                ui_btnConfigure_BackColor = Color.Green
                                            End If
                                        Case 2, 5 'PDM360 Looms use same Profile as DPLogic
                                            If WriteSDOVerify(&H1809, 5, CanMsg) = True Then
                                                GreenHoldTimer = 25
                                                ui_btnConfigure_BackColor = Color.Green
                                            End If
                                        Case 3
                                            If WriteSDOVerify(&H180B, 5, CanMsg) = True Then
                                                GreenHoldTimer = 25
                                                ui_btnConfigure_BackColor = Color.Green
                                            End If
                                        Case 4
                                            If WriteSDOVerify(&H180A, 5, CanMsg) = True Then
                                                GreenHoldTimer = 25
                                                ui_btnConfigure_BackColor = Color.Green
                                            End If
                                    End Select
                                ElseIf Form1.TabControl1.SelectedTab Is Form1.tabConfig Then
                                    Select Case HardwareID
                                        Case 1 'DPLogic
                                            If WriteSDOVerify(&H6426, 8, CanMsg) = True Then
                                                GreenHoldTimer = 25
                                                ui_btnConfigure_BackColor = Color.Green
                                            End If
                                        Case 2
                                            If WriteSDOVerify(&H6426, 16, CanMsg) = True Then
                                                GreenHoldTimer = 25
                                                ui_btnConfigure_BackColor = Color.Green
                                            End If
                                        Case 3, 4
                                            If WriteSDOVerify(&H3000, 0, CanMsg) = True Then
                                                GreenHoldTimer = 25
                                                ui_btnConfigure_BackColor = Color.Green
                                            End If
                                        Case 5 'PDM853
                                            If WriteSDOVerify(&H2004, 2, CanMsg) = True Then
                                                GreenHoldTimer = 25
                                                ui_btnConfigure_BackColor = Color.Green
                                            End If
                                    End Select


                                End If
                            Else
                                ' Any other reply from the node clears both colors, but only after
                                ' the green hold has counted down.
                                If GreenHoldTimer <= 0 Then
                                    ui_btnSaveRestore_BackColor = Color.Transparent
                                    ui_btnConfigure_BackColor = Color.Transparent
                                End If
                            End If
                        End If
                    End If
                End If
            End With
        Next

    End Sub


    ''' <summary>
    ''' A VB Collection of received frames, each aged by TimedEvent through its Timeout field.
    ''' </summary>
    Friend IncomingCANMessages As New Collection
    Friend cListViewItems As New Collection

    ''' <summary>
    ''' Sends one request for the object in CO_Index and does nothing when not connected. The 8 data
    ''' bytes are the row of the matching request table selected by that object's segment counter,
    ''' so the counter, set by Process_CANOpenRead, picks which step of the exchange is sent.
    ''' </summary>
    Public Sub CANopen_GetDeviceInfo()
        With Form1
            If Connected = True Then
                HaltTxServer = True
                Do
                Loop Until ThreadIsTransmitting = False

                Dim ID(3) As Byte
                Dim Data1(4, 7) As Byte
                Dim Data(7) As Byte
                ID(0) = 0
                ID(1) = 0
                ' ID bytes 00 00 06 offset give 0x600 plus the node offset, the CANopen SDO
                ' request identifier for that node.
                ID(2) = 6
                ID(3) = AddressOffset
                Select Case CO_Index
                    Case &H1008
                        Data(0) = MSG_DEVICENAME_WRITE(CO_DeviceName_No, 0)
                        Data(1) = MSG_DEVICENAME_WRITE(CO_DeviceName_No, 1)
                        Data(2) = MSG_DEVICENAME_WRITE(CO_DeviceName_No, 2)
                        Data(3) = MSG_DEVICENAME_WRITE(CO_DeviceName_No, 3)
                        Data(4) = MSG_DEVICENAME_WRITE(CO_DeviceName_No, 4)
                        Data(5) = MSG_DEVICENAME_WRITE(CO_DeviceName_No, 5)
                        Data(6) = MSG_DEVICENAME_WRITE(CO_DeviceName_No, 6)
                        Data(7) = MSG_DEVICENAME_WRITE(CO_DeviceName_No, 7)

                        If Not CO_Index = &H1008 Then
                            CO_Index = &H1008
                            Console.WriteLine("CANopen_GetDeviceInfo: &H1008 this should never happen!")
                        End If
                    Case &H1009
                        Data(0) = MSG_DEVICEHW_WRITE(CO_Hardware_No, 0)
                        Data(1) = MSG_DEVICEHW_WRITE(CO_Hardware_No, 1)
                        Data(2) = MSG_DEVICEHW_WRITE(CO_Hardware_No, 2)
                        Data(3) = MSG_DEVICEHW_WRITE(CO_Hardware_No, 3)
                        Data(4) = MSG_DEVICEHW_WRITE(CO_Hardware_No, 4)
                        Data(5) = MSG_DEVICEHW_WRITE(CO_Hardware_No, 5)
                        Data(6) = MSG_DEVICEHW_WRITE(CO_Hardware_No, 6)
                        Data(7) = MSG_DEVICEHW_WRITE(CO_Hardware_No, 7)
                        If Not CO_Index = &H1009 Then
                            CO_Index = &H1009
                            Console.WriteLine("CANopen_GetDeviceInfo: &H1009 this should never happen!")
                        End If
                    Case &H100A
                        Data(0) = MSG_DEVICESW_WRITE(CO_Software_No, 0)
                        Data(1) = MSG_DEVICESW_WRITE(CO_Software_No, 1)
                        Data(2) = MSG_DEVICESW_WRITE(CO_Software_No, 2)
                        Data(3) = MSG_DEVICESW_WRITE(CO_Software_No, 3)
                        Data(4) = MSG_DEVICESW_WRITE(CO_Software_No, 4)
                        Data(5) = MSG_DEVICESW_WRITE(CO_Software_No, 5)
                        Data(6) = MSG_DEVICESW_WRITE(CO_Software_No, 6)
                        Data(7) = MSG_DEVICESW_WRITE(CO_Software_No, 7)
                        If Not CO_Index = &H100A Then
                            CO_Index = &H100A
                            Console.WriteLine("CANopen_GetDeviceInfo: &H100A this should never happen!")
                        End If
                End Select
                TxRS232(ID, Data, False, True, 8)
                ' Transmission is handed back to the sender thread, and CO_Timeout is armed with
                ' CO_CONSTTIMEOUT so TimedEvent can count down the wait for the reply.
                HaltTxServer = False
                CO_TimeoutEN = True
                CO_Timeout = CO_CONSTTIMEOUT
            End If
        End With
    End Sub

    ''' <summary>
    ''' Drives the device-information state machine one reply at a time. For each object, the
    ''' counter (_No) steps 0, 1, 2, 3 and _Valid records the last handshake row that matched.
    ''' Replies equal to read-table rows 0 and 1 advance the handshake. The reply after _Valid
    ''' reaches 1 is the first data segment, and the one after that is the second.
    ''' </summary>
    Public Sub Process_CANOpenRead(ByVal canmsg As CAN_Message)

        With Form1
            ' Only frames with the SDO reply ID for this node offset are processed; all others are
            ' ignored.
            If canmsg.ID(2) = MSGCO_READ(2) And canmsg.ID(3) = MSGCO_READ(3) + AddressOffset Then
                Select Case CO_Index
                    Case &H1008
                        ' After the two handshake rows, the counter is 2: its reply's data bytes 1
                        ' to 7 (byte 0 is the SDO segment command) fill positions 0 to 6. The Else
                        ' then moves to 3 and requests again, and the next reply fills positions 7
                        ' to 13, giving a 14-byte name.
                        If CO_DeviceName_Valid = 1 Then
                            If CO_DeviceName_No = 2 Then
                                DeviceNameArray(0) = canmsg.Data(1)
                                DeviceNameArray(1) = canmsg.Data(2)
                                DeviceNameArray(2) = canmsg.Data(3)
                                DeviceNameArray(3) = canmsg.Data(4)
                                DeviceNameArray(4) = canmsg.Data(5)
                                DeviceNameArray(5) = canmsg.Data(6)
                                DeviceNameArray(6) = canmsg.Data(7)
                            End If
                            If CO_DeviceName_No = 3 Then
                                DeviceNameArray(7) = canmsg.Data(1)
                                DeviceNameArray(8) = canmsg.Data(2)
                                DeviceNameArray(9) = canmsg.Data(3)
                                DeviceNameArray(10) = canmsg.Data(4)
                                DeviceNameArray(11) = canmsg.Data(5)
                                DeviceNameArray(12) = canmsg.Data(6)
                                DeviceNameArray(13) = canmsg.Data(7)


                                DeviceName = Encoding.UTF8.GetString(DeviceNameArray)
                                ' Trailing NUL padding is stripped so the name can equal the
                                ' "34044_n_200" strings TimedEvent selects on.
                                DeviceName = DeviceName.Replace(Chr(0), "")

                                ui_lblHardware = DeviceName
                                ' All three counter pairs are cleared before the next object is
                                ' requested, so each read starts its handshake from row 0.
                                CO_DeviceName_No = 0
                                CO_DeviceName_Valid = 0
                                CO_Hardware_No = 0
                                CO_Hardware_Valid = 0
                                CO_Software_No = 0
                                CO_Software_Valid = 0

                                NodeTimeout = CO_ONLINETIMEOUT


                                ' Getallinfo decides whether the hardware version is read between
                                ' name and software. It is cleared when the software string is
                                ' finished, so later name reads go straight to 0x100A.
                                If Getallinfo = True Then
                                    CO_Index = &H1009
                                    CANopen_GetDeviceInfo()
                                Else
                                    CO_Index = &H100A
                                    CANopen_GetDeviceInfo()
                                End If
                            Else
                                CO_DeviceName_No = CO_DeviceName_No + 1
                                CANopen_GetDeviceInfo()
                            End If
                        End If
                        If CO_DeviceName_No < 2 Then
                            If ((canmsg.Data(0) = MSG_DEVICENAME_READ(CO_DeviceName_No, 0)) And (canmsg.Data(1) = MSG_DEVICENAME_READ(CO_DeviceName_No, 1)) And (canmsg.Data(2) = MSG_DEVICENAME_READ(CO_DeviceName_No, 2)) And (canmsg.Data(3) = MSG_DEVICENAME_READ(CO_DeviceName_No, 3)) And (canmsg.Data(4) = MSG_DEVICENAME_READ(CO_DeviceName_No, 4)) And (canmsg.Data(5) = MSG_DEVICENAME_READ(CO_DeviceName_No, 5)) And (canmsg.Data(6) = MSG_DEVICENAME_READ(CO_DeviceName_No, 6)) And (canmsg.Data(7) = MSG_DEVICENAME_READ(CO_DeviceName_No, 7))) Then
                                ' Calling CANopen_GetDeviceInfo arms the timeout, and the two
                                ' lines after it disarm it again. This order keeps the timeout off
                                ' while the handshake is still advancing.
                                CO_DeviceName_Valid = CO_DeviceName_No
                                CO_DeviceName_No = CO_DeviceName_No + 1 ' Increment to set up for second data packet
                                CANopen_GetDeviceInfo()
                                CO_TimeoutEN = False
                                CO_Timeout = 0
                            End If
                        End If
                    Case &H1009
                        If CO_Hardware_Valid = 1 Then
                            If CO_Hardware_No = 2 Then
                                HardwareArray(0) = canmsg.Data(1)
                                HardwareArray(1) = canmsg.Data(2)
                                HardwareArray(2) = canmsg.Data(3)
                                HardwareArray(3) = canmsg.Data(4)
                                HardwareArray(4) = canmsg.Data(5)
                                HardwareArray(5) = canmsg.Data(6)
                                HardwareArray(6) = canmsg.Data(7)
                            End If
                            If CO_Hardware_No = 3 Then
                                HardwareArray(7) = canmsg.Data(1)
                                HardwareArray(8) = canmsg.Data(2)
                                HardwareArray(9) = canmsg.Data(3)
                                HardwareArray(10) = canmsg.Data(4)
                                HardwareArray(11) = canmsg.Data(5)
                                HardwareArray(12) = canmsg.Data(6)
                                HardwareArray(13) = canmsg.Data(7)

                                ' Unlike the device name, the hardware string keeps any NUL
                                ' padding, and finishing it leads straight to the software-version
                                ' read.
                                HardwareVer = Encoding.UTF8.GetString(HardwareArray)

                                CO_DeviceName_No = 0
                                CO_DeviceName_Valid = 0
                                CO_Hardware_No = 0
                                CO_Hardware_Valid = 0
                                CO_Software_No = 0
                                CO_Software_Valid = 0

                                CO_Index = &H100A
                                CANopen_GetDeviceInfo()
                            Else
                                CO_Hardware_No = CO_Hardware_No + 1
                                CANopen_GetDeviceInfo()
                            End If
                        End If
                        If CO_Hardware_No < 2 Then
                            If ((canmsg.Data(0) = MSG_DEVICEHW_READ(CO_Hardware_No, 0)) And (canmsg.Data(1) = MSG_DEVICEHW_READ(CO_Hardware_No, 1)) And (canmsg.Data(2) = MSG_DEVICEHW_READ(CO_Hardware_No, 2)) And (canmsg.Data(3) = MSG_DEVICEHW_READ(CO_Hardware_No, 3)) And (canmsg.Data(4) = MSG_DEVICEHW_READ(CO_Hardware_No, 4)) And (canmsg.Data(5) = MSG_DEVICEHW_READ(CO_Hardware_No, 5)) And (canmsg.Data(6) = MSG_DEVICEHW_READ(CO_Hardware_No, 6)) And (canmsg.Data(7) = MSG_DEVICEHW_READ(CO_Hardware_No, 7))) Then
                                CO_Hardware_Valid = CO_Hardware_No
                                CO_Hardware_No = CO_Hardware_No + 1 ' Increment to set up for second data packet
                                CANopen_GetDeviceInfo()
                                CO_TimeoutEN = False
                                CO_Timeout = 0
                            End If
                        End If
                    Case &H100A
                        ' The software string is taken from one segment only: at counter 2 its 7
                        ' bytes are decoded and the sequence ends without a further request.
                        If CO_Software_Valid = 1 Then
                            If CO_Software_No = 2 Then
                                SoftwareArray(0) = canmsg.Data(1)
                                SoftwareArray(1) = canmsg.Data(2)
                                SoftwareArray(2) = canmsg.Data(3)
                                SoftwareArray(3) = canmsg.Data(4)
                                SoftwareArray(4) = canmsg.Data(5)
                                SoftwareArray(5) = canmsg.Data(6)
                                SoftwareArray(6) = canmsg.Data(7)

                                SoftwareVer = Encoding.UTF8.GetString(SoftwareArray)
                                ui_lblFirmware = SoftwareVer

                                CO_DeviceName_No = 0
                                CO_DeviceName_Valid = 0
                                CO_Hardware_No = 0
                                CO_Hardware_Valid = 0
                                CO_Software_No = 0
                                CO_Software_Valid = 0
                                Getallinfo = False
                            Else
                                CO_Software_No = CO_Software_No + 1
                                CANopen_GetDeviceInfo()
                            End If
                        End If
                        If CO_Software_No < 2 Then
                            If ((canmsg.Data(0) = MSG_DEVICESW_READ(CO_Software_No, 0)) And (canmsg.Data(1) = MSG_DEVICESW_READ(CO_Software_No, 1)) And (canmsg.Data(2) = MSG_DEVICESW_READ(CO_Software_No, 2)) And (canmsg.Data(3) = MSG_DEVICESW_READ(CO_Software_No, 3)) And (canmsg.Data(4) = MSG_DEVICESW_READ(CO_Software_No, 4)) And (canmsg.Data(5) = MSG_DEVICESW_READ(CO_Software_No, 5)) And (canmsg.Data(6) = MSG_DEVICESW_READ(CO_Software_No, 6)) And (canmsg.Data(7) = MSG_DEVICESW_READ(CO_Software_No, 7))) Then
                                CO_Software_Valid = CO_Software_No
                                CO_Software_No = CO_Software_No + 1 ' Increment to set up for second data packet
                                CANopen_GetDeviceInfo()
                                CO_TimeoutEN = False
                                CO_Timeout = 0
                            End If
                        End If
                    Case &H1017
                        WriteSDOVerify(&H1017, 0, canmsg)
                End Select
            End If
        End With
    End Sub

    Public RawADValues As Boolean

    ''' <summary>
    ''' A separate 0-to-2 protocol numbering; BlockTypes gives these same protocols the values 1, 2
    ''' and 3 in a different order.
    ''' </summary>
    Friend Const J1939 As Integer = 0
    Friend Const DPLOGIC As Integer = 1
    Friend Const CANOPEN As Integer = 2
    Public Const XDBCFG_REVISION As Double = 1.1
    Public Const SUPPORT_LINK As String = "www.support-site.example"

    Enum PortIDs
        PORT_PID_NONE = 0
        PORT_PID_01
        PORT_PID_02
        PORT_PID_03
        PORT_PID_04
        PORT_PID_05
        PORT_PID_06
        PORT_PID_07
    End Enum

    Public ClickedCANOpenButton As Button

    ''' <summary>
    ''' Each physical port n has an A and a B entry at 2(n-1) and 2(n-1)+1, so Port_5B is 9 and the
    ''' 16 entries cover indexes 0 to 15.
    ''' </summary>
    Friend Const Port_1A As Integer = 0
    Friend Const Port_1B As Integer = 1
    Friend Const Port_2A As Integer = 2
    Friend Const Port_2B As Integer = 3
    Friend Const Port_3A As Integer = 4
    Friend Const Port_3B As Integer = 5
    Friend Const Port_4A As Integer = 6
    Friend Const Port_4B As Integer = 7
    Friend Const Port_5A As Integer = 8
    Friend Const Port_5B As Integer = 9
    Friend Const Port_6A As Integer = 10
    Friend Const Port_6B As Integer = 11
    Friend Const Port_7A As Integer = 12
    Friend Const Port_7B As Integer = 13
    Friend Const Port_8A As Integer = 14
    Friend Const Port_8B As Integer = 15
    ''' <summary>
    ''' Buffers for one frame: a 4-byte identifier and 8 data bytes.
    ''' </summary>
    Public CANBufferID(3) As Byte
    Public CANBufferData(7) As Byte

    '##############################################################--------------------------###############################################################

    '--------------------------------------------------------------------------------------------------------------------------

    '----Setting data

    Public CanDevicedConnected As Boolean
    Public CanDevicedBuzy As Boolean


    ''' <summary>
    ''' Builds the string most significant bit first by shifting input right by bits-1 down to 0.
    ''' Input 5 with 4 bits gives "0101". Bits above the width are dropped, so 18 with 4 bits gives
    ''' "0010". A width of 0 or less returns "". The shift is arithmetic, so -1 with 4 bits gives
    ''' "1111".
    ''' </summary>
    Public Function toBinary(input As Integer, bits As Integer) As String
        Dim i As Integer
        toBinary = ""
        For i = bits - 1 To 0 Step -1
            toBinary = toBinary & ((input >> i) And 1)
        Next
    End Function
    ''' <summary>
    ''' Declared with bound 16, so it holds 17 entries and indexes 0 to 15 of the Port_ constants
    ''' fit.
    ''' </summary>
    Public PortConfig(16) As Integer

    Public UCGVersion As String = "N/A"
    Public SettingsFile As String = ""
    '--------------------------------------------------------------------------------------------------------------------------
    Public Const FileName As String = "settings.dat"        'The filename to use when loading and saving.
    Public Const SettingRevision As Integer = 1             'The current data revision to look for. Each revision needs a separate reader.
    Public Const NUMBER_OF_SETINGS As Integer = 6           'The current number of settings to save. Useful for error checking.

    Public MyRevison As String = My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & "." & My.Application.Info.Version.Build.ToString & "." & My.Application.Info.Version.Revision.ToString       'Current program revision, Do Not modify

    Public AdvancedMode As Boolean = False
    ''' <summary>
    ''' Bound 5 gives six entries, indexes 0 to 5, in both this array and the expected-mode array.
    ''' </summary>
    Public PortModeID(5) As modSupport.PortIDs
    Public ExpectedPortModeID(5) As modSupport.PortIDs


    Public MyCanDevice As Integer = 0
    Public MyBitRate As Integer = 250000
    Public MyComPort As String = "0"
    Public IAmAnExpert As Boolean = False

    ''' <summary>
    ''' Numeric port read by TimedEvent's serial check, where 0 skips the check. MyComPort is a
    ''' separate string value that goes into the saved settings.
    ''' </summary>
    Public ComPort As Integer = 1
    Public AutoCOMPort As Boolean = True
    Public ToggleAdvanced As Boolean = False
    Public UsePCAN As Boolean = True

    Public J1939_AddressOffset As Integer = 0

    ''' <summary>
    ''' Module fields initialize in declaration order, so the five values above already hold their
    ''' defaults here. The result joins six fields, matching NUMBER_OF_SETINGS, and the leading 1 is
    ''' a literal rather than a read of SettingRevision.
    ''' </summary>
    Public DefaultSettings As String = 1 & "," & MyCanDevice & "," & MyBitRate & "," & MyComPort & "," & IAmAnExpert & "," & AdvancedMode

    Public MySettings As String = DefaultSettings           '1,0,250000,0,False,False
End Module
